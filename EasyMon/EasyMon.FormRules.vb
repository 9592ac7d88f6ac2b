''' <summary>
''' Four rules of WinForms that the EasyMon form relies on and that Mono does not keep.
''' </summary>
Partial Class EasyMon

    Private loadedOnce As Boolean = False
    Private closingUnderWay As Boolean = False

    ''' <summary>
    ''' WinForms raises Load once, before the form is first shown. Mono raises it again each time
    ''' the window is created anew, as showMe's change of ShowInTaskbar does, and EasyMon_Load would
    ''' then start EasyMon again and hide the settings window as it opens.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        If loadedOnce Then Exit Sub
        loadedOnce = True
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' WinForms shows a form that Load minimized and hid, as hideMe does, as a minimized window,
    ''' off the monitors. Mono, with no window manager to minimize it, shows it open once Load ends,
    ''' so it is hidden again. ShowInTaskbar is the shown flag, as in dopopup.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        MyBase.SetVisibleCore(value)
        If value AndAlso Not ShowInTaskbar Then MyBase.SetVisibleCore(False)
    End Sub

    ''' <summary>
    ''' WinForms lets no close or Application.Exit start while one is under way. Mono does, and
    ''' doshut, which closes and exits again from FormClosing, would call itself without end.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If closingUnderWay Then
            e.Cancel = True
            Exit Sub
        End If
        closingUnderWay = True
        Try
            MyBase.OnFormClosing(e)
        Finally
            closingUnderWay = False
        End Try
    End Sub

    ''' <summary>
    ''' WinForms disposes the tray icon with the form's components. Mono's NotifyIcon does not join
    ''' the container that it is given, and its finalizer then waits on a display that is gone.
    ''' </summary>
    Private Sub disposeTray() Handles Me.Disposed
        Tray.Dispose()
    End Sub
End Class
