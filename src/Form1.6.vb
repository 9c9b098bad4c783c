' Handles the form's device commands: connecting, reading a map table from the device, writing and
' verifying it, polling status, and opening settings dialogs. readdata fills the shared byte
' buffer readTemp with the 2048 bytes of one bank, fetching each 32-byte block twice and comparing
' the two replies. The read, write and verify handlers then decode 16-bit big-endian words from
' the front of that buffer and text fields from its end. ByteToString and StringToByte move those
' text fields in and out of readTemp with each byte pair swapped. commUse is held True during
' readdata so that the timer poll skips while a bank transfer runs.
Imports System
Imports System.Text
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The Checked state of the connect menu item is the connection flag, so a checked item means
    ''' disconnect and an unchecked one means connect.
    ''' </summary>
    Private Sub ConnectToolStripButton_Click(sender As Object, e As EventArgs) Handles ConnectToolStripButton.Click
        If ConnectToolStripMenuItem.Checked Then
            DisconnectToolStripMenuItem_Click(sender, e)
        Else
            ConnectToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Reads bank datatype+1 and replaces the open map table with it. For row i and column j, the
    ''' word's bytes sit at ((i*32)+j)*2 and the next index, so rows are 64 bytes apart. For
    ''' example, i=1 and j=2 give bytes 68 and 69.
    ''' </summary>
    Private Sub ReadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReadToolStripMenuItem.Click, ReadToolStripButton.Click
        Dim i As Integer
        Dim j As Integer
        Dim datetime As String
        Dim errdata As Single
        Dim msg As String

        ' Prompts only when a table window exists and its save flag is False; Cancel leaves
        ' everything as it was.
        If adjtableform IsNot Nothing And adjtableSaveFlag = False Then
            If MessageBox.Show(My.Resources.nosaveopen_message, _
                               My.Resources.messagebox_warning, _
                               MessageBoxButtons.OKCancel, _
                               MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Connects on demand; the Checked state after the call tells whether the connection
        ' succeeded.
        If ConnectToolStripMenuItem.Checked = False Then
            ConnectToolStripMenuItem_Click(sender, e)
            If ConnectToolStripMenuItem.Checked = False Then
                Exit Sub
            End If
        End If

        ' readdata has already shown a message for any failure it detected, so this handler just
        ' stops and keeps the current table.
        If readdata(My.Resources.title_data_read, datatype + 1) = False Then
            Exit Sub
        End If

        For i = 0 To 20
            For j = 0 To SPDCOLUM
                ' Bytes 0xFF and 0xF1 give 65521. When the type's minimum is negative, the word is
                ' two's complement, so 65521 becomes -15, and a Value_div of 10 makes the cell
                ' -1.5.
                errdata = readTemp(((i * 32) + j) * 2 + 0) * 256 + readTemp(((i * 32) + j) * 2 + 1)
                If Value_Min(datatype) < 0 AndAlso errdata >= 32768 Then
                    errdata = errdata - 65536
                End If
                errdata = errdata / Value_div(datatype)

                ' A decoded value outside the type's limits counts as a bad read. The message
                ' labels row i as i*5 and column j as j*500+1000, so i=4 and j=2 show "Th=20%
                ' Rpm=2000".
                If errdata > Value_Max(datatype) Or errdata < Value_Min(datatype) Then
                    msg = My.Resources.comm_failure_num & vbLf
                    msg = msg & "Map Th=" & CStr(i * 5) & "% " & "Rpm=" & CStr(j * 500 + 1000) & " "
                    msg = msg & "Read=" & CStr(errdata) & vbLf & vbLf
                    MessageBox.Show(msg, _
                                    My.Resources.messagebox_error, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    ProgDialog.Close()
                    Exit Sub
                End If
                ' Rows are flipped: device row 0 lands in table row 20, and device row 20 in table
                ' row 0.
                adjtabledata(j, 20 - i) = errdata
            Next j
        Next i

        ' adjtableSaveFlag is set to True just before adjtable_close; any unsaved-changes question
        ' was already answered at the top of this handler.
        If adjtableform IsNot Nothing Then
            adjtableSaveFlag = True
            adjtable_close()
            Application.DoEvents()
        End If

        ' The loaded map has no file behind it, so the path is cleared and the name comes from a
        ' resource.
        filename = My.Resources.readmapname
        FilenameToolStripStatusLabel.Text = filename
        fullpathname = ""

        ' The text fields fill the end of the 2048-byte bank: 32 bytes each at 1536, 1568, 1600
        ' and 1632, then 128 at 1664 and 256 at 1792, ending exactly at 2048. Null padding is
        ' trimmed from both ends.
        version = ByteToString(1536, 32).Trim(ControlChars.NullChar)
        model = ByteToString(1568, 32).Trim(ControlChars.NullChar)
        savedate = ByteToString(1600, 32).Trim(ControlChars.NullChar)
        datetime = ByteToString(1632, 32).Trim(ControlChars.NullChar)
        title = ByteToString(1664, 128).Trim(ControlChars.NullChar)
        comment = ByteToString(1792, 256).Trim(ControlChars.NullChar)
        newdate = (System.DateTime.Now).ToString("yyyy/MM/dd HH:mm:ss")
        DateToolStripStatusLabel.Text = savedate
        TitleToolStripStatusLabel.Text = title
        CommentToolStripStatusLabel.Text = comment

        adjtable_open()
        adjform_init()
        adjgraph_open()
        SaveSToolStripMenuItem.Enabled = False
        SaveToolStripButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Encodes the grid into readTemp, adds the text fields, writes bank datatype+1, then reads the
    ''' bank back and compares each cell with the grid. The grid is read directly from adjtableform,
    ''' so a table window must be open.
    ''' </summary>
    Private Sub WriteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WriteToolStripMenuItem.Click, WriteToolStripButton.Click

        Dim i As Integer
        Dim j As Integer
        Dim errdata As Single
        Dim msg As String

        If ConnectToolStripMenuItem.Checked = False Then
            ConnectToolStripMenuItem_Click(sender, e)
            If ConnectToolStripMenuItem.Checked = False Then
                Exit Sub
            End If
        End If

        For i = 0 To 20
            For j = 0 To SPDCOLUM
                errdata = CSng(adjtableform.DataGridViewUserControl1(j, 20 - i).Value)
                ' Reverses the read path: multiply by Value_div, then clamp to the type's 16-bit
                ' range. Signed types store negatives as two's complement, so -1.5 with Value_div
                ' 10 gives -15, which becomes 65521.
                errdata = errdata * Value_div(datatype)
                If Value_Min(datatype) < 0 Then
                    If errdata > 32767 Then errdata = 32767
                    If errdata < -32768 Then errdata = -32768
                    If errdata < 0 Then errdata = 65536 + errdata
                Else
                    If errdata > 65535 Then errdata = 65535
                    If errdata < 0 Then errdata = 0
                End If
                ' The high byte comes first, in the same order the read path combines them: 65521
                ' \ 256 = 255 (0xFF), and 65521 And &HFF = 241 (0xF1). Both operators work on the
                ' Single converted to an integer.
                readTemp(((i * 32) + j) * 2 + 0) = CByte(errdata \ 256)
                readTemp(((i * 32) + j) * 2 + 1) = CByte(errdata And &HFF)
            Next j
        Next i

        ' The text fields go to the offsets that ByteToString reads. The field at 1600 is stamped
        ' with the current time and the field at 1632 with DATATYPE_CONST(datatype); version,
        ' model, title and comment are the form's current values.
        StringToByte(1536, version, 32)
        StringToByte(1568, model, 32)
        StringToByte(1600, (System.DateTime.Now).ToString("yyyy/MM/dd HH:mm:ss"), 32)
        StringToByte(1632, CStr(DATATYPE_CONST(datatype)), 32)
        StringToByte(1664, title, 128)
        StringToByte(1792, comment, 256)

        ' writedata runs only after the whole buffer, both map words and text, has been filled.
        If writedata(My.Resources.title_data_write, datatype + 1) = False Then
            Exit Sub
        End If

        ' readdata overwrites readTemp, so the check below compares what the device now holds with
        ' the grid, not with the encoded buffer.
        If readdata(My.Resources.title_data_verify, datatype + 1) = False Then
            Exit Sub
        End If
       
        For i = 0 To 20
            For j = 0 To SPDCOLUM
                errdata = readTemp(((i * 32) + j) * 2 + 0) * 256 + readTemp(((i * 32) + j) * 2 + 1)
                If Value_Min(datatype) < 0 AndAlso errdata >= 32768 Then errdata -= 65536
                errdata /= Value_div(datatype)

                ' Uses the same decoding and range check as the read path; the first out-of-range
                ' cell ends the check.
                If errdata > Value_Max(datatype) Or errdata < Value_Min(datatype) Then
                    msg = My.Resources.comm_failure_num & vbLf
                    msg = msg & "Map Th=" & CStr(i * 5) & "% " & "Rpm=" & CStr(j * 500 + 1000) & " "
                    msg = msg & "Read=" & CStr(errdata) & vbLf & vbLf
                    MessageBox.Show(msg, _
                                    My.Resources.messagebox_error, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' The first cell whose grid value differs from the read-back value is reported
                ' with both values and ends the check, so the completion message appears only when
                ' every cell matches.
                If adjtableform.DataGridViewUserControl1(j, 20 - i).Value <> errdata Then
                    MessageBox.Show(My.Resources.data_verify_error & vbLf & "Map Th=" & CStr(i * 5) & "% " & "Rpm=" & CStr(j * 500 + 1000) & " Data=" & adjtableform.DataGridViewUserControl1(j, 20 - i).Value & " Read=" & errdata, _
                                    My.Resources.messagebox_error, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next j
        Next i
        MessageBox.Show(My.Resources.data_write_complete, _
                        My.Resources.messagebox_infomation, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Reads a max-byte text field from readTemp and swaps each byte pair back. The counter is a
    ''' Double, so for max 32 the loop runs from 0 to 15.5, giving 16 pairs that cover all 32 bytes.
    ''' </summary>
    Public Function ByteToString(ByVal startaddress As Integer, _
                                 ByVal max As Integer) As String
        ' New Byte(max) has max+1 elements; the extra last byte stays 0 and decodes to a null
        ' character, which callers trim.
        Dim ret() As Byte = New Byte(max) {}
        Dim i As Double
        For i = 0 To (max - 1) / 2
            ' A pair of 0xFF bytes becomes two spaces instead of two bytes that are not valid
            ' UTF-8.
            If readTemp(CInt(startaddress + i * 2 + 1)) = &HFF And readTemp(CInt(startaddress + i * 2)) = &HFF Then
                ret(CInt(i * 2)) = CByte(Asc(" "))
                ret(CInt(i * 2 + 1)) = CByte(Asc(" "))
            Else
                ret(CInt(i * 2)) = readTemp(CInt(startaddress + i * 2 + 1))
                ret(CInt(i * 2 + 1)) = readTemp(CInt(startaddress + i * 2))
            End If
        Next
        Return (Encoding.UTF8.GetString(ret))
    End Function

    ''' <summary>
    ''' This is the inverse of ByteToString: each pair of string bytes is swapped into a word.
    ''' Example: "ABC" writes B, A, then 0, C. The string is cut at max UTF-8 bytes, and the rest of
    ''' the max-byte field is zeros, which ByteToString's callers trim.
    ''' </summary>
    Public Sub StringToByte(ByVal startaddress As Integer, _
                            ByVal str As String, _
                            ByVal max As Integer)
        Dim buffer2() As Byte
        Dim len As Integer
        Dim i As Double

        buffer2 = System.Text.Encoding.UTF8.GetBytes(str)

        len = buffer2.Length
        If len > max Then len = max
        ' The whole max-byte field is cleared first, so a shorter string leaves no bytes of an
        ' earlier value.
        Array.Clear(readTemp, startaddress, max)
        ' For an empty string the bound is (0-1)/2 = -0.5, so the loop does not run and the field
        ' stays all zero.
        For i = 0 To (len - 1) / 2
            If (i * 2 + 1) >= len Then
                readTemp(CInt(startaddress + i * 2)) = 0
            Else
                readTemp(CInt(startaddress + i * 2)) = buffer2(CInt(i * 2 + 1))
            End If
            readTemp(CInt(startaddress + i * 2 + 1)) = buffer2(CInt(i * 2))
        Next
    End Sub

    Private Sub VerifyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerifyToolStripMenuItem.Click, VerifyToolStripButton.Click
        Dim i As Integer
        Dim j As Integer
        Dim errdata As Single
        Dim msg As String

        If ConnectToolStripMenuItem.Checked = False Then
            ConnectToolStripMenuItem_Click(sender, e)
            If ConnectToolStripMenuItem.Checked = False Then
                Exit Sub
            End If
        End If

        If readdata(My.Resources.title_data_verify, datatype + 1) = False Then
            Exit Sub
        End If

        For i = 0 To 20
            For j = 0 To SPDCOLUM
                errdata = readTemp(((i * 32) + j) * 2 + 0) * 256 + readTemp(((i * 32) + j) * 2 + 1)
                If Value_Min(datatype) < 0 AndAlso errdata >= 32768 Then errdata -= 65536
                errdata /= Value_div(datatype)
                If errdata > Value_Max(datatype) Or errdata < Value_Min(datatype) Then
                    msg = My.Resources.comm_failure_num & vbLf
                    msg = msg & "Map Th=" & CStr(i * 5) & "% " & "Rpm=" & CStr(j * 500 + 1000) & " "
                    msg = msg & "Read=" & CStr(errdata) & vbLf & vbLf
                    MessageBox.Show(msg, _
                                    My.Resources.messagebox_error, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If

                If adjtableform.DataGridViewUserControl1(j, 20 - i).Value <> errdata Then
                    MessageBox.Show(My.Resources.data_verify_error & vbLf & "Map Th=" & CStr(i * 5) & "% " & "Rpm=" & CStr(j * 500 + 1000) & " Data=" & adjtableform.DataGridViewUserControl1(j, 20 - i).Value & " Read=" & errdata, _
                                    My.Resources.messagebox_error, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next j
        Next i
        MessageBox.Show(My.Resources.data_verify_complete, _
                        My.Resources.messagebox_infomation, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' 状態の定期取得 (接続時に Form4 が有効にする)。他の通信中は飛ばす。
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Polling is skipped while readdata holds commUse or while commBusy is set. On a failed
        ' read commOK is False, and nowstatus, nowrpm and nowtps keep their previous values.
        If commUse Or commBusy Then Exit Sub
        commOK = readstatus()
        If commOK Then
            ' The first three status fields are hex text, so "1F" becomes 31.
            nowstatus = Convert.ToInt32(status_split(0), 16)
            nowrpm = Convert.ToInt32(status_split(1), 16)
            nowtps = Convert.ToInt32(status_split(2), 16)
        End If
    End Sub

    ''' <summary>
    ''' 通信テスト：状態を一度読み、その結果を表示する。
    ''' </summary>
    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem.Click
        If ConnectToolStripMenuItem.Checked = False Then
            ConnectToolStripMenuItem_Click(sender, e)
            If ConnectToolStripMenuItem.Checked = False Then Exit Sub
        End If

        ' On success, all status fields are shown joined by spaces.
        If readstatus() Then
            MessageBox.Show(My.Resources.data_read_complete & vbLf & String.Join(" ", status_split).Trim(), My.Resources.messagebox_infomation, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(My.Resources.comm_err, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' 接続時に送るパスワードを設定する。空欄かキャンセルなら変えない。
    ''' </summary>
    Private Sub PasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordToolStripMenuItem.Click
        Dim answer As String = InputBox(My.Resources.form_password_text, My.Resources.form_password_title)
        ' PadRight pads with spaces to 16 characters and does not shorten a longer answer.
        If answer <> "" Then password = answer.PadRight(16)
    End Sub

    Private Sub TPSSettingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TPSSettingToolStripMenuItem.Click
        If ConnectToolStripMenuItem.Checked = False Then
            ConnectToolStripMenuItem_Click(sender, e)
            If ConnectToolStripMenuItem.Checked = False Then
                Exit Sub
            End If
        End If

        ' The dialog is modal and is disposed explicitly, because a form shown with ShowDialog is
        ' not disposed when it closes.
        Dim TPSSettingWindow As New Form6()
        TPSSettingWindow.ShowDialog()
        TPSSettingWindow.Dispose()
    End Sub

    Private Sub RevLimitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RevLimitToolStripMenuItem.Click
        If ConnectToolStripMenuItem.Checked = False Then
            ConnectToolStripMenuItem_Click(sender, e)
            If ConnectToolStripMenuItem.Checked = False Then
                Exit Sub
            End If
        End If

        Dim RevLimitWindow As New Form8()
        RevLimitWindow.ShowDialog()
        RevLimitWindow.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the given bank into readTemp(0..2047) in 64 blocks of 32 bytes, and returns False on
    ''' abort, timeout or any bad reply. Each block is requested twice, and both 70-byte replies
    ''' must match. No return type is declared, so the Boolean is returned as Object.
    ''' </summary>
    Public Function readdata(ByVal formtitle As String, _
                             ByVal bank As Integer)
        Dim ret As Boolean = True
        Dim i As Integer
        Dim msg As String
        Dim int0 As Integer

        ' Every failure below leaves the loop with Exit For, so the dialog is closed and commUse
        ' is reset after the loop.
        commUse = True
        Application.UseWaitCursor = True

        ProgDialog.Label2.Text = formtitle & My.Resources.title_data_ing
        ProgDialog.ProgressBar1.Minimum = 0            'ProgressBar‚Ìå³’l‚ðÝ’è
        ' i goes up to 2016, so the bar never quite reaches its maximum; i=1024 shows 50%.
        ProgDialog.ProgressBar1.Maximum = 2047          'ProgressBar‚ÌãŒÀ’l‚ðÝ’è
        Me.AddOwnedForm(ProgDialog)
        ProgDialog.Show()        'ƒ_ƒCƒAƒƒOƒ{[ƒNƒX‚ðŠJ‚­

        For i = 0 To 2047 Step 32
            ProgDialog.ProgressBar1.Value = i
            ProgDialog.Label1.Text = CStr(Int(i * 100 / 2047)) & "%"
            If ProgDialog.DialogResult = DialogResult.Abort Then
                MessageBox.Show(formtitle & " " & My.Resources.title_data_abort, _
                                My.Resources.messagebox_infomation, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
                ret = False
                Exit For
            End If

            int0 = 0
            ' Waits for commBusy to clear, for up to 10000 sleeps of 1 ms, which is at least about
            ' 10 seconds.
            While (commBusy And int0 < 10000)
                int0 += 1
                Thread.Sleep(1)
            End While
            If commBusy Then
                MessageBox.Show(My.Resources.comm_err_timeout, _
                                My.Resources.messagebox_error, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                ret = False
                Exit For
            End If

            ' The request is "r", a two-digit socket number, ":" and the four-digit hex address i
            ' + 0x2000 + 2048*bank. For socket 3, bank 1 and i=32 this gives 0x2820, so the
            ' request is "r03:2820".
            wDATA = "r" & socketNo.ToString("D2") & ":" & Strings.Right("000" & Hex(i + &H2000 + (2048 * bank)), 4)
            dLen = Len(wDATA)
            If write_read_comm(70) = False Then
                ret = False
                Exit For
            End If
            ' A reply must be exactly 70 bytes: "R", the four address digits echoed, ":", then 64
            ' hex digits for 32 bytes.
            If (bRet = False Or rLen <> 70) Then
                MessageBox.Show(My.Resources.comm_failure_length & vbLf & "DATA:" & Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, _
                                My.Resources.messagebox_error, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                ret = False
                Exit For
            End If

            ' A first byte of 69 ("E") or a second byte of 49 ("1") is reported as the socket
            ' being in use.
            If (rDATA(0) = 69 Or rDATA(1) = 49) Then
                MessageBox.Show(My.Resources.comm_socket_used, _
                                My.Resources.messagebox_error, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                ret = False
                Exit For
            End If

            ' Checks the "R" at 0, the echoed address at positions 1 to 4 and the ":" at 5,
            ' rebuilding the address text the same way as the request.
            If (rDATA(0) <> 82) Or (Chr(rDATA(1)) & Chr(rDATA(2)) & Chr(rDATA(3)) & Chr(rDATA(4)) <> Strings.Right("000" & Hex(i + &H2000 + (2048 * bank)), 4)) Or (rDATA(5) <> 58) Then
                MessageBox.Show(My.Resources.comm_failure_format & vbLf & "DATA:" & Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, _
                                My.Resources.messagebox_error, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                ret = False
                Exit For
            End If

            ' The first reply is saved in rDATA_check and rDATA is zeroed, so the second reply
            ' cannot match because of leftover bytes.
            For int0 = 0 To 69
                rDATA_check(int0) = rDATA(int0)
                rDATA(int0) = 0
            Next int0
            ' The same request is sent again; the block is accepted only if the repeat is
            ' identical.
            wDATA = "r" & socketNo.ToString("D2") & ":" & Strings.Right("000" & Hex(i + &H2000 + (2048 * bank)), 4)
            dLen = Len(wDATA)
            If write_read_comm(70) = False Then
                ret = False
                Exit For
            End If
            If bRet = False Or rLen <> 70 Then
                MessageBox.Show(My.Resources.comm_failure_length & vbLf & "DATA:" & Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, _
                                My.Resources.messagebox_error, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                ret = False
                Exit For
            End If

            If (rDATA(0) = 69 Or rDATA(1) = 49) Then
                MessageBox.Show(My.Resources.comm_socket_used, _
                                My.Resources.messagebox_error, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                ret = False
                Exit For
            End If

            If (rDATA(0) <> 82 Or (Chr(rDATA(1)) & Chr(rDATA(2)) & Chr(rDATA(3)) & Chr(rDATA(4)) <> Strings.Right("000" & Hex(i + &H2000 + (2048 * bank)), 4))) Or rDATA(5) <> 58 Then
                MessageBox.Show(My.Resources.comm_failure_format & vbLf & "DATA:" & Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, _
                                My.Resources.messagebox_error, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                ret = False
                Exit For
            End If

            For int0 = 0 To 69
                ' Any byte difference fails the block. Exit For leaves only this inner loop, so
                ' the ret check below is what leaves the block loop.
                If rDATA_check(int0) <> rDATA(int0) Then
                    MessageBox.Show(My.Resources.comm_failure_check & vbLf & "DATA:" & Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, _
                                    My.Resources.messagebox_error, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    ret = False
                    Exit For
                End If
            Next int0
            If ret = False Then Exit For

            ' Bytes 6..69 hold 32 pairs of hex digits, high digit first, and pair k becomes
            ' readTemp(i + k); "3A" gives 58. Upper and lower case digits are accepted, and
            ' anything else fails the block.
            For int0 = 0 To 31
                Dim chrX As Byte
                Dim chrY As Byte

                chrX = rDATA(int0 * 2 + 6)
                chrY = rDATA(int0 * 2 + 7)
                If (((chrY >= &H30) And (chrY <= &H39)) _
                        Or ((chrY >= &H41) And (chrY <= &H46)) _
                        Or ((chrY >= &H61) And (chrY <= &H66))) _
                        And _
                        (((chrX >= &H30) And (chrX <= &H39)) _
                         Or ((chrX >= &H41) And (chrX <= &H46)) _
                         Or ((chrX >= &H61) And (chrX <= &H66))) Then
                    readTemp(i + int0) = Convert.ToInt32(Chr(chrX) & Chr(chrY), 16)
                Else
                    msg = My.Resources.comm_failure_char & vbLf
                    msg = msg & "Colum:" & CStr(int0) & vbLf
                    msg = msg & "DATA:" & Encoding.GetEncoding(932).GetString(rDATA) & vbLf
                    MessageBox.Show(msg, _
                                    My.Resources.messagebox_error, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    ret = False
                    Exit For
                End If
                If ret = False Then Exit For
            Next int0
            If ret = False Then Exit For
        Next i

        ' Reached on success and after every failure, so the dialog closes and commUse is cleared
        ' either way.
        ProgDialog.Close()

        Application.UseWaitCursor = False
        commUse = False

        Return ret
    End Function
End Class
