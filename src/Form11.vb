''' <summary>
''' Moves one accel pump setting between the connected unit, text .mmp files and the shared fields
''' on Form1: an on/off switch, an interval, two 16-cell maps, and version, model, date, title and
''' comment strings. Device transfers go through the Form1.readTemp byte buffer. Form1.readdata
''' fills that buffer before it is decoded, and the buffer is filled before Form1.writedata sends
''' it. After a write, the buffer is read back and compared with the fields. Form1.accelpumpSaveFlag
''' decides whether a discard prompt appears before new data replaces the setting, and whether Save
''' is enabled. The owning Form9 is redrawn or retitled after each change.
''' </summary>
Public Class Form11
    Private Sub ReadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadButton.Click
        If Form1.accelpumpSaveFlag = False Then
            If MessageBox.Show(My.Resources.noaccelpumpsaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' If no connection is open, the connect dialog Form4 is shown modally, and the read stops
        ' if the connection is still not made after that dialog closes.
        If Form1.ConnectToolStripMenuItem.Checked = False Then        '接続ずみか？
            Dim NextForm2 As New Form4
            NextForm2.ShowDialog()
            NextForm2.Dispose()
            If Form1.ConnectToolStripMenuItem.Checked = False Then Exit Sub
        End If
        ' A False result from readdata aborts the read before any field changes; on success the
        ' bytes decoded below sit in Form1.readTemp.
        If Form1.readdata(My.Resources.title_data_read, 4) = False Then Exit Sub
        Form9.notchangeflag = False       '変更フラグをOFFにする

        Dim b1 As Single
        Dim b2 As Single

        ' Bytes 0 and 1 form a big-endian 16-bit value. Only exactly 1 (bytes 0x00, 0x01) turns
        ' the switch on; any other value, such as 2, turns it off.
        b1 = Form1.readTemp(0) * 256 + Form1.readTemp(1)

        If b1 = 1.0 Then
            Form1.accelpumpSwitch = True
        Else
            Form1.accelpumpSwitch = False
        End If

        ' Bytes 2 and 3 hold the interval in thousandths. It is clamped to 100..5000 and divided
        ' by 1000, so bytes 0x01, 0xF4 give 500 and an interval of 0.5, and 0x00, 0x0A give 10,
        ' raised to 100, which gives 0.1.
        b2 = Form1.readTemp(2) * 256 + Form1.readTemp(3)

        If b2 < 100 Then b2 = 100
        If b2 > 5000 Then b2 = 5000

        Form1.accelpumpBetween = b2 / 1000

        ' The first map starts at byte 32 and the second at byte 64, with two big-endian bytes per
        ' cell. For map 1, cell 3, the offset is (1+1)*32 + 3*2 = 70, so bytes 70 and 71 are used.
        For i = 0 To 1                                            'Y軸
            For j = 0 To 15                                       'X軸
                Dim _Readout_TimeInError As Single
                _Readout_TimeInError = Form1.readTemp((i + 1) * 32 + j * 2 + 0) * 256 + Form1.readTemp((i + 1) * 32 + j * 2 + 1)
                ' A cell outside Form9's limits for its map is reported as a communication failure
                ' and the read stops at once. Cells decoded before it have already been stored in
                ' accelpumpdata, and the file name, flags and header strings are left as they
                ' were.
                If (_Readout_TimeInError > Form9.y_max(i)) Or (_Readout_TimeInError < Form9.y_min(i)) Then
                    MessageBox.Show(My.Resources.comm_failure_num + vbLf + "Map =" & i & " Rpm=" & j & " Read=" & _Readout_TimeInError & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ProgDialog.Close()
                    Exit Sub
                End If
                Form1.accelpumpdata(i, j) = _Readout_TimeInError
            Next
        Next
        ' A setting read from the unit has no file behind it, so it counts as unsaved and Save
        ' stays off until Save As gives it a path.
        Form1.accelpumpfilename = My.Resources.readaccelpumpname
        Form1.accelpumpfullpathname = ""
        Form1.accelpumpSaveFlag = False
        SaveButton.Enabled = False
        ' Header strings sit in fixed null-padded slots: 32 bytes each at 0x600, 0x620, 0x640 and
        ' 0x660, 128 at 0x680 and 256 at 0x700. Trimming vbNullChar removes the padding.
        Form1.accelpumpVersion = Form1.ByteToString(&H600, 32).Trim(vbNullChar)                     'バージョン読み込み
        Form1.accelpumpmodel = Form1.ByteToString(&H620, 32).Trim(vbNullChar)                       'モデル読み込み
        Form1.accelpumpsavedate = Form1.ByteToString(&H640, 32).Trim(vbNullChar)                    '保存日時読み込み
        Dim id As String = Form1.ByteToString(&H660, 32).Trim(vbNullChar)                     'ID読み込み
        Form1.accelpumptitle = Form1.ByteToString(&H680, 128).Trim(vbNullChar)                      'タイトル
        Form1.accelpumpcomment = Form1.ByteToString(&H700, 256).Trim(vbNullChar)                    'コメント
        ' The creation date becomes the moment of the read, not a date taken from the unit.
        Form1.accelpumpnewdate = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
        ' The cast assumes the form was opened with a Form9 as its owner.
        Dim FormOwner As Form9 = Me.Owner                          'このフォームのオーナー取得
        FormOwner.Refresh()                                        'オーナーのフォームの再描画
    End Sub

    Private Sub WriteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteButton.Click
        Dim readSwitch As Single
        If Form1.ConnectToolStripMenuItem.Checked = False Then        '接続ずみか？
            Dim NextForm2 As New Form4
            NextForm2.ShowDialog()
            NextForm2.Dispose()
            If Form1.ConnectToolStripMenuItem.Checked = False Then Exit Sub
        End If

        Dim c2 As Single
        If Form1.accelpumpSwitch Then
            c2 = 1.0
        Else
            c2 = 0.0
        End If
        ' Each value is split into a high byte (integer division by 256) and a low byte (mask
        ' 0xFF). The switch therefore becomes 0x00, 0x01 when on and 0x00, 0x00 when off.
        Form1.readTemp(0) = CByte(CLng(c2) \ &H100)
        Form1.readTemp(1) = CByte(CLng(c2) And &HFF)

        ' The interval goes back to thousandths, so 0.5 becomes 500 and bytes 0x01, 0xF4. CByte
        ' raises an overflow for a negative value or one above 65535.
        c2 = Form1.accelpumpBetween * 1000
        Form1.readTemp(2) = CByte(CLng(c2) \ &H100)
        Form1.readTemp(3) = CByte(CLng(c2) And &HFF)

        ' This uses the same layout as the read: map i cell j goes to bytes (i+1)*32 + j*2 and the
        ' next byte.
        For i = 0 To 1                                            'Y軸
            For j = 0 To 15                                       'X軸
                c2 = Form1.accelpumpdata(i, j)
                Form1.readTemp((i + 1) * 32 + j * 2 + 0) = CByte(CLng(c2) \ &H100)
                Form1.readTemp((i + 1) * 32 + j * 2 + 1) = CByte(CLng(c2) And &HFF)
            Next
        Next
        Form1.StringToByte(&H600, Form1.accelpumpVersion, 32)                                       'バージョン書き込み
        Form1.StringToByte(&H620, Form1.accelpumpmodel, 32)                                         'モデル書き込み
        ' The save-date slot gets the current time, not accelpumpsavedate, and the ID slot always
        ' gets the accel pump type constant.
        Form1.StringToByte(&H640, Date.Now.ToString("yyyy/MM/dd HH:mm:ss"), 32)                     '保存日時書き込み
        Form1.StringToByte(&H660, Form1.DATATYPE_ACCELPUMP, 32)               'ID書き込み
        Form1.StringToByte(&H680, Form1.accelpumptitle, 128)                                        'タイトル書き込み
        Form1.StringToByte(&H700, Form1.accelpumpcomment, 256)                                       'コメントエリア書き込み

        ' After the write, the same area is read back into readTemp, overwriting the bytes just
        ' sent, so the checks below compare the unit's contents with the fields.
        If Form1.writedata(My.Resources.title_data_write, 4) = False Then Exit Sub       'データライト
        If Form1.readdata(My.Resources.title_data_verify, 4) = False Then Exit Sub       'データライトベリファイ

        readSwitch = Form1.readTemp(0) * 256 + Form1.readTemp(1)
        ' The switch passes only if the unit returned 1 while the field is on, or 0 while it is
        ' off.
        If ((readSwitch = 1.0) And Form1.accelpumpSwitch) Or ((readSwitch = 0.0) And Not (Form1.accelpumpSwitch)) Then
        Else
            MessageBox.Show(My.Resources.comm_failure_num & vbLf & "Pump Switch Read = " & readSwitch & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        For i = 0 To 1                                            'Y軸
            For j = 0 To 15                                       'X軸
                Dim _Readout_AccelPump As Single
                ' The offset ((i+1)*16 + j)*2 equals (i+1)*32 + j*2, the same bytes the loop above
                ' wrote.
                _Readout_AccelPump = Form1.readTemp(((i + 1) * 16 + j) * 2 + 0) * 256 + Form1.readTemp(((i + 1) * 16 + j) * 2 + 1)
                ' A value outside the map limits is treated as a communication failure before it
                ' is compared with the data.
                If (_Readout_AccelPump > Form9.y_max(i)) Or (_Readout_AccelPump < Form9.y_min(i)) Then
                    MessageBox.Show(My.Resources.comm_failure_num & vbLf & "Map =" & i & " Rpm=" & j & " Read=" & _Readout_AccelPump & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ProgDialog.Close()
                    Exit Sub
                End If

                ' The comparison is exact, so the stored cell must equal the 16-bit value read
                ' back.
                If Form1.accelpumpdata(i, j) <> _Readout_AccelPump Then
                    MessageBox.Show(My.Resources.data_verify_error & vbLf & "Map =" & i & " Rpm=" & j & " Data=" & Form1.accelpumpdata(i, j) & " Read=" & _Readout_AccelPump, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
        Next
        MessageBox.Show(My.Resources.data_write_complete, My.Resources.messagebox_infomation, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' This runs the read-back half of the write without writing first. Only the switch and the two
    ''' maps are compared; the interval and the header strings are not checked.
    ''' </summary>
    Private Sub VerifyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyButton.Click
        Dim readSwitch As Single
        If Form1.ConnectToolStripMenuItem.Checked = False Then        '接続ずみか？
            Dim NextForm2 As New Form4
            NextForm2.ShowDialog()
            NextForm2.Dispose()
            If Form1.ConnectToolStripMenuItem.Checked = False Then Exit Sub
        End If
        ' A failed read aborts the check without changing any field.
        If Form1.readdata(My.Resources.title_data_verify, 4) = False Then Exit Sub       'データライトベリファイ

        readSwitch = Form1.readTemp(0) * 256 + Form1.readTemp(1)
        If ((readSwitch = 1.0) And Form1.accelpumpSwitch) Or ((readSwitch = 0.0) And Not (Form1.accelpumpSwitch)) Then
        Else
            MessageBox.Show(My.Resources.comm_failure_num & vbLf & "Pump Switch Read = " & readSwitch & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For i = 0 To 1                                            'Y軸
            For j = 0 To 15                                       'X軸
                Dim _Readout_AccelPump As Single
                _Readout_AccelPump = Form1.readTemp(((i + 1) * 16 + j) * 2 + 0) * 256 + Form1.readTemp(((i + 1) * 16 + j) * 2 + 1)
                If (_Readout_AccelPump > Form9.y_max(i)) Or (_Readout_AccelPump < Form9.y_min(i)) Then
                    MessageBox.Show(My.Resources.comm_failure_num & vbLf & "Map =" & i & " Rpm=" & j & " Read=" & _Readout_AccelPump & vbLf & vbLf, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ProgDialog.Close()
                    Exit Sub
                End If

                If Form1.accelpumpdata(i, j) <> _Readout_AccelPump Then
                    MessageBox.Show(My.Resources.data_verify_error & vbLf & "Map =" & i & " Rpm=" & j & " Data=" & Form1.accelpumpdata(i, j) & " Read=" & _Readout_AccelPump, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
        Next
        MessageBox.Show(My.Resources.data_verify_complete, My.Resources.messagebox_infomation, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    ''' <summary>
    ''' When the current setting is unsaved, the user must confirm discarding it before the new
    ''' blank setting replaces it.
    ''' </summary>
    Private Sub NewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton.Click
        If Form1.accelpumpSaveFlag = False Then
            If MessageBox.Show(My.Resources.noaccelpumpsaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' After the values are reinitialised, the setting has no path, so Save is disabled and
        ' only Save As can give it a file.
        Form1.NewAccelPumpInitialize()
        Form1.accelpumpfilename = My.Resources.newaccelpumpname
        Form1.accelpumpfullpathname = ""
        Form1.accelpumpnewdate = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
        Form1.accelpumpsavedate = ""
        Form1.accelpumpVersion = Form1.DATAFILEVER
        Form1.accelpumpmodel = Form1.DATAMODEL
        Form1.accelpumptitle = My.Resources.newaccelpumpname
        Form1.accelpumpcomment = ""
        SaveButton.Enabled = False
        SaveAsButton.Enabled = True
        Dim FormOwner As Form9 = Me.Owner                          'このフォームのオーナー取得
        FormOwner.Refresh()                                        'オーナーのフォームの再描画
        ' The owner's caption shows the placeholder name followed by the form title.
        FormOwner.Text = Form1.accelpumpfilename & " - " & My.Resources.accelpumpform_title

    End Sub
    ''' <summary>
    ''' Unsaved data needs confirmation first. If the dialog is cancelled or loadfile fails, the
    ''' flags and buttons stay as they were.
    ''' </summary>
    Private Sub OpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenButton.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        If Form1.accelpumpSaveFlag = False Then
            If MessageBox.Show(My.Resources.noaccelpumpsaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ''''ファイルオープン'''
        OpenFileDialog1.Title = My.Resources.openfileform_title
        OpenFileDialog1.Filter = "MapMake Pump data file(*.mmp)|*.mmp|all file(*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If loadfile(OpenFileDialog1.FileName) Then   'ファイル読み込み
                ' A loaded file counts as saved, so Save can overwrite it straight away.
                Form1.accelpumpSaveFlag = True
                SaveButton.Enabled = True
                SaveAsButton.Enabled = True
                Dim FormOwner As Form9 = Me.Owner                          'このフォームのオーナー取得
                FormOwner.Refresh()                                        'オーナーのフォームの再描画
                FormOwner.Text = Form1.accelpumpfilename & " - " & My.Resources.accelpumpform_title
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads an .mmp file line by line into local variables and copies them into Form1 only if the
    ''' whole file parses. It returns openFlag, True on success.
    ''' </summary>
    Private Function loadfile(ByVal filenames) As Object
        '読み込む処理をすべて記述する
        Dim _readaccelpumpdata(2, 16) As Single
        Dim readvalue As Single
        Dim _readSwitch As Integer
        Dim j As Integer
        Dim messagestring As String
        Dim readversion, readmodel, readdatatype, readnewdate, readsavedate, readtitle, readcomment As String
        Dim openFlag As Boolean = False
        Dim fs As Integer
        Dim filestring As String
        Dim value As String
        Dim values() As String
        Dim v As Integer

        ' This default message is shown when no matching header line is ever found.
        messagestring = "This File is wrong"   '読み込み中エラーの為書き込むメッセージ
        ''''変数を初期化する
        readversion = ""
        readmodel = ""
        readdatatype = ""
        readnewdate = ""
        readsavedate = ""
        readtitle = ""
        readcomment = ""

        '''ファイルオープン'''
        fs = FreeFile()
        ' The file is opened before the Try block, so an exception from FileOpen is not caught
        ' here.
        FileOpen(fs, filenames, OpenMode.Input)

        Try
        While Not (EOF(fs))
            filestring = LineInput(fs)                               '読み込み時に""を抜く
            ' Quotes are stripped and the line is split on spaces, commas and backspace. The line
            ' "Version","MapMake","1.0",model,"ACCELPUMP" thus yields five fields, provided the
            ' model contains no space or comma.
            value = filestring.Replace("""", "")
            '読み込んだテキストを,で区切る
            values = value.Split(" "c, ","c, ControlChars.Back)

            ' Every line before a matching Version header is ignored. Only after the header
            ' matches are keyed lines parsed.
            If openFlag = False Then
                If values(0) = "Version" And values.Length = 5 Then
                    ' All four header fields must equal Form1's file name, version, model and
                    ' accel pump type constants, or the file is not accepted.
                    If values(1) = Form1.DATAFILENAME And values(2) = Form1.DATAFILEVER And values(3) = Form1.DATAMODEL And values(4) = Form1.DATATYPE_ACCELPUMP Then          'MapMakeのファイルかの確認
                        openFlag = True
                        Form1.accelpumpVersion = values(2)
                        Form1.accelpumpmodel = values(3)
                        readversion = values(2)
                        readmodel = values(3)
                        readdatatype = values(4)
                    End If
                End If
            Else
                Select Case values(0)
                    Case "NewDate"
                        ' Dates are written as "yyyy/MM/dd HH:mm:ss". The space splits them into
                        ' two fields, which are joined again here.
                        readnewdate = values(1) + " " + values(2)
                    Case "SaveDate"
                        readsavedate = values(1) + " " + values(2)
                    Case "Title"
                        readtitle = ""
                        ' The title is cut from the raw line, with its quotes intact, so spaces
                        ' and commas survive. The prefix "Title", (quote, five letters, quote,
                        ' comma) is 8 characters long.
                        If values.Length >= 2 Then readtitle = filestring.Substring(8)
                    Case "Comment"
                        readcomment = ""
                        ' Same as for the title, but the prefix "Comment", is 10 characters long.
                        If values.Length >= 2 Then readcomment = filestring.Substring(10)
                    Case "Switch"
                        If values.Length >= 2 Then
                            If Integer.TryParse(values(1), Globalization.NumberStyles.Float Or Globalization.NumberStyles.AllowThousands, Nothing, readvalue) Then
                                _readSwitch = readvalue
                            Else
                                messagestring = "Switch=" & values(1) & " Format Error"
                                ' A format error clears openFlag, so the load fails unless a later
                                ' matching Version line sets the flag again.
                                openFlag = False
                            End If
                        End If
                    Case "MAP0", "MAP1"
                        ' The number after MAP is converted implicitly to Integer, giving 0 or 1
                        ' for these two keys.
                        v = values(0).Replace("MAP", "")
                        ' A map line needs its key plus 16 values; a shorter line fails the load.
                        If values.Length >= 17 And v >= 0 And v <= 1 Then
                            For j = 0 To 15                                       'X軸
                                If Single.TryParse(values(j + 1), Globalization.NumberStyles.Float Or Globalization.NumberStyles.AllowThousands, Nothing, readvalue) Then
                                    ' Out-of-range values from a file are clamped to Form9's
                                    ' limits for that map, while a device read rejects them
                                    ' instead.
                                    If readvalue < Form9.y_min(v) Then readvalue = Form9.y_min(v)
                                    If readvalue > Form9.y_max(v) Then readvalue = Form9.y_max(v)
                                    _readaccelpumpdata(v, j) = readvalue
                                Else
                                    messagestring = "Map=" & v & " rpm=" & j & "Data=" & values(j + 1) & " Format Error"
                                    openFlag = False

                                End If
                            Next
                        Else
                            messagestring = "MAP No" & v & " " & values(0) & " Data Error"
                            openFlag = False
                        End If
                End Select
            End If
        End While
        Catch ex As Exception
            ' A line that cannot be read, e.g. a date with no time part, fails the load.
            openFlag = False
        End Try

        ' On failure the message is shown and every Form1 field stays untouched, because the
        ' parsed values lived only in local variables.
        If openFlag = False Then
            MessageBox.Show("Read Data Error" & vbLf & messagestring)
        Else
            ' The display name is the text after the last backslash, so C:\maps\a.mmp gives a.mmp.
            Form1.accelpumpfilename = filenames.ToString.Substring(filenames.ToString.LastIndexOf("\") + 1) 'ファイル名
            Form1.accelpumpfullpathname = filenames
            Form1.accelpumpVersion = readversion
            Form1.accelpumpmodel = readmodel
            Form1.accelpumpdatatype = readdatatype
            Form1.accelpumpnewdate = readnewdate
            Form1.accelpumpsavedate = readsavedate
            Form1.accelpumptitle = readtitle
            Form1.accelpumpcomment = readcomment
            ' The Integer switch converts to Boolean, so any value other than 0 turns it on.
            Form1.accelpumpSwitch = _readSwitch
            For v = 0 To 1
                For j = 0 To 15
                    Form1.accelpumpdata(v, j) = _readaccelpumpdata(v, j)
                Next
            Next
        End If

        ' The file is closed on both paths, after the result is applied.
        FileClose(fs)

        Return openFlag

    End Function

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Overwrites the current path. The button is only enabled after a load or save has set
        ' that path.
        savefile(Form1.accelpumpfullpathname)

    End Sub
    Private Sub SaveAsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsButton.Click
        Dim saveFileDialog1 As New SaveFileDialog
        Dim resultFileDialog As DialogResult

        saveFileDialog1.Title = My.Resources.savefileform_title
        saveFileDialog1.Filter = "MapMake Pump data file(*.mmp)|*.mmp"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True
        saveFileDialog1.FileName = Form1.accelpumpfilename

        resultFileDialog = saveFileDialog1.ShowDialog()

        ' [キャンセル]ボタン以外
        If resultFileDialog <> Windows.Forms.DialogResult.Cancel Then
            ' The extension check is case-sensitive, so "map.MMP" is saved as "map.MMP.mmp".
            If Strings.Right(saveFileDialog1.FileName, 4) <> ".mmp" Then
                saveFileDialog1.FileName = saveFileDialog1.FileName & ".mmp"
            End If
            savefile(saveFileDialog1.FileName)
            Dim FormOwner As Form9 = Me.Owner
            ' The caption is set after savefile has updated accelpumpfilename, so it shows the new
            ' name.
            FormOwner.Text = Form1.accelpumpfilename & " - " & My.Resources.accelpumpform_title
        End If


    End Sub
    ''' <summary>
    ''' Writes the setting in the format loadfile parses, then records the path, marks the setting
    ''' as saved and enables Save.
    ''' </summary>
    Private Sub savefile(ByVal filenames)
        '書き込む処理をすべて記述する
        Dim fs As Integer
        Dim f As Integer
        Dim i, j As Integer
        Dim filestring As String

        f = 0
        fs = FreeFile()
        FileOpen(fs, filenames, OpenMode.Output)
        ' The file name and version fields are literals here, while the model and type match what
        ' loadfile compares against.
        PrintLine(fs, """Version"",""MapMake"",""1.0"",""" & Form1.DATAMODEL & """,""ACCELPUMP""")
        PrintLine(fs, """NewDate"",""" & Form1.accelpumpnewdate & """")
        ' The in-memory save date is updated before it is written, so the fields match the file.
        Form1.accelpumpsavedate = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
        PrintLine(fs, """SaveDate"",""" & Form1.accelpumpsavedate & """")
        ' The title and comment are written unquoted after the key. This is why loadfile cuts them
        ' from the raw line by position.
        PrintLine(fs, """Title""," & Form1.accelpumptitle)
        PrintLine(fs, """Comment""," & Form1.accelpumpcomment)
        If Form1.accelpumpSwitch Then
            PrintLine(fs, """Switch"",1")
        Else
            PrintLine(fs, """Switch"",0")
        End If
        For i = 0 To 1
            filestring = """MAP" & i & """"
            For j = 0 To 15
                ' Each cell is written with one decimal place, so 12.34 is saved as 12.3.
                filestring = filestring & "," & Form1.accelpumpdata(i, j).ToString("F1")
            Next
            PrintLine(fs, filestring)
        Next

        Form1.accelpumpfilename = filenames.ToString.Substring(filenames.ToString.LastIndexOf("\") + 1) 'ファイル名
        Form1.accelpumpfullpathname = filenames

        FileClose(fs)

        ' The saved flag is only set after the file has been closed.
        Form1.accelpumpSaveFlag = True
        SaveButton.Enabled = True
        MessageBox.Show(My.Resources.accelpumpsavefile_Complete, My.Resources.messagebox_infomation, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' The window position is kept in Form1, so the next Load can restore it.
    ''' </summary>
    Private Sub Form11_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '消失時にデスクトップ上での配置場所を記憶する
        Form1.pumpmenuform_x = Me.Location.X
        Form1.pumpmenuform_y = Me.Location.Y
    End Sub

    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '表示時に消失時と同じ場所に表示する
        Me.Location = New System.Drawing.Point(Form1.pumpmenuform_x, Form1.pumpmenuform_y)
        ' Save is only available when the current setting already has a saved file behind it.
        If Form1.accelpumpSaveFlag Then
            SaveButton.Enabled = True
        Else
            SaveButton.Enabled = False       '保存ボタンを無効にする。
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim nextform As New Dialog4
        ' Dialog4 is shown modally with this form as its owner.
        nextform.ShowDialog(Me)

    End Sub
End Class
