Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Global hot keys on Windows' low-level keyboard hook. The hook follows the modifier keys from
''' the key events it sees and raises pressed for a key-down whose code and exact set of modifiers
''' match an enabled combination. threaded False raises pressed on the thread that called start();
''' threaded True runs the hook on a thread of its own, with its own message loop, and raises it
''' there.
''' </summary>
Public Class hook
    Public Event pressed(ByVal aKey As HotKey)
    Public threaded As Boolean = False

    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104

    Private Structure KBDLLHOOKSTRUCT
        Dim vkCode As Integer
        Dim scanCode As Integer
        Dim flags As Integer
        Dim time As Integer
        Dim dwExtraInfo As IntPtr
    End Structure

    Private Delegate Function LowLevelKeyboardProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByRef lParam As KBDLLHOOKSTRUCT) As IntPtr

    <DllImport("user32.dll")>
    Private Shared Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As LowLevelKeyboardProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As IntPtr
    End Function
    <DllImport("user32.dll")>
    Private Shared Function CallNextHookEx(ByVal hhk As IntPtr, ByVal nCode As Integer, ByVal wParam As IntPtr, ByRef lParam As KBDLLHOOKSTRUCT) As IntPtr
    End Function
    <DllImport("user32.dll")>
    Private Shared Function UnhookWindowsHookEx(ByVal hhk As IntPtr) As Boolean
    End Function

    Private keyCombs As New List(Of HotKey)
    ' Kept in a field so the delegate lives as long as the native hook that calls it.
    Private proc As LowLevelKeyboardProc
    Private hHook As IntPtr = IntPtr.Zero
    Private owner As Control
    Private loopThread As Thread
    Private ctrlDown, shiftDown, altDown, winDown As Boolean

    Public Sub resetKeyComb()
        keyCombs.Clear()
    End Sub

    Public Sub addKeyComb(ByVal aKey As HotKey)
        keyCombs.Add(aKey)
    End Sub

    Public Sub start()
        If Not threaded Then
            install()
            Exit Sub
        End If
        Dim installed As New ManualResetEvent(False)
        loopThread = New Thread(Sub()
                                    install()
                                    installed.Set()
                                    ' The thread's message loop, until shut() takes the hook away.
                                    Do While hHook <> IntPtr.Zero
                                        Application.DoEvents()
                                        Thread.Sleep(10)
                                    Loop
                                End Sub)
        loopThread.IsBackground = True
        loopThread.Start()
        installed.WaitOne()
    End Sub

    ''' <summary>
    ''' Installs the hook for the calling thread, with a control of that thread to raise pressed on.
    ''' </summary>
    Private Sub install()
        owner = New Control()
        ' Reading Handle creates the control's window on this thread.
        Dim ownerWindow As IntPtr = owner.Handle
        proc = AddressOf hookProc
        hHook = SetWindowsHookEx(WH_KEYBOARD_LL, proc, Marshal.GetHINSTANCE(GetType(hook).Module), 0)
    End Sub

    Public Sub shut()
        If hHook = IntPtr.Zero Then Exit Sub
        UnhookWindowsHookEx(hHook)
        hHook = IntPtr.Zero
        If loopThread IsNot Nothing Then
            loopThread.Join()
            loopThread = Nothing
        End If
    End Sub

    Private Function hookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByRef lParam As KBDLLHOOKSTRUCT) As IntPtr
        If nCode >= 0 Then
            Dim down As Boolean = (wParam.ToInt32() = WM_KEYDOWN OrElse wParam.ToInt32() = WM_SYSKEYDOWN)
            Select Case lParam.vkCode
                Case Keys.ControlKey, Keys.LControlKey, Keys.RControlKey
                    ctrlDown = down
                Case Keys.ShiftKey, Keys.LShiftKey, Keys.RShiftKey
                    shiftDown = down
                Case Keys.Menu, Keys.LMenu, Keys.RMenu
                    altDown = down
                Case Keys.LWin, Keys.RWin
                    winDown = down
                Case Else
                    If down Then
                        For Each key As HotKey In keyCombs
                            If key.enabled AndAlso key.keyCode = lParam.vkCode AndAlso key.ctrl = ctrlDown AndAlso key.shift = shiftDown AndAlso key.alt = altDown AndAlso key.win = winDown Then
                                raisePressed(key)
                                If key.swallow Then Return New IntPtr(1)
                                Exit For
                            End If
                        Next
                    End If
            End Select
        End If
        Return CallNextHookEx(hHook, nCode, wParam, lParam)
    End Function

    ''' <summary>
    ''' Raised on the owner's thread, so the hook itself returns at once.
    ''' </summary>
    Private Sub raisePressed(ByVal aKey As HotKey)
        owner.BeginInvoke(New MethodInvoker(Sub() RaiseEvent pressed(aKey)))
    End Sub
End Class
