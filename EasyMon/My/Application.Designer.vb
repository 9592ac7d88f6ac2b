Namespace My

    ' Starts the EasyMon form; My.Settings are saved when the program ends.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.EasyMon.EasyMon
            ' The form lives in the tray. Under Mono, hideMe's change of ShowInTaskbar during the first
            ' Load recreates the window while it is still being shown, and that never returns.
            Me.MainForm.ShowInTaskbar = False
        End Sub

        ' Mono finalizes the forms left undisposed after its X connection is gone, and hangs or fails
        ' there: the dialogs shown with ShowDialog, which keep their owner, and the main form, which
        ' Mono's Application.Exit misses once showMe has created its window anew, with the tray icon.
        Protected Overrides Sub OnShutdown()
            My.Forms.ChangeHotKey = Nothing
            My.Forms.FirstTimeWizard = Nothing
            My.Forms.EasyMon = Nothing
            MyBase.OnShutdown()
        End Sub
    End Class
End Namespace
