''' <summary>
''' RunAtStartup.exe -name=NAME -app="PATH" [-allusers] [-unset]: sets, or with -unset removes,
''' NAME = "PATH" in the Run key of the current user, or of the machine with -allusers.
''' </summary>
Module RunAtStartup
    Function Main(ByVal args() As String) As Integer
        Dim name As String = Nothing
        Dim app As String = ""
        Dim allUsers As Boolean = False
        Dim unset As Boolean = False
        For Each arg As String In args
            If arg.StartsWith("-name=") Then
                name = arg.Substring(6)
            ElseIf arg.StartsWith("-app=") Then
                app = arg.Substring(5)
            ElseIf arg = "-allusers" Then
                allUsers = True
            ElseIf arg = "-unset" Then
                unset = True
            End If
        Next
        If String.IsNullOrEmpty(name) Then
            Console.Error.WriteLine("Usage: RunAtStartup.exe -name=NAME -app=""PATH"" [-allusers] [-unset]")
            Return 2
        End If
        Try
            setRun(name, app, allUsers, unset)
        Catch ex As Exception
            Console.Error.WriteLine("Could not change the Run key: " & ex.Message)
            Return 1
        End Try
        Return 0
    End Function
End Module
