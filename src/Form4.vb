' Lets the user pick a serial (COM) port and opens a connection to a device on it, keeping the
' handle and reply in shared fields of Form1. On load the combo box is filled from
' Form1.PortsTable, which is rebuilt from a WMI scan of Plug and Play devices only when it is
' empty, while Button1 always rescans. ConnectButton opens the port with Win32 calls, sets 115200
' baud, 8 data bits, no parity and one stop bit plus timeouts, then sends a handshake and checks
' the 30-byte reply field by field. Any failure sends a close command and closes the handle, and
' success enables Form1's menus and timer and closes this form.
Imports System.Text.Encoding
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Management

Public Class Form4

    ''' <summary>
    ''' Only BaudRate, fBitFields, ByteSize, Parity and StopBits are ever assigned, so every other
    ''' DCB field keeps its default zero value when passed to SetCommState.
    ''' </summary>
    Private stDCB As DCB
    Private stCOMSTAT As COMSTAT

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The button stays grayed while the list is built, so a connect cannot start during a port
        ' scan that shows the splash screen.
        ConnectButton.Enabled = False
        ConnectButton.BackColor = Color.Gray

        ' The scan runs only when the table is empty, so reopening the form reuses the cached list
        ' until Button1 forces a rescan.
        If Form1.PortsTable.Count = 0 Then port_search()

        ' ComboBoxの項目をクリア
        ComboBox1.Items.Clear()
        Dim re As Regex
        Dim m As Match

        For Each PortDataKey As String In Form1.PortsTable.Keys
            re = New Regex("COM\d+", RegexOptions.IgnoreCase)
            m = re.Match(PortDataKey)
            ' A key such as "USB Serial Port (COM3)" yields "COM3", and a key with no COM number
            ' yields an empty Value and is skipped.
            If m.Value <> "" Then
                ComboBox1.Items.Add(PortDataKey)
            End If
        Next

        If ComboBox1.Items.Count <> 0 Then
            ' With no remembered port the last entry is chosen, otherwise the entry equal to
            ' CommName is chosen, and if none matches nothing is selected because Clear reset the
            ' selection.
            If Form1.CommName = "" Then
                ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
            Else
                Dim ss As Integer = 0
                For Each s As String In ComboBox1.Items
                    If s = Form1.CommName Then
                        ComboBox1.SelectedIndex = ss
                        Exit For
                    End If
                    ss += 1
                Next
            End If
        End If

        ConnectButton.Enabled = True
        ConnectButton.BackColor = Color.SkyBlue

    End Sub

    Private Sub port_search()

        Dim Mc As New ManagementClass("Win32_PnPEntity")
        Dim Mobj As ManagementObject
        Dim Mstr As String
        Dim Mnum As Integer
        Application.UseWaitCursor = True
        SplashScreen1.Show()
        ' Clearing first means ports that have been unplugged since the last scan drop out of the
        ' table.
        Form1.PortsTable.Clear()
        For Each Mobj In Mc.GetInstances
            Mstr = Mobj.GetPropertyValue("Caption")
            If Mstr <> "" Then
                Mnum = Mstr.IndexOf("(COM")
                ' IndexOf returns -1 when "(COM" is absent, and a match at index 0 or 1 is also
                ' excluded, leaving captions with some text before the port name.
                If Mnum > 1 Then
                    ' COMポート
                    Form1.PortsTable.Add(Mstr, CType(Mobj.GetPropertyValue("DeviceID"), String))
                End If
            End If
        Next
        SplashScreen1.Close()
        Application.UseWaitCursor = False

    End Sub


    Private Sub ConnectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click

        Dim errs As String = ""

        If Form1.ConnectToolStripMenuItem.Checked Then
            Exit Sub
        End If

        If ComboBox1.Text = "" Then
            MessageBox.Show(My.Resources.comm_not_port)
            Exit Sub
        End If
        ' CommName is stored before the port opens, so the load handler preselects this entry the
        ' next time the form opens, even if the connect fails.
        Form1.CommName = ComboBox1.Text
        ' The handshake below pumps messages, so a second click must wait for it to end.
        ConnectButton.Enabled = False

        ' The caption is cut down to the bare port name, and the "\\.\" device prefix lets
        ' CreateFile open ports numbered above COM9, while share mode 0 requests exclusive access.
        Dim re As Regex = New Regex("COM\d+", RegexOptions.IgnoreCase)
        Dim m As Match = re.Match(Form1.CommName)
        ' ポートオープン
        Form1.hComm = CreateFile("\\.\" & m.Value, _
                                 GENERIC_READ Or GENERIC_WRITE, _
                                 0, _
                                 IntPtr.Zero, _
                                 OPEN_EXISTING, _
                                 FILE_ATTRIBUTE_NORMAL, _
                                 IntPtr.Zero)
        ' A return of -1 is the Win32 invalid handle value.
        If Form1.hComm = -1 Then
            errs = My.Resources.comm_not_create
            GoTo bye
        End If

        If PurgeComm(Form1.hComm, PURGE_TXABORT Or PURGE_RXABORT Or PURGE_TXCLEAR Or _
                        PURGE_RXCLEAR) = False Then
            errs = My.Resources.comm_ignore_device & "Purge"
            GoTo bye
        End If

        Application.DoEvents()

        ' Clearing the first 100 bytes keeps leftovers from an earlier reply from passing the
        ' checks below.
        Dim rDATA_idx As Integer
        For rDATA_idx = 0 To 99
            Form1.rDATA(rDATA_idx) = Nothing
        Next

        ' シリアル設定
        stDCB.BaudRate = 115200        ' ボーレート
        stDCB.fBitFields = 1
        stDCB.ByteSize = 8             ' データサイズ
        stDCB.Parity = NOPARITY        ' パリティチェック
        stDCB.StopBits = ONESTOPBIT    ' ストップビット
        Form1.bRet = SetCommState(Form1.hComm, stDCB) ' シリアル通信設定

        If Form1.bRet = False Then
            errs = My.Resources.comm_ignore_device & "notOK"
            GoTo bye
        End If

        Dim stCOMMTIMEOUTS As New COMMTIMEOUTS
        ' タイムアウト設定
        If GetCommTimeouts(CType(Form1.hComm, IntPtr), stCOMMTIMEOUTS) = False Then
            errs = My.Resources.comm_ignore_device & "Timeoutget"
            GoTo bye
        End If
        ' A read ends after 500 ms with no new byte or 1000 ms in total, and a write gives up
        ' after 1000 ms, with no per-byte time added since both multipliers are 0.
        stCOMMTIMEOUTS.ReadIntervalTimeout = 500
        stCOMMTIMEOUTS.ReadTotalTimeoutConstant = 1000
        stCOMMTIMEOUTS.ReadTotalTimeoutMultiplier = 0
        stCOMMTIMEOUTS.WriteTotalTimeoutConstant = 1000
        stCOMMTIMEOUTS.WriteTotalTimeoutMultiplier = 0
        If SetCommTimeouts(Form1.hComm, stCOMMTIMEOUTS) = False Then
            errs = My.Resources.comm_ignore_device & "Timeoutset"
            GoTo bye
        End If

        Application.DoEvents()

        ' Next(1, 99) gives 1 to 98, so with socket 7 and password "abc" the frame is "v07 En0
        ' abc" followed by 13 spaces, 24 characters in all. PadRight does not shorten a password
        ' longer than 16.
        Form1.socketNo = New Random().Next(1, 99)
        Dim WRITEs As String = "v" & Form1.socketNo.ToString("D2") & " En0 " & Form1.password.PadRight(16)
        Dim wLen As Integer = WRITEs.Length
        ' send
        Form1.bRet = WriteFile(Form1.hComm, WRITEs, wLen, Form1.wLen, IntPtr.Zero)
        ' A reply cut short by the timeouts leaves rLen below 30 and is rejected by the first
        ' check in the Try block.
        Form1.bRet = ReadFile(Form1.hComm, Form1.rDATA, 30, Form1.rLen, IntPtr.Zero)

        Dim SystemEx As SystemException
        Try
            If (Form1.bRet = False) Or (Form1.rLen <> 30) Then
                errs = My.Resources.comm_ignore_answer
                GoTo bye
            End If
            ' The first two bytes are "E1" for a socket already in use or "E2" for a wrong
            ' password, and any other reply must begin with "V:".
            If Form1.rDATA(0) = Asc("E") And Form1.rDATA(1) = Asc("1") Then
                errs = My.Resources.comm_socket_used
                GoTo bye
            End If
            If Form1.rDATA(0) = Asc("E") And Form1.rDATA(1) = Asc("2") Then
                errs = My.Resources.comm_password_error
                GoTo bye
            End If
            If (Form1.rDATA(0) <> Asc("V")) Or (Form1.rDATA(1) <> Asc(":")) Then
                errs = My.Resources.comm_ignore_answer
                GoTo bye
            End If

            ' Byte 8 is matched against MODELCODE character 1 and bytes 7, 9 and 10 against
            ' characters 0, 2 and 3, so MODELCODE needs at least four characters, or Substring
            ' throws and the Catch below reports it.
            If Form1.rDATA(8) <> Asc(Form1.MODELCODE.substring(1, 1)) Then
                errs = My.Resources.comm_ignore_model
                GoTo bye
            End If

            If Form1.rDATA(7) <> Asc(Form1.MODELCODE.substring(0, 1)) _
                Or Form1.rDATA(9) <> Asc(Form1.MODELCODE.substring(2, 1)) _
                Or Form1.rDATA(10) <> Asc(Form1.MODELCODE.substring(3, 1)) Then
                errs = My.Resources.comm_ignore_select
                GoTo bye
            End If

            'version check
            If Form1.rDATA(2) <> Asc("0") _
             Or Form1.rDATA(3) <> Asc("1") _
             Or Form1.rDATA(4) <> Asc(".") Then

                errs = My.Resources.comm_ignore_version
                GoTo bye
            End If

            ' Byte 11 must be "L" for the connection to be accepted.
            If Form1.rDATA(11) <> Asc("L") Then
                errs = My.Resources.comm_ignore_method
                GoTo bye
            End If

        Catch SystemEx
            ' Any SystemException raised during the checks is reported with the same message as a
            ' wrong byte 11.
            errs = My.Resources.comm_ignore_method
            GoTo bye
        End Try
