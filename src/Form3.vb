' Draws a live dashboard: a 270-degree tachometer scaled to 14000 with a red zone from
' Form1.revlimit, a needle and a five-digit seven-segment readout of Form1.nowrpm, plus a tapered
' bar meter with a four-digit readout of Form1.nowtps. The form holds no fields of its own; every
' paint reads the shared values on Form1 and the current size of PictureBox1. Timer1 is started in
' Load and stopped in FormClosing, and each tick repaints PictureBox1. The Paint handler rebuilds
' every shape and calls led7seg once per readout cell. Form1.commOK chooses between lit colours
' with live values and dim colours with the needle parked at zero, while the window bounds and the
' menu and toolbar state are kept in step with Form1.
Imports System.Drawing.Drawing2D
Imports System.Math

Public Class Form3

    ''' <summary>
    ''' Each tick repaints the whole gauge, so the needle, readouts and bar follow Form1.nowrpm and
    ''' Form1.nowtps as they change.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        PictureBox1.Refresh()
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'PictureBox Control is not providing the double buffering UI, so you need to do it manually
        Dim pbType As Type = GetType(PictureBox)
        ' DoubleBuffered is a protected member of Control, so it can only be set through
        ' reflection with the NonPublic and Instance flags. It keeps each timer-driven repaint of
        ' PictureBox1 from flickering.
        Dim pi As Reflection.PropertyInfo = pbType.GetProperty("DoubleBuffered", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        pi.SetValue(Me.PictureBox1, True, Nothing)

        ' Restores the window bounds that FormClosed saved into Form1, so the panel reopens where
        ' it was last left.
        Me.Location = New Point(Form1.panelform_x, Form1.panelform_y)
        Me.Size = New Size(Form1.panelform_w, Form1.panelform_h)
        ' Marks the panel as shown in Form1's menu and toolbar, and FormClosed reverses both. The
        ' timer is enabled last, after the bounds are set.
        Form1.PanelToolStripMenuItem.Checked = True
        Form1.PanelToolStripButton.BackColor = Color.LemonChiffon
        Timer1.Enabled = True
    End Sub

    Private Sub Form3_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Form1.PanelToolStripMenuItem.Checked = False
        Form1.PanelToolStripButton.BackColor = SystemColors.HotTrack
        ' Bounds are saved only in the Normal state, so a minimized or maximized window's Location
        ' and Size never become the restore position.
        If Me.WindowState = FormWindowState.Normal Then
            Form1.panelform_x = Me.Location.X
            Form1.panelform_y = Me.Location.Y
            Form1.panelform_w = Me.Size.Width
            Form1.panelform_h = Me.Size.Height
        End If
    End Sub

    Private Sub Form3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped here, before FormClosed runs, so no tick refreshes a form that is
        ' closing.
        Timer1.Enabled = False
    End Sub

    Private Sub Form3_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Every size in the paint code comes from PictureBox1's current size, so a resize repaints
        ' at once instead of waiting for the next tick.
        PictureBox1.Refresh()
    End Sub

    ''' <summary>
    ''' Draws in painter's order: dial rings, scales and red zone, the rpm readout, the needle and
    ''' hub, then the TPS bar, its scale and its readout. Later shapes cover earlier ones, so
    ''' reordering these blocks changes what is visible.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim wid As Single
        Dim hei As Single
        ' The dial uses the left two thirds of the box and the TPS meter the right third. d is the
        ' dial diameter, the smaller of the two. For a 900x400 box, wid=600 and hei=400, so the
        ' centre is (300,200) and d=400.
        wid = PictureBox1.Width * 2 / 3
        hei = PictureBox1.Height

        Dim x As Single
        Dim y As Single
        Dim d As Single
        x = wid / 2
        y = hei / 2
        If wid > hei Then
            d = hei
        Else
            d = wid
        End If

        Dim g As Graphics
        g = e.Graphics

        'circle inner
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Anti-aliasing and a half-pixel offset smooth the many thin arcs and slanted polygons
        ' drawn below.
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' The outer ring is a diagonal gray-to-black disc of diameter d. The face drawn on top of
        ' it is 95% of d, which leaves a rim 2.5% of d wide.
        Dim rOuter As New RectangleF(x - d / 2, y - d / 2, d, d)
        Dim recOuter As New LinearGradientBrush(rOuter, Color.DimGray, Color.Black, LinearGradientMode.ForwardDiagonal)
        Dim rInner As New RectangleF(x - d / 2 * 0.95, y - d / 2 * 0.95, d * 0.95, d * 0.95)
        g.FillEllipse(recOuter, rOuter)

        Dim pathinner As New Drawing2D.GraphicsPath()
        pathinner.AddEllipse(rInner)
        Dim pgb As New Drawing2D.PathGradientBrush(pathinner)
        pgb.CenterColor = Color.Blue
        pgb.SurroundColors = New Color() {Color.Black}
        ' A blue radial glow marks the live state; otherwise the face is flat dark blue.
        If Form1.commOK Then
            g.FillEllipse(pgb, rInner)
        Else
            g.FillEllipse(Brushes.DarkBlue, rInner)

        End If
        g.DrawEllipse(Pens.Black, rInner)
        'Scale1
        Dim xsc As Single = x - d / 2 * 90 / 100
        Dim ysc As Single = y - d / 2 * 90 / 100
        Dim wsc As Single = d * 90 / 100
        Dim hsc As Single = d * 90 / 100
        ' Fine marks are drawn every 200 rpm up to Form1.revlimit on a circle 90% of d across.
        ' DrawArc angles run clockwise from the positive x axis with y pointing down. So rpm 0
        ' maps to 135 degrees (lower left) and 14000 maps to 405, which is 45 degrees (lower
        ' right), sweeping 270 degrees over the top. Each mark is a 1-degree arc that starts 0.5
        ' degree early so it is centred on its rpm. The pen width is 2% of d.
        For rev = 0 To Form1.revlimit Step 200
            Dim ang As Single
            ang = 90 + (rev / 14000 * 270 + 45) - 0.5
            If Form1.commOK Then
                Dim pArc1 As New Pen(Color.White, d / 2 * 4 / 100)
                g.DrawArc(pArc1, xsc, ysc, wsc, hsc, ang, 1)
                pArc1.Dispose()
            Else
                Dim pArc1 As New Pen(Color.Black, d / 2 * 4 / 100)
                g.DrawArc(pArc1, xsc, ysc, wsc, hsc, ang, 1)
                pArc1.Dispose()
            End If
        Next
        Dim startangle As Single
        Dim reachangle As Single
        ' The red zone runs from revlimit's angle to 405 degrees, the 14000 end. With revlimit
        ' 10000, start = 90 + 192.86 + 45 = 327.86 and sweep = 405 - 327.86 = 77.14 degrees.
        startangle = 90 + (Form1.revlimit / 14000 * 270 + 45)
        reachangle = 360 + 45
        Dim pArc_redzone As New Pen(Color.Red, d / 2 * 4 / 100)
        g.DrawArc(pArc_redzone, xsc, ysc, wsc, hsc, startangle, reachangle - startangle)

        'Scale2
        Dim pArc As New Pen(Color.Red, 1)
        ' A thin red arc at 86% of d spans the same range, starting at 360 - 225 = 135 with a
        ' sweep of 270, and forms the base line for the radial ticks.
        g.DrawArc(pArc, x - d / 2 * 86 / 100, y - d / 2 * 86 / 100, d * 86 / 100, d * 86 / 100, 360 - 225, 270)
        For rev = 0 To 14000 Step 500
            ' Radial positions use Sin for x and Cos for y on an angle of 360 minus (rpm fraction
            ' of 270, plus 45), which lands on the same spots as the arcs. Rpm 0 gives 315
            ' degrees, (sin, cos) = (-0.71, 0.71), lower left. 7000 gives 180 degrees, (0, -1),
            ' straight up. 14000 gives 45 degrees, lower right.
            Dim radian As Single = PI / 180 * (360 - (rev / 14000 * 270 + 45))
            Dim sinVal As Single = Sin(radian)
            Dim cosVal As Single = Cos(radian)
            Dim radius2 As Single = d / 2 * 86 / 100
            Dim pLine As New Pen(Color.Red, 3)
            Dim radius1 As Single
            ' Ticks every 500 rpm run inward from 86% of the radius. Whole thousands reach to 77%
            ' and half-thousands only to 82%, so the major ticks are longer.
            If rev Mod 1000 = 0 Then
                radius1 = d / 2 * 77 / 100
            Else
                radius1 = d / 2 * 82 / 100
            End If
            g.DrawLine(pLine, x + sinVal * radius2, y + cosVal * radius2, x + sinVal * radius1, y + cosVal * radius1)
            pLine.Dispose()
        Next

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        ' The label font size is 5% of d, for example 20 for d = 400, so the text scales with the
        ' dial.
        Dim fontHeight1i As Single = d * 0.05
        For rev = 0 To 14000 Step 1000
            Dim radian As Single = PI / 180 * (360 - (rev / 14000 * 270 + 45))
            Dim sinVal As Single = Sin(radian)
            Dim cosVal As Single = Cos(radian)
            Dim radius2 = d / 2 * 70 / 100
            ' Labels sit at 70% of the radius. rev / 1000 is converted to text, so 14000 prints as
            ' 14. Subtracting the font height and adding 2 lifts the text so it sits roughly
            ' centred on its point, and sf centres it horizontally.
            If Form1.commOK Then
                g.DrawString(rev / 1000, New Font("Calibri", fontHeight1i, FontStyle.Bold), Brushes.White, x + sinVal * radius2, y + cosVal * radius2 - fontHeight1i + 2, sf)
            Else
                g.DrawString(rev / 1000, New Font("Calibri", fontHeight1i, FontStyle.Bold), Brushes.Black, x + sinVal * radius2, y + cosVal * radius2 - fontHeight1i + 2, sf)
            End If
        Next
        ' The unit caption is centred above the hub, half the radius up.
        If Form1.commOK Then
            g.DrawString("x1000rpm", New Font("Calibri", fontHeight1i, FontStyle.Italic), Brushes.White, x, y - d / 2 * 50 / 100, sf)
        Else
            g.DrawString("x1000rpm", New Font("Calibri", fontHeight1i, FontStyle.Italic), Brushes.Black, x, y - d / 2 * 50 / 100, sf)
        End If
        ' █ LED 

        Dim ledtotalwidth As Single
        ' The rpm readout box is 40% of d wide and 13% of d tall, centred horizontally, with its
        ' top 27.5% of d below the centre. For d = 400 that is 160 by 52 pixels starting 110 below
        ' the centre.
        Dim ledheight As Single
        Dim ledstartx As Single
        Dim ledstarty As Single
        ledtotalwidth = d * 40 / 100
        ledheight = d * 13 / 100
        ledstartx = x - ledtotalwidth / 2
        ledstarty = y + d * 55 / 100 / 2
        g.FillRectangle(Brushes.Black, ledstartx, ledstarty, ledtotalwidth, ledheight)
        Dim sfled As New StringFormat
        sfled.Alignment = StringAlignment.Far
        If Form1.commOK Then
            ' Five digit cells, each one fifth of the box width, are filled only when live;
            ' otherwise the black box stays empty.
            For i = 0 To 4
                Dim lx As Single
                Dim ly As Single
                Dim lw As Single
                Dim lh As Single
                Dim ldig As Integer
                lx = ledstartx + ledtotalwidth * i / 5
                ly = ledstarty
                lw = ledtotalwidth / 5
                lh = ledheight
                ' ldig is nowrpm divided by the cell's place value, so it still includes all
                ' higher digits, and Mod 10 below picks this cell's digit. For 7350, cell 0 gets 0
                ' and stays blank, then 7, 73, 735 and 7350 display 7, 3, 5 and 0.
                ldig = Int(Form1.nowrpm / (10 ^ (4 - i)))
                ' A cell is blanked (num -1) only while every higher digit is zero, so leading
                ' zeros are hidden but an inner zero, as in 7050, still shows. The last cell
                ' always draws, so 0 rpm reads 0.
                If (ldig >= 1) Or (i = 4) Then
                    led7seg(g, lx, ly, lw, lh, ldig Mod 10, False)
                Else
                    led7seg(g, lx, ly, lw, lh, -1, False)
                End If
            Next
        End If
        ' █ rpm Needle
        Dim needleang As Single
        Dim needlex1 As Single
        Dim needlex2 As Single
        Dim needlex3 As Single
        Dim needlex4 As Single
        Dim needley1 As Single
        Dim needley2 As Single
        Dim needley3 As Single
        Dim needley4 As Single
        If Form1.commOK Then
            ' needleang uses the same angle formula as the radial ticks. When not live, the needle
            ' rests at 315 degrees, the 0 rpm position.
            needleang = 360 - (Form1.nowrpm / 14000 * 270 + 45)
        Else
            needleang = 360 - 45
        End If
        ' The needle is a quadrilateral. Its two tip points sit at 86% of the radius, 0.5 degree
        ' either side of needleang. Its two tail points sit at 30% of the radius, 170 degrees
        ' either way, just behind the centre. This makes a long thin wedge with a short tail.
        needlex1 = x + Sin(PI / 180 * (needleang + 0.5)) * (d / 2) * 86 / 100
        needley1 = y + Cos(PI / 180 * (needleang + 0.5)) * (d / 2) * 86 / 100
        needlex2 = x + Sin(PI / 180 * (needleang + 170)) * (d / 2) * 30 / 100
        needley2 = y + Cos(PI / 180 * (needleang + 170)) * (d / 2) * 30 / 100
        needlex3 = x + Sin(PI / 180 * (needleang - 170)) * (d / 2) * 30 / 100
        needley3 = y + Cos(PI / 180 * (needleang - 170)) * (d / 2) * 30 / 100
        needlex4 = x + Sin(PI / 180 * (needleang - 0.5)) * (d / 2) * 86 / 100
        needley4 = y + Cos(PI / 180 * (needleang - 0.5)) * (d / 2) * 86 / 100

        Dim pnts As Point()
        ' New Point takes integers, so each Single coordinate is rounded to a whole pixel here.
        pnts = New Point() {New Point(needlex1, needley1), New Point(needlex2, needley2), _
                                 New Point(needlex3, needley3), New Point(needlex4, needley4)}
        ' The fill fades from an orange-red centre to red at the two tip corners and orange at the
        ' two tail corners, following the order of pnts.
        Dim brushNeedle As New PathGradientBrush(pnts)
        brushNeedle.SurroundColors = New Color() {Color.Red, Color.Red, Color.Orange, Color.Orange}
        brushNeedle.CenterColor = Color.OrangeRed
        g.FillPolygon(brushNeedle, pnts)

        ' The hub, 20% of d across, is painted after the needle so it covers the needle's centre.
        Dim rNeedleStart As New RectangleF(x - d / 2 * 0.2, y - d / 2 * 0.2, d * 0.2, d * 0.2)
        Dim recNeedleStart As New LinearGradientBrush(rNeedleStart, Color.Gray, Color.Black, LinearGradientMode.BackwardDiagonal)
        g.FillEllipse(recNeedleStart, rNeedleStart)

        ' █ TPS level Meter Box
        Dim TPSmeterwidth As Single
        Dim TPSmeterheight As Single
        Dim TPSmeterx As Single
        Dim TPSmetery As Single
        ' The TPS meter is 90% of d tall, vertically centred, and one sixth of the box width wide.
        ' For a 900-wide box it is 150 wide and starts at 900 - 270 = 630.
        TPSmeterheight = d * 90 / 100
        TPSmeterwidth = PictureBox1.Width * 1 / 3 * 50 / 100
        TPSmeterx = PictureBox1.Width - PictureBox1.Width * 1.2 / 4 ' ここの数値でメーターの位置を微調整
        TPSmetery = (PictureBox1.Height - TPSmeterheight) / 2
        Dim tpsx1 As Single
        Dim tpsx2 As Single
        Dim tpsx3 As Single
        Dim tpsx4 As Single
        Dim tpsy1 As Single
        Dim tpsy2 As Single
        Dim tpsy3 As Single
        Dim tpsy4 As Single
        ' Corners run clockwise from the top left. The bottom edge is only one fifth of the width
        ' and ends at the right edge, so the bar tapers from a full top to a narrow bottom right.
        tpsx1 = TPSmeterx
        tpsy1 = TPSmetery
        tpsx2 = TPSmeterx + TPSmeterwidth
        tpsy2 = TPSmetery
        tpsx3 = TPSmeterx + TPSmeterwidth
        tpsy3 = TPSmetery + TPSmeterheight
        tpsx4 = TPSmeterx + TPSmeterwidth - TPSmeterwidth / 5
        tpsy4 = TPSmetery + TPSmeterheight
        Dim rTPSMeter As New RectangleF(TPSmeterx, TPSmetery, TPSmeterwidth, TPSmeterheight)
        ' The gradient runs from red at the top to lime at the bottom across the meter's bounding
        ' rectangle.
        Dim recTPSMeter As New LinearGradientBrush(rTPSMeter, Color.Red, Color.Lime, LinearGradientMode.Vertical)
        Dim polygonpoints1 As Point()
        polygonpoints1 = New Point() {New Point(tpsx1, tpsy1), New Point(tpsx2, tpsy2), _
                                 New Point(tpsx3, tpsy3), New Point(tpsx4, tpsy4)}
        g.FillPolygon(recTPSMeter, polygonpoints1)

        ' █ TPS Gauge
        Dim rTPSGauge As New RectangleF(TPSmeterx, TPSmetery, TPSmeterwidth, TPSmeterheight * (1000 - Form1.nowtps) / 1000)
        ' rTPSGauge covers the meter from the top down by (1000 - nowtps)/1000 of its height with
        ' a mostly opaque light gray, so only the bottom nowtps/1000 shows colour. For example,
        ' nowtps 250 leaves the bottom quarter visible. The cover spans the full bounding width,
        ' not just the tapered shape.
        Dim recTPSGauge As New SolidBrush(Color.FromArgb(230, 212, 212, 212))
        g.FillRectangle(recTPSGauge, rTPSGauge)

        ' █ TPS Gauge Scale
        Dim sfgauge As New StringFormat
        sfgauge.Alignment = StringAlignment.Near
        ' Scale marks are drawn every 5% along the right edge, measured down from the top, so
        ' gaugepoint 0 sits beside the 100% label. After a 2-pixel gap, multiples of 10 extend 6
        ' pixels and the rest extend 3.
        For gaugepoint = 0 To 100 Step 5
            Dim linecolor As Pen
            If Form1.commOK Then
                linecolor = New Pen(Color.Black, 1)
            Else
                linecolor = New Pen(Color.Gray, 1)
            End If
            If (gaugepoint Mod 10) <> 0 Then
                g.DrawLine(linecolor, tpsx2 + 2, (tpsy3 - tpsy2) * gaugepoint / 100 + tpsy2, tpsx2 + 5, (tpsy3 - tpsy2) * gaugepoint / 100 + tpsy2)
            Else
                g.DrawLine(linecolor, tpsx2 + 2, (tpsy3 - tpsy2) * gaugepoint / 100 + tpsy2, tpsx2 + 8, (tpsy3 - tpsy2) * gaugepoint / 100 + tpsy2)
            End If
        Next
        ' Labels are placed at 100% at the top, 50% halfway down and 0% at the bottom-right
        ' corner, black when live and gray otherwise.
        If Form1.commOK Then
            g.DrawString("100%", New Font("Calibri", fontHeight1i, FontStyle.Bold), System.Drawing.Brushes.Black, tpsx2 + 10, tpsy2 - fontHeight1i, sfgauge)
            g.DrawString("50%", New Font("Calibri", fontHeight1i, FontStyle.Bold), System.Drawing.Brushes.Black, tpsx2 + 10, (tpsy3 - tpsy2) / 2 + tpsy2 - fontHeight1i, sfgauge)
            g.DrawString("0%", New Font("Calibri", fontHeight1i, FontStyle.Bold), Brushes.Black, tpsx3 + 10, tpsy3 - fontHeight1i, sfgauge)
        Else
            g.DrawString("100%", New Font("Calibri", fontHeight1i, FontStyle.Bold), System.Drawing.Brushes.Gray, tpsx2 + 10, tpsy2 - fontHeight1i, sfgauge)
            g.DrawString("50%", New Font("Calibri", fontHeight1i, FontStyle.Bold), System.Drawing.Brushes.Gray, tpsx2 + 10, (tpsy3 - tpsy2) / 2 + tpsy2 - fontHeight1i, sfgauge)
            g.DrawString("0%", New Font("Calibri", fontHeight1i, FontStyle.Bold), Brushes.Gray, tpsx3 + 10, tpsy3 - fontHeight1i, sfgauge)
        End If
        ' [TPS] LED
        Dim tpsledtotalwidth As Single
        Dim tpsledheight As Single
        Dim tpsledstartx As Single
        Dim tpsledstarty As Single
        ' The TPS readout box is one sixth of the meter height tall and 1.2 times its width wide,
        ' centred on the meter's left edge. Its top sits two thirds of its height above the meter
        ' bottom, so it overlaps the bar. The black fill adds 2 pixels on each side.
        tpsledheight = TPSmeterheight / 6
        tpsledtotalwidth = TPSmeterwidth * 1.2
        tpsledstartx = tpsx1 - tpsledtotalwidth / 2
        tpsledstarty = tpsy3 - tpsledheight / 1.5
        g.FillRectangle(Brushes.Black, tpsledstartx - 2, tpsledstarty, tpsledtotalwidth + 4, tpsledheight)
        If Form1.commOK Then
            ' Four cells show nowtps in tenths. Cell 2 carries the decimal point. Cell 3, the
            ' tenths digit, is drawn at 1/1.4 size and shifted 24% right and down. For 457: cell 0
            ' is blank, then 4, 5 with the point, and 7, reading 45.7.
            For i = 0 To 3
                Dim lx As Single
                Dim ly As Single
                Dim lw As Single
                Dim lh As Single
                Dim ldig As Integer
                lx = tpsledstartx + tpsledtotalwidth * i / 4
                ly = tpsledstarty
                lw = tpsledtotalwidth / 4
                lh = tpsledheight
                ldig = Int(Form1.nowtps / (10 ^ (3 - i)))
                ' Cells 2 and 3 always draw, so values below 10 still read like 0.5. Earlier cells
                ' blank only while they and all higher digits are zero.
                If (ldig >= 1) Or (i >= 2) Then
                    If i = 2 Then
                        led7seg(g, lx, ly, lw, lh, ldig Mod 10, True)
                    ElseIf i = 3 Then
                        led7seg(g, lx + lw * 0.24, ly + lh * 0.24, lw / 1.4, lh / 1.4, ldig Mod 10, False)
                    Else
                        led7seg(g, lx, ly, lw, lh, ldig Mod 10, False)
                    End If
                Else
                    led7seg(g, lx, ly, lw, lh, -1, False)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws one slanted seven-segment digit into the cell (x, y, w, h), plus a decimal dot at the
    ''' bottom right. A num of 0 to 9 lights that digit; any other value, such as the -1 the callers
    ''' pass, leaves every segment unlit. point lights the dot.
    ''' </summary>
    Sub led7seg(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal num As Integer, ByVal point As Boolean)
        Dim lcd1 As Brush
        Dim lcd2 As Brush
        Dim lcd3 As Brush
        Dim lcd4 As Brush
        Dim lcd5 As Brush
        Dim lcd6 As Brush
        Dim lcd7 As Brush
        Dim lcdp As Brush

        Dim ons As SolidBrush
        Dim ofs As SolidBrush
        Dim nw As Single
        Dim nh As Single
        ' The digit uses 90% of the cell, centred. For a 40 by 60 cell that is 36 by 54, starting
        ' 2 right and 3 down.
        nw = w * 90 / 100
        nh = h * 90 / 100
        Dim nx As Single
        Dim ny As Single
        Dim ledthi As Single
        nx = (w - nw) / 2 + x
        ny = (h - nh) / 2 + y
        Dim lcd1p As Point()
        Dim lcd2p As Point()
        Dim lcd5p As Point()
        Dim lcd6p As Point()
        Dim lcd3p As Point()
        Dim lcd7p As Point()
        Dim lcd4p As Point()
        ' Segment thickness is one fifth of the inset width, 7.2 in the 36 example. Each segment
        ' is a six-point hexagon with pointed ends. The side edges move left by 10% of nw per half
        ' height, which slants the digit. The segments are lcd1 top, lcd2 upper right, lcd3 lower
        ' right, lcd4 bottom, lcd5 lower left, lcd6 upper left and lcd7 middle.
        ledthi = nw / 5
        ' █ LED Point positions
        lcd1p = New Point() {New Point(nx + nw * 20 / 100 + ledthi, ny + nh * 0 / 100), _
               New Point(nx + nw * 100 / 100 - ledthi, ny + nh * 0 / 100), _
               New Point(nx + nw * 100 / 100 - ledthi / 2, ny + nh * 0 / 100 + ledthi / 2), _
               New Point(nx + nw * 100 / 100 - ledthi, ny + nh * 0 / 100 + ledthi), _
               New Point(nx + nw * 20 / 100 + ledthi, ny + nh * 0 / 100 + ledthi), _
               New Point(nx + nw * 20 / 100 + ledthi / 2, ny + nh * 0 / 100 + ledthi / 2)}
        ' The small 1-pixel and 0.5-pixel offsets on the vertical segments leave thin gaps between
        ' neighbouring segments.
        lcd2p = New Point() {New Point(nx + nw * 100 / 100, ny + nh * 0 / 100 + ledthi + 1), _
               New Point(nx + nw * 90 / 100, ny + nh * 50 / 100 - 0.5), _
               New Point(nx + nw * 90 / 100 - ledthi / 2, ny + nh * 50 / 100 - 0.5), _
               New Point(nx + nw * 90 / 100 - ledthi * 0.9, ny + nh * 50 / 100 - ledthi / 2 - 1), _
               New Point(nx + nw * 100 / 100 - ledthi, ny + nh * 0 / 100 + ledthi + 1), _
               New Point(nx + nw * 100 / 100 - ledthi / 2, ny + nh * 0 / 100 + ledthi / 2 + 1)}
        lcd3p = New Point() {New Point(nx + nw * 90 / 100, ny + nh * 50 / 100 + 0.5), _
               New Point(nx + nw * 80 / 100, ny + nh * 100 / 100 - ledthi - 1), _
               New Point(nx + nw * 80 / 100 - ledthi / 2, ny + nh * 100 / 100 - ledthi / 2 - 1), _
               New Point(nx + nw * 80 / 100 - ledthi, ny + nh * 100 / 100 - ledthi - 1), _
               New Point(nx + nw * 90 / 100 - ledthi * 1.1, ny + nh * 50 / 100 + ledthi / 2 + 1), _
               New Point(nx + nw * 90 / 100 - ledthi / 2, ny + nh * 50 / 100 + 0.5)}
        lcd4p = New Point() {New Point(nx + nw * 0 / 100 + ledthi, ny + nh * 100 / 100 - ledthi), _
               New Point(nx + nw * 80 / 100 - ledthi, ny + nh * 100 / 100 - ledthi), _
               New Point(nx + nw * 80 / 100 - ledthi / 2, ny + nh * 100 / 100 - ledthi / 2), _
               New Point(nx + nw * 80 / 100 - ledthi, ny + nh * 100 / 100 - 0), _
               New Point(nx + nw * 0 / 100 + ledthi, ny + nh * 100 / 100), _
               New Point(nx + nw * 0 / 100 + ledthi / 2, ny + nh * 100 / 100 - ledthi / 2)}
        lcd5p = New Point() {New Point(nx + nw * 10 / 100 + ledthi * 0.9, ny + nh * 50 / 100 + ledthi / 2 + 1), _
               New Point(nx + nw * 0 / 100 + ledthi, ny + nh * 100 / 100 - ledthi - 1), _
               New Point(nx + nw * 0 / 100 + ledthi / 2, ny + nh * 100 / 100 - ledthi / 2 - 1), _
               New Point(nx + nw * 0 / 100, ny + nh * 100 / 100 - ledthi - 1), _
               New Point(nx + nw * 10 / 100, ny + nh * 50 / 100 + 0.5), _
               New Point(nx + nw * 10 / 100 + ledthi / 2, ny + nh * 50 / 100 + 0.5)}
        lcd6p = New Point() {New Point(nx + nw * 20 / 100 + ledthi, ny + nh * 0 / 100 + ledthi + 1), _
               New Point(nx + nw * 10 / 100 + ledthi * 1.1, ny + nh * 50 / 100 - ledthi / 2 - 1), _
               New Point(nx + nw * 10 / 100 + ledthi / 2, ny + nh * 50 / 100 - 0.5), _
               New Point(nx + nw * 10 / 100, ny + nh * 50 / 100 - 0.5), _
               New Point(nx + nw * 20 / 100, ny + nh * 0 / 100 + ledthi + 1), _
               New Point(nx + nw * 20 / 100 + ledthi / 2, ny + nh * 0 / 100 + ledthi / 2 + 1)}
        lcd7p = New Point() {New Point(nx + nw * 10 / 100 + ledthi, ny + nh * 50 / 100 - ledthi / 2), _
               New Point(nx + nw * 90 / 100 - ledthi, ny + nh * 50 / 100 - ledthi / 2), _
               New Point(nx + nw * 90 / 100 - ledthi / 2, ny + nh * 50 / 100), _
               New Point(nx + nw * 90 / 100 - ledthi, ny + nh * 50 / 100 + ledthi / 2), _
               New Point(nx + nw * 10 / 100 + ledthi, ny + nh * 50 / 100 + ledthi / 2), _
               New Point(nx + nw * 10 / 100 + ledthi / 2, ny + nh * 50 / 100)}

        ' ofs paints lit segments: lime when live, gray otherwise. ons is the near-black unlit
        ' colour.
        If Form1.commOK Then
            ofs = Brushes.Lime
        Else
            ofs = Brushes.Gray
        End If
        ons = New SolidBrush(Color.FromArgb(0, 20, 0))
        ' Each case gives the lit brush to the segments that form that digit. For example, 1
        ' lights only lcd2 and lcd3, and 8 lights all seven.
        Select Case num
            Case 0
                lcd1 = ofs
                lcd2 = ofs
                lcd3 = ofs
                lcd4 = ofs
                lcd5 = ofs
                lcd6 = ofs
                lcd7 = ons
            Case 1
                lcd1 = ons
                lcd2 = ofs
                lcd3 = ofs
                lcd4 = ons
                lcd5 = ons
                lcd6 = ons
                lcd7 = ons
            Case 2
                lcd1 = ofs
                lcd2 = ofs
                lcd3 = ons
                lcd4 = ofs
                lcd5 = ofs
                lcd6 = ons
                lcd7 = ofs
            Case 3
                lcd1 = ofs
                lcd2 = ofs
                lcd3 = ofs
                lcd4 = ofs
                lcd5 = ons
                lcd6 = ons
                lcd7 = ofs
            Case 4
                lcd1 = ons
                lcd2 = ofs
                lcd3 = ofs
                lcd4 = ons
                lcd5 = ons
                lcd6 = ofs
                lcd7 = ofs
            Case 5
                lcd1 = ofs
                lcd2 = ons
                lcd3 = ofs
                lcd4 = ofs
                lcd5 = ons
                lcd6 = ofs
                lcd7 = ofs
            Case 6
                lcd1 = ofs
                lcd2 = ons
                lcd3 = ofs
                lcd4 = ofs
                lcd5 = ofs
                lcd6 = ofs
                lcd7 = ofs
            Case 7
                lcd1 = ofs
                lcd2 = ofs
                lcd3 = ofs
                lcd4 = ons
                lcd5 = ons
                lcd6 = ons
                lcd7 = ons
            Case 8
                lcd1 = ofs
                lcd2 = ofs
                lcd3 = ofs
                lcd4 = ofs
                lcd5 = ofs
                lcd6 = ofs
                lcd7 = ofs
            Case 9
                lcd1 = ofs
                lcd2 = ofs
                lcd3 = ofs
                lcd4 = ofs
                lcd5 = ons
                lcd6 = ofs
                lcd7 = ofs
            Case Else
                lcd1 = ons
                lcd2 = ons
                lcd3 = ons
                lcd4 = ons
                lcd5 = ons
                lcd6 = ons
                lcd7 = ons
        End Select
        If point = True Then
            lcdp = ofs
        Else
            lcdp = ons
        End If
        ' Draw
        g.FillPolygon(lcd1, lcd1p)
        g.FillPolygon(lcd2, lcd2p)
        g.FillPolygon(lcd3, lcd3p)
        g.FillPolygon(lcd4, lcd4p)
        g.FillPolygon(lcd5, lcd5p)
        g.FillPolygon(lcd6, lcd6p)
        g.FillPolygon(lcd7, lcd7p)
        ' The dot sits at 85% of the inset width on the bottom line and is one segment thickness
        ' across.
        g.FillEllipse(lcdp, nx + nw * 85 / 100, ny + nh * 100 / 100 - ledthi, ledthi, ledthi)
    End Sub

    ''' <summary>
    ''' Fills a 20 by 20 square lime when bit value 8 of Form1.nowstatus is set, and a near-black
    ''' green otherwise. The And result is nonzero exactly when the bit is set, and it converts to
    ''' True.
    ''' </summary>
    Private Sub PictureBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics
        g = e.Graphics
        If (Form1.nowstatus And &H8) Then
            g.FillRectangle(Brushes.Lime, 0, 0, 20, 20)
        Else
            Dim ofs As New SolidBrush(Color.FromArgb(255, 0, 20, 0))
            g.FillRectangle(ofs, 0, 0, 20, 20)
        End If
    End Sub
    ''' <summary>
    ''' Fills the square yellow when bit value 1 of Form1.nowstatus is set, and dark olive
    ''' otherwise.
    ''' </summary>
    Private Sub PictureBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics
        g = e.Graphics
        If (Form1.nowstatus And &H1) Then
            g.FillRectangle(Brushes.Yellow, 0, 0, 20, 20)
        Else
            Dim ofs As New SolidBrush(Color.FromArgb(255, 20, 20, 0))
            g.FillRectangle(ofs, 0, 0, 20, 20)
        End If
    End Sub
    ''' <summary>
    ''' Fills the square red when bit value 2 of Form1.nowstatus is set, and maroon otherwise.
    ''' </summary>
    Private Sub PictureBox4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics
        g = e.Graphics
        If (Form1.nowstatus And &H2) Then
            g.FillRectangle(Brushes.Red, 0, 0, 20, 20)
        Else
            g.FillRectangle(Brushes.Maroon, 0, 0, 20, 20)
        End If
    End Sub


End Class
