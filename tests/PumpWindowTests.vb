Public Class PumpWindowTests

    ''' <summary>Graph 1 (PictureBox4), painted, with every point at 50.</summary>
    Private Function Graph() As PictureBox
        Dim f As ElveRix.Form1 = Start()
        For i As Integer = 0 To 15
            f.accelpumpdata(1, i) = 50
        Next
        Dim pb As PictureBox = Global.ElveRix.My.MyProject.Forms.Form9.PictureBox4
        pb.Refresh()
        Return pb
    End Function

    <Fact>
    Public Sub RubberBandSelectsThePointsInsideAndDragMovesThemWithinRange()
        Dim pb As PictureBox = Graph()
        Dim pump As ElveRix.Form9 = Global.ElveRix.My.MyProject.Forms.Form9
        Dim mx As Single(,) = Field(pump, "Marker_X")
        Dim my As Single(,) = Field(pump, "Marker_Y")
        Dim y As Integer = CInt(my(1, 3))
        ' A band from between points 2 and 3 to between 5 and 6 takes points 3, 4 and 5.
        Mouse(pb, "Down", MouseButtons.Left, CInt((mx(1, 2) + mx(1, 3)) / 2), y - 10)
        Mouse(pb, "Move", MouseButtons.Left, CInt((mx(1, 5) + mx(1, 6)) / 2), y + 10)
        Mouse(pb, "Up", MouseButtons.Left, CInt((mx(1, 5) + mx(1, 6)) / 2), y + 10)

        ' Dragging point 4 up moves the three selected points alike.
        Mouse(pb, "Down", MouseButtons.Left, CInt(mx(1, 4)), y)
        Mouse(pb, "Move", MouseButtons.Left, CInt(mx(1, 4)), y - 20)
        Dim moved As Single = Main.accelpumpdata(1, 4)
        Assert.True(moved > 50)
        Assert.Equal(CSng(Math.Round(moved)), moved)
        For i As Integer = 0 To 15
            Assert.Equal(If(i >= 3 And i <= 5, moved, 50.0F), Main.accelpumpdata(1, i))
        Next
        Assert.False(Main.accelpumpSaveFlag)

        ' Far above the top the values stop at y_max.
        Mouse(pb, "Move", MouseButtons.Left, CInt(mx(1, 4)), -500)
        Mouse(pb, "Up", MouseButtons.Left, CInt(mx(1, 4)), -500)
        Assert.Equal(110.0F, Main.accelpumpdata(1, 3))
        Assert.Equal(50.0F, Main.accelpumpdata(1, 2))
    End Sub

End Class
