' Reads and writes device memory for one socket by swapping short text commands over hComm,
' converting between the readTemp table and two-digit hex text. Every exchange goes through
' write_read_comm, which sends wDATA and leaves the reply in rDATA, bRet and rLen. Each caller
' then checks the reply length, a socket-in-use marker, the echoed command letter and address, and
' the hex payload. readword reads one 32-byte frame twice and accepts it only when both replies
' match; writeblocks sends 16-byte blocks, checks each echo, and only after all of them pass sends
' a 'w' commit. Before each exchange the commBusy flag is polled for up to 10000 one-millisecond
' sleeps, commUse is held for the whole operation, and ProgDialog shows progress and can abort.
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the 32 bytes at device address &amp;H2000 + offset into readTemp(0) to readTemp(31)
    ''' and returns True only when every check passes. On failure it shows a message and returns
    ''' False, and readTemp may be left partly filled. With socketNo 3 and offset &amp;H40 the
    ''' request is "r03:2040".
    ''' </summary>
    Public Function readword(ByVal formtitle As String, ByVal offset As Integer)
        Dim i As Integer
        Dim readOK As Boolean = True

        ' commUse is cleared only at the end. Every failure leaves through Exit For, so it still
        ' reaches the cleanup that closes the dialog and clears commUse.
        commUse = True
        Application.UseWaitCursor = True
        ProgDialog.Label2.Text = formtitle & My.Resources.title_data_ing
        ProgDialog.ProgressBar1.Minimum = 0
        ProgDialog.ProgressBar1.Maximum = 1
        Me.AddOwnedForm(ProgDialog)
        ProgDialog.Show()

        ' The loop runs once with framecount 0, so the address and the readTemp index depend on
        ' offset and column alone.
        For framecount = 0 To 0
            ProgDialog.ProgressBar1.Value = 0
            ProgDialog.Label1.Text = "0%"

            If ProgDialog.DialogResult = Windows.Forms.DialogResult.Abort Then
                MessageBox.Show(formtitle & " " & My.Resources.title_data_abort, My.Resources.messagebox_infomation, MessageBoxButtons.OK, MessageBoxIcon.Information)
                readOK = False
                Exit For
            End If

            Dim ts As Integer = 0
            ' Waits while another exchange holds commBusy, for up to 10000 sleeps of at least one
            ' millisecond each. If the flag is still set, the read gives up with a timeout
            ' message.
            While commBusy And ts < 10000
                ts += 1
                Thread.Sleep(1)
            End While

            If commBusy = True Then
                'タイムアウト
                MessageBox.Show(My.Resources.comm_err_timeout, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            ' Right("000" & Hex(...), 4) pads the address to four hex digits, so offset 5 gives
            ' &H2005 and "2005". An address above &HFFFF keeps only its last four digits.
            wDATA = "r" & socketNo.ToString("D2") & ":" & Strings.Right("000" & Hex(framecount + &H2000 + offset), 4)
            dLen = Len(wDATA)
            ' The reply must be exactly 70 bytes: 'R', the four address digits, ':', then 32
            ' two-digit hex bytes at positions 6 to 69.
            If write_read_comm(70) = False Then
                readOK = False
                Exit For
            End If

            If bRet = False Or rLen <> 70 Then
                MessageBox.Show(My.Resources.comm_failure_length & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            ' A reply whose first byte is 'E', or whose second byte is '1', is reported as the
            ' socket-in-use error before the format is checked.
            If rDATA(0) = &H45 Or rDATA(1) = &H31 Then
                'ピンコリ
                MessageBox.Show(My.Resources.comm_socket_used, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            If rDATA(0) <> &H52 Or Chr(rDATA(1)) & Chr(rDATA(2)) & Chr(rDATA(3)) & Chr(rDATA(4)) <> Strings.Right("000" & Hex(framecount + &H2000 + offset), 4) Or rDATA(5) <> &H3A Then
                MessageBox.Show(My.Resources.comm_failure_format & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            ' Keeps the first reply in rDATA_check, which therefore needs at least 70 entries, and
            ' zeroes rDATA before the second read.
            For i = 0 To 69
                rDATA_check(i) = rDATA(i)
                rDATA(i) = &H0
            Next

            '###########################################################################
            '確認の為に２度読みで２度目を確認する
            '###########################################################################
            wDATA = "r" & socketNo.ToString("D2") & ":" & Strings.Right("000" & Hex(framecount + &H2000 + offset), 4)
            dLen = Len(wDATA)
            If write_read_comm(70) = False Then
                readOK = False
                Exit For
            End If

            If bRet = False Or rLen <> 70 Then
                MessageBox.Show(My.Resources.comm_failure_length & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            If rDATA(0) = &H45 Or rDATA(1) = &H31 Then
                'ピンコリ
                MessageBox.Show(My.Resources.comm_socket_used, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            If rDATA(0) <> &H52 Or Chr(rDATA(1)) & Chr(rDATA(2)) & Chr(rDATA(3)) & Chr(rDATA(4)) <> Strings.Right("000" & Hex(framecount + &H2000 + offset), 4) Or rDATA(5) <> &H3A Then
                MessageBox.Show(My.Resources.comm_failure_format & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            ' All 70 bytes, header included, must equal the first reply. Exit For leaves only this
            ' inner loop, so the readOK test after it is what stops the frame loop.
            For i = 0 To 69
                If rDATA_check(i) <> rDATA(i) Then
                    MessageBox.Show(My.Resources.comm_failure_check & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    readOK = False
                    Exit For
                End If
            Next

            If readOK = False Then Exit For

            '###########################################################################

            For bankcount = 0 To 31
                ' Column n comes from positions 2n+6 and 2n+7, high digit first. For example, "3"
                ' and "F" (&H33, &H46) give &H3F = 63 in readTemp(n).
                Dim b1 As Byte = rDATA(bankcount * 2 + 6)
                Dim b2 As Byte = rDATA(bankcount * 2 + 7)

                ' Both characters must be 0-9, A-F or a-f. Otherwise Convert.ToInt32 is never
                ' called, and the bad column number is shown instead.
                If ((b2 >= &H30 And b2 <= &H39) Or (b2 >= &H41 And b2 <= &H46) Or (b2 >= &H61 And b2 <= &H66)) And ((b1 >= &H30 And b1 <= &H39) Or (b1 >= &H41 And b1 <= &H46) Or (b1 >= &H61 And b1 <= &H66)) Then
                    readTemp(framecount + bankcount) = System.Convert.ToInt32(Chr(b1) & Chr(b2), 16)
                Else
                    MessageBox.Show(My.Resources.comm_failure_char & vbLf & "Colum:" & bankcount & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    readOK = False
                    Exit For
                End If

                If readOK = False Then Exit For
            Next

            ProgDialog.ProgressBar1.Value = 1
            ProgDialog.Label1.Text = "100%"
        Next

        ProgDialog.Close()
        Application.UseWaitCursor = False

        commUse = False
        Return readOK
    End Function

    ''' <summary>
    ''' Requests status with "s" plus the two-digit socket and expects a 71-byte reply starting with
    ''' 'S'. Unlike the other requests, it neither waits on commBusy nor sets commUse, and every
    ''' failure returns False with no message.
    ''' </summary>
    Public Function readstatus()

        wDATA = "s" & socketNo.ToString("D2")
        dLen = Len(wDATA)
        If write_read_comm(71) = False Then Return False

        If bRet = False Or rLen <> 71 Then Return False
        If rDATA(0) = &H45 Or rDATA(1) = &H31 Then Return False 'ピンコリ
        If rDATA(0) <> &H53 Then Return False

        ' The whole 71-byte buffer is decoded as code page 932 and split at ':', ',', backspace
        ' and line feed. Every "S" in the first field is then removed.
        status_split = System.Text.Encoding.GetEncoding(932).GetString(rDATA).Split(New Char() {":"c, ","c, ControlChars.Back, ControlChars.Lf})
        status_split(0) = status_split(0).Replace("S", "")

        Return True
    End Function

    ''' <summary>
    ''' Sends readTemp(0) to readTemp(2047) as 128 blocks, then commits at &amp;H2000 + &amp;H800 *
    ''' bank. For example, bank 1 commits at &amp;H2800 and bank 3 at &amp;H3800.
    ''' </summary>
    Public Function writedata(ByVal formtitle As String, ByVal bank As Integer)
        Return writeblocks(formtitle, 2047, &H800 * bank + &H2000)
    End Function

    ''' <summary>
    ''' The write counterpart of readword: readTemp(0..31) as two blocks, then the commit at
    ''' &amp;H2000 + offset.
    ''' </summary>
    Public Function writeword(ByVal formtitle As String, ByVal offset As Integer)
        Return writeblocks(formtitle, &H1F, &H2000 + offset)
    End Function

    ''' <summary>
    ''' Sends readTemp(0..lastbyte) in 16-byte blocks, then commits them at commitaddress.
    ''' </summary>
    Private Function writeblocks(ByVal formtitle As String, ByVal lastbyte As Integer, ByVal commitaddress As Integer)
        Dim byteHiTemp As Byte
        Dim byteLoTemp As Byte
        Dim readOK As Boolean = True

        Application.UseWaitCursor = True
        ProgDialog.Label2.Text = formtitle & My.Resources.title_data_ing
        ProgDialog.ProgressBar1.Minimum = 0
        ' The bar runs from 0 to lastbyte and takes each block's start index. For writeword
        ' (lastbyte 31) it shows 0%, then Int(1600 / 31) = 51%.
        ProgDialog.ProgressBar1.Maximum = lastbyte
        Me.AddOwnedForm(ProgDialog)
        ProgDialog.Show()

        commUse = True

        Dim ts As Integer
        ' For a bank, 128 blocks of 16 bytes at addresses 0000 to 07F0 send readTemp(0) to
        ' readTemp(2047), so readTemp needs at least 2048 entries.
        For framecount = 0 To lastbyte Step &H10
            ts = 0
            While commBusy And ts < 10000
                ts += 1
                Thread.Sleep(1)
            End While

            If commBusy = True Then
                'タイムアウト
                MessageBox.Show(My.Resources.comm_err_timeout, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            ProgDialog.ProgressBar1.Value = framecount
            ' The last block, 2032 of 2047, shows 99%; 100% is never displayed.
            ProgDialog.Label1.Text = Int(framecount * 100 / lastbyte) & "%"

            If ProgDialog.DialogResult = Windows.Forms.DialogResult.Abort Then
                MessageBox.Show(formtitle & " " & My.Resources.title_data_abort, My.Resources.messagebox_infomation, MessageBoxButtons.OK, MessageBoxIcon.Information)
                readOK = False
                Exit For
            End If

            ' The block address is framecount itself, starting at 0000 whatever commitaddress is.
            ' The fourth block goes out as "b" + socket + ":0030:" followed by 32 hex characters.
            wDATA = "b" & socketNo.ToString("D2") & ":" & Strings.Right("000" & Hex(framecount), 4) & ":"

            For bankcount = 0 To &HF
                ' Values are expected to be 0 to 255. A larger value keeps only its last two hex
                ' digits, and the echo comparison below then no longer matches it.
                wDATA = wDATA & Strings.Right("0" & Hex(readTemp(framecount + bankcount)), 2)
            Next

            dLen = Len(wDATA)
            If write_read_comm(70) = False Then
                readOK = False
                Exit For
            End If

            If bRet = False Or rLen <> 70 Then
                MessageBox.Show(My.Resources.comm_failure_length & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            If rDATA(0) = &H45 Or rDATA(1) = &H31 Then
                'ピンコリ
                MessageBox.Show(My.Resources.comm_socket_used, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            ' The reply must start with 'B', echo the four-digit block address and have ':' at
            ' position 5.
            If rDATA(0) <> &H42 Or Chr(rDATA(1)) & Chr(rDATA(2)) & Chr(rDATA(3)) & Chr(rDATA(4)) <> Strings.Right("000" & Hex(framecount), 4) Or rDATA(5) <> &H3A Then
                MessageBox.Show(My.Resources.comm_failure_format & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
                Exit For
            End If

            ' All sixteen bytes sent are compared with the echo, at reply positions 6 to 37.
            For bankcount = 0 To &HF
                byteHiTemp = rDATA(bankcount * 2 + 6)
                byteLoTemp = rDATA(bankcount * 2 + 7)

                ' And binds tighter than AndAlso, so both hex-digit tests are evaluated first and
                ' Convert.ToInt32 runs only when they pass. A value that differs from readTemp is
                ' reported as the same character failure.
                If ((byteLoTemp >= &H30 And byteLoTemp <= &H39) Or (byteLoTemp >= &H41 And byteLoTemp <= &H46) Or (byteLoTemp >= &H61 And byteLoTemp <= &H66)) And ((byteHiTemp >= &H30 And byteHiTemp <= &H39) Or (byteHiTemp >= &H41 And byteHiTemp <= &H46) Or (byteHiTemp >= &H61 And byteHiTemp <= &H66)) AndAlso readTemp(framecount + bankcount) = System.Convert.ToInt32(Chr(byteHiTemp) & Chr(byteLoTemp), 16) Then
                Else
                    MessageBox.Show(My.Resources.comm_failure_char & vbLf & "Colum:" & bankcount & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    readOK = False
                    Exit For
                End If
            Next

            If readOK = False Then Exit For
        Next

        ' The 'w' commit with the four-digit commitaddress is sent only after every block was
        ' echoed correctly. An abort or any block failure skips it.
        If readOK = True Then
            ts = 0
            While commBusy And ts < 10000
                ts += 1
                Thread.Sleep(1)
            End While

            If commBusy = True Then
                'タイムアウト
                MessageBox.Show(My.Resources.comm_err_timeout, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                readOK = False
            Else

                wDATA = "w" & socketNo.ToString("D2") & ":" & Strings.Right("000" & Hex(commitaddress), 4)

                dLen = Len(wDATA)
                ' The commit reply must be exactly 2 bytes starting with 'W'. A failed send sets
                ' False without a message, because write_read_comm shows none.
                If write_read_comm(2) = False Then
                    readOK = False
                ElseIf bRet = False Or rLen <> 2 Then
                    MessageBox.Show(My.Resources.comm_failure_length & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    readOK = False
                ElseIf rDATA(0) = &H45 Or rDATA(1) = &H31 Then
                    MessageBox.Show(My.Resources.comm_socket_used, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    readOK = False
                ElseIf rDATA(0) <> &H57 Then
                    MessageBox.Show(My.Resources.comm_failure_format & vbLf & "DATA:" & System.Text.Encoding.GetEncoding(932).GetString(rDATA) & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    readOK = False
                End If
            End If
        End If

        ' Cleanup runs on every path, because all failures above only set readOK and leave the
        ' loop.
        ProgDialog.Close()

        commUse = False
        Application.UseWaitCursor = False
        Return readOK
    End Function

    ''' <summary>
    ''' One exchange: wDATA's dLen characters out, then readlen bytes into rDATA (result in bRet,
    ''' count in rLen). False, with no message, when the send fails or falls short.
    ''' </summary>
    Public Function write_read_comm(ByVal readlen As Integer) As Boolean
        ' commBusy stays True for the whole send and read, and it is this flag that the polling
        ' loops in the read and write methods wait on.
        commBusy = True
        ' Zeroing rDATA first means that after a short reply the bytes past rLen are zero rather
        ' than left over from the previous exchange. The error messages that decode rDATA then
        ' show only this reply.
        Array.Clear(rDATA, 0, rDATA.Length)
        bRet = WriteFile(hComm, wDATA, dLen, wLen, IntPtr.Zero)
        If bRet = False Or wLen <> dLen Then
            commBusy = False
            Return False
        End If
        ' True is returned whatever ReadFile reports, so each caller checks bRet and rLen itself.
        bRet = ReadFile(hComm, rDATA, readlen, rLen, IntPtr.Zero)
        commBusy = False
        Return True
    End Function

End Class
