''' <summary>
''' Edits a block of rev-limiter settings held in Form1's shared readTemp byte buffer, which
''' Form1.readword fills and Form1.writeword sends back. On load the buffer is read, byte pairs are
''' decoded as high-byte-first 16-bit words, and the values are clamped into the controls. The
''' pit-in limit controls appear only when Form1.PITRANELIMIT is 1. Saving re-encodes the controls
''' into the same buffer offsets, writes it, then reads it back and compares 32 bytes. A timer
''' closes the form once Form1's connect menu item is unchecked.
''' </summary>
Public Class Form8

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim a As Integer
        'eeprom lettura
        Call Form1.readword(My.Resources.title_data_read, 0)
        ' Word 0 is a flag word: bit 0 is the rev limiter and bit 1 the pit-in limiter, which is
        ' tested below.
        a = Form1.readTemp(0) * 256 + Form1.readTemp(1)
        If (a And 1) Then
            RevLimitRadioButtonON.Checked = True
        Else
            RevLimitRadioButtonOFF.Checked = True
        End If
        a = Form1.readTemp(2) * 256 + Form1.readTemp(3)
        ' Clamping keeps stored values that fall outside the range inside 5000..14000 before they
        ' reach the control; for example, bytes FF FF give 65535, which becomes 14000.
        If a < 5000 Then a = 5000
        If a > 14000 Then a = 14000
        LimitNumericUpDown.Value = a
        ' letture Limiti RPM subsull24
        a = Form1.readTemp(8) * 256 + Form1.readTemp(9)
        If a < 5000 Then a = 5000
        If a > 14000 Then a = 14000
        SubFullNumericUpDown.Value = a
        ' letture Limiti RPM giri accelerazione a sottosoglia
        a = Form1.readTemp(10) * 256 + Form1.readTemp(11)
        If a <= 0 Then a = 0
        If a >= 1000 Then a = 1000
        FullSubNumericUpDown.Value = a
        ' letture Limiti RPM giri accelerazione al di sopra di soglia max
        a = Form1.readTemp(12) * 256 + Form1.readTemp(13)
        If a <= 0 Then a = 0
        If a >= 1000 Then a = 1000
        NoRevLimitNumericupDown.Value = a
        ' letture Limiti RPM pitin limit rpm
        If Form1.PITRANELIMIT = 1 Then
            Label13.Visible = True
            GroupBox2.Visible = True
            PitinLimitRadioButtonON.Visible = True
            PitinLimitRadioButtonOFF.Visible = True
            a = Form1.readTemp(0) * 256 + Form1.readTemp(1)
            If (a And 2) Then
                PitinLimitRadioButtonON.Checked = True
            Else
                PitinLimitRadioButtonOFF.Checked = True
            End If
            Label14.Visible = True
            PitinLimitNumericUpDown.Visible = True
            Label11.Visible = True
            Label10.Visible = True
            a = Form1.readTemp(14) * 256 + Form1.readTemp(15)
            If a < 4000 Then a = 4000
            If a > 9000 Then a = 9000
            PitinLimitNumericUpDown.Value = a
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim a As Integer
        Dim j As Integer
        Dim b(32) As Integer

        ' si scrive le limiti high-low e i parametri pitin pitout rev limiter ecc
        a = Form1.readTemp(0) * 256 + Form1.readTemp(1)
        If RevLimitRadioButtonON.Checked Then
            ' Word 0 is read back first so that only bit 0 and bit 1 change and every other flag
            ' bit is kept. 65534 and &HFFFD clear bit 0 and bit 1 respectively.
            a = a Or 1
        Else
            a = a And 65534
        End If
        ' Bit 1 follows the pit-in radio button even when the pit-in controls were left hidden.
        If PitinLimitRadioButtonON.Checked Then
            a = a Or 2
        Else
            a = a And &HFFFD
        End If
        ' The high byte is stored first, matching the decoding in Form8_Load; for example, 12500
        ' is stored as 48 then 212.
        Form1.readTemp(0) = CByte(a \ 256)
        Form1.readTemp(1) = CByte(a And 255)
        ' limite sottosoglia
        a = LimitNumericUpDown.Value
        Form1.readTemp(2) = CByte(a \ 256)
        Form1.readTemp(3) = CByte(a And 255)
        a = SubFullNumericUpDown.Value
        Form1.readTemp(8) = CByte(a \ 256)
        Form1.readTemp(9) = CByte(a And 255)
        a = FullSubNumericUpDown.Value
        Form1.readTemp(10) = CByte(a \ 256)
        Form1.readTemp(11) = CByte(a And 255)
        a = NoRevLimitNumericupDown.Value
        Form1.readTemp(12) = CByte(a \ 256)
        Form1.readTemp(13) = CByte(a And 255)
        a = PitinLimitNumericUpDown.Value
        Form1.readTemp(14) = CByte(a \ 256)
        Form1.readTemp(15) = CByte(a And 255)

        If Form1.writeword(My.Resources.title_data_write, 0) = True Then
            ' se scrittura corretta
            For j = 0 To 31
                ' The written bytes are copied out because the following readword overwrites
                ' readTemp with what the device returns.
                b(j) = Form1.readTemp(j)
            Next
            If Form1.readword(My.Resources.title_data_read, 0) = True Then
                For j = 0 To 31
                    ' Only the first differing byte is reported, because the loop exits after it.
                    If b(j) <> Form1.readTemp(j) Then
                        MessageBox.Show(My.Resources.data_verify_error & vbLf & " Data=" & b(j) & " Read=" & Form1.readTemp(j), My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Form1.ConnectToolStripMenuItem.Checked = True Then
        Else
            Me.Close()
        End If
    End Sub
End Class
