''' <summary>
''' Builds a hotkey label by appending each selected modifier in Win, Control, Shift, Alt order and
''' ending with "arrow keys"; with none selected it is just "arrow keys".
''' </summary>
Module Util
    Public Function getHotKeyLabel(WinKey As Boolean, ControlKey As Boolean, ShiftKey As Boolean, AltKey As Boolean)
        Dim label As String = ""
        If WinKey Then
            label = label & "Win key + "
        End If
        If ControlKey Then
            label = label & "Control + "
        End If
        If ShiftKey Then
            label = label & "Shift + "
        End If
        If AltKey Then
            label = label & "Alt + "
        End If
        Return label & "arrow keys"
    End Function
End Module
