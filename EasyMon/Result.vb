''' <summary>
''' Holds a move's outcome; withMessage and withException fill fields and return the same instance
''' for one-line returns. withException uses the exception's Message when no message is given. hWnd
''' starts at -1, which Mover reads as no handle.
''' </summary>
Public Class Result
    Public message As String
    Public exception As Exception
    Public hWnd As Long = -1
    Public fromLeft As Point
    Public toLeft As Point


    Public Function withMessage(ByVal aMessage As String) As Result
        message = aMessage
        Return Me
    End Function

    Public Function withException(ByVal aException As Exception, Optional ByVal aMessage As String = Nothing) As Result
        If (Not aMessage Is Nothing) Then
            message = aMessage
        Else
            message = aException.Message
        End If
        exception = aException
        Return Me
    End Function

End Class
