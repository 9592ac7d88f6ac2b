''' <summary>
''' A plain About box: the product's name and version, and OK.
''' </summary>
Public Class About
    Inherits Form

    ''' <summary>
    ''' Lays the dialog out by hand: the two labels sit 24 pixels apart, with OK below them, all
    ''' inside the 200 by 100 client area.
    ''' </summary>
    Public Sub New()
        Dim lName As New Label With {.Text = Application.ProductName, .AutoSize = True, .Location = New Point(12, 12)}
        Dim lVersion As New Label With {.Text = "Version " & Application.ProductVersion, .AutoSize = True, .Location = New Point(12, 36)}
        ' Its DialogResult closes a dialog opened with ShowDialog and returns OK, and AcceptButton
        ' lets Enter do the same.
        Dim btOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(110, 64)}
        Controls.AddRange(New Control() {lName, lVersion, btOK})
        AcceptButton = btOK
        Text = "About " & Application.ProductName
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(200, 100)
    End Sub
End Class
