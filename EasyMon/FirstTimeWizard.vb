' A first-run wizard whose page-flow control raises validatePage; on the last page it applies the
' user's choices and closes. Startup registration is handed to a RunAtStartup.exe helper in this
' assembly's folder, which gets the entry executable's name and path and is waited on for up to
' ten seconds. The update-check choice and first-run markers are stored in My.Settings, and online
' help is opened only when its checkbox is ticked.
Imports System.IO

Public Class FirstTimeWizard

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the last page triggers any action; earlier pages pass validation without changing
    ''' settings.
    ''' </summary>
    Private Sub PageFlow1_validatePage(ByVal aValidator As cegui.PageFlow.Validator) Handles PageFlow1.validatePage
        If aValidator.atLastPage Then
            Me.runAtStartup(System.Reflection.Assembly.GetEntryAssembly.Location, Me.rbStartup.Checked, False, False)
            My.Settings.CheckUpdates = Me.rbCheckForUpdates.Checked
            If Me.cbLearnEasyMon.Checked Then
                Me.goHelp()
            End If
            ' FirstRun is stamped only while FirstTime is still set, so running the wizard again
            ' keeps the original date.
            If My.Settings.FirstTime Then
                My.Settings.FirstTime = False
                My.Settings.FirstRun = Now()
            End If
            Me.Close()
        End If
    End Sub

    Private Sub goHelp()
        Try
            ' The product version goes into the help query string; if the browser cannot start, a
            ' message is shown instead of an exception escaping.
            System.Diagnostics.Process.Start("http://www.vendor.example/products/easymon/easymonmanual.html?version=" & Application.ProductVersion & "#moveapps")
        Catch ex As Exception
            MsgBox("The online help could not be started automatically." & vbCrLf & _
                  "Please visit http://www.vendor.example and navigate to EasyMon.")
        End Try
    End Sub

    Private Function getAppName(ByVal aAppPath As String) As String
        ' Keeps only the file name with extension, e.g. "C:\Apps\EasyMon.exe" gives "EasyMon.exe".
        Return New FileInfo(aAppPath).Name
    End Function

    Private Function runAtStartup(ByVal aAppPathAndExe As String, ByVal doRun As Boolean, ByVal aAllUsers As Boolean, ByVal aDebug As Boolean) As Boolean
        Dim lResult As Boolean
        Dim lAppName As String

        If aDebug Then
            MsgBox("Now saving " & aAppPathAndExe & " RAS:" & doRun & ", for all:" & aAllUsers)
        End If
        Dim lpi As New System.Diagnostics.ProcessStartInfo
        lpi.UseShellExecute = True
        lpi.WorkingDirectory = Environment.CurrentDirectory
        ' The startup helper lies in the same folder as this assembly
        Dim info As FileInfo = New FileInfo(Reflection.Assembly.GetExecutingAssembly.Location)
        Dim folder As String = info.DirectoryName
        ' The helper path comes from the executing assembly's folder, not from the working
        ' directory set above.
        lpi.FileName = folder & "\RunAtStartup.exe"
        lAppName = getAppName(aAppPathAndExe)
        ' Example: "C:\Apps\EasyMon.exe" gives arguments ' -name=EasyMon.exe
        ' -app="C:\Apps\EasyMon.exe"', and doRun False appends " -unset".
        lpi.Arguments = " -name=" & lAppName & " -app=""" & aAppPathAndExe & """"
        If aAllUsers Then
            lpi.Arguments = lpi.Arguments & " -allusers"
        End If
        If Not doRun Then
            lpi.Arguments = lpi.Arguments & " -unset"

        End If
        Try
            'Start the process using the info.
            Dim proc As System.Diagnostics.Process = System.Diagnostics.Process.Start(lpi)
            ' Waits at most 10,000 ms and does not read the exit code, so True means only that the
            ' helper was started.
            proc.WaitForExit(10 * 1000)
            lResult = True
        Catch ex2 As System.IO.FileNotFoundException
            ' A missing helper reports its path, and lResult keeps its default of False.
            MsgBox("Could not set startup behaviour: " & ex2.Message & vbCrLf & lpi.FileName)
        Catch ex3 As Exception
            MsgBox("Could not set startup behaviour: " & ex3.Message & vbCrLf & lpi.FileName)
            lResult = False
        End Try
        runAtStartup = lResult
    End Function
End Class
