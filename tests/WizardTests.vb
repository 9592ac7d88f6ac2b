Imports EasyMonSettings = EasyMon.My.MySettings

''' <summary>
''' The wizard tests share persisted settings and the user startup entry, so each test sets the
''' starting values it relies on.
''' </summary>
Public Class WizardTests
    Private ReadOnly appName As String = IO.Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location)

    ''' <summary>
    ''' Clicks through every wizard page in order inside asDialog and picks the startup choice from
    ''' runAtStartup. It also goes back once to check that Previous returns to the welcome page.
    ''' </summary>
    Private Sub finish(ByVal runAtStartup As Boolean)
        Dim wizard As New FirstTimeWizard
        asDialog(wizard, Sub()
                             Assert.Equal("Welcome to EasyMon", wizard.Label1.Text)
                             Assert.Equal("Start", wizard.Button2.Text)
                             ' On the welcome page Button1 is hidden, so Button2 is the only way
                             ' forward.
                             Assert.False(wizard.Button1.Visible)
                             wizard.Button2.PerformClick()
                             Assert.Equal("Automatic Startup", wizard.Label1.Text)
                             Assert.Equal("Next", wizard.Button2.Text)
                             Assert.Equal("Previous", wizard.Button1.Text)
                             wizard.Button1.PerformClick()
                             Assert.Equal("Welcome to EasyMon", wizard.Label1.Text)
                             wizard.Button2.PerformClick()
                             ' Both radio buttons are set so that the choice does not depend on
                             ' which one the designer checks by default.
                             wizard.rbStartup.Checked = runAtStartup
                             wizard.RadioButton2.Checked = Not runAtStartup
                             wizard.Button2.PerformClick()
                             Assert.Equal("Automatic updates", wizard.Label1.Text)
                             ' Choosing no update checks is what later makes CheckUpdates False.
                             wizard.rbDoNotCheckForUpdates.Checked = True
                             wizard.Button2.PerformClick()
                             Assert.Equal("Done!", wizard.Label1.Text)
                             Assert.Equal("Finish", wizard.Button2.Text)
                             ' On the last page Button1 reads "Back" instead of "Previous".
                             Assert.Equal("Back", wizard.Button1.Text)
                             wizard.cbLearnEasyMon.Checked = False
                             wizard.Button2.PerformClick()
                         End Sub)
    End Sub

    <Fact>
    Public Sub finishRegistersOrRemovesTheProgramAndSavesTheChoices()
        ' Both flags start as True so the asserts below can see the wizard switch them to False.
        EasyMonSettings.Default.FirstTime = True
        EasyMonSettings.Default.CheckUpdates = True
        finish(True)
        Assert.Equal(Reflection.Assembly.GetEntryAssembly().Location, asm.RunKey.getRun(appName, False))
        Assert.False(EasyMonSettings.Default.CheckUpdates)
        Assert.False(EasyMonSettings.Default.FirstTime)
        Dim firstRun As Date = EasyMonSettings.Default.FirstRun
        ' FirstRun must be a time from the last minute, so it was recorded by this finish.
        Assert.True(Now.Subtract(firstRun).TotalMinutes < 1)

        ' A second pass with no startup must remove the user entry.
        finish(False)
        Assert.Null(asm.RunKey.getRun(appName, False))
        ' FirstRun keeps the value from the first pass, so a later finish does not overwrite it.
        Assert.Equal(firstRun, EasyMonSettings.Default.FirstRun)
    End Sub
End Class
