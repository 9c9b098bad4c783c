''' <summary>
''' Lets the user set low and high calibration points for a tps reading on a 0–4095 scale, and saves
''' them through Form1. Load reads the stored points from Form1.readTemp after Form1.readword, then
''' Timer5 polls Form1's status to refresh the live value tps_data and repaint. PictureBox1 draws
''' the scale as a bar split at tps_low and tps_high, with the live value as a gray marker. The
''' up/down buttons, and the timers they start while held, nudge each point by one. Button2 packs
''' the points into readTemp, writes them with writeword, and verifies them by reading back.
''' </summary>
Public Class Form6

    ''' <summary>
    ''' These are the bar size in pixels and the starting values. Load overwrites tps_low and
    ''' tps_high; tps_data keeps 2000 until Timer5 ticks with commOK set.
    ''' </summary>
    Dim tps_graph_width As Integer = 408
    Dim tps_graph_height As Integer = 30
    Dim tps_low As Integer = 1200
    Dim tps_high As Integer = 3800
    Dim tps_data As Integer = 2000


    ''' <summary>
    ''' Undoes the menu check set in Load, whether the form is closed by Button1 or any other way.
    ''' </summary>
    Private Sub Form6_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.TPSSettingToolStripMenuItem.Checked = False
    End Sub

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim data_temp As Integer
        Form1.TPSSettingToolStripMenuItem.Checked = True
        ' On a failed read the form closes before Timer5 is enabled, so no polling starts.
        If Form1.readword(My.Resources.title_data_read, 0) = False Then
            Me.Close()
            Exit Sub
        End If

        ' Bytes 4–5 form tps_low high byte first, e.g. 4 and 176 give 4*256+176 = 1200. Low is
        ' clamped to 0–2047 and high to 2047–4095, matching the button limits; both can end up at
        ' 2047.
        data_temp = Form1.readTemp(4) * 256 + Form1.readTemp(5)
        If (data_temp <= 0) Then data_temp = 0
        If (data_temp >= 2047) Then data_temp = 2047
        tps_low = data_temp
        data_temp = Form1.readTemp(6) * 256 + Form1.readTemp(7)
        If (data_temp <= 2047) Then data_temp = 2047
        If (data_temp >= 4095) Then data_temp = 4095
        tps_high = data_temp
        Timer5.Enabled = True

        PictureBox1.Refresh()

    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim myGraphics As Graphics = e.Graphics

        Dim A1 As New PointF(0, 0)
        Dim A2 As New PointF(tps_graph_width, 0)
        Dim A3 As New PointF(tps_graph_width, tps_graph_height)
        Dim A4 As New PointF(0, tps_graph_height)
        myGraphics.FillPolygon(New SolidBrush(Color.LightGray),
                                           New PointF() {A1, A2, A3, A4})

        myGraphics.DrawPolygon(New Pen(Color.Black, 1), New PointF() {A1, A2, A3, A4})

        '第二區間
        Dim c2 As Integer
        Dim c3 As Integer
        ' Maps 0–4095 onto the bar's inner width. In VB the / division yields a Double that is
        ' rounded into the Integer, e.g. 406*1200/4095 = 118.97 gives 119, and 406*3800/4095 =
        ' 376.75 gives 377.
        c2 = (tps_graph_width - 2) * tps_low / (4095)
        c3 = (tps_graph_width - 2) * tps_high / (4095)
        ' The blue region runs from the left edge to the low point.
        Dim a41 As New PointF(1, 1)
        Dim a42 As New PointF(c2, 1)
        Dim a43 As New PointF(c2, tps_graph_height - 1)
        Dim a44 As New PointF(0, tps_graph_height - 1)
        myGraphics.FillPolygon(New SolidBrush(Color.LightBlue),
                                           New PointF() {a41, a42, a43, a44})
        '第三區間
        Dim b1 As New PointF(c2 + 1, 1)
        Dim b2 As New PointF(c3 - 1, 1)
        Dim b3 As New PointF(c3 - 1, tps_graph_height - 1)
        Dim b4 As New PointF(c2 + 1, tps_graph_height - 1)
        myGraphics.FillPolygon(New SolidBrush(Color.LightGreen),
                                           New PointF() {b1, b2, b3, b4})
        '第四區間
        Dim e1 As New PointF(c3, 1)
        Dim e2 As New PointF(tps_graph_width - 1, 1)
        Dim e3 As New PointF(tps_graph_width - 1, tps_graph_height - 1)
        Dim e4 As New PointF(c3, tps_graph_height - 1)
        myGraphics.FillPolygon(New SolidBrush(Color.LightSalmon),
                                           New PointF() {e1, e2, e3, e4})

        Dim c4 As Integer
        Dim d1 As Integer

        ' The marker is a 10-pixel-tall bar from x=1 to the scaled live value, centred at y 15.
        ' For example, 2000 gives 406*2000/4095 = 198.3, which rounds to 198.
        c4 = (tps_graph_width - 2) * tps_data / (4095)
        d1 = tps_graph_height / 2
        Dim c1 As New PointF(1, d1 - 5)
        Dim c2x As New PointF(c4, d1 - 5)
        Dim c3x As New PointF(c4, d1 + 5)
        Dim c4x As New PointF(1, d1 + 5)
        myGraphics.FillPolygon(New SolidBrush(Color.Gray),
                                          New PointF() {c1, c2x, c3x, c4x})

        ' The 0% and 100% captions sit under the low and high split points, shifted left to
        ' roughly centre the text.
        myGraphics.DrawString("0%", New Font("Calibri", 10), System.Drawing.Brushes.Black, c2 - 10, tps_graph_height)
        myGraphics.DrawString("100%", New Font("Calibri", 10), System.Drawing.Brushes.Black, c3 - 15, tps_graph_height)
        ' The live value is shown as a percentage of the low–high span:
        ' (2000-1200)/(3800-1200)*100 gives "30.8".
        Label9.Text = ((tps_data - tps_low) / (tps_high - tps_low) * 100).ToString("F1")
        ' The raw value is scaled to 0–5: 2000/4096*5 gives "2.4".
        TPSvalue.Text = (tps_data / 4096 * 5).ToString("F1")
    End Sub

    Private Sub PictureBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        Dim myGraphics As Graphics = e.Graphics
        ' This lamp is lit when bit 7 of Form1.nowstatus is set; otherwise it shows a near-black
        ' green. PictureBox3 does the same for bit 8.
        If (Form1.nowstatus And 128L) <> 0 Then
            myGraphics.FillRectangle(System.Drawing.Brushes.Lime, 0, 0, 20, 20)
        Else
            Dim drawGreenShadeBrush As New System.Drawing.SolidBrush(Color.FromArgb(255, 0, 20, 0))
            myGraphics.FillRectangle(drawGreenShadeBrush, 0, 0, 20, 20)
        End If
    End Sub

    Private Sub PictureBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox3.Paint
        Dim myGraphics As Graphics = e.Graphics
        If (Form1.nowstatus And 256L) <> 0 Then
            myGraphics.FillRectangle(System.Drawing.Brushes.Lime, 0, 0, 20, 20)
        Else
            Dim drawGreenShadeBrush As New System.Drawing.SolidBrush(Color.FromArgb(255, 0, 20, 0))
            myGraphics.FillRectangle(drawGreenShadeBrush, 0, 0, 20, 20)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A press raises Click, and Timer1 also runs while the button is held, so a long press
        ' steps repeatedly.
        tps_low = tps_low - 1
        If (tps_low < 0) Then tps_low = 0
        PictureBox1.Refresh()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        tps_low = tps_low + 1
        ' The 2047 cap is applied first, then the value is kept at least one below tps_high, so
        ' the range never collapses through this button.
        If (tps_low >= 2047) Then tps_low = 2047
        If (tps_low >= tps_high) Then tps_low = tps_high - 1
        PictureBox1.Refresh()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        tps_low = tps_low - 1
        If (tps_low < 0) Then tps_low = 0
        PictureBox1.Refresh()
    End Sub

    ''' <summary>
    ''' MouseDown and MouseUp start and stop the repeat timer for each of the four buttons.
    ''' </summary>
    Private Sub Button3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseDown
        Timer1.Start()
    End Sub

    Private Sub Button3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseUp
        Timer1.Stop()
    End Sub
    Private Sub Button4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseDown
        Timer2.Start()
    End Sub

    Private Sub Button4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseUp
        Timer2.Stop()
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        tps_low = tps_low + 1
        If (tps_low >= 2047) Then tps_low = 2047
        If (tps_low >= tps_high) Then tps_low = tps_high - 1
        PictureBox1.Refresh()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' tps_high only needs the 4095 ceiling when raised; raising it cannot cross tps_low.
        tps_high = tps_high + 1
        If (tps_high > 4095) Then tps_high = 4095
        PictureBox1.Refresh()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        tps_high = tps_high - 1
        ' The floor is 2047, then the value is kept above tps_low. If tps_low is 2047, tps_high
        ' becomes 2048.
        If (tps_high <= 2047) Then tps_high = 2047
        If (tps_high <= tps_low) Then tps_high = tps_low + 1
        PictureBox1.Refresh()

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        tps_high = tps_high + 1
        If (tps_high > 4095) Then tps_high = 4095
        PictureBox1.Refresh()

    End Sub
    Private Sub Button5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseDown
        Timer3.Start()
    End Sub

    Private Sub Button5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseUp
        Timer3.Stop()
    End Sub


    Private Sub Button6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button6.MouseDown
        Timer4.Start()
    End Sub

    Private Sub Button6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button6.MouseUp
        Timer4.Stop()

    End Sub
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        tps_high = tps_high - 1
        If (tps_high <= 2047) Then tps_high = 2047
        If (tps_high <= tps_low) Then tps_high = tps_low + 1
        PictureBox1.Refresh()

    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        ' Button2 (save) is enabled only once a tick sees commOK, so saving needs a working link.
        If Form1.commOK Then
            Button2.Enabled = True
            Dim data_temp As Single
            ' The fourth status field is parsed as hex. A non-hex field makes Convert.ToInt32
            ' throw a FormatException.
            data_temp = Convert.ToInt32(Form1.status_split(3), 16)     'Value - TPS
            If (data_temp < 0) Then data_temp = 0
            If (data_temp >= 4096) Then data_temp = 4096
            tps_data = data_temp
            PictureBox1.Refresh()
            PictureBox2.Refresh()
            PictureBox3.Refresh()
            ' Labels 3 and 4 show the points only on poll ticks, not right after a button step.
            Label3.Text = tps_low
            Label4.Text = tps_high
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Polling is stopped before closing so no tick touches the form while it closes.
        Timer5.Enabled = False
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim data_temp As Integer
        Dim data_temp1(32) As Integer
        data_temp = tps_low
        ' Each 16-bit point is split high byte first into the same slots Load reads, e.g. 1200
        ' gives 1200\256 = 4 and 1200 And 255 = 176.
        Form1.readTemp(4) = data_temp \ &H100
        Form1.readTemp(5) = data_temp And &HFF
        data_temp = tps_high
        Form1.readTemp(6) = data_temp \ &H100
        Form1.readTemp(7) = data_temp And &HFF
        ' Bytes 8–13 are filled from the current values of these Form1 fields, so the write
        ' carries them along with the points.
        data_temp = Form1.SUBFULLRPM
        Form1.readTemp(8) = data_temp \ &H100
        Form1.readTemp(9) = data_temp And &HFF
        data_temp = Form1.SUBFULLRPMHIS
        Form1.readTemp(10) = data_temp \ &H100
        Form1.readTemp(11) = data_temp And &HFF
        data_temp = Form1.REVLIMITHIS
        Form1.readTemp(12) = data_temp \ &H100
        Form1.readTemp(13) = data_temp And &HFF
        If Form1.writeword(My.Resources.title_data_write, 0) = True Then
            ' The 32 written bytes are copied before readword runs, so the read-back in readTemp
            ' can be compared against what was sent.
            For i As Integer = 0 To 31
                data_temp1(i) = Form1.readTemp(i)
            Next
            If Form1.readword(My.Resources.title_data_read, 0) = True Then
                For i As Integer = 0 To 31
                    ' Only the first differing byte is reported, then the check stops.
                    If data_temp1(i) <> Form1.readTemp(i) Then
                        MessageBox.Show(My.Resources.data_verify_error & Chr(10) & " Data=" & data_temp1(i) & " Read=" & Form1.readTemp(i), My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub
End Class
