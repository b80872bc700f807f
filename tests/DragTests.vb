Public Class DragTests
    Inherits FormTest

    ' Works the real pointer with xdotool, as a person would the mouse, and lets the form handle it.
    Private Sub Mouse(actions As String)
        Using xdotool As Process = Process.Start("xdotool", actions)
            Assert.True(PumpUntil(Function() xdotool.HasExited))
        End Using
        PumpUntil(Function() False, 1)
    End Sub

    <Fact>
    Public Sub DraggingTheBodyMovesTheWindowByTheCursorsTravel()
        Form = ShowForm()
        Dim start As Point = Form.Location
        Dim grab As Point = Form.PointToScreen(New Point(80, 190))

        Mouse($"mousemove {grab.X} {grab.Y} mousedown 1")
        Mouse($"mousemove {grab.X + 60} {grab.Y - 40}")
        Mouse("mouseup 1")
        Assert.Equal(New Point(start.X + 60, start.Y - 40), Form.Location)

        ' With no button held the form stays where it is.
        Mouse($"mousemove {grab.X + 10} {grab.Y - 70}")
        Assert.Equal(New Point(start.X + 60, start.Y - 40), Form.Location)
    End Sub

End Class
