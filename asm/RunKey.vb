Imports Microsoft.Win32

''' <summary>
''' The Run key that starts programs with Windows, for the current user or, with aAllUsers, for
''' the machine. RunAtStartup.exe and StartupConfig both write it here.
''' </summary>
Public Module RunKey
    Private Const RUN_PATH As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    Private Function openRun(ByVal aAllUsers As Boolean) As RegistryKey
        Dim hive As RegistryKey = If(aAllUsers, Registry.LocalMachine, Registry.CurrentUser)
        Return hive.CreateSubKey(RUN_PATH)
    End Function

    ''' <summary>
    ''' Sets aName = aApp, or with aUnset removes aName.
    ''' </summary>
    Public Sub setRun(ByVal aName As String, ByVal aApp As String, ByVal aAllUsers As Boolean, ByVal aUnset As Boolean)
        Using key As RegistryKey = openRun(aAllUsers)
            If aUnset Then
                key.DeleteValue(aName, False)
            Else
                key.SetValue(aName, aApp)
            End If
        End Using
    End Sub

    Public Function getRun(ByVal aName As String, ByVal aAllUsers As Boolean) As String
        Using key As RegistryKey = openRun(aAllUsers)
            Return CType(key.GetValue(aName), String)
        End Using
    End Function
End Module
