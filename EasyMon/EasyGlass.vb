''' <summary>
''' Form that takes focus on load; its button exits the whole application rather than closing this
''' form.
''' </summary>
Public Class EasyGlass

    Private Sub EasyGlass_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Focus()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Application.Exit()
    End Sub
End Class
