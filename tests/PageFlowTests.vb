''' <summary>
''' Tests cegui.PageFlow through a small wizard form that hands it a title label and next and
''' previous buttons. The flow should keep these in step with the page, and the title is the page's
''' name. The buttons read Start with no previous button on the first page, Next and Previous in
''' between, and Finish and Back on the last. A validatePage handler can refuse the next step,
''' giving a message and a control to focus.
''' </summary>
Public Class PageFlowTests
    Private Class Wizard
        Inherits Form
        Public ReadOnly flow As New cegui.PageFlow
        Public ReadOnly title As New Label
        Public ReadOnly nextButton As New Button
        Public ReadOnly previousButton As New Button
        ''' <summary>
        ''' nameBox sits directly on page Two, and boxInPanel sits inside a panel on page Three.
        ''' </summary>
        Public ReadOnly nameBox As New TextBox
        Public ReadOnly boxInPanel As New TextBox

        Public Sub New()
            Text = "PageFlow test"
            For Each text As String In {"One", "Two", "Three"}
                flow.TabPages.Add(New TabPage(text))
            Next
            flow.TabPages(1).Controls.Add(nameBox)
            Dim panel As New Panel
            panel.Controls.Add(boxInPanel)
            flow.TabPages(2).Controls.Add(panel)
            flow.Dock = DockStyle.Fill
            nextButton.Dock = DockStyle.Bottom
            previousButton.Dock = DockStyle.Bottom
            Controls.AddRange(New Control() {flow, title, nextButton, previousButton})
            flow.pageTitle = title
            flow.nextButton = nextButton
            flow.previousButton = previousButton
        End Sub
    End Class

    <Fact>
    Public Sub buttonsAndTitleFollowThePage()
        Using w As New Wizard
            w.Show()
            Assert.Equal("One", w.title.Text)
            Assert.Equal("Start", w.nextButton.Text)
            Assert.False(w.previousButton.Visible)
            w.nextButton.PerformClick()
            Assert.Equal("Two", w.title.Text)
            Assert.Equal("Next", w.nextButton.Text)
            Assert.Equal("Previous", w.previousButton.Text)
            ' A second Next on the last page leaves the flow there.
            w.nextButton.PerformClick()
            w.nextButton.PerformClick()
            Assert.Equal("Three", w.title.Text)
            Assert.Equal("Finish", w.nextButton.Text)
            Assert.Equal("Back", w.previousButton.Text)
            ' Typed arrow keys reach the flow only while its window has the X focus.
            giveFocus(w)
            w.flow.Focus()
            typeKeys("Left")
            Assert.Equal("Two", w.title.Text)
            typeKeys("Right")
            Assert.Equal("Three", w.title.Text)
        End Using
    End Sub

    <Fact>
    Public Sub refusedNextShowsTheMessageAndFocusesTheFieldOnItsPage()
        Using w As New Wizard, boxes As New MessageBoxes
            Dim failField As Control = Nothing
            AddHandler w.flow.validatePage, Sub(v)
                                                If failField IsNot Nothing Then
                                                    v.mayContinue = False
                                                    v.failMessage = "A name, please"
                                                    v.failControl = failField
                                                End If
                                            End Sub
            w.Show()
            giveFocus(w)
            w.nextButton.PerformClick()
            w.nextButton.PerformClick()
            failField = w.nameBox
            ' Finish is refused naming nameBox, so the flow should turn back to Two, which holds
            ' it, then focus it and show the message once.
            w.nextButton.PerformClick()
            Assert.Equal("Two", w.title.Text)
            Assert.Same(w.nameBox, w.ActiveControl)
            Assert.Equal({"A name, please"}, boxes.texts)
            failField = w.boxInPanel
            ' A refusal naming the box nested in a panel on Three leaves the flow on Two.
            w.nextButton.PerformClick()
            Assert.Equal("Two", w.title.Text)
        End Using
    End Sub

    <Fact>
    Public Sub hotKeyLabelNamesTheModifiersInOrder()
        Assert.Equal("Win key + Control + Shift + Alt + arrow keys", Util.getHotKeyLabel(True, True, True, True))
        Assert.Equal("Shift + arrow keys", Util.getHotKeyLabel(False, False, True, False))
        Assert.Equal("arrow keys", Util.getHotKeyLabel(False, False, False, False))
    End Sub
End Class
