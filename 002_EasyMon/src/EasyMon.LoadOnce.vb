Partial Class EasyMon

    Private loadedOnce As Boolean = False

    ''' <summary>
    ''' WinForms raises Load once, before the form is first shown. Mono raises it again each time
    ''' the window is created anew, as showMe's change of ShowInTaskbar does, and Form1_Load would
    ''' then start EasyMon again and hide the settings window as it opens.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        If loadedOnce Then Exit Sub
        loadedOnce = True
        MyBase.OnLoad(e)
    End Sub
End Class
