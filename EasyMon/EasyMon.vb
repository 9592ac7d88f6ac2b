' Runs as a mostly hidden settings window with a tray icon, and listens for four global arrow-key
' hot keys that it forwards to Mover to shift the active window. Results of left and right moves
' appear on the small EasyGlass status window. Load upgrades stored settings when the product
' version changes, may run the first-time wizard, registers the keys and then hides the form.
' ShowInTaskbar serves as the shown or hidden flag that dopopup reads. A user close only hides the
' form, while other close reasons go through doshut, which closes the form and exits the
' application.
Imports Keyboard

Public Class EasyMon

    ''' <summary>
    ''' WithEvents lets pressed handle the hook's pressed event. Load sets threaded to False before
    ''' initKeys starts the hook.
    ''' </summary>
    Dim WithEvents kbHook As New Keyboard.hook

    Dim gKeyLeft As Keyboard.HotKey
    Dim gKeyRight As Keyboard.HotKey
    Dim gKeyUp As Keyboard.HotKey
    Dim gKeyDown As Keyboard.HotKey
    Dim gPopup As Keyboard.HotKey
    Dim gCancel As Keyboard.HotKey

    ''' <summary>
    ''' Shared so the shared glassThis overloads can reach it without an instance. It is Nothing
    ''' until EasyMon_Load creates it, so glassThis must not run before that.
    ''' </summary>
    Shared gGlass As EasyGlass
    ''' <summary>
    ''' Set by StartupConfig1's settingsChanged event and cleared when btHide saves, so the startup
    ''' configuration is written once per hide instead of on every change.
    ''' </summary>
    Dim needsCFUSaving As Boolean = False
    ''' <summary>
    ''' Stays False until the last step of Load, so control events raised while the form is being
    ''' built do not write to My.Settings.
    ''' </summary>
    Dim ready As Boolean = False

    '
    ' DELEGATES
    '
    '---
    Private Delegate Sub dopopupdlg()
    ''' <summary>
    ''' Used by dopopup and doshut to call themselves again on the UI thread.
    ''' </summary>
    Private Delegate Sub doshutdlg()


    ''' <summary>
    ''' Parameters come in Win, Ctrl, Shift, Alt order, but HotKey takes Ctrl, Shift, Alt, Win.
    ''' </summary>
    Sub initKeys(ByVal aWin As Boolean, ByVal aCtrl As Boolean, ByVal aShift As Boolean, ByVal aAlt As Boolean)
        ' All four keys share one modifier set, so changing the combination rebuilds every key.
        gKeyLeft = New Keyboard.HotKey(True, aCtrl, aShift, aAlt, aWin, Keys.Left, True)
        gKeyRight = New Keyboard.HotKey(True, aCtrl, aShift, aAlt, aWin, Keys.Right, True)
        gKeyUp = New Keyboard.HotKey(True, aCtrl, aShift, aAlt, aWin, Keys.Up, True)
        gKeyDown = New Keyboard.HotKey(True, aCtrl, aShift, aAlt, aWin, Keys.Down, True)
        '--
        kbHook.shut()
        ' The hook is shut and its list cleared before re-adding, so a second call from
        ' Button1_Click replaces the old keys instead of adding duplicates. start then resumes
        ' listening.
        kbHook.resetKeyComb()
        kbHook.addKeyComb(gKeyLeft)
        kbHook.addKeyComb(gKeyRight)
        kbHook.addKeyComb(gKeyUp)
        kbHook.addKeyComb(gKeyDown)
        kbHook.start()
        ' The label is built from My.Settings, not from the arguments, so it matches the
        ' registered keys only because both callers pass the stored settings.
        lHotKeys.Text = getHotKeyLabel(My.Settings.keyWin, My.Settings.keyCtrl, My.Settings.keyShift, My.Settings.keyAlt)
    End Sub


    ''' <summary>
    ''' Returns at once while the glass is hidden, and a Nothing message leaves the labels
    ''' unchanged.
    ''' </summary>
    Public Shared Sub glassThis(ByVal aMessage As String)
        If gGlass.Visible = False Then Exit Sub
        If aMessage IsNot Nothing Then
            gGlass.Label1.Text = "EasyMon :: " & Mover.getWindowTitle
            gGlass.lMessage.Text = Now.ToLongTimeString() & " " & aMessage
        End If
    End Sub

    ''' <summary>
    ''' Same as the string overload, but it also shows the window handle from the result in the
    ''' title line.
    ''' </summary>
    Public Shared Sub glassThis(ByVal aResult As Result)
        If gGlass.Visible = False Then Exit Sub
        If aResult IsNot Nothing Then
            gGlass.Label1.Text = "EasyMon :: " & Mover.getWindowTitle & " hwnd:" & aResult.hWnd
            gGlass.lMessage.Text = Now.ToLongTimeString() & " " & aResult.message
        End If
    End Sub


    Private Sub EasyMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "EasyMon " & Application.ProductVersion.Replace("0.0", "0").TrimEnd(New Char() {"0"}).TrimEnd(New Char() {"."})
        Tray.Text = Me.Text


        'check settings version, upgrade if needed
        If Application.ProductVersion.Equals(My.Settings.version) = False Then
            My.Settings.Upgrade()
            My.Settings.version = Application.ProductVersion
            My.Settings.Save()
        End If

        'launch first time wizard
        If My.Settings.FirstTime = True Then
            ' The dialog is modal, so the balloon reads the hot key settings only after the wizard
            ' has closed.
            FirstTimeWizard.ShowDialog(Me)
            FirstTimeWizard.BringToFront()
            bubbleMessage("You can now move the current application by pressing: " & vbCrLf & "  " & getHotKeyLabel(My.Settings.keyWin, My.Settings.keyCtrl, My.Settings.keyShift, My.Settings.keyAlt))
        End If


        ' create shortcuts
        kbHook.threaded = False
        ' The keys are registered from the stored modifiers, which the wizard above may have just
        ' written.
        initKeys(My.Settings.keyWin, My.Settings.keyCtrl, My.Settings.keyShift, My.Settings.keyAlt)
        ' The glass must exist before hideMe and the showGlass check below. hideMe also saves any
        ' settings changed by the upgrade or wizard.
        gGlass = New EasyGlass()
        hideMe()
        If My.Settings.showGlass Then
            showGlass()
        End If
        ready = True
    End Sub


    Private Sub hideMe()
        ' Minimizing, leaving the taskbar and clearing the title hide the form. Saving on each
        ' hide persists showGlass and CheckUpdates.
        Me.WindowState = FormWindowState.Minimized
        Me.ShowInTaskbar = False
        Me.ControlBox = False
        Me.Text = ""
        Me.Hide()
        My.Settings.Save()
    End Sub

    Private Sub showMe()
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        Me.ControlBox = True
        Me.Show()
        ' Activates this process's window, since the form may be reopened from the tray while
        ' another application has focus.
        AppActivate(Process.GetCurrentProcess().Id)
        lHotKeys.Text = getHotKeyLabel(My.Settings.keyWin, My.Settings.keyCtrl, My.Settings.keyShift, My.Settings.keyAlt)
        cbCheckUpdates.Checked = My.Settings.CheckUpdates
        ' Lets the form finish painting before StartupConfig1 reads its configuration.
        Application.DoEvents()
        StartupConfig1.read()
        ' The title is restored because hideMe cleared it.
        Me.Text = "EasyMon " & Application.ProductVersion.Replace("0.0", "0").TrimEnd(New Char() {"0"}).TrimEnd(New Char() {"."})
    End Sub

    Private Sub dopopup()
        ' When called off the UI thread, it re-enters through Invoke. Exit Sub keeps the body from
        ' running twice.
        If InvokeRequired Then
            Dim d As New dopopupdlg(AddressOf dopopup)
            Me.Invoke(d)
            Exit Sub
        End If
        If Me.ShowInTaskbar Then ' > hide
            hideMe()
        Else ' hide > show
            showMe()
        End If
    End Sub
    
    Private Sub doshut()
        If InvokeRequired Then
            Dim d As New doshutdlg(AddressOf doshut)
            Me.Invoke(d)
            Exit Sub
        End If
        Me.Close()
        Application.Exit()
    End Sub

    Private Sub bubbleMessage(ByVal aMessage As String)
        Tray.BalloonTipTitle = Application.ProductName
        Tray.BalloonTipText = "  " & aMessage
        ' The balloon timeout is given in milliseconds.
        Tray.ShowBalloonTip(5000)
    End Sub

    ''' <summary>
    ''' Compares the incoming key with each stored key. Only left and right results are sent to the
    ''' glass. Any exception is shown in a message box instead of leaving the hook callback.
    ''' </summary>
    Private Sub pressed(ByVal aKey As Keyboard.HotKey) Handles kbHook.pressed
        Try
            If gKeyLeft.Equals(aKey) Then
                glassThis(Mover.moveLeft())
            ElseIf gKeyRight.Equals(aKey) Then
                glassThis(Mover.moveRight())
            ElseIf gKeyUp.Equals(aKey) Then
                Mover.moveUp()
            ElseIf gKeyDown.Equals(aKey) Then
                Mover.moveDown()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tsmOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showMe()
    End Sub

    Private Sub tsmStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        doshut()
    End Sub

    Private Sub ArraMon_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing from the title bar is cancelled and turned into a hide, so the application stays
        ' in the tray. Any other close reason shuts down.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            hideMe()
        Else
            doshut()
        End If
    End Sub

    Private Sub Tray_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tray.MouseDoubleClick
        showMe()
    End Sub

    Private Sub btHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHide.Click
        ' The startup configuration is saved only if it changed since the last hide.
        If needsCFUSaving Then
            StartupConfig1.save()
            needsCFUSaving = False
        End If
        hideMe()
    End Sub

    Private Sub handleNeedsCFUSaving() Handles StartupConfig1.settingsChanged
        needsCFUSaving = True
    End Sub

    Private Sub TrayMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TrayMenu.Opening
    End Sub

    Private Sub ManageSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageSettingsToolStripMenuItem.Click
        showMe()
    End Sub

    Private Sub StopEasyMonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopEasyMonToolStripMenuItem.Click
        doshut()
    End Sub

    Private Sub ShowEasyGlassToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The new state is stored in My.Settings.showGlass and written on the next hideMe.
        If gGlass.Visible Then
            hideGlass()
        Else
            showGlass()
        End If
    End Sub


    Private Sub showGlass()
        gGlass.Visible = True
        My.Settings.showGlass = True
        ' Places the glass 2 pixels inside the bottom-right corner of the primary screen's working
        ' area. For example, a bottom of 1040 and a height of 100 gives a Top of 938.
        gGlass.Top = Screen.PrimaryScreen.WorkingArea.Bottom - gGlass.Height - 2
        gGlass.Left = Screen.PrimaryScreen.WorkingArea.Right - gGlass.Width - 2
    End Sub

    Private Sub hideGlass()
        gGlass.Visible = False
        My.Settings.showGlass = False
    End Sub

    'save changes in CheckForUpdates in My.Settings, but only if Form is ready 
    Private Sub cbCheckUpdates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCheckUpdates.CheckedChanged
        If ready Then
            My.Settings.CheckUpdates = cbCheckUpdates.Checked
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        About.ShowDialog(Me)
    End Sub

    Private Sub StopEasyMonToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        doshut()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        goHelp()
    End Sub

    Private Sub goHelp()
        Try
            ' Passes the product version in the query string. If launching fails, a message box
            ' tells the user where to go instead.
            Process.Start("http://www.vendor.example/products/easymon/easymonmanual.html?version=" & Application.ProductVersion)
        Catch ex As Exception
            MsgBox("The online help could not be started automatically." + vbNewLine + "Please visit http://www.vendor.example and navigate to EasyMon.")
        End Try
    End Sub

    Private Sub goSupport()
        Try
            Process.Start("http://www.vendor.example/support.html?app=" & Application.ProductName & "&version=" & Application.ProductVersion)
        Catch ex As Exception
            MsgBox("The online help could not be started automatically." + vbNewLine + "Please visit http://www.vendor.example/support.html.")
        End Try
    End Sub

    Private Sub OnlineHelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineHelpToolStripMenuItem1.Click
        goHelp()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        goHelp()
    End Sub

    Private Sub fakeBoxToTestFirstTimeWiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fakeBoxToTestFirstTimeWiz.DoubleClick
        ' Double-clicking this control forces the first-run flag and reopens the wizard on demand.
        My.Settings.FirstTime = True
        FirstTimeWizard.ShowDialog()
        FirstTimeWizard.BringToFront()
    End Sub

    Private Sub DebugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showGlass()
    End Sub

    Private Sub btGoSettigns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGoSettigns.Click
        ' PageFlow1 switches pages by selecting tabs.
        PageFlow1.SelectedTab = tpSettings
    End Sub

    Private Sub btGoHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGoHelp.Click
        PageFlow1.SelectedTab = tpHelp
    End Sub
    Private Sub llHomeOnSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llHomeOnSettings.LinkClicked
        PageFlow1.SelectedTab = tpHome
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        PageFlow1.SelectedTab = tpHome
    End Sub

    Private Sub btOnlineManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOnlineManual.Click
        goHelp()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        goSupport()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
       
        ' Only OK re-registers the keys from My.Settings. initKeys refreshes lHotKeys before the
        ' balloon reads it.
        If ChangeHotKey.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            initKeys(My.Settings.keyWin, My.Settings.keyCtrl, My.Settings.keyShift, My.Settings.keyAlt)
            bubbleMessage("Hot Key combination changed to" & vbCrLf & "  " & lHotKeys.Text)

        End If
    End Sub
End Class
