''' <summary>
''' xN and yN feed the normal rectangle; xM and yM give the maximized position on screen.
''' </summary>
Public Class ScreenPos
    Public screen As Screen
    Public xN As Integer = 0
    Public yN As Integer = 0
    Public xM As Integer = 0
    Public yM As Integer = 0
End Class
