' Changes the foreground window through user32 calls. moveUp and moveDown step its show state
' between minimized, normal and maximized by rewriting only showCmd of its WINDOWPLACEMENT.
' moveLeft and moveRight ask Monitor for the neighbouring screen. A maximized window is hidden,
' stretched over the target working area, given a shifted placement and shown again. A normal
' window is only repositioned horizontally at its current size, and each outcome comes back as a
' Result message or captured exception.
Imports System.Runtime.InteropServices
Imports System.Text

Module Mover
    ''' <summary>
    ''' Values equal the Win32 show commands passed to ShowWindow; ShowMaximized and Maximize share
    ''' the value 3.
    ''' </summary>
    Enum WindowShowStyle As UInteger
        Hide = 0
        ShowNormal = 1
        ShowMinimized = 2
        ShowMaximized = 3
        Maximize = 3
        ShowNormalNoActivate = 4
        Show = 5
        Minimize = 6
        ShowMinNoActivate = 7
        ShowNoActivate = 8
        Restore = 9
        ShowDefault = 10
        ForceMinimized = 11
    End Enum
    ''' <summary>
    ''' These SW_ values are compared with WINDOWPLACEMENT.showCmd, which reports the same
    ''' show-command numbers.
    ''' </summary>
    Private Const SW_HIDE As Integer = 0
    Private Const SW_SHOWNORMAL As Integer = 1
    Private Const SW_SHOWMINIMIZED As Integer = 2
    Private Const SW_SHOWMAXIMIZED As Integer = 3
    Private Const SW_SHOWNOACTIVATE As Integer = 4
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOZORDER As Integer = &H4
    Private Const SWP_NOREDRAW As Integer = &H8
    Private Const SWP_NOACTIVATE As Integer = &H10
    Private Const SC_MAXIMIZE As Integer = &HF030
    Private Const WM_SETREDRAW As Integer = &HB
    Private Const RDW_ALLCHILDREN As Integer = &H80
    Private Const RDW_UPDATENOW As Integer = &H100
    Private Const RDW_ERASE As Integer = &H4
    Private Const RDW_INVALIDATE As Integer = &H1

    Private Structure POINTAPI
        Dim x As Integer
        Dim y As Integer
    End Structure
    Private Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure
    ''' <summary>
    ''' Field order and types follow the Win32 WINDOWPLACEMENT layout. Length must hold
    ''' Marshal.SizeOf of the structure before the placement calls, and every caller here sets it
    ''' first.
    ''' </summary>
    Private Structure WINDOWPLACEMENT
        Dim Length As Integer
        Dim flags As Integer
        Dim showCmd As Integer
        Dim ptMinPosition As POINTAPI
        Dim ptMaxPosition As POINTAPI
        Dim rcNormalPosition As RECT
    End Structure

    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Auto)>
    Public Function GetForegroundWindow() As System.IntPtr
    End Function

    Private Declare Auto Function GetWindowText Lib "user32.dll" _
    (ByVal hwnd As IntPtr, ByVal lpString As StringBuilder, _
   ByVal cch As Integer) As Integer
    Private Declare Auto Function GetWindowTextLength Lib "user32.dll" _
        (ByVal hwnd As IntPtr) As Integer

    <DllImport("user32.dll")>
    Private Function MoveWindow(ByVal hWnd As System.IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Boolean) As Boolean
    End Function
    Private Declare Auto Function ShowWindow Lib "user32.dll" _
    (ByVal hwnd As IntPtr, ByVal nCmdShow As WindowShowStyle) As Boolean
    <DllImport("user32.dll")>
    Private Function GetWindowRect(ByVal hWnd As System.IntPtr, ByRef lpRect As RECT) As Boolean
    End Function

    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As System.IntPtr, ByVal hWndInsertAfter As System.IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    <DllImport("user32.dll")>
    Private Function SetWindowPlacement(ByVal hWnd As System.IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Boolean
    End Function
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function RedrawWindow Lib "user32" (ByVal hWnd As Long, ByVal lprcUpdate As Long, ByVal hrgnUpdate As Long, ByVal fuRedraw As Long) As Long
    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Function GetWindowPlacement(ByVal hwnd As Integer, ByRef lpwndpl As WINDOWPLACEMENT) As Integer
    End Function

    ''' <summary>
    ''' Reads the current placement so the normal rectangle and min/max positions survive, then
    ''' writes it back with only showCmd changed. maximize and minimize below repeat this
    ''' read-modify-write with their own show command.
    ''' </summary>
    Public Sub normalize(ByVal ahWnd As Long)

        Dim placement As WINDOWPLACEMENT

        With placement
            .Length = Marshal.SizeOf(placement)
            GetWindowPlacement(ahWnd, placement)
            .showCmd = SW_SHOWNORMAL
            SetWindowPlacement(ahWnd, placement)
        End With

    End Sub
    Public Sub maximize(ByVal ahWnd As Long)
        Dim placement As WINDOWPLACEMENT

        With placement
            .Length = Marshal.SizeOf(placement)

            GetWindowPlacement(ahWnd, placement)

            .showCmd = SW_SHOWMAXIMIZED

            SetWindowPlacement(ahWnd, placement)
        End With

    End Sub
    Public Sub minimize(ByVal ahWnd As Long)
        Dim placement As WINDOWPLACEMENT

        With placement
            .Length = Marshal.SizeOf(placement)

            GetWindowPlacement(ahWnd, placement)

            .showCmd = SW_SHOWMINIMIZED

            SetWindowPlacement(ahWnd, placement)
        End With

    End Sub
    ''' <summary>
    ''' Steps one state down: maximized becomes normal and normal becomes minimized. A minimized
    ''' window, or a failed read that returns 0, is left alone.
    ''' </summary>
    Public Sub moveDown()
        Dim placement As WINDOWPLACEMENT
        Dim hWnd As Long = GetForegroundWindow()
        Dim placementRead As Integer

        With placement
            .Length = Marshal.SizeOf(placement)
            placementRead = GetWindowPlacement(hWnd, placement)
            If placementRead > 0 Then
                If .showCmd = SW_SHOWMAXIMIZED Then
                    normalize(hWnd)
                ElseIf .showCmd = SW_SHOWNORMAL Then
                    minimize(hWnd)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Steps one state up: normal becomes maximized and minimized becomes normal, while a maximized
    ''' window stays as it is.
    ''' </summary>
    Public Sub moveUp()
        Dim placement As WINDOWPLACEMENT
        Dim hWnd As Long = GetForegroundWindow()
        Dim placementRead As Integer

        With placement
            .Length = Marshal.SizeOf(placement)
            placementRead = GetWindowPlacement(hWnd, placement)
            If placementRead > 0 Then
                If .showCmd = SW_SHOWNORMAL Then
                    maximize(hWnd)
                ElseIf .showCmd = SW_SHOWMINIMIZED Then
                    normalize(hWnd)
                End If
            End If
        End With
    End Sub
    Public Function getWindowTitle() As String
        Dim hWnd As Long = GetForegroundWindow()
        Dim intLength As Integer = GetWindowTextLength(hWnd)
        ' Capacity is the title length and its terminating null, which GetWindowText counts.
        Dim sb As New StringBuilder(intLength + 1)

        GetWindowText(hWnd, sb, intLength + 1)

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' WM_SETREDRAW with wParam 1 resumes painting and 0 suspends it, so each disableRedraw needs a
    ''' matching enableRedraw or the window stops repainting.
    ''' </summary>
    Public Sub enableRedraw(ByVal ahWnd As Long)
        SendMessage(ahWnd, WM_SETREDRAW, 1, 0)
    End Sub
    Public Sub disableRedraw(ByVal ahWnd As Long)
        SendMessage(ahWnd, WM_SETREDRAW, 0, 0)
    End Sub
    Public Function moveRight() As Result
        Dim res As New Result
        Try
            Dim aScreen As System.Windows.Forms.Screen
            res.hWnd = GetForegroundWindow()
            aScreen = System.Windows.Forms.Screen.FromHandle(res.hWnd)

            Dim windowRect As RECT

            GetWindowRect(res.hWnd, windowRect)
            Dim placement As WINDOWPLACEMENT
            placement.Length = Marshal.SizeOf(placement)
            Dim placementRead As Integer = GetWindowPlacement(res.hWnd, placement)
            Dim normLeft As Integer = placement.rcNormalPosition.Left
            Dim normRight As Integer = placement.rcNormalPosition.Right
            Dim normWidth As Integer = normRight - normLeft

            ' VB's / yields a Double that is rounded to even when stored as Integer, so half of an
            ' 801-pixel width gives 400 and half of 803 gives 402.
            Dim nbody As Integer = ((placement.rcNormalPosition.Right - placement.rcNormalPosition.Left) / 2)
            Dim nbodyX As Integer = placement.rcNormalPosition.Left + nbody

            ' Center of the actual window rectangle, used for maximized windows, where it marks
            ' the monitor the window fills.
            Dim mbody As Integer = ((windowRect.Right - windowRect.Left) / 2)
            Dim mbodyX As Integer = windowRect.Left + mbody

            Dim screenInfo = ""

            If placementRead > 0 Then
                If placement.showCmd = SW_SHOWMAXIMIZED Then
                    ' goRight leaves xN equal to normLeft when no screen lies to the right, which
                    ' ends the move here.
                    Dim sp As ScreenPos = Monitor.goRight(mbodyX, normLeft)
                    If sp.xN = normLeft Then
                        Return res.withMessage("Already at most right screen")
                    End If

                    ' The window stays hidden while it is moved and its placement rewritten, so
                    ' intermediate sizes are not shown; the catch block shows it again if anything
                    ' throws.
                    ShowWindow(res.hWnd, WindowShowStyle.Hide)
                    ' sp.screen is set at this point, since goRight changes xN only when it found
                    ' a screen. On major version 6 and later the window takes the full working
                    ' area. Otherwise it is one pixel shorter when the working area is smaller
                    ' than the bounds, e.g. a 1040 working height under a 1080 screen gives 1039.
                    If Environment.OSVersion.Version.Major >= 6 Then
                        MoveWindow(res.hWnd, sp.xM, sp.yM, sp.screen.WorkingArea.Width, sp.screen.WorkingArea.Height, False)
                    Else
                        Dim h As Integer = sp.screen.WorkingArea.Height
                        If (sp.screen.WorkingArea.Height < sp.screen.Bounds.Height) Then
                            h -= 1
                        End If
                        MoveWindow(res.hWnd, sp.xM, sp.yM, sp.screen.WorkingArea.Width, h, False)
                    End If

                    screenInfo = "{" & sp.screen.DeviceName & "} [" & sp.screen.WorkingArea.Width & ":" & sp.screen.WorkingArea.Height & "]"
                    ' The window stays maximized at the target's origin, where yM is 0, and will
                    ' restore to its old normal rectangle shifted horizontally, with width, Top
                    ' and Bottom kept.
                    placement.ptMaxPosition.x = sp.xM
                    placement.ptMaxPosition.y = sp.yM
                    placement.rcNormalPosition.Left = sp.xN
                    placement.rcNormalPosition.Right = sp.xN + normWidth
                    placement.showCmd = SW_SHOWMAXIMIZED

                    SetWindowPlacement(res.hWnd, placement)
                    ShowWindow(res.hWnd, WindowShowStyle.Show)
                    Return res.withMessage("Max R from L:" & normLeft & " to L:" & sp.xN & " " & screenInfo)
                ElseIf placement.showCmd = SW_SHOWNORMAL Then
                    ' Normal windows are located by the center of their normal rectangle.
                    Dim sp As ScreenPos = Monitor.goRight(nbodyX, normLeft)
                    If sp.xN = placement.rcNormalPosition.Left Then
                        Return res.withMessage("Already at most right screen")
                    End If


                    ' SWP_NOSIZE makes the zero cx and cy be ignored, keeping the size; without
                    ' SWP_NOZORDER the zero handle places the window at the top of the z-order.
                    SetWindowPos(res.hWnd, System.IntPtr.Zero, sp.xN, placement.rcNormalPosition.Top, 0, 0, SWP_NOSIZE)
                    Return res.withMessage("Right from L:" & normLeft & " to L:" & sp.xN)
                Else
                    ' Minimized and other show states are reported but not moved.
                    Return res.withMessage("Not moved: " & placement.ToString())
                End If
            Else
                ' After this message box the function falls through and returns res with no
                ' message set.
                MsgBox("The current window location could not be determined!")
            End If
        Catch ex As Exception
            ' hWnd stays -1 until GetForegroundWindow has returned, so this runs only with a real
            ' handle. It shows the window again in case the maximized branch hid it before the
            ' failure, ignoring any error from that attempt.
            If res.hWnd > 0 Then
                Try
                    ShowWindow(res.hWnd, WindowShowStyle.ShowNormal)

                Catch exEx As Exception
                End Try

            End If
            Return res.withException(ex)
        End Try
        Return res
    End Function
    Public Function moveLeft() As Result
        Dim res As New Result
        Try
            Dim windowRect As RECT
            res.hWnd = GetForegroundWindow()

            GetWindowRect(res.hWnd, windowRect)
            Dim placement As WINDOWPLACEMENT
            placement.Length = Marshal.SizeOf(placement)
            Dim placementRead As Integer = GetWindowPlacement(res.hWnd, placement)
            Dim normLeft As Integer = placement.rcNormalPosition.Left
            Dim normRight As Integer = placement.rcNormalPosition.Right
            Dim normWidth As Integer = normRight - normLeft
            Dim nbody As Integer = ((normRight - normLeft) / 2)
            Dim nbodyX As Integer = normLeft + nbody
            Dim mbody As Integer = ((windowRect.Right - windowRect.Left) / 2)
            Dim mbodyX As Integer = windowRect.Left + mbody

            If placementRead > 0 Then
                If placement.showCmd = SW_SHOWMAXIMIZED Then
                    ' Same steps as moveRight but with goLeft, except that MoveWindow repaints on
                    ' version 6 and later.
                    Dim sp As ScreenPos = Monitor.goLeft(mbodyX, normLeft)
                    If (sp.xN = normLeft) Then
                        Return res.withMessage("Alreay at most left screen")
                    End If
                    ShowWindow(res.hWnd, WindowShowStyle.Hide)
                    If Environment.OSVersion.Version.Major >= 6 Then
                        MoveWindow(res.hWnd, sp.xM, sp.yM, sp.screen.WorkingArea.Width, sp.screen.WorkingArea.Height, True)
                    Else
                        Dim h As Integer = sp.screen.WorkingArea.Height
                        If sp.screen.WorkingArea.Height < sp.screen.Bounds.Height Then
                            h -= 1
                        End If
                        MoveWindow(res.hWnd, sp.xM, sp.yM, sp.screen.WorkingArea.Width, h, False)
                    End If


                    placement.ptMaxPosition.x = sp.xM
                    placement.ptMaxPosition.y = sp.yM
                    placement.rcNormalPosition.Left = sp.xN
                    placement.rcNormalPosition.Right = sp.xN + normWidth
                    placement.showCmd = SW_SHOWMAXIMIZED

                    SetWindowPlacement(res.hWnd, placement)
                    ShowWindow(res.hWnd, WindowShowStyle.Show)
                    Return res.withMessage("Max Left from L:" & normLeft & " to L:" & sp.xN)
                ElseIf placement.showCmd = SW_SHOWNORMAL Then
                    Dim sp As ScreenPos = Monitor.goLeft(nbodyX, normLeft)
                    If (sp.xN = placement.rcNormalPosition.Left) Then
                        Return res.withMessage("Alreay at most left screen")
                    End If

                    SetWindowPos(res.hWnd, 0, sp.xN, placement.rcNormalPosition.Top, 0, 0, SWP_NOSIZE)
                    Return res.withMessage("Left from L:" & normLeft & " to L:" & sp.xN)
                Else
                    Return res.withMessage("Not moved: " & placement.ToString())
                End If
            Else
                ' Unlike moveRight, a failed placement read ends with Nothing returned after this
                ' message box.
                MsgBox("The current window location could not be determined!")
            End If
        Catch ex As Exception
            If res.hWnd > 0 Then
                Try
                    ShowWindow(res.hWnd, WindowShowStyle.ShowNormal)

                Catch exEx As Exception
                End Try

            End If
            Return res.withException(ex)
        End Try
        Return Nothing
    End Function
End Module
