Public Class EditTests

    Private Shared Function Grid() As DataGridView
        Return Main.adjtableform.DataGridViewUserControl1
    End Function

    ''' <summary>A new map whose cells (0, 0) and (1, 0) hold 10 and 2499 and are selected.</summary>
    Private Shared Function TwoCells() As ElveRix.Form1
        Dim f As ElveRix.Form1 = Start()
        f.adjtableform.Activate()
        Grid()(0, 0).Value = 10
        Grid()(1, 0).Value = 2499
        Grid().ClearSelection()
        Grid()(0, 0).Selected = True
        Grid()(1, 0).Selected = True
        Return f
    End Function

    Private Shared Sub AssertCells(ByVal a As Single, ByVal b As Single)
        Assert.Equal(a, CSng(Grid()(0, 0).Value))
        Assert.Equal(b, CSng(Grid()(1, 0).Value))
    End Sub

    <Fact>
    Public Sub IncreaseDecreaseMagnifyAndSetValueFollowTheirTextsWithinRange()
        Dim f As ElveRix.Form1 = TwoCells()
        Assert.Equal("+1", f.ToolStripMenuItem24.Text)
        f.ToolStripMenuItem24.PerformClick()
        AssertCells(11, 2500)
        Assert.Equal("-0.5", f.ToolStripMenuItem31.Text)
        f.ToolStripMenuItem31.PerformClick()
        AssertCells(10.5, 2499.5)
        Assert.Equal("x2.0", f.X20ToolStripMenuItem1.Text)
        f.X20ToolStripMenuItem1.PerformClick()
        AssertCells(21, 2500)
        f.adjtableform.ToolStripMenuItem9.PerformClick()
        AssertCells(20.5, 2499.5)
        Assert.False(f.adjtableSaveFlag)

        f.ValueSetToolStripComboBox.Text = "-7"
        f.ValuesetToolStripButton.PerformClick()
        AssertCells(-7, -7)
        f.ValueSetToolStripComboBox.Text = "3000"
        WithDialogs(Sub() f.ValuesetToolStripButton.PerformClick())
        AssertCells(-7, -7)
        Assert.Contains(Messages, Function(m) m = Global.ElveRix.My.Resources.setting_value_over)
    End Sub

    <Fact>
    Public Sub UndoBringsBackTheTableAndRedoRepeatsTheChange()
        Dim f As ElveRix.Form1 = TwoCells()
        f.ToolStripMenuItem24.PerformClick()
        AssertCells(11, 2500)
        ' Undo after a save leaves the table unsaved.
        f.adjtableSaveFlag = True
        f.UndoUToolStripMenuItem.PerformClick()
        AssertCells(10, 2499)
        Assert.False(f.adjtableSaveFlag)
        f.RedoRToolStripMenuItem.PerformClick()
        AssertCells(11, 2500)
        Assert.True(f.UndoUToolStripMenuItem.Enabled)

        ' Typed values are undone one at a time, the last first.
        TypeInto(0, 0, "111")
        TypeInto(1, 0, "222")
        f.UndoUToolStripMenuItem.PerformClick()
        AssertCells(111, 2500)
        f.UndoUToolStripMenuItem.PerformClick()
        AssertCells(11, 2500)

        ' A new map has nothing to undo, nor has a cell committed unchanged.
        Start()
        TypeInto(0, 0, Nothing)
        Assert.False(f.UndoUToolStripMenuItem.Enabled)
        Assert.False(f.RedoRToolStripMenuItem.Enabled)
        Assert.False(f.adjtableform.UndoToolStripMenuItem.Enabled)
        Assert.False(f.adjtableform.RedoToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub CopiedRowPastesOntoAnotherRow()
        Dim f As ElveRix.Form1 = Start()
        f.adjtableform.Activate()
        For c As Integer = 0 To 28
            Grid()(c, 2).Value = c * 3
        Next
        HeaderClick(-1, 2)
        f.CopyCToolStripMenuItem.PerformClick()
        HeaderClick(-1, 5)
        f.adjtableSaveFlag = True
        f.PastePToolStripMenuItem.PerformClick()
        Assert.False(f.adjtableSaveFlag)
        For c As Integer = 0 To 28
            Assert.Equal(CSng(c * 3), CSng(Grid()(c, 5).Value))
        Next
        Assert.Equal(0.0F, CSng(Grid()(1, 4).Value))
    End Sub

    <Fact>
    Public Sub InsertAndDeleteShiftLinesAndColumns()
        Dim f As ElveRix.Form1 = Start()
        Grid()(4, 3).Value = 9
        HeaderClick(-1, 3)
        f.adjtableform.InsertLineToolStripMenuItem.PerformClick()
        Assert.Equal(0.0F, CSng(Grid()(4, 3).Value))
        Assert.Equal(9.0F, CSng(Grid()(4, 4).Value))
        HeaderClick(-1, 3, MouseButtons.Right)
        Assert.True(f.adjtableform.ContextMenuStrip3.Visible)
        f.adjtableform.DeleteLineToolStripMenuItem.PerformClick()
        f.adjtableform.ContextMenuStrip3.Close()
        Assert.Equal(9.0F, CSng(Grid()(4, 3).Value))

        HeaderClick(4, -1, MouseButtons.Right)
        Assert.True(f.adjtableform.ContextMenuStrip2.Visible)
        f.adjtableform.InsertColumnToolStripMenuItem.PerformClick()
        f.adjtableform.ContextMenuStrip2.Close()
        Assert.Equal(0.0F, CSng(Grid()(4, 3).Value))
        Assert.Equal(9.0F, CSng(Grid()(5, 3).Value))
        HeaderClick(4, -1)
        f.adjtableform.DeleteColumnToolStripMenuItem.PerformClick()
        Assert.Equal(9.0F, CSng(Grid()(4, 3).Value))
    End Sub

End Class
