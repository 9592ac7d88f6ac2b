Imports System.IO

''' <summary>
''' The "start with Windows" box: read() shows whether the running program stands in the current
''' user's Run key, save() writes or removes it, and a change by the user raises settingsChanged.
''' </summary>
Public Class StartupConfig
    Inherits UserControl

    Public Event settingsChanged()

    Private WithEvents cbStartup As New CheckBox
    Private reading As Boolean = False

    Public Sub New()
        cbStartup.Text = "start with Windows"
        cbStartup.AutoSize = True
        cbStartup.Location = New Drawing.Point(3, 6)
        Controls.Add(cbStartup)
        Size = New Drawing.Size(212, 30)
    End Sub

    Private Function appPath() As String
        Return Reflection.Assembly.GetEntryAssembly.Location
    End Function

    Private Function appName() As String
        Return New FileInfo(appPath()).Name
    End Function

    Public Sub read()
        reading = True
        cbStartup.Checked = getRun(appName(), False) IsNot Nothing
        reading = False
    End Sub

    Public Sub save()
        setRun(appName(), appPath(), False, Not cbStartup.Checked)
    End Sub

    Private Sub cbStartup_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbStartup.CheckedChanged
        If Not reading Then
            RaiseEvent settingsChanged()
        End If
    End Sub
End Class
