''' <summary>
''' PageFlow turns a tab control into a step-by-step wizard: the assigned Next and Previous buttons,
''' and the Left and Right arrow keys, move between tab pages, while a title label and the button
''' captions follow the selected page. Before moving forward, it fills one shared Validator instance
''' and raises validatePage, so subscribers can block the step by clearing mayContinue. A blocked
''' step shows failMessage and focuses failControl. Visibility and selection changes re-run
''' updateTitle and updateButtons, so any change of page keeps the label and buttons in step.
''' </summary>
Public Class PageFlow
    Inherits System.Windows.Forms.TabControl

    Private label As New Label
    Private nextBut As New Button
    Private prevBut As New Button
    ''' <summary>
    ''' A single instance that getValidator refills before each validation, so every validatePage
    ''' handler receives the same object.
    ''' </summary>
    Private lvalidator As New Validator

    Public Class Validator
        Public page As TabPage
        Public pageNr As Integer
        Public atLastPage As Boolean
        Public atFirstPage As Boolean
        Public mayContinue As Boolean
        Public failMessage As String
        Public failControl As Control
        Public failPage As TabPage
    End Class

    Public Delegate Sub validatePageEventHandler(ByVal aValidator As Validator)

    Public Event validatePage As validatePageEventHandler

    Public Property pageTitle() As Label
        Set(ByVal value As Label)
            label = value
            label.Text = "hello"
        End Set
        Get
            Return label
        End Get
    End Property

    Public Property nextButton() As Button
        Set(ByVal value As Button)
            nextBut = value
            nextBut.Text = "Next"
            AddHandler nextBut.Click, AddressOf handleNext
        End Set
        Get
            Return nextBut
        End Get
    End Property

    Public Property previousButton() As Button
        Set(ByVal value As Button)
            prevBut = value
            AddHandler prevBut.Click, AddressOf handlePrevious
        End Set
        Get
            Return prevBut
        End Get
    End Property

    Private Sub handleNext(ByVal sender As System.Object, ByVal e As EventArgs)
        handleNext()
    End Sub

    Private Sub handleNext()
        Dim validator As Validator
        ' Do some validation...
        validator = getValidator()
        ' With no subscriber, mayContinue stays True from getValidator, and the step always
        ' proceeds.
        RaiseEvent validatePage(validator)

        If validator.mayContinue Then
            nextPage()
            Application.DoEvents()
            updateButtons()
        Else
            handleValidation(validator)
        End If
    End Sub

    ''' <summary>
    ''' Resets the pass/fail fields and snapshots the current position; failPage is not reset, so it
    ''' keeps whatever a handler last set.
    ''' </summary>
    Private Function getValidator() As Validator
        With lvalidator
            .mayContinue = True
            .failMessage = Nothing
            .failControl = Nothing
            .atFirstPage = atFirstPage()
            .atLastPage = atLastPage()
            .page = getCurrentPage()
            .pageNr = getCurrentPageNr()
        End With
        Return lvalidator
    End Function

    Private Sub handleValidation(ByVal validator As Validator)
        If validator.mayContinue Then
            Return
        Else
            ' The owning tab is selected only when failControl sits directly on a TabPage; a
            ' control nested in a panel leaves the current tab selected.
            If Not validator.failControl Is Nothing Then
                If TypeOf validator.failControl.Parent Is TabPage Then
                    SelectedTab = CType(validator.failControl.Parent, TabPage)
                End If
            End If
            MsgBox(validator.failMessage, MsgBoxStyle.Exclamation)
            If Not validator.failControl Is Nothing Then
                validator.failControl.Select()
            End If
        End If
    End Sub

    Private Sub handlePrevious(ByVal sender As System.Object, ByVal e As EventArgs)
        handlePrevious()
    End Sub

    Private Sub handlePrevious()
        previousPage()
        Application.DoEvents()
        updateButtons()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' When this message number arrives outside design mode, its result is set to 1 and the
        ' base control never sees it; every message is also written to debug output.
        If m.Msg = &H1328 AndAlso Not DesignMode Then
            m.Result = CType(1, System.IntPtr)
        Else
            MyBase.WndProc(m)
        End If
        Debug.WriteLine(m.ToString())
    End Sub

    Public Sub updateTitle()
        label.Text = getPageTitle()
    End Sub

    Public Sub nextPage()
        Dim pageNr As Integer = getCurrentPageNr()
        ' Stops at the end: with 3 pages and index 2, 2 < 2 fails, so the selection stays and only
        ' the title is refreshed.
        If pageNr < Me.TabPages.Count - 1 Then
            SelectTab(pageNr + 1)
        End If
        updateTitle()
    End Sub

    Public Sub previousPage()
        Dim pageNr As Integer = getCurrentPageNr()
        If pageNr > 0 Then
            SelectTab(pageNr - 1)
        End If
        updateTitle()
    End Sub

    Public Function atFirstPage() As Boolean
        Return getCurrentPageNr() = 0
    End Function

    Public Function atLastPage() As Boolean
        ' With no pages, SelectedIndex is -1 and Count - 1 is -1, so this returns True.
        Return getCurrentPageNr() = Me.TabPages.Count - 1
    End Function

    ' next | prev
    '-------|-------
    ' start | -
    ' next  | back/prev
    ' final | back/prev

    Sub updateButtons()
        ' The first-page test comes first, so a single-page flow shows "Start" and hides the
        ' previous button.
        If atFirstPage() Then
            nextBut.Text = "Start"
            prevBut.Visible = False
        ElseIf atLastPage() Then
            nextBut.Text = "Finish"
            prevBut.Visible = True
            prevBut.Text = "Back"
        Else
            nextBut.Text = "Next"
            prevBut.Visible = True
            prevBut.Text = "Previous"
        End If
    End Sub

    Public Function getCurrentPage() As TabPage
        ' Selecting page 0 as a side effect raises SelectedIndexChanged, which refreshes the title
        ' and buttons.
        If SelectedTab Is Nothing And Me.TabPages.Count > 0 Then
            SelectTab(0)
        End If
        Return SelectedTab
    End Function

    Public Function getCurrentPageNr() As Integer
        Return SelectedIndex
    End Function

    Public Function getPageTitle() As String
        Dim page As TabPage = getCurrentPage()
        ' Reached only when there are no pages.
        If page Is Nothing Then
            Return "No current Page!"
        Else
            Return page.Text()
        End If
    End Function

    Private Sub handleVisible(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        updateTitle()
        updateButtons()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Shares VisibleChanged with handleVisible and SelectedIndexChanged with pageChanged, so each
    ''' of these events refreshes the title and buttons twice.
    ''' </summary>
    Private Sub handlePages() Handles Me.VisibleChanged, Me.SelectedIndexChanged
        updateTitle()
        updateButtons()
    End Sub

    Private Sub pageChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.SelectedIndexChanged
        updateTitle()
        updateButtons()
    End Sub

    Private Sub keyHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Left Then
            handlePrevious()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Right Then
            ' Right arrow goes through the same validation as the Next button, while Left moves
            ' back without validating.
            handleNext()
            e.Handled = True
        End If
    End Sub
End Class
