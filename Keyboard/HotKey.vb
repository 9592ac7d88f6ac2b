''' <summary>
''' A key combination for the hook: keyCode is a Windows virtual-key code, the four flags the
''' modifiers that must be down with it, no more and no fewer. swallow keeps the key from other
''' programs when the combination matches.
''' </summary>
Public Class HotKey
    Public enabled As Boolean
    Public ctrl As Boolean
    Public shift As Boolean
    Public alt As Boolean
    Public win As Boolean
    Public keyCode As Integer
    Public swallow As Boolean

    Public Sub New(ByVal aEnabled As Boolean, ByVal aCtrl As Boolean, ByVal aShift As Boolean, ByVal aAlt As Boolean, ByVal aWin As Boolean, ByVal aKeyCode As Integer, ByVal aSwallow As Boolean)
        enabled = aEnabled
        ctrl = aCtrl
        shift = aShift
        alt = aAlt
        win = aWin
        keyCode = aKeyCode
        swallow = aSwallow
    End Sub
End Class
