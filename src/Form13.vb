''' <summary>
''' Lets the user pick one of four map settings stored in a 32-word block that Form1 reads from and
''' writes to. On load the block is read into Form1.readTemp, the option labels are chosen by
''' Form1.DATAMODEL, and the current setting is taken from words 16 and 17. On save, the choice and
''' the RPM values held on Form1 (which Form14 fills when a model is chosen) are put into readTemp.
''' The block is then written and read back to check it.
''' </summary>
Public Class Form13

    Private Sub Form13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the read fails, the form closes before any label or option is set, so it never shows
        ' stale readTemp contents.
        If (Form1.readword(My.Resources.title_data_read, 0) = False) Then
            Close()
            Exit Sub
        End If

        ' "GROM" is the model name Form14 stores in DATAMODEL for its GROM row. Every other model
        ' gets the second set of labels for the same three options.
        Select Case (Form1.DATAMODEL)
            Case "GROM"
                MAPSelect1.Text = My.Resources.map_slip_on
                MAPSelect2.Text = My.Resources.map_full_exhaust
                MAPSelect3.Text = My.Resources.map_full_ex_air
            Case Else
                MAPSelect1.Text = My.Resources.map_muffler
                MAPSelect2.Text = My.Resources.map_muffler_air
                MAPSelect3.Text = My.Resources.map_circuit
        End Select

        Dim i As Integer
        ' Words 16 and 17 hold one value as high*256+low, clamped to 0..3. For example, 0 and 2
        ' give 2, which checks MAPSelect2. A value of 0 and 5 gives 5, which clamps to 3.
        If (Form1.readTemp(16) * 256 + Form1.readTemp(17)) <= 0 Then
            i = 0
        ElseIf (Form1.readTemp(16) * 256 + Form1.readTemp(17)) >= 3 Then
            i = 3
        Else
            i = Form1.readTemp(16) * 256 + Form1.readTemp(17)
        End If

        Select Case (i)
            Case 1
                MAPSelect1.Checked = True
            Case 2
                MAPSelect2.Checked = True
            Case 3
                MAPSelect3.Checked = True
            Case Else
                MAPSelect0.Checked = True
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        ' If no numbered option is checked, the value falls back to 0, the same value that
        ' MAPSelect0 shows on load.
        If (MAPSelect1.Checked = True) Then
            i = 1
        ElseIf (MAPSelect2.Checked = True) Then
            i = 2
        ElseIf (MAPSelect3.Checked = True) Then
            i = 3
        Else
            i = 0
        End If

        ' Each value is split into a high byte and a low byte across two words. For example, i=3
        ' gives readTemp(16)=0 and readTemp(17)=3.
        Form1.readTemp(16) = i \ 256           'Environmental Regulations
        Form1.readTemp(17) = i And &HFF

        ' The three Form1 values are packed the same way. For example, a SUBFULLRPM of 9100 gives
        ' 9100\256=35 and 9100 And &HFF=140.
        i = Form1.SUBFULLRPM
        Form1.readTemp(8) = i \ 256
        Form1.readTemp(9) = i And &HFF
        i = Form1.SUBFULLRPMHIS
        Form1.readTemp(10) = i \ 256
        Form1.readTemp(11) = i And &HFF
        i = Form1.REVLIMITHIS
        Form1.readTemp(12) = i \ 256
        Form1.readTemp(13) = i And &HFF

        ' Words 0 to 31 are copied before the read-back, because readword overwrites readTemp.
        ' Only the first mismatch is reported. If the read-back itself fails, no message is shown.
        If (Form1.writeword(My.Resources.title_data_write, 0) = True) Then
            Dim write_comp(32) As Integer
            For i = 0 To 31
                write_comp(i) = Form1.readTemp(i)
            Next
            If (Form1.readword(My.Resources.title_data_read, 0) = True) Then
                For i = 0 To 31
                    If (write_comp(i) <> Form1.readTemp(i)) Then
                        MessageBox.Show(My.Resources.data_verify_error & vbLf & " Data=" & write_comp(i) & " Read=" & Form1.readTemp(i), My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If (Form1.ConnectToolStripMenuItem.Checked = True) Then
        End If
    End Sub
End Class
