' Draws the grid in Form1.adjtableform as a shaded 3D surface in PictureBox5. It uses an oblique
' projection: one grid step moves a point right and slightly up, the other moves it right and
' down, and the cell's value lifts it. The paint handler recomputes every scale on each repaint
' from the box size, the two check boxes and the Z3DWidth and Zwidth fields. It then draws the
' grey floor, the axis labels and titles, and one gradient quad per cell. Resizing, toggling a
' check box, or holding one of four picture boxes (which run timers that change a field by 10) all
' force a repaint. Load and closing keep the window bounds in Form1 fields and recolour Form1's
' graph button.
Imports System.Drawing.Drawing2D

Public Class Form5

    ''' <summary>
    ''' Pixel margin kept above the highest value; the vertical span between the minimum and maximum
    ''' values comes out as the usable height less this margin.
    ''' </summary>
    Private Ymargin As Integer = 15
    ''' <summary>
    ''' Seeds the local Yoffset_3D before it is recomputed, and also sets the height-based limits in
    ''' Timer3_Tick and Timer4_Tick.
    ''' </summary>
    Private Yoffset_3D_Sub As Integer = 110
    Private Yrate_3D_SUB As Single = -0.04
    Private YStep_3D_SUB As Integer = 500

    Private Xoffset_3D As Integer = 40 'offsets for margins
    Private Rstep_3D As Single = 22 'height of RPM "tick" in Pixels ( or value * Rstep_3D is its position on the Y axis if the graph)
    ''' <summary>
    ''' Horizontal shift per depth step, recomputed on every paint as Z3DWidth divided by the depth
    ''' step count.
    ''' </summary>
    Private T3Dstep_3D As Single = 5
    Private Tstep_3D As Single = 5
    ''' <summary>
    ''' Vertical shift per horizontal step; it is negative, so points further right are drawn
    ''' higher.
    ''' </summary>
    Private R3Dstep_3D As Single = -1
    'set-up 3D graph
    Private Z3DWidth As Integer = 100
    ''' <summary>
    ''' Total vertical drop of the depth axis in pixels, changed by Timer3 and Timer4; a negative
    ''' value makes the depth axis rise instead.
    ''' </summary>
    Private Zwidth As Integer = 100

    ''' <summary>
    ''' Every scale is rebuilt here from current state, so any handler that changes a field or check
    ''' box only needs to refresh PictureBox5. A grid cell (i, j) with value v lands at X =
    ''' i*Rstep_3D + j*T3Dstep_3D + Xoffset_3D and Y = v*Yrate_3D + j*Tstep_3D + Yoffset_3D +
    ''' i*R3Dstep_3D.
    ''' </summary>
    Private Sub PictureBox5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox5.Paint
        Dim f As New StringFormat
        Dim f_centered As New StringFormat
        f.Alignment = StringAlignment.Far
        f_centered.Alignment = StringAlignment.Center

        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.Default
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        ' x and y hold the data range, not screen coordinates; they feed the vertical scale and
        ' the value-label loops.
        Dim x As Single = Form1.Value_Max(Form1.datatype) ' Top ' actually into the window
        Dim y As Single = Form1.Value_Min(Form1.datatype) ' Bottom and out of the window

        ' Draw V Y Axis

        Dim g_horiz_points As Integer
        Dim g_vert_points As Integer
        ' CheckBox2 swaps which grid dimension runs across the screen (20 or 28 steps) and which
        ' runs into depth.
        If CheckBox2.Checked = True Then
            g_horiz_points = 20 'most points we have to fit Rpm onto the picture box
            g_vert_points = 28
        Else
            g_horiz_points = 28
            g_vert_points = 20
        End If

        ' The whole depth axis therefore spans exactly Z3DWidth pixels sideways; for example, 100
        ' over 20 steps gives 5 px per step.
        T3Dstep_3D = Z3DWidth / g_vert_points
        ' The horizontal axis rises 26 px in total; with 28 steps that is about -0.93 px per step.
        R3Dstep_3D = -26 / (g_horiz_points)
        Dim Yoffset_3D As Integer = Yoffset_3D_Sub
        Dim Yrate_3D As Single = Yrate_3D_SUB
        ' Value labels fall every tenth of the range; the result is rounded into an Integer, so a
        ' range of 0 to 255 gives a step of 26.
        Dim YStep_3D As Integer = (x - y) / 10

        ' Width left after both margins and the depth skew, shared among the horizontal steps; for
        ' example, (600 - 40 - 100 - 40) / 28 = 15 px.
        Rstep_3D = (PictureBox5.Width - Xoffset_3D - g_vert_points * T3Dstep_3D - Xoffset_3D) / (g_horiz_points)
        Tstep_3D = Zwidth / g_vert_points
        ' With U = height - 26 - Zwidth, this offset and the rate below place the minimum and
        ' maximum values U - Ymargin pixels apart. For example, with min 0, max 100, height 400
        ' and Zwidth 100: U = 274, Yoffset_3D = 289 and Yrate_3D = -2.59, so 0 maps to 289 and 100
        ' maps to 30.
        Yoffset_3D = (PictureBox5.Height + g_horiz_points * R3Dstep_3D - Tstep_3D * g_vert_points) / ((x - y) / x) + Ymargin
        ' The negative denominator (min - max) makes larger values draw higher on screen.
        Yrate_3D = (PictureBox5.Height + g_horiz_points * R3Dstep_3D - Tstep_3D * g_vert_points - Ymargin) / (y - x)

        'end set-up 3D graph
        Dim boxpoints_3D(3) As PointF
        boxpoints_3D(0) = New PointF(0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + 0 * R3Dstep_3D)
        boxpoints_3D(1) = New PointF(0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, x * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + 0 * R3Dstep_3D)
        boxpoints_3D(2) = New PointF(g_horiz_points * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, x * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)
        boxpoints_3D(3) = New PointF(g_horiz_points * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)

        ' Labels the front-left vertical edge from one step above the minimum. They are
        ' right-aligned, so the text ends at the edge, and the -8 roughly centres the 10-point
        ' text on its level.
        For i As Integer = y + YStep_3D To x Step YStep_3D
            g.DrawString(i, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, i * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + 2 * R3Dstep_3D - 8, f)
        Next i

        ' Only datatype 0, 1 or 2 gets a title; any other value leaves the top-left corner blank.
        Select Case Form1.datatype
            Case 0
                g.DrawString(My.Resources.graph_adjust_title, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.Black, Xoffset_3D - 30, 0)
            Case 1
                g.DrawString(My.Resources.graph_full_title, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.Black, Xoffset_3D - 30, 0)
            Case 2
                g.DrawString(My.Resources.graph_ignition_title, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.Black, Xoffset_3D - 30, 0)
        End Select
        'Draw 3D Y Axis
        Dim Y_3D(3) As PointF
        Y_3D(0) = New PointF(g_horiz_points * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)
        Y_3D(1) = New PointF(g_horiz_points * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, x * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)
        Y_3D(2) = New PointF(g_horiz_points * Rstep_3D + g_vert_points * T3Dstep_3D + Xoffset_3D, x * Yrate_3D + g_vert_points * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)
        Y_3D(3) = New PointF(g_horiz_points * Rstep_3D + g_vert_points * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + g_vert_points * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)
        ' Labels the back-right vertical edge, including the minimum, left-aligned 3 px past the
        ' corner.
        For i As Integer = y To x Step YStep_3D
            g.DrawString(i, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, g_horiz_points * Rstep_3D + g_vert_points * T3Dstep_3D + Xoffset_3D + 3, i * Yrate_3D + g_vert_points * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D - 8)
        Next


        'Draw 3D Y Axis
        Dim YL_3D(3) As PointF
        YL_3D(0) = New PointF(0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + 0 * R3Dstep_3D)
        YL_3D(1) = New PointF(0 * Rstep_3D + g_vert_points * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + g_vert_points * Tstep_3D + Yoffset_3D + 0 * R3Dstep_3D)
        YL_3D(2) = New PointF(g_horiz_points * Rstep_3D + g_vert_points * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + g_vert_points * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)
        YL_3D(3) = New PointF(g_horiz_points * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + 0 * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)
        ' Grey floor at the minimum value, spanning the four outer corners of the grid.
        g.FillPolygon(Brushes.Gray, YL_3D)

        ' Depth labels appear at every fourth step and at the last step; both step counts (20 and
        ' 28) are multiples of 4, so the last step is already included.
        For i As Integer = 0 To g_vert_points
            Dim rpmtick As Integer
            If i Mod 4 = 0 Or i = g_vert_points Then
                If CheckBox1.Checked = True Then
                    ' CheckBox1 reverses the label order along depth to match the flipped grid
                    ' reads below.
                    rpmtick = i * 5
                Else
                    rpmtick = (g_vert_points - i) * 5
                End If

                If CheckBox2.Checked = True Then
                    ' Divided by 10, so 28 steps are labelled 0 to 14 instead of 0 to 140.
                    g.DrawString(rpmtick / 10, New Font("Calibri", 10), Brushes.Black, 0 * Rstep_3D + i * T3Dstep_3D + Xoffset_3D - 2, y * Yrate_3D + i * Tstep_3D + Yoffset_3D + 1 * R3Dstep_3D - 2, f)
                Else
                    g.DrawString(rpmtick, New Font("Calibri", 10), Brushes.Black, 0 * Rstep_3D + i * T3Dstep_3D + Xoffset_3D - 2, y * Yrate_3D + i * Tstep_3D + Yoffset_3D + 1 * R3Dstep_3D - 2, f)
                End If
            End If
        Next i

        ' Moves the origin to the front-left floor corner, so the title below is placed relative
        ' to the depth edge.
        g.TranslateTransform(Xoffset_3D, Yoffset_3D + y * Yrate_3D)
        ' The angle is atan(Zwidth / Z3DWidth) converted to degrees (57.29... = 180/pi), which
        ' aligns the title with the depth edge; 100 by 100 gives 45 degrees.
        g.RotateTransform((Math.Atan((g_vert_points * Tstep_3D) / (g_vert_points * T3Dstep_3D - 0 * T3Dstep_3D))) * 57.295779513082323)

        If CheckBox2.Checked = True Then
            g.DrawString(My.Resources.graph_rpm_title, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.Black, -15, 25)
        Else
            g.DrawString(My.Resources.graph_tps_title, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.Black, +20, 25)
        End If

        ' Clears the rotation so later coordinates are plain pixel positions again.
        g.ResetTransform()

        'Draw 3D X Axis
        For i As Integer = 0 To g_horiz_points Step 2
            If i >= 0 Then
                If CheckBox2.Checked = True Then
                    g.DrawString(i * 5, New Font("Calibri", 10), Brushes.Black, i * Rstep_3D + g_vert_points * T3Dstep_3D + Xoffset_3D + 2, y * Yrate_3D + g_vert_points * Tstep_3D + Yoffset_3D + i * R3Dstep_3D + 2, f_centered)

                Else
                    g.DrawString(i * 0.5, New Font("Calibri", 10), Brushes.Black, i * Rstep_3D + g_vert_points * T3Dstep_3D + Xoffset_3D + 2, y * Yrate_3D + g_vert_points * Tstep_3D + Yoffset_3D + i * R3Dstep_3D + 2, f_centered)
                End If
            End If
        Next i

        'View Rotating
        g.TranslateTransform(g_horiz_points * Rstep_3D + g_vert_points * T3Dstep_3D + Xoffset_3D, y * Yrate_3D + g_vert_points * Tstep_3D + Yoffset_3D + g_horiz_points * R3Dstep_3D)
        ' Rise over run is used directly as radians. This is close to its arctangent for shallow
        ' slopes: -26 / (28 * 15) is about -0.062 rad, or -3.5 degrees.
        g.RotateTransform(57.295779513082323 * ((g_horiz_points * R3Dstep_3D - 0 * R3Dstep_3D) / (g_horiz_points * Rstep_3D)))
        If CheckBox2.Checked = True Then
            g.DrawString(My.Resources.graph_tps_title, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.Black, -105, 20)
        Else
            g.DrawString(My.Resources.graph_rpm_title, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.Black, -120, 20)
        End If

        g.ResetTransform()

        ' One quad per cell, with corners at grid points (i, j), (i+1, j), (i+1, j+1) and (i, j+1)
        ' in screen order. Every mode reads column indexes 0 to 28 and row indexes 0 to 20, so the
        ' table needs at least 29 columns and 21 rows.
        For j As Integer = 0 To g_vert_points - 1
            For i As Integer = 0 To g_horiz_points - 1

                ' DataGridView indexing is (column, row).
                Dim AdjDataSelected As DataGridView = Form1.adjtableform.DataGridViewUserControl1

                Dim z1 As Single
                Dim z1p As Single
                Dim z2 As Single
                Dim z2p As Single

                Dim z1_selected As Boolean
                Dim z1p_selected As Boolean
                Dim z2_selected As Boolean
                Dim z2p_selected As Boolean

                If CheckBox2.Checked = True Then
                    If CheckBox1.Checked = True Then 'Standard layout
                        ' With CheckBox2 checked, grid columns run along depth and rows run across
                        ' the screen, reversed so that row 20 is at the left.
                        z1 = AdjDataSelected(j, g_horiz_points - i).Value
                        z1p = AdjDataSelected(j, g_horiz_points - i - 1).Value
                        z2 = AdjDataSelected(j + 1, g_horiz_points - i - 1).Value
                        z2p = AdjDataSelected(j + 1, g_horiz_points - i).Value

                        z1_selected = AdjDataSelected(j, g_horiz_points - i).Selected
                        z1p_selected = AdjDataSelected(j, g_horiz_points - i - 1).Selected
                        z2_selected = AdjDataSelected(j + 1, g_horiz_points - i - 1).Selected
                        z2p_selected = AdjDataSelected(j + 1, g_horiz_points - i).Selected
                    Else 'Flipped layout
                        ' The flipped layout also reverses the columns, so column 28 is at the
                        ' front.
                        z1 = AdjDataSelected(g_vert_points - j, g_horiz_points - i).Value
                        z1p = AdjDataSelected(g_vert_points - j, g_horiz_points - i - 1).Value
                        z2 = AdjDataSelected(g_vert_points - j - 1, g_horiz_points - i - 1).Value
                        z2p = AdjDataSelected(g_vert_points - j - 1, g_horiz_points - i).Value

                        z1_selected = AdjDataSelected(g_vert_points - j, g_horiz_points - i).Selected
                        z1p_selected = AdjDataSelected(g_vert_points - j, g_horiz_points - i - 1).Selected
                        z2_selected = AdjDataSelected(g_vert_points - j - 1, g_horiz_points - i - 1).Selected
                        z2p_selected = AdjDataSelected(g_vert_points - j - 1, g_horiz_points - i).Selected

                    End If
                Else
                    If CheckBox1.Checked = True Then 'Standard layout
                        ' With CheckBox2 cleared, columns run across the screen and rows run along
                        ' depth, reversed so that row 20 is at the front.
                        z1 = AdjDataSelected(i, g_vert_points - j).Value
                        z1p = AdjDataSelected(i + 1, g_vert_points - j).Value
                        z2 = AdjDataSelected(i + 1, g_vert_points - j - 1).Value
                        z2p = AdjDataSelected(i, g_vert_points - j - 1).Value

                        z1_selected = AdjDataSelected(i, g_vert_points - j).Selected
                        z1p_selected = AdjDataSelected(i + 1, g_vert_points - j).Selected
                        z2_selected = AdjDataSelected(i + 1, g_vert_points - j - 1).Selected
                        z2p_selected = AdjDataSelected(i, g_vert_points - j - 1).Selected
                    Else 'Flipped Layout
                        ' The flipped layout reads rows in plain order, so row 0 is at the front.
                        z1 = AdjDataSelected(i, j).Value
                        z1p = AdjDataSelected(i + 1, j).Value
                        z2 = AdjDataSelected(i + 1, j + 1).Value
                        z2p = AdjDataSelected(i, j + 1).Value

                        z1_selected = AdjDataSelected(i, j).Selected
                        z1p_selected = AdjDataSelected(i + 1, j).Selected
                        z2_selected = AdjDataSelected(i + 1, j + 1).Selected
                        z2p_selected = AdjDataSelected(i, j + 1).Selected
                    End If
                End If

                Dim ZBoxpoints(3) As PointF
                ' Heights are rounded to whole pixels before the projection offsets are added.
                ZBoxpoints(0) = New PointF(i * Rstep_3D + j * T3Dstep_3D + Xoffset_3D, CInt(z1 * Yrate_3D) + j * Tstep_3D + Yoffset_3D + i * R3Dstep_3D)
                ZBoxpoints(1) = New PointF((i + 1) * Rstep_3D + j * T3Dstep_3D + Xoffset_3D, CInt(z1p * Yrate_3D) + j * Tstep_3D + Yoffset_3D + (i + 1) * R3Dstep_3D)
                ZBoxpoints(2) = New PointF((i + 1) * Rstep_3D + (j + 1) * T3Dstep_3D + Xoffset_3D, CInt(z2 * Yrate_3D) + (j + 1) * Tstep_3D + Yoffset_3D + (i + 1) * R3Dstep_3D)
                ZBoxpoints(3) = New PointF(i * Rstep_3D + (j + 1) * T3Dstep_3D + Xoffset_3D, CInt(z2p * Yrate_3D) + (j + 1) * Tstep_3D + Yoffset_3D + i * R3Dstep_3D)

                'Create Opacity Gradient
                'Create and Fill Rectangle

                If ZBoxpoints(0).Y = ZBoxpoints(1).Y And ZBoxpoints(0).Y = ZBoxpoints(2).Y And ZBoxpoints(0).Y = ZBoxpoints(3).Y Then
                Else
                    Dim pthgrBrush As PathGradientBrush
                    ' The brush takes the quad's corners in the same order as SurroundColors, so
                    ' each corner gets its own colour.
                    pthgrBrush = New PathGradientBrush(ZBoxpoints)
                    Dim cCol0 As Color

                    Dim cCol1 As Color
                    Dim cCol2 As Color
                    Dim cCol3 As Color


                    ' Selected cells show light blue at their corner; other corners take the
                    ' colour that Form1.igtocolor returns for the value at opacity 255.
                    If z1_selected = True Then
                        cCol0 = Color.LightBlue
                    Else
                        cCol0 = Form1.igtocolor(z1, 255)
                    End If

                    If z1p_selected = True Then
                        cCol1 = Color.LightBlue
                    Else
                        cCol1 = Form1.igtocolor(z1p, 255)
                    End If


                    If z2_selected = True Then
                        cCol2 = Color.LightBlue
                    Else
                        cCol2 = Form1.igtocolor(z2, 255)
                    End If

                    If z2p_selected = True Then
                        cCol3 = Color.LightBlue
                    Else
                        cCol3 = Form1.igtocolor(z2p, 255)
                    End If

                    pthgrBrush.SurroundColors = New Color() {cCol0, cCol1, _
                        cCol2, cCol3}
                    ' The blend radiates from corner 0 in that corner's own colour, so the centre
                    ' adds no extra tint.
                    pthgrBrush.CenterPoint = ZBoxpoints(0)
                    pthgrBrush.CenterColor = cCol0

                    g.FillPolygon(pthgrBrush, ZBoxpoints)
                    ' Disposed after each quad because a new brush is built per cell; the black
                    ' outline is drawn after the fill so it stays visible.
                    pthgrBrush.Dispose()
                    g.DrawPolygon(Pens.Black, ZBoxpoints)
                End If
            Next i
        Next j

    End Sub
    ''' <summary>
    ''' Bounds are saved only in the Normal state, so closing while minimised or maximised keeps the
    ''' last normal size and position.
    ''' </summary>
    Private Sub Form5_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Normal Then
            Form1.adjgraphform_x = Me.Location.X
            Form1.adjgraphform_y = Me.Location.Y
            Form1.adjgraphform_w = Me.Size.Width
            Form1.adjgraphform_h = Me.Size.Height
        End If

        ' Resets Form1's graph button colour, which Form5_Load sets to LemonChiffon while this
        ' window is open.
        Form1.GraphToolStripButton.BackColor = SystemColors.HotTrack
    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the bounds saved by Form5_FormClosing through Form1's fields.
        Me.Location = New Point(Form1.adjgraphform_x, Form1.adjgraphform_y)
        Me.Size = New Size(Form1.adjgraphform_w, Form1.adjgraphform_h)
        Form1.GraphToolStripButton.BackColor = Color.LemonChiffon
    End Sub

    Private Sub Form5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The paint handler derives every step size from the box size, so a repaint alone rescales
        ' the graph.
        PictureBox5.Refresh()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        PictureBox5.Refresh()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        PictureBox5.Refresh()
    End Sub

    ''' <summary>
    ''' Holding the mouse on PictureBox1 runs Timer1 until release, so the skew keeps widening once
    ''' per tick; PictureBox2 to PictureBox4 work the same way for the other timers.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseDown
        Timer1.Enabled = True

    End Sub
    Private Sub PictureBox1_Mouseup(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseUp
        Timer1.Enabled = False
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseDown
        Timer2.Enabled = True
    End Sub
    Private Sub PictureBox2_Mouseup(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseUp
        Timer2.Enabled = False
    End Sub

    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseDown
        Timer3.Enabled = True
    End Sub
    Private Sub PictureBox3_Mouseup(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseUp
        Timer3.Enabled = False
    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseDown
        Timer4.Enabled = True
    End Sub
    Private Sub PictureBox4_Mouseup(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseUp
        Timer4.Enabled = False
    End Sub

    ''' <summary>
    ''' A larger Z3DWidth raises T3Dstep_3D and shrinks Rstep_3D on the next paint.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Widens by 10 while the result stays below the width less both margins, so columns keep a
        ' width; a 600-pixel box stops at 510.
        If (PictureBox5.Width - Xoffset_3D - Xoffset_3D) > Z3DWidth + 10 Then
            Z3DWidth = Z3DWidth + 10
            PictureBox5.Refresh()
        End If
    End Sub
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Narrows by 10 while the result stays positive, so the smallest reachable value is 10.
        If 0 < (Z3DWidth - 10) Then
            Z3DWidth = Z3DWidth - 10
            PictureBox5.Refresh()
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Lets Zwidth go negative, down to 110 minus the box height; a 400-pixel box allows -280,
        ' which makes the depth axis climb instead of drop.
        If (-PictureBox5.Height + Yoffset_3D_Sub) <= Zwidth - 10 Then
            Zwidth = Zwidth - 10
            PictureBox5.Refresh()
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Grows by 10 while it stays within the height less 55; a 400-pixel box stops at 340.
        If (PictureBox5.Height - Yoffset_3D_Sub / 2) >= Zwidth + 10 Then
            Zwidth = Zwidth + 10
            PictureBox5.Refresh()
        End If
    End Sub
End Class
