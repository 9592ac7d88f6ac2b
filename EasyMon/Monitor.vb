''' <summary>
''' Finds where a window lands when it is shifted one screen left or right, and returns it as a
''' ScreenPos. In it, xN is the new left of the window's normal rectangle and xM is the target
''' screen's left edge. Both functions scan Screen.AllScreens and keep the window's offset from its
''' current screen. With one screen or no neighbour, xN stays aLeftPos and xM stays 0, which Mover
''' reads as no move. yM is never set here and stays 0.
''' </summary>
Module Monitor
    Public Function goLeft(ByVal aMiddlePos As Integer, ByVal aLeftPos As Integer) As ScreenPos
        Dim res As New ScreenPos
        res.xN = aLeftPos
        res.xM = 0

        If System.Windows.Forms.Screen.AllScreens.Length <= 1 Then
            Return res
        End If
        Dim left As Integer = -1000000000
        Dim right As Integer = -1000000000
        Dim found As Boolean = False
        Dim i As Integer

        For i = 0 To System.Windows.Forms.Screen.AllScreens.Length - 1
            Dim curScreen As System.Windows.Forms.Screen
            curScreen = System.Windows.Forms.Screen.AllScreens(i)
            ' Keeps the screen whose right edge is at or left of the middle point and closest to
            ' it; on a tie the later screen in the list wins.
            If curScreen.Bounds.Right <= aMiddlePos And curScreen.Bounds.Right >= right Then
                left = curScreen.Bounds.Left
                right = curScreen.Bounds.Right
                res.screen = curScreen
                found = True
            End If
        Next

        If found Then
            ' Example: the target screen spans 0..1920 and the window's left is 2000 on a screen
            ' starting at 1920, so xN = 0 + (2000 - 1920) = 80.
            res.xN = left + (aLeftPos - right)
            res.xM = left
        Else
            res.xN = aLeftPos
            res.xM = 0
        End If
        Return res
    End Function
    Public Function goRight(ByVal aMiddlePos As Integer, ByVal aLeftPos As Integer) As ScreenPos
        Dim res As New ScreenPos
        res.xN = aLeftPos
        res.xM = 0

        If System.Windows.Forms.Screen.AllScreens.Length <= 1 Then
            Return res
        End If
        Dim left As Integer = 1000000000
        Dim found As Boolean = False
        Dim i As Integer
        Dim left_i As Integer
        Dim right_i As Integer
        Dim aLeft As Integer = 0

        For i = 0 To System.Windows.Forms.Screen.AllScreens.Length - 1
            left_i = System.Windows.Forms.Screen.AllScreens(i).Bounds.Left
            right_i = System.Windows.Forms.Screen.AllScreens(i).Bounds.Right
            If left_i <= aMiddlePos And right_i >= aMiddlePos Then
                aLeft = System.Windows.Forms.Screen.AllScreens(i).Bounds.Left
            End If

            ' Keeps the nearest screen that starts right of the middle point. aLeft is the left of
            ' the screen holding that point, or 0 if none does. Example: current screen 0..1920,
            ' window left 100, target starts at 1920, so xN = 1920 + 100 = 2020.
            If left_i > aMiddlePos And left_i < left Then
                left = System.Windows.Forms.Screen.AllScreens(i).Bounds.Left
                res.screen = System.Windows.Forms.Screen.AllScreens(i)
                found = True
            End If
        Next

        If found Then
            res.xN = left + (aLeftPos - aLeft)
            res.xM = left
        Else
            res.xN = aLeftPos
            res.xM = 0
        End If
        Return res
    End Function
End Module
