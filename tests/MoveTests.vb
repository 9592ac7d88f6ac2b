''' <summary>
''' Calls Mover directly on the focused window, over the monitors Desk describes: the left one
''' starts at 0, the middle at 1024 and the right at 2304. A move should keep the window's offset
''' within its monitor, so a window 100 pixels into the middle monitor lands 100 pixels into the
''' right one. Each result's message names the direction and the left edges before and after. A
''' maximized window is expected to fill the monitor it moves to.
''' </summary>
Public Class MoveTests
    <Fact>
    Public Sub normalWindowMovesRightAndLeftKeepingItsOffset()
        Using f As Form = focusedWindow(New Rectangle(1124, 100, 300, 200))
            Assert.Equal("Right from L:1124 to L:2404", Mover.moveRight().message)
            Assert.True(waitFor(Function() f.Bounds = New Rectangle(2404, 100, 300, 200)))
            Assert.Equal("Already at most right screen", Mover.moveRight().message)
            Assert.Equal("Left from L:2404 to L:1124", Mover.moveLeft().message)
            Assert.True(waitFor(Function() f.Bounds = New Rectangle(1124, 100, 300, 200)))
            Mover.moveLeft()
            Assert.True(waitFor(Function() f.Bounds = New Rectangle(100, 100, 300, 200)))
            Assert.Equal("Alreay at most left screen", Mover.moveLeft().message)
        End Using
    End Sub

    <Fact>
    Public Sub maximizedWindowOnTheRightMonitorFillsTheMiddleOneWhenMovedLeft()
        Using f As Form = focusedWindow(New Rectangle(2404, 100, 300, 200))
            Mover.moveUp()
            Assert.True(waitFor(Function() f.Bounds = rightMonitor))
            Assert.Equal("Max Left from L:2404 to L:1124", Mover.moveLeft().message)
            Assert.True(waitFor(Function() f.Bounds = middleMonitor))
            Mover.moveDown()
            Assert.True(waitFor(Function() f.Bounds = New Rectangle(1124, 100, 300, 200)))
        End Using
    End Sub

    <Fact>
    Public Sub upAndDownStepTheWindowsState()
        Using f As Form = focusedWindow(New Rectangle(1124, 100, 300, 200))
            Mover.moveUp()
            Assert.True(waitFor(Function() f.Bounds = middleMonitor))
            Mover.moveUp()
            Mover.moveDown()
            Assert.True(waitFor(Function() f.Bounds = New Rectangle(1124, 100, 300, 200)))
            Mover.moveDown()
            ' Two Downs from a normal window leave it in a state where moveRight reports Not moved
            ' with the placement's type name, and one Up restores it.
            Assert.Equal("Not moved: EasyMon.Mover+WINDOWPLACEMENT", Mover.moveRight().message)
            Mover.moveDown()
            Mover.moveUp()
            Assert.Equal("Right from L:1124 to L:2404", Mover.moveRight().message)
        End Using
    End Sub
End Class
