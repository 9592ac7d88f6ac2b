Imports EasyMonSettings = EasyMon.My.MySettings

''' <summary>
''' Each test that loads EasyMon's form unloads it in Finally, even when an assertion fails.
''' </summary>
Public Class EasyMonTests
    <Fact>
    Public Sub aNewUsersStartShowsTheWizardThenLivesInTheTrayUntilStopEndsEasyMonCleanly()
        ' A new, uniquely named HOME means the child finds no settings from other runs.
        Dim home As String = IO.Path.Combine(IO.Path.GetTempPath(), "easymon-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(home)
        ' EasyMon runs as a process of its own, so its exit code and output can be checked.
        Dim info As New ProcessStartInfo("mono", """" & GetType(Global.EasyMon.EasyMon).Assembly.Location & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("HOME") = home
        Using tray As Process = Process.Start("trayer", "--edge top --align right --widthtype request --height 24")
            ' Waits until a window titled exactly panel exists, so the tray is up before EasyMon
            ' starts.
            run("xdotool", "search --sync --name ""^panel$""")
            Using easyMonProcess As Process = Process.Start(info)
                Try
                    Assert.Equal(0, run("xdotool", "search --sync --name ""^Welcome to EasyMon$"""))
                    ' Names are matched as whole window titles, which is how buttons are found by
                    ' their text.
                    For Each button As String In {"Start", "Next", "Next", "Learn how to use EasyMon!", "Finish"}
                        clickOn(button)
                    Next
                    ' A non-zero exit means no settings window is visible, since after Finish
                    ' EasyMon should live in the tray only.
                    Assert.NotEqual(0, run("xdotool", "search --onlyvisible --name ""^Change Settings$"""))
                    clickOn("panel", 2)
                    For Each button As String In {"Change Settings", "Change", "Cancel", "Hide"}
                        clickOn(button)
                    Next
                    ' Right-clicks the tray icon and waits half a second for the menu. It then
                    ' clicks 100 pixels left of that point and 64 below it, on the item expected
                    ' to be Stop EasyMon.
                    run("xdotool", "search --name ""^panel$"" mousemove --window %1 12 12 click 3 sleep 0.5 mousemove_relative -- -100 64 click 1")
                    ' Exit code 0 and no Exception text in either stream mark the clean stop.
                    Assert.True(easyMonProcess.WaitForExit(20000))
                    Assert.Equal(0, easyMonProcess.ExitCode)
                    Assert.DoesNotContain("Exception", easyMonProcess.StandardOutput.ReadToEnd() & easyMonProcess.StandardError.ReadToEnd())
                Finally
                    If Not easyMonProcess.HasExited Then easyMonProcess.Kill()
                    tray.Kill()
                End Try
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub loadUpgradesTheSettingsHidesToTheTrayAndStartsTheHotKeys()
        ' An older stored version makes load upgrade the settings. After that, version must equal
        ' the running ProductVersion.
        EasyMonSettings.Default.version = "0.9"
        Dim form As Global.EasyMon.EasyMon = loadedEasyMon()
        Try
            Assert.Equal(Application.ProductVersion, EasyMonSettings.Default.version)
            ' An empty Text marks the form as hidden to the tray, while the settings window has a
            ' title starting with EasyMon.
            Assert.Equal("", form.Text)
            Assert.NotEqual(0, run("xdotool", "search --onlyvisible --name ""^Change Settings$"""))
            Assert.True(form.Tray.Visible)
            Assert.Equal({"Online Help", "", "Manage Settings", "Stop EasyMon"}, form.TrayMenu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            ' The window starts 100 pixels into the middle monitor (1024 + 100). Win+Right should
            ' keep that offset on the right monitor: 2304 + 100 = 2404.
            Using f As Form = focusedWindow(New Rectangle(1124, 100, 300, 200))
                typeKeys("super+Right")
                Assert.True(waitFor(Function() f.Left = 2404))
            End Using
        Finally
            unload(form)
        End Try
    End Sub

    <Fact>
    Public Sub settingsWindowOpensOnHomeLeadsToItsPagesAndHidesWithItsSettingsSaved()
        Dim form As Global.EasyMon.EasyMon = loadedEasyMon()
        Try
            form.ManageSettingsToolStripMenuItem.PerformClick()
            Assert.StartsWith("EasyMon ", form.Text)
            Assert.Equal("Home", form.lWiz.Text)
            form.btGoHelp.PerformClick()
            Assert.Equal("Get Help", form.lWiz.Text)
            ' LinkLabel has no PerformClick, so clickLink raises LinkClicked through reflection.
            clickLink(form.LinkLabel2)
            form.btGoSettigns.PerformClick()
            Assert.Equal("Settings", form.lWiz.Text)
            ' Flipping the stored value makes sure the check below sees a change that Hide must
            ' have saved.
            form.cbCheckUpdates.Checked = Not EasyMonSettings.Default.CheckUpdates
            Dim checkUpdates As Boolean = form.cbCheckUpdates.Checked
            clickLink(form.llHomeOnSettings)
            Assert.Equal("Home", form.lWiz.Text)
            form.btHide.PerformClick()
            Assert.Equal("", form.Text)
            ' Reload drops the in-memory values and reads the stored ones back.
            EasyMonSettings.Default.Reload()
            Assert.Equal(checkUpdates, EasyMonSettings.Default.CheckUpdates)
        Finally
            unload(form)
        End Try
    End Sub

    <Fact>
    Public Sub hotKeyDialogsOkMovesWindowsWithTheNewCombinationOnly()
        Dim form As Global.EasyMon.EasyMon = loadedEasyMon()
        Try
            Using dialog As New ChangeHotKey
                dialog.Show()
                ' With Win off and Ctrl on, the label is rebuilt at once to name Control alone.
                dialog.cbWin.Checked = False
                dialog.cbCtrl.Checked = True
                Assert.Equal("Control + arrow keys", dialog.lHotkey.Text)
                dialog.OK_Button.PerformClick()
            End Using
            ' initKeys is given the settings that OK is expected to have written, and the label
            ' and the hot keys follow them.
            form.initKeys(EasyMonSettings.Default.keyWin, EasyMonSettings.Default.keyCtrl, EasyMonSettings.Default.keyShift, EasyMonSettings.Default.keyAlt)
            Assert.Equal("Control + arrow keys", form.lHotKeys.Text)
            Using f As Form = focusedWindow(New Rectangle(1124, 100, 300, 200))
                typeKeys("super+Right")
                ' The old Win combination must no longer move the window.
                Assert.Equal(1124, f.Left)
                typeKeys("ctrl+Right")
                Assert.True(waitFor(Function() f.Left = 2404))
            End Using
        Finally
            EasyMonSettings.Default.keyWin = True
            EasyMonSettings.Default.keyCtrl = False
            unload(form)
        End Try
    End Sub

    <Fact>
    Public Sub hotKeyDialogsCancelChangesNothing()
        ' Only a stored Shift, which Cancel must not write, could make the check after Reload
        ' fail.
        EasyMonSettings.Default.keyShift = False
        Using dialog As New ChangeHotKey
            dialog.Show()
            dialog.cbShift.Checked = True
            dialog.Cancel_Button.PerformClick()
        End Using
        EasyMonSettings.Default.Reload()
        Assert.False(EasyMonSettings.Default.keyShift)
    End Sub

    <Fact>
    Public Sub helpLinksSayWhereToGoWhenNoBrowserStarts()
        Dim form As Global.EasyMon.EasyMon = loadedEasyMon()
        Try
            ' Each box is closed as it opens and its text is kept, so the modal boxes do not stall
            ' the test.
            Using boxes As New MessageBoxes
                form.ManageSettingsToolStripMenuItem.PerformClick()
                form.btGoHelp.PerformClick()
                ' With no browser starting, the manual button, Button2 and the tray's Online Help
                ' each show a box.
                form.btOnlineManual.PerformClick()
                form.Button2.PerformClick()
                form.OnlineHelpToolStripMenuItem1.PerformClick()
                Assert.Equal(3, boxes.texts.Count)
                Assert.Contains("Please visit http://www.vendor.example and navigate to EasyMon.", boxes.texts(0))
                Assert.Contains("Please visit http://www.vendor.example/support.html.", boxes.texts(1))
                Assert.Equal(boxes.texts(0), boxes.texts(2))
            End Using
        Finally
            unload(form)
        End Try
    End Sub

    <Fact>
    Public Sub overlayShowsTheWindowsFullTitleAndEachMove()
        EasyMonSettings.Default.showGlass = True
        Dim form As Global.EasyMon.EasyMon = loadedEasyMon()
        Try
            Dim glass As EasyGlass = Application.OpenForms.OfType(Of EasyGlass).Single(Function(g) g.Visible)
            Assert.True(glass.Visible)
            ' The overlay should sit 2 pixels in from the right edge of the primary screen's
            ' working area.
            Assert.Equal(Screen.PrimaryScreen.WorkingArea.Right - 2, glass.Right)
            Using f As Form = focusedWindow(New Rectangle(1124, 100, 300, 200), "Overlay title")
                typeKeys("super+Right")
                Assert.True(waitFor(Function() glass.lMessage.Text.EndsWith(" Right from L:1124 to L:2404")))
                Assert.StartsWith("EasyMon :: Overlay title hwnd:", glass.Label1.Text)
            End Using
            ' A title 600 characters longer checks that the overlay shows the title in full, and
            ' any box shown meanwhile is closed.
            Using boxes As New MessageBoxes, f As Form = focusedWindow(New Rectangle(1124, 100, 300, 200), "Overlay title " & New String("x"c, 600))
                typeKeys("super+Right")
                Assert.True(waitFor(Function() glass.Label1.Text.StartsWith("EasyMon :: " & f.Text & " hwnd:")))
            End Using
        Finally
            EasyMonSettings.Default.showGlass = False
            unload(form)
        End Try
    End Sub

    <Fact>
    Public Sub doubleClickOnTheTopLeftBoxRunsTheWizardAgain()
        Dim form As Global.EasyMon.EasyMon = loadedEasyMon()
        Try
            Dim wizard As FirstTimeWizard = Global.EasyMon.My.MyProject.Forms.FirstTimeWizard
            Dim title As String = Nothing
            ' Records the title and closes the wizard as soon as it shows, so the test does not
            ' wait on it.
            AddHandler wizard.Shown, Sub()
                                         title = wizard.Label1.Text
                                         wizard.Close()
                                     End Sub
            ' OnDoubleClick is protected, so reflection raises DoubleClick on the box as a user's
            ' double click would.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.fakeBoxToTestFirstTimeWiz, {EventArgs.Empty})
            Assert.Equal("Welcome to EasyMon", title)
            ' Running the wizard again is expected to set FirstTime back to True.
            Assert.True(EasyMonSettings.Default.FirstTime)
        Finally
            unload(form)
        End Try
    End Sub
End Class