bye:
        ' On failure the close command reuses the same two-digit socket number, such as "q07", and
        ' hComm is reset to 0 after CloseHandle so the closed handle is not kept.
        If errs <> "" Then
            'クローズコマンド
            Dim q As String = "q" & Form1.socketNo.ToString("D2")
            Dim qlen As Integer = q.Length
            Form1.bRet = WriteFile(Form1.hComm, q, qlen, Form1.wLen, IntPtr.Zero)
            MessageBox.Show(errs, "Connect Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CloseHandle(Form1.hComm)
            Form1.hComm = 0
            ConnectButton.Enabled = True
            Exit Sub
        End If

        ' On success the connect item is checked and disabled, and the device menus and
        ' Form1.Timer1 are turned on.
        Form1.ConnectToolStripMenuItem.Checked = True
        Form1.ConnectToolStripMenuItem.Enabled = False
        Form1.DisconnectToolStripMenuItem.Enabled = True
        Form1.ConnectToolStripButton.BackColor = Color.Blue

        Form1.ReadToolStripMenuItem.Enabled = True
        Form1.WriteToolStripMenuItem.Enabled = True
        Form1.VerifyToolStripMenuItem.Enabled = True
        Form1.TPSSettingToolStripMenuItem.Enabled = True
        Form1.RevLimitToolStripMenuItem.Enabled = True

        Form1.ConnectToolStripStatusLabel.Text = My.Resources.status_connect_connect
        Form1.ConnectToolStripStatusLabel.ForeColor = Color.White
        Form1.ConnectToolStripStatusLabel.BackColor = Color.Blue
        Form1.Timer1.Enabled = True
        ' The whole buffer is decoded, so the text holds the 30 reply bytes followed by the zero
        ' bytes left by the clearing loop.
        Form1.enigmaVersion = UTF8.GetString(Form1.rDATA)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Unlike the load handler, this handler always rescans and always selects the last port
    ''' instead of restoring CommName.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ConnectButton.Enabled = False
        ConnectButton.BackColor = Color.Gray

        port_search()

        '-------[PORTの選択]

        ' ComboBoxの項目をクリア
        ComboBox1.Items.Clear()
        Dim re As Regex
        Dim m As Match

        For Each PortDataKey As String In Form1.PortsTable.Keys
            re = New Regex("COM\d+", RegexOptions.IgnoreCase)
            m = re.Match(PortDataKey)
            If m.Value <> "" Then
                ComboBox1.Items.Add(PortDataKey)
            End If
        Next
        If ComboBox1.Items.Count <> 0 Then
            ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        End If

        ConnectButton.Enabled = True
        ConnectButton.BackColor = Color.SkyBlue


    End Sub

End Class
