Imports System.Reflection
Imports System.Threading

''' <summary>
''' What the tests share: the three monitors of stubs/xorg-monitors.conf, a message loop on the
''' test's thread, xdotool acting as the user, windows of the tests' own, and EasyMon's form as
''' the program loads it.
''' </summary>
Module Desk
    Public ReadOnly middleMonitor As New Rectangle(1024, 0, 1280, 1024)
    Public ReadOnly rightMonitor As New Rectangle(2304, 0, 1024, 768)

    Public Function waitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 5) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        Loop While Now < deadline
        Return False
    End Function

    Public Sub settle(Optional ByVal seconds As Double = 0.4)
        waitFor(Function() False, seconds)
    End Sub

    Public Function run(ByVal file As String, ByVal args As String) As Integer
        Using p As Process = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    ''' <summary>
    ''' Keys as the user types them, e.g. "super+Right".
    ''' </summary>
    Public Sub typeKeys(ByVal combination As String)
        run("xdotool", "key " & combination)
        settle()
    End Sub

    ''' <summary>
    ''' Clicks, as the user does, on the shown window of that name, e.g. a button.
    ''' </summary>
    Public Sub clickOn(ByVal name As String, Optional ByVal clicks As Integer = 1)
        run("xdotool", "search --sync --onlyvisible --name ""^" & name & "$"" mousemove --window %1 8 8 click --repeat " & clicks & " --delay 80 1")
        settle()
    End Sub

    ''' <summary>
    ''' A window of the test's own, shown at aBounds and holding the X focus.
    ''' </summary>
    Public Function focusedWindow(ByVal aBounds As Rectangle, Optional ByVal aTitle As String = "Test window") As Form
        Dim f As New Form With {.Text = aTitle, .FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Bounds = aBounds}
        f.Show()
        waitFor(Function() f.Bounds = aBounds)
        giveFocus(f)
        Return f
    End Function

    ''' <summary>
    ''' Gives the shown form the X input focus, as a click on it would.
    ''' </summary>
    Public Sub giveFocus(ByVal form As Form)
        run("xdotool", "search --name ""^" & form.Text & "$"" windowfocus --sync")
        settle()
    End Sub

    ''' <summary>
    ''' Shows the form as a dialog, as the program does, and acts on it while it is open.
    ''' </summary>
    Public Sub asDialog(ByVal form As Form, ByVal act As Action)
        Dim failure As Exception = Nothing
        AddHandler form.Shown, Sub()
                                   Try
                                       act()
                                   Catch ex As Exception
                                       failure = ex
                                       form.Close()
                                   End Try
                               End Sub
        form.ShowDialog()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' EasyMon's form, loaded as My.Application loads it after the first-time wizard.
    ''' </summary>
    Public Function loadedEasyMon() As Global.EasyMon.EasyMon
        Global.EasyMon.My.MySettings.Default.FirstTime = False
        Global.EasyMon.My.MySettings.Default.Save()
        Dim form As New Global.EasyMon.EasyMon With {.ShowInTaskbar = False}
        form.Show()
        settle()
        Return form
    End Function

    ''' <summary>
    ''' Ends the form's hot keys, which would otherwise go on reacting in later tests.
    ''' </summary>
    Public Sub unload(ByVal form As Global.EasyMon.EasyMon)
        Dim hook As Keyboard.hook = GetType(Global.EasyMon.EasyMon).GetProperty("kbHook", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
        hook.shut()
        form.Tray.Visible = False
        form.Dispose()
    End Sub

    Public Sub clickLink(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>
    ''' Answers the message boxes that the code under test shows: each is closed, its text kept.
    ''' </summary>
    Public Class MessageBoxes
        Implements IDisposable
        Public ReadOnly texts As New List(Of String)
        Private WithEvents timer As New Windows.Forms.Timer With {.Interval = 100}

        Public Sub New()
            timer.Start()
        End Sub

        Private Sub answer(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.GetType().Name = "MessageBoxForm" Then
                    texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    f.Close()
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Dispose()
        End Sub
    End Class
End Module
