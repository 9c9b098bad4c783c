''' <summary>
''' Drives the main map-making window through its menus and controls and checks what the user sees:
''' the startup layout, switching map type, cell colouring, the property dialog and the graph's
''' widen control. Each test starts from Start(), which returns the main form with its child windows
''' already open. Menu clicks run inside WithDialogs, whose optional function is handed each dialog
''' the click raises, so the test can fill it in or just count it. The property test depends on
''' order: the cancelled dialog must leave the save flag set before the accepted one clears it.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartShowsTheWindowsWithTheChosenModel()
        Dim f As ElveRix.Form1 = Start()
        Assert.Equal("MapMake for CYGNUS-X", f.Text)
        Assert.NotNull(f.adjtableform)
        ' The table must have exactly 21 rows, but the column count is only a lower bound.
        Assert.Equal(21, f.adjtableform.DataGridViewUserControl1.RowCount)
        Assert.True(f.adjtableform.DataGridViewUserControl1.ColumnCount >= 29)
        Assert.True(f.GraphToolStripMenuItem.Checked)
        Assert.True(f.PanelToolStripMenuItem.Checked)
        Assert.True(f.AccelPumpToolStripMenuItem.Checked)
        ' After Start, four MDI child windows must be open.
        Assert.Equal(4, f.MdiChildren.Length)
        Assert.True(f.EditEToolStripMenuItem.Enabled)
        ' A four-digit value or rpm fits its 45-px column in the table's fonts.
        Dim grid As DataGridView = f.adjtableform.DataGridViewUserControl1
        For Each font As Font In {grid.DefaultCellStyle.Font, grid.ColumnHeadersDefaultCellStyle.Font}
            ' The font name is the assertion message, so a failure tells which of the two fonts
            ' overflowed the column.
            Assert.True(TextRenderer.MeasureText("2500", font).Width < grid.Columns(0).Width, font.Name)
        Next
    End Sub

    <Fact>
    Public Sub MapTypeItemSwitchesTypeAndChecksOnlyItself()
        Dim f As ElveRix.Form1 = Start()
        ' Choosing MAP1 sets datatype to 4 and checks both the menu item and the toolbar button,
        ' while the other type items are unchecked.
        WithDialogs(Sub() f.MAP1ToolStripMenuItem.PerformClick())
        Assert.Equal(4, f.datatype)
        Assert.True(f.MAP1ToolStripMenuItem.Checked)
        Assert.True(f.Sub1ToolStripButton.Checked)
        Assert.False(f.FuelAdjMAPToolStripMenuItem.Checked)
        Assert.False(f.MAP2ToolStripMenuItem.Checked)

        Dim table As ElveRix.Form2 = f.adjtableform
        Dim asked As Integer = 0
        ' A second click on the type already chosen must raise no dialog, so asked stays 0, and
        ' must keep the same table window.
        WithDialogs(Sub() f.MAP1ToolStripMenuItem.PerformClick(), Function(d)
                                                                        asked += 1
                                                                        Return False
                                                                    End Function)
        Assert.Equal(0, asked)
        Assert.Same(table, f.adjtableform)
    End Sub

    <Fact>
    Public Sub CellColoursSpanTheTypesRangeAndNeverThrow()
        Dim f As ElveRix.Form1 = Start()
        ' -2500, 0 and 2500 must give three different colours, and 9999, above that range, must
        ' clamp to the colour of 2500.
        Dim low As Color = f.igtocolor(-2500, 255)
        Dim zero As Color = f.igtocolor(0, 255)
        Dim high As Color = f.igtocolor(2500, 255)
        Assert.NotEqual(low, zero)
        Assert.NotEqual(zero, high)
        Assert.NotEqual(low, high)
        Assert.Equal(high, f.igtocolor(9999, 255))
        ' Colours are compared by ARGB value because Color equality also compares names, and a
        ' named colour would never equal a computed one.
        For Each reserved As Color In {Color.White, Color.LightBlue, Color.Silver}
            Assert.NotEqual(reserved.ToArgb(), zero.ToArgb())
        Next
        ' Type 3 is only checked for not throwing, and Finally puts datatype back to 0 even if the
        ' call fails.
        f.datatype = 3
        Try
            f.igtocolor(0, 255)
        Finally
            f.datatype = 0
        End Try
    End Sub

    <Fact>
    Public Sub PropertyOkKeepsTitleAndCommentCancelKeepsNothing()
        Dim f As ElveRix.Form1 = Start()
        ' The flag is set first so the test can see which dialog outcome clears it.
        f.adjtableSaveFlag = True
        ' Cancel must throw away the typed title and comment and leave the flag set.
        WithDialogs(Sub() f.PropertyPToolStripMenuItem.PerformClick(), Function(d)
                                                                             Dim p As ElveRix.Dialog1 = d
                                                                             p.TitleTextBox.Text = "t1"
                                                                             p.CommentTextBox.Text = "c1"
                                                                             p.Cancel_Button.PerformClick()
                                                                             Return True
                                                                         End Function)
        Assert.NotEqual("t1", f.title)
        Assert.True(f.adjtableSaveFlag)

        ' On OK, title and comment go into the form and the title into the status bar, the flag is
        ' cleared to mark the map as changed, and the dialog shows the current file name.
        WithDialogs(Sub() f.PropertyPToolStripMenuItem.PerformClick(), Function(d)
                                                                             Dim p As ElveRix.Dialog1 = d
                                                                             Assert.Equal(f.filename, p.FileNameLabel.Text)
                                                                             p.TitleTextBox.Text = "t1"
                                                                             p.CommentTextBox.Text = "c1"
                                                                             p.OK_Button.PerformClick()
                                                                             Return True
                                                                         End Function)
        Assert.Equal("t1", f.title)
        Assert.Equal("c1", f.comment)
        Assert.Equal("t1", f.TitleToolStripStatusLabel.Text)
        Assert.False(f.adjtableSaveFlag)
    End Sub

    <Fact>
    Public Sub HoldingWidenStopsWhileTheGraphsColumnsKeepAWidth()
        Dim graph As ElveRix.Form5 = Start().adjgraphform
        ' The form grows by 600 minus PictureBox5's current width, to bring that box to about 600
        ' px.
        graph.Width += 600 - graph.PictureBox5.Width
        ' The left button is held on PictureBox1 for two seconds while DoEvents lets timers repeat
        ' the widen step; after the last repaint, Rstep_3D must still be positive.
        Mouse(graph.PictureBox1, "Down", MouseButtons.Left, 1, 1)
        Dim until As Date = Date.Now.AddSeconds(2)
        While Date.Now < until
            Application.DoEvents()
        End While
        Mouse(graph.PictureBox1, "Up", MouseButtons.Left, 1, 1)
        graph.PictureBox5.Refresh()
        Assert.True(CSng(Field(graph, "Rstep_3D")) > 0)
    End Sub

End Class
