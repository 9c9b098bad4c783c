Public Class FileTests

    Private Shared Function Grid() As DataGridView
        Return Main.adjtableform.DataGridViewUserControl1
    End Function

    Private Shared Function TempPath(ByVal ext As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ext)
    End Function

    <Fact>
    Public Sub SaveAsThenOpenReadsBackTheMap()
        Dim f As ElveRix.Form1 = Start()
        WithDialogs(Sub() f.MAP1ToolStripMenuItem.PerformClick())
        Grid()(3, 5).Value = 12.5
        Grid()(28, 20).Value = -2500
        f.title = "my title, with comma"
        f.comment = "a comment"
        f.newdate = "2020/01/02 03:04:05"
        Dim path As String = TempPath(".mmm")
        WithDialogs(Sub() f.SaveAsAToolStripMenuItem.PerformClick(), FileDialogAnswer(path))
        Assert.True(IO.File.Exists(path))

        Start()
        TypeInto(0, 0, "444")
        WithDialogs(Sub() f.OpenOToolStripMenuItem.PerformClick(), FileDialogAnswer(path))
        Assert.False(f.UndoUToolStripMenuItem.Enabled)
        Assert.Equal(4, f.datatype)
        Assert.True(f.MAP1ToolStripMenuItem.Checked)
        Assert.Equal(12.5F, CSng(Grid()(3, 5).Value))
        Assert.Equal(-2500.0F, CSng(Grid()(28, 20).Value))
        Assert.Equal(0.0F, CSng(Grid()(4, 5).Value))
        Assert.Equal("my title, with comma", f.title)
        Assert.Equal("a comment", f.comment)
        Assert.Equal("2020/01/02 03:04:05", f.newdate)

        ' The recent-files list reopens it too.
        Start()
        Dim recent As ToolStripItem = f.RecentFilesToolStripMenuItem.DropDownItems(0)
        Assert.Equal(path, recent.Tag)
        WithDialogs(Sub() recent.PerformClick())
        Assert.Equal(4, f.datatype)
        Assert.Equal(12.5F, CSng(Grid()(3, 5).Value))
    End Sub

    <Fact>
    Public Sub CloseShutsTheTableAndItsOwnItem()
        Dim f As ElveRix.Form1 = Start()
        WithDialogs(Sub() f.CloseCToolStripMenuItem.PerformClick())
        Assert.Null(f.adjtableform)
        Assert.False(f.CloseCToolStripMenuItem.Enabled)
        Assert.False(f.EditEToolStripMenuItem.Enabled)
        Assert.False(f.CopyToolStripButton.Enabled)
    End Sub

    <Fact>
    Public Sub FileOfAnotherModelOrVersionIsRefused()
        Dim f As ElveRix.Form1 = Start()
        Grid()(1, 1).Value = 7
        Dim table As ElveRix.Form2 = f.adjtableform
        For Each header As String In {"""Version"",""MapMake"",""1.0"",""GROM"",ADJUST", """Version"",""MapMake"",""2.0"",""CYGNUS-X"",ADJUST"}
            Dim path As String = TempPath(".mmm")
            IO.File.WriteAllText(path, header & vbCrLf & """0%""" & String.Concat(Enumerable.Repeat(",5", 32)) & vbCrLf)
            Messages.Clear()
            WithDialogs(Sub() f.OpenOToolStripMenuItem.PerformClick(), FileDialogAnswer(path))
            Assert.Contains(Messages, Function(m) m.Contains("Read Data Error"))
            Assert.Same(table, f.adjtableform)
            Assert.Equal(7.0F, CSng(Grid()(1, 1).Value))
        Next
    End Sub

    <Fact>
    Public Sub PumpFileRoundTripsSwitchAndBothTables()
        Dim f As ElveRix.Form1 = Start()
        Dim pump As ElveRix.Form9 = Global.ElveRix.My.MyProject.Forms.Form9
        pump.Button1.PerformClick()
        Dim menu As ElveRix.Form11 = f.accelpumpmenuform
        Try
            WithDialogs(Sub() menu.NewButton.PerformClick())
            f.accelpumpSwitch = True
            f.accelpumpdata(0, 9) = 7
            f.accelpumpdata(1, 15) = 99
            Dim path As String = TempPath(".mmp")
            WithDialogs(Sub() menu.SaveAsButton.PerformClick(), FileDialogAnswer(path))

            ' The window shows what New and Open bring.
            pump.PictureBox1.Refresh()
            Assert.True(pump.RadioButton1.Checked)
            WithDialogs(Sub() menu.NewButton.PerformClick())
            Assert.False(f.accelpumpSwitch)
            Assert.Equal(0.0F, f.accelpumpdata(1, 15))
            Assert.True(pump.RadioButton2.Checked)
            WithDialogs(Sub() menu.OpenButton.PerformClick(), FileDialogAnswer(path))
            Assert.True(f.accelpumpSwitch)
            Assert.True(pump.RadioButton1.Checked)
            Assert.Equal(7.0F, f.accelpumpdata(0, 9))
            Assert.Equal(99.0F, f.accelpumpdata(1, 15))

            ' A date line with no time part is refused, and the file is left closed.
            IO.File.WriteAllLines(path, IO.File.ReadAllLines(path).Select(Function(l) If(l.StartsWith("""NewDate"""), """NewDate"",""2020/01/02""", l)))
            WithDialogs(Sub() menu.OpenButton.PerformClick(), FileDialogAnswer(path))
            Assert.Contains(Messages, Function(m) m.Contains("Read Data Error"))
            IO.File.Delete(path)
        Finally
            menu.Close()
        End Try
    End Sub

End Class
