''' <summary>
''' Checks Keyboard.hook against real key presses typed with xdotool. The first test registers a
''' disabled combination and a Ctrl+Shift+Right one, and expects pressed only for that exact
''' modifier set; the event arrives through the test thread's message loop, which waitFor pumps. The
''' second test runs the hook threaded and expects pressed on a thread other than the test's.
''' </summary>
Public Class HotKeyTests
    <Fact>
    Public Sub hookRaisesPressedForItsExactCombinationOnly()
        Dim kbHook As New Keyboard.hook
        Dim ctrlShiftRight As New Keyboard.HotKey(True, True, True, False, False, Keys.Right, True)
        Dim disabled As New Keyboard.HotKey(False, False, False, False, False, Keys.Left, True)
        Dim got As New List(Of Keyboard.HotKey)
        AddHandler kbHook.pressed, Sub(aKey) got.Add(aKey)
        ' With no hook installed yet, shut returns at once.
        kbHook.shut()
        kbHook.addKeyComb(disabled)
        kbHook.addKeyComb(ctrlShiftRight)
        kbHook.start()
        Try
            typeKeys("ctrl+Right")
            typeKeys("Left")
            Assert.Empty(got)
            typeKeys("ctrl+shift+Right")
            Assert.True(waitFor(Function() got.Count = 1))
            Assert.Same(ctrlShiftRight, got(0))
        Finally
            kbHook.shut()
        End Try
    End Sub

    <Fact>
    Public Sub threadedHookRaisesPressedOnItsOwnThread()
        Dim kbHook As New Keyboard.hook With {.threaded = True}
        Dim pressedOn As Threading.Thread = Nothing
        AddHandler kbHook.pressed, Sub(aKey) pressedOn = Threading.Thread.CurrentThread
        kbHook.addKeyComb(New Keyboard.HotKey(True, False, False, True, False, Keys.Down, False))
        kbHook.start()
        Try
            typeKeys("alt+Down")
            Assert.True(waitFor(Function() pressedOn IsNot Nothing))
            Assert.NotSame(Threading.Thread.CurrentThread, pressedOn)
        Finally
            kbHook.shut()
        End Try
    End Sub
End Class
