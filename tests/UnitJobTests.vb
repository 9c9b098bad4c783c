''' <summary>
''' Exercises the program's link to a control unit over serial port COM4, using a Unit object that
''' answers on that port and can take extra start values such as a password and readings. Each test
''' connects through Connect, runs menu commands under WithDialogs, and then reads the outcome from
''' form fields, the table grid and the Messages list of shown texts. WrittenMap writes a known MAP1
''' table, Window opens a settings window, acts on it and closes it, and Wait spins the message loop
''' so the program's timers can poll the unit. Messages is cleared between steps so each assertion
''' sees only the texts of the latest command.
''' </summary>
Public Class UnitJobTests

    Private Shared Function Grid() As DataGridView
        ' The grid is fetched anew on every call because a read replaces the table window, and an
        ' older reference would point at the old grid.
        Return Main.adjtableform.DataGridViewUserControl1
    End Function

    ''' <summary>A MAP1 map with a few cells set, written to a unit stand-in on COM4.</summary>
    Private Shared Function WrittenMap(ByVal unit As Unit) As ElveRix.Form1
        Dim f As ElveRix.Form1 = Start()
        WithDialogs(Sub() f.MAP1ToolStripMenuItem.PerformClick())
        ' Cells at both far corners and one inside are set (column 0 row 20, column 28 row 0,
        ' column 5 row 7), so a read-back shows the edges survive the transfer.
        Grid()(0, 20).Value = -12.5
        Grid()(28, 0).Value = 2500
        Grid()(5, 7).Value = 3
        f.title = "unit title"
        f.comment = "unit comment"
        Assert.True(Connect("COM4"))
        Messages.Clear()
        ' The write must show exactly one message, the write-complete text.
        WithDialogs(Sub() f.WriteToolStripMenuItem.PerformClick())
        Assert.Equal({Global.ElveRix.My.Resources.data_write_complete}, Messages)
        Messages.Clear()
        Return f
    End Function

    <Fact>
    Public Sub WrittenMapReadsBackIntoAFreshTable()
        Using unit As New Unit("COM4")
            Dim f As ElveRix.Form1 = WrittenMap(unit)
            Dim old As ElveRix.Form2 = f.adjtableform
            ' The inside cell is zeroed before the read, so the value 3 seen afterwards can only
            ' come from the unit.
            Grid()(5, 7).Value = 0
            WithDialogs(Sub() f.ReadToolStripMenuItem.PerformClick())
            Assert.NotSame(old, f.adjtableform)
            Assert.Equal(-12.5F, CSng(Grid()(0, 20).Value))
            Assert.Equal(2500.0F, CSng(Grid()(28, 0).Value))
            Assert.Equal(3.0F, CSng(Grid()(5, 7).Value))
            Assert.Equal("unit title", f.title)
            Assert.Equal("unit comment", f.comment)
        End Using
    End Sub

    <Fact>
    Public Sub VerifyPassesAfterWriteAndNamesTheFirstChangedCell()
        Using unit As New Unit("COM4")
            Dim f As ElveRix.Form1 = WrittenMap(unit)
            ' Right after the write, Verify must report only success.
            WithDialogs(Sub() f.VerifyToolStripMenuItem.PerformClick())
            Assert.Equal({Global.ElveRix.My.Resources.data_verify_complete}, Messages)
            Messages.Clear()
            ' Column 4 is changed before column 2, yet the message must name column 2, row 3
            ' (Th=85% Rpm=2000), so cells are reported in scan order, not in edit order.
            Grid()(4, 3).Value = 1
            Grid()(2, 3).Value = 1
            WithDialogs(Sub() f.VerifyToolStripMenuItem.PerformClick())
            Assert.Single(Messages)
            Assert.StartsWith(Global.ElveRix.My.Resources.data_verify_error, Messages(0))
            Assert.Contains("Map Th=85% Rpm=2000 ", Messages(0))
        End Using
    End Sub

    ''' <summary>Opens a settings window from its menu item and hands it to act.</summary>
    Private Shared Sub Window(Of T As Form)(ByVal item As ToolStripMenuItem, ByVal act As Action(Of T))
        ' Dialogs that are not of type T are passed over by returning False; the first T is handed
        ' to act and then closed, so the next Window call opens a fresh window that shows what the
        ' unit now holds.
        WithDialogs(Sub() item.PerformClick(), Function(d)
                                                   If TypeOf d IsNot T Then Return False
                                                   act(CType(d, T))
                                                   d.Close()
                                                   Return True
                                               End Function)
    End Sub

    ''' <summary>Lets the program's timers run for a while.</summary>
    Private Shared Sub Wait(ByVal ms As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        While Date.Now < until
            ' DoEvents lets timer ticks and serial events run on this thread, and Sleep keeps the
            ' loop from spinning at full speed.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub SettingsWindowsWriteBankZeroAndReadItBack()
        Dim f As ElveRix.Form1 = Start()
        Using unit As New Unit("COM4", "YW00", "", "0", "2048")
            Assert.True(Connect("COM4"))
            ' Button2 stores the three values and the ON choice, and the second opening must show
            ' them all read back.
            Window(Of ElveRix.Form8)(f.RevLimitToolStripMenuItem, Sub(w)
                                                                     w.LimitNumericUpDown.Value = 9000
                                                                     w.SubFullNumericUpDown.Value = 9200
                                                                     w.NoRevLimitNumericupDown.Value = 40
                                                                     w.RevLimitRadioButtonON.Checked = True
                                                                     w.Button2.PerformClick()
                                                                 End Sub)
            Window(Of ElveRix.Form8)(f.RevLimitToolStripMenuItem, Sub(w)
                                                                     Assert.Equal(9000D, w.LimitNumericUpDown.Value)
                                                                     Assert.Equal(9200D, w.SubFullNumericUpDown.Value)
                                                                     Assert.Equal(40D, w.NoRevLimitNumericupDown.Value)
                                                                     Assert.True(w.RevLimitRadioButtonON.Checked)
                                                                 End Sub)

            ' The closed point starts at 0 and goes up 5, the open point is held at 2047 and goes up 1.
            Window(Of ElveRix.Form6)(f.TPSSettingToolStripMenuItem, Sub(w)
                                                                       ' The wait lets the window read the current sensor
                                                                       ' value, shown as 2.5, before any button is pressed.
                                                                       Wait(500)
                                                                       Assert.Equal("2.5", w.TPSvalue.Text)
                                                                       For i As Integer = 1 To 5
                                                                           ' Five presses of Button4 and one of Button5 match
                                                                           ' the rises the comment above describes, and only
                                                                           ' after them must Button2 be enabled.
                                                                           w.Button4.PerformClick()
                                                                       Next
                                                                       w.Button5.PerformClick()
                                                                       Assert.True(w.Button2.Enabled)
                                                                       w.Button2.PerformClick()
                                                                   End Sub)
            Window(Of ElveRix.Form6)(f.TPSSettingToolStripMenuItem, Sub(w)
                                                                       Wait(500)
                                                                       ' Label3 and Label4 must show the stored closed and
                                                                       ' open points, 5 and 2048.
                                                                       Assert.Equal("5", w.Label3.Text)
                                                                       Assert.Equal("2048", w.Label4.Text)
                                                                   End Sub)

            Window(Of ElveRix.Form13)(f.マップ選択ToolStripMenuItem, Sub(w)
                                                                     w.MAPSelect2.Checked = True
                                                                     w.Button2.PerformClick()
                                                                 End Sub)
            Window(Of ElveRix.Form13)(f.マップ選択ToolStripMenuItem, Sub(w) Assert.True(w.MAPSelect2.Checked))
            ' The rev limit survived the later writes of the same bank.
            Window(Of ElveRix.Form8)(f.RevLimitToolStripMenuItem, Sub(w) Assert.Equal(9000D, w.LimitNumericUpDown.Value))
            ' None of these windows may have shown a message.
            Assert.Empty(Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PumpTablesWriteAndReadBack()
        Dim f As ElveRix.Form1 = Start()
        Using unit As New Unit("COM4")
            Assert.True(Connect("COM4"))
            Dim pump As ElveRix.Form9 = Global.ElveRix.My.MyProject.Forms.Form9
            ' Pressing Button1 on the pump window comes before accelpumpmenuform is read, and
            ' Finally closes that menu window.
            pump.Button1.PerformClick()
            Dim menu As ElveRix.Form11 = f.accelpumpmenuform
            Try
                ' The switch and one value in each row are set, written and verified, then cleared
                ' by New before Read, so the values seen afterwards can only come from the unit.
                f.accelpumpSwitch = True
                f.accelpumpdata(0, 3) = 7
                f.accelpumpdata(1, 15) = 110
                WithDialogs(Sub() menu.WriteButton.PerformClick())
                WithDialogs(Sub() menu.VerifyButton.PerformClick())
                WithDialogs(Sub() menu.NewButton.PerformClick())
                Assert.Equal(0.0F, f.accelpumpdata(1, 15))
                WithDialogs(Sub() menu.ReadButton.PerformClick())
                ' What was read has no file yet: it counts as unsaved.
                Assert.False(f.accelpumpSaveFlag)
                Assert.True(f.accelpumpSwitch)
                Assert.Equal(7.0F, f.accelpumpdata(0, 3))
                Assert.Equal(110.0F, f.accelpumpdata(1, 15))
                ' No verify error and no message with the communication error text may appear at
                ' any step.
                Assert.DoesNotContain(Messages, Function(m) m.StartsWith(Global.ElveRix.My.Resources.data_verify_error) OrElse m.Contains("通信エラー"))
            Finally
                menu.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub StatusPollFollowsTheUnitAndTestShowsOneReply()
        Dim f As ElveRix.Form1 = Start()
        Using unit As New Unit("COM4", "YW00", "", "5000", "2000")
            Assert.True(Connect("COM4"))
            ' Closed point 1000 and open point 3000 put a reading of 2000 at 50.0 %.
            Array.Clear(f.readTemp, 0, 32)
            ' Bytes 4-5 hold 0x03E8 = 1000 and bytes 6-7 hold 0x0BB8 = 3000, high byte first.
            f.readTemp(4) = 3 : f.readTemp(5) = &HE8
            f.readTemp(6) = 11 : f.readTemp(7) = &HB8
            Assert.True(f.writeword("test", 0))
            Wait(400)
            Assert.True(f.commOK)
            Assert.Equal(5000, f.nowrpm)
            ' nowtps is in tenths of a percent: (2000 - 1000) / (3000 - 1000) = 0.5, which gives
            ' 500.
            Assert.Equal(500, f.nowtps)
            ' The table's white marker leaves 5000 rpm / 50 % for 7250 rpm / 100 %, both cells drawn anew.
            Dim painted As New List(Of Point)
            AddHandler Grid().CellPainting, Sub(s, e) painted.Add(New Point(e.ColumnIndex, e.RowIndex))
            ' After the unit sends new readings, one poll interval must bring nowrpm to 7250 and
            ' nowtps to 1000, since 3000 is the open point itself.
            unit.Send("rpm 7250")
            unit.Send("tps 3000")
            Wait(400)
            Assert.Equal(7250, f.nowrpm)
            Assert.Equal(1000, f.nowtps)
            ' Of the two status bits in 0x180, only 0x100 must be set.
            Assert.Equal(&H100, f.nowstatus And &H180)
            Assert.Equal(Color.White, Grid()(14, 0).Style.BackColor)
            Assert.Contains(New Point(14, 0), painted)
            Assert.Contains(New Point(10, 10), painted)

            WithDialogs(Sub() f.TestToolStripMenuItem.PerformClick())
            Assert.Single(Messages)
            Assert.StartsWith(Global.ElveRix.My.Resources.data_read_complete, Messages(0))
            ' 1C52 is 7250 written in hexadecimal, the rpm the unit reported last.
            Assert.Contains("1C52", Messages(0))

            ' Disconnected, the marker cell gets its colour back on screen.
            painted.Clear()
            ' painted was cleared just before this, so only repaints after the disconnect count.
            f.DisconnectToolStripMenuItem.PerformClick()
            Wait(400)
            Assert.NotEqual(Color.White, Grid()(14, 0).Style.BackColor)
            Assert.Contains(New Point(14, 0), painted)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordIsWhatTheNextConnectSends()
        Dim f As ElveRix.Form1 = Start()
        ' The old password is kept and put back in Finally, so the change does not outlast this
        ' test.
        Dim before As String = f.password
        Try
            WithDialogs(Sub() f.PasswordToolStripMenuItem.PerformClick(), Function(d)
                                                                                ' The dialog's first TextBox takes the new password,
                                                                                ' and its AcceptButton confirms it.
                                                                                Dim box As TextBox = d.Controls.OfType(Of TextBox)().First()
                                                                                box.Text = "secret"
                                                                                d.AcceptButton.PerformClick()
                                                                                Return True
                                                                            End Function)
            ' This unit is given secret as its third argument, and Connect must succeed against
            ' it.
            Using unit As New Unit("COM4", "YW00", "secret")
                Assert.True(Connect("COM4"))
            End Using
        Finally
            f.password = before
        End Try
    End Sub

    <Fact>
    Public Sub ReadFromAStoppedUnitFailsAndKeepsTheTable()
        Dim f As ElveRix.Form1 = Start()
        ' The value 7 marks the grid so the test can see that a failed read leaves the table as it
        ' was.
        Grid()(1, 1).Value = 7
        Dim table As ElveRix.Form2 = f.adjtableform
        Using unit As New Unit("COM4")
            Assert.True(Connect("COM4"))
            ' kill -STOP suspends the unit's process, so it stops answering; Read must then show
            ' the length-failure message and keep both the table window and the cell value.
            Process.Start("kill", "-STOP " & unit.Process.Id).WaitForExit()
            WithDialogs(Sub() f.ReadToolStripMenuItem.PerformClick())
            Assert.Contains(Messages, Function(m) m.StartsWith(Global.ElveRix.My.Resources.comm_failure_length))
            Assert.Same(table, f.adjtableform)
            Assert.Equal(7.0F, CSng(Grid()(1, 1).Value))
        End Using
    End Sub

End Class
