''' <summary>
''' Checks that the RunAtStartup helper and the StartupConfig form read and write the startup
''' entries kept by asm.RunKey, where the boolean passed to getRun picks the machine entry (True) or
''' the user entry (False). The first test runs the helper under mono and expects zero from run on
''' success. The second test drives the form's single check box and counts settingsChanged events.
''' </summary>
Public Class StartupTests
    ''' <summary>
    ''' The helper executable is expected in the same folder as the assembly that defines
    ''' StartupConfig.
    ''' </summary>
    Private ReadOnly helper As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(asm.StartupConfig).Assembly.Location), "RunAtStartup.exe")

    <Fact>
    Public Sub runAtStartupSetsAndUnsetsTheRunValueOfTheUserOrTheMachine()
        ' The embedded quotes keep the path with a space as one argument, so the stored value
        ' includes "my tools".
        Assert.Equal(0, run("mono", """" & helper & """ -name=Tool.exe -app=""/opt/my tools/Tool.exe"""))
        Assert.Equal("/opt/my tools/Tool.exe", asm.RunKey.getRun("Tool.exe", False))
        Assert.Null(asm.RunKey.getRun("Tool.exe", True))
        Assert.Equal(0, run("mono", """" & helper & """ -name=Tool.exe -app=""/opt/Tool.exe"" -allusers"))
        Assert.Equal("/opt/Tool.exe", asm.RunKey.getRun("Tool.exe", True))
        ' Without -allusers, -unset removes only the user entry, and the machine entry is left in
        ' place.
        Assert.Equal(0, run("mono", """" & helper & """ -name=Tool.exe -unset"))
        Assert.Null(asm.RunKey.getRun("Tool.exe", False))
        Assert.Equal("/opt/Tool.exe", asm.RunKey.getRun("Tool.exe", True))
        ' A call that gives -app but no -name must fail with a nonzero result.
        Assert.NotEqual(0, run("mono", """" & helper & """ -app=""/opt/Tool.exe"""))
    End Sub

    <Fact>
    Public Sub startupBoxReadsSavesAndReportsOnlyTheUsersChanges()
        Dim appName As String = IO.Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location)
        Dim changes As Integer = 0
        Using config As New asm.StartupConfig
            Dim box As CheckBox = config.Controls.OfType(Of CheckBox).Single()
            AddHandler config.settingsChanged, Sub() changes += 1
            asm.RunKey.setRun(appName, "/somewhere/" & appName, False, False)
            config.read()
            Assert.True(box.Checked)
            asm.RunKey.setRun(appName, "", False, True)
            config.read()
            Assert.False(box.Checked)
            ' read only loads the state into the box and raises no settingsChanged.
            Assert.Equal(0, changes)
            box.Checked = True
            Assert.Equal(1, changes)
            config.save()
            ' save stores the entry assembly's own path, not the "/somewhere/" value written
            ' earlier.
            Assert.Equal(Reflection.Assembly.GetEntryAssembly().Location, asm.RunKey.getRun(appName, False))
            box.Checked = False
            config.save()
            Assert.Null(asm.RunKey.getRun(appName, False))
        End Using
    End Sub
End Class
