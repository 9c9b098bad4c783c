Public Class Form9
  Dim Beg_P As Point '参照開始地点
  Dim Mov_P As Point '参照 移動先地点
  Dim ptFrom As Point 'ドラッグ開始座標
  Dim ptTo As Point 'ドラッグ終了座標
  Dim On_Drag As Boolean 'ドラッグ中はTrueとなり、tooltipが表示されなくなる
  Dim On_Drag_OutofArea As Boolean
  Dim Target_Index As Integer 'ドラッグされているmarkerのindex
  ''' <summary>
  ''' Indexed (graph, point). The paint handlers fill these with each marker's pixel centre, and the
  ''' mouse handlers hit-test against them, so they always reflect the most recent paint.
  ''' </summary>
  Dim Marker_X(,) As Single 'markerのX座標
  Dim Marker_Y(,) As Single 'markerのY座標
  ''' <summary>
  ''' Per graph and point. A selected marker is drawn red, and every selected point of a graph moves
  ''' together when any marker of that group is dragged.
  ''' </summary>
  Dim Marker_Select(,) As Boolean '選択されているmarkerのTrue
  Public y_max() As Single 'y軸最大値
  Public y_min() As Single 'y軸最小値
  ''' <summary>
  ''' Holds the last point index, not the point count: graph 0 has 10 points (0..9) and graph 1 has
  ''' 16 (0..15). The marker arrays are sized (1,15) to fit the larger one.
  ''' </summary>
  Public t_max() As Single 'x軸最大値
  ''' <summary>
  ''' Pixel offset of the plot frame's top-left corner inside its picture box. The 30 px on the left
  ''' leaves room for the right-aligned y labels.
  ''' </summary>
  Dim graph_x() As Single 'グラフの原点座標(左上隅)
  Dim graph_y() As Single 'グラフの原点座標(左上隅)
  Dim tooltip1 As ToolTip 'marker移動中に座標を表示するtooltip
  ''' <summary>
  ''' The picture box that was right-clicked, so the menu's value handler knows which graph to
  ''' change and repaint.
  ''' </summary>
  Dim submenu As Object


  ''' <summary>
  ''' Index of the point whose marker x lies nearest the right-click.
  ''' ValueSetToolStripMenuItem_Click writes to that point.
  ''' </summary>
  Dim clickposition As Integer
  ''' <summary>
  ''' While False, the radio button and NumericUpDown change handlers leave Form1 untouched.
  ''' PictureBox1_Paint clears it while copying Form1's values into those controls, then sets it
  ''' back to True.
  ''' </summary>
  Public notchangeflag As Boolean
  ''' <summary>
  ''' Stays False until the first mouse press on the split container. Splitter moves before that do
  ''' not force an immediate repaint.
  ''' </summary>
  Dim renderflag As Boolean

  Public Sub New()
    ' 各グラフ (0: PictureBox1, 1: PictureBox4) の軸と marker の配列
    t_max = New Single() {9, 15}
    y_min = New Single() {0, 0}
    y_max = New Single() {10, 110}
    graph_x = New Single() {30, 30}
    graph_y = New Single() {10, 10}
    ' 2 × 16 slots, enough for graph 1's indices 0..15.
    ReDim Marker_X(1, 15)
    ReDim Marker_Y(1, 15)
    ReDim Marker_Select(1, 15)
    tooltip1 = New ToolTip()
    ' -1 means no marker is being dragged.
    Target_Index = -1
    InitializeComponent()
    ' Both graphs share the same three mouse handlers, and GraphOf tells them apart by sender. The
    ' handlers are attached only after InitializeComponent, because the picture boxes exist only
    ' from then on.
    AddHandler PictureBox4.MouseUp, AddressOf PictureBox_MouseUp
    AddHandler PictureBox4.MouseMove, AddressOf PictureBox_MouseMove
    AddHandler PictureBox4.MouseDown, AddressOf PictureBox1_MouseDown
    AddHandler PictureBox1.MouseUp, AddressOf PictureBox_MouseUp
    AddHandler PictureBox1.MouseMove, AddressOf PictureBox_MouseMove
    AddHandler PictureBox1.MouseDown, AddressOf PictureBox1_MouseDown
  End Sub

  Private Sub Form9_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Undoes the checked and highlighted state that Form9_Load put on Form1's menu item and
    ' toolbar button.
    Form1.AccelPumpToolStripMenuItem.Checked = False
    Form1.AccelPumpToolStripButton.BackColor = SystemColors.HotTrack

    ' Bounds are saved only in the normal state, so a minimized or maximized size is never stored
    ' and restored by Form9_Load.
    If Me.WindowState = FormWindowState.Normal Then
      Form1.pumpform_x = Me.Location.X
      Form1.pumpform_y = Me.Location.Y
      Form1.pumpform_w = Me.Size.Width
      Form1.pumpform_h = Me.Size.Height
    End If
  End Sub

  Private Sub Form9_Load(sender As Object, e As EventArgs) Handles Me.Load
    Dim PType As Type = GetType(PictureBox)
    ' DoubleBuffered is a protected member of Control, so it is reached through reflection with
    ' NonPublic. This cuts flicker from the many Refresh calls made during drags.
    Dim PInfo As System.Reflection.PropertyInfo = PType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
    PInfo.SetValue(Me.PictureBox1, True, Nothing)
    PInfo.SetValue(Me.PictureBox4, True, Nothing)

    Form1.AccelPumpToolStripMenuItem.Checked = True
    Form1.AccelPumpToolStripButton.BackColor = Color.LemonChiffon
    ' Restores the bounds that Form9_FormClosed stored in Form1.
    Me.Location = New Point(Form1.pumpform_x, Form1.pumpform_y)
    Me.Size = New Size(Form1.pumpform_w, Form1.pumpform_h)
    Form1.AccelPumpToolStripButton.BackColor = Color.LemonChiffon
    notchangeflag = False
  End Sub

  Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PictureBox1.Paint
    Dim graph_no As Integer = 0
    Dim i
    Dim y_step As Single
    Dim p_x As Single
    Dim j
    Dim p_y As Single
    Dim graph_Height As Single
    Dim graph_Width As Single
    ' Values map to pixels as y = graph_y + graph_Height − (v − y_min) × graph_Height / y_len. For
    ' example, a 225 px box gives graph_Height 200, and v = 4 on 0..10 lands at 10 + 200 − 80 =
    ' 130.
    Dim y_len As Single = y_max(graph_no) - y_min(graph_no)
    Dim g As Graphics = e.Graphics
    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
    ' 15 px are kept below the frame for the x labels and 10 px to its right.
    graph_Height = PictureBox1.Height - graph_y(graph_no) - 15
    graph_Width = PictureBox1.Width - graph_x(graph_no) - 10
    Dim sf_center As New StringFormat
    sf_center.Alignment = StringAlignment.Center
    Dim sf_Far As New StringFormat
    sf_Far.Alignment = StringAlignment.Far
    Dim sf_Near As New StringFormat
    sf_Near.Alignment = StringAlignment.Near
    g.DrawRectangle(New System.Drawing.Pen(Color.Black, 1), New Rectangle(graph_x(graph_no), graph_y(0), graph_Width, graph_Height))
    g.DrawString(My.Resources.accelpump_graph1, New Font(My.Resources.graph_title_fonttype, 16, FontStyle.Bold), Brushes.DarkGray, graph_Width / 2 + graph_x(graph_no), graph_Height / 2 - 14 + graph_y(graph_no), sf_center)
    g.DrawString(My.Resources.accelpump_graph1_x, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.DarkGray, graph_Width + graph_x(graph_no), graph_Height - 18 + graph_y(graph_no), sf_Far)
    g.DrawString(My.Resources.accelpump_graph1_y, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.DarkGray, graph_x(graph_no), graph_y(graph_no), sf_Near)

    'y軸
    For j = y_min(graph_no) To y_max(graph_no) Step (y_max(graph_no) - y_min(graph_no)) / 5
      ' The step is a fifth of the range, so graph 0 yields 0, 2, 4, 6, 8, 10. The end values get
      ' only labels, because the frame already draws their lines.
      If j = y_min(graph_no) Or j = y_max(graph_no) Then
      Else
        g.DrawLine(New System.Drawing.Pen(Color.LightGray, 1), graph_x(graph_no), (graph_Height - (j - y_min(0)) * graph_Height / y_len) + graph_y(graph_no), (graph_Width + graph_x(graph_no)) - 1, (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no))
        ' Even values get a 5 px tick and others a 2 px tick. With graph 0's step of 2, every
        ' interior value is even.
        If j Mod 2 = 0 Then
          g.DrawLine(New System.Drawing.Pen(Color.Black, 1), graph_x(graph_no), (graph_Height - (j - y_min(0)) * graph_Height / y_len) + graph_y(graph_no), (5 + graph_x(graph_no)), (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no))
        Else
          g.DrawLine(New System.Drawing.Pen(Color.Black, 1), graph_x(graph_no), (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no), (2 + graph_x(graph_no)), (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no))
        End If
      End If
      ' Right-aligned at graph_x so the text ends at the frame's left edge. It is raised 6 px to
      ' sit centred on its grid line.
      g.DrawString(j, New Font("Calibri", 9, FontStyle.Regular), Brushes.Black, graph_x(graph_no), graph_Height - (j - y_min(graph_no)) * graph_Height / y_len + graph_y(graph_no) - 6, sf_Far)
    Next

    'x軸
    For i = 0 To t_max(graph_no)
      ' Grid lines and 5 px ticks are drawn only for interior columns, since the frame covers the
      ' first and last.
      If i > 0 And i < t_max(graph_no) Then
        g.DrawLine(New System.Drawing.Pen(Color.LightGray, 1), i * graph_Width / t_max(graph_no) + graph_x(graph_no), (graph_Height + graph_y(graph_no)) - 1, i * graph_Width / t_max(graph_no) + graph_x(graph_no), graph_y(graph_no) + 1)
        g.DrawLine(New System.Drawing.Pen(Color.Black, 1), i * graph_Width / t_max(graph_no) + graph_x(graph_no), (graph_Height + graph_y(graph_no)), i * graph_Width / t_max(graph_no) + graph_x(graph_no), (graph_Height + graph_y(graph_no)) - 5)
      End If
      ' The last label is pulled 5 px left to keep it inside the box. Labels read i × 10 + 10, so
      ' graph 0 is marked 10..100.
      If i = t_max(graph_no) Then
        g.DrawString(i * 10 + 10, New Font("Calibri", 9, FontStyle.Regular), Brushes.Black, i * graph_Width / t_max(graph_no) + graph_x(graph_no) - 5, (graph_Height + graph_y(graph_no)), sf_center)
      Else
        g.DrawString(i * 10 + 10, New Font("Calibri", 9, FontStyle.Regular), Brushes.Black, i * graph_Width / t_max(graph_no) + graph_x(graph_no), (graph_Height + graph_y(graph_no)), sf_center)
      End If
    Next

    '描画処理
    For i = 0 To t_max(graph_no)
      ' Point i sits at fraction i / t_max of the width. For example, a width of 300 with t_max 9
      ' puts i = 3 at 100 + 30 = 130.
      p_x = (i * graph_Width / t_max(graph_no)) + graph_x(graph_no)
      ' Values come straight from Form1.accelpumpdata(graph, point). Editing that array and
      ' repainting is how every change shows up here.
      p_y = (graph_Height - (Form1.accelpumpdata(graph_no, i) - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no)
      If i < t_max(graph_no) Then '最後の一点以外
        ' Holds the next point's x, the end of the blue segment from point i.
        y_step = ((i + 1) * graph_Width / t_max(graph_no)) + graph_x(graph_no)
        Dim y_step_v As Single = (graph_Height - (Form1.accelpumpdata(graph_no, i + 1) - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no)
        g.DrawLine(New System.Drawing.Pen(Color.Blue, 3), p_x, p_y, y_step, y_step_v)
      End If
      If Marker_Select(graph_no, i) Then
        g.FillEllipse(New System.Drawing.SolidBrush(Color.Red), p_x - 3, p_y - 3, 6, 6)
      Else
        g.FillEllipse(New System.Drawing.SolidBrush(Color.Black), p_x - 3, p_y - 3, 6, 6)
      End If
      ' Saved for the hit tests in the mouse handlers. Until the first paint they stay zero.
      Marker_X(graph_no, i) = p_x
      Marker_Y(graph_no, i) = p_y
    Next
    ' Runs on every repaint: the radio buttons and NumericUpDown are reloaded from Form1 with
    ' notchangeflag False, so their change handlers write nothing back. Only afterwards are user
    ' edits passed on.
    notchangeflag = False
    If Form1.accelpumpSwitch = True Then
      RadioButton1.Checked = True
    Else
      RadioButton2.Checked = True
    End If
    ' Setting Value throws if Form1.accelpumpBetween lies outside the control's Minimum..Maximum.
    NumericUpDown1.Value = Form1.accelpumpBetween
    notchangeflag = True
  End Sub
  Private Sub PictureBox4_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PictureBox4.Paint
    Dim graph_no As Integer = 1
    ' Here y_step holds the next point's y and x_lastpoint_v the next point's x. Positions are
    ' Integers, so markers are stored as whole pixels.
    Dim y_step As Integer
    Dim y_lastpoint_v As Integer
    Dim x_lastpoint_v As Integer
    Dim p_x As Integer

    Dim graph_Height As Single
    Dim graph_Width As Single
    Dim y_len As Single = y_max(graph_no) - y_min(graph_no)
    Dim g As Graphics = e.Graphics
    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
    graph_Height = PictureBox4.Height - graph_y(graph_no) - 15
    graph_Width = PictureBox4.Width - graph_x(graph_no) - 5
    Dim sf_center As New StringFormat
    sf_center.Alignment = StringAlignment.Center
    Dim sf_Far As New StringFormat
    sf_Far.Alignment = StringAlignment.Far
    Dim sf_Near As New StringFormat
    sf_Near.Alignment = StringAlignment.Near
    g.DrawRectangle(New System.Drawing.Pen(Color.Black, 1), New Rectangle(graph_x(graph_no), graph_y(graph_no), graph_Width, graph_Height))
    g.DrawString(My.Resources.accelpump_graph2, New Font(My.Resources.graph_title_fonttype, 16, FontStyle.Bold), Brushes.DarkGray, graph_Width / 2 + graph_x(graph_no), graph_Height / 2 - 14 + graph_y(graph_no), sf_center)
    g.DrawString(My.Resources.accelpump_graph2_x, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.DarkGray, graph_Width + graph_x(graph_no), graph_Height - 18 + graph_y(graph_no), sf_Far)
    g.DrawString(My.Resources.accelpump_graph2_y, New Font(My.Resources.graph_title_fonttype, 9, FontStyle.Regular), Brushes.DarkGray, graph_x(graph_no), graph_y(graph_no), sf_Near)

    'y軸
    Dim j As Single
    ' A fixed step of 25 over 0..110 yields 0, 25, 50, 75, 100, and the loop stops before 110.
    ' Among the interior values, 50 and 100 get long ticks, while 25 and 75 get short ones.
    For j = y_min(graph_no) To y_max(graph_no) Step 25
      If j = y_min(graph_no) Or j = y_max(graph_no) Then
      Else
        g.DrawLine(New System.Drawing.Pen(Color.LightGray, 1), graph_x(graph_no), (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no), (graph_Width + graph_x(graph_no)) - 1, (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no))
        If j Mod 2 = 0 Then
          g.DrawLine(New System.Drawing.Pen(Color.Black, 1), graph_x(graph_no), (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no), (5 + graph_x(graph_no)), (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no))
        Else
          g.DrawLine(New System.Drawing.Pen(Color.Black, 1), graph_x(graph_no), (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no), (2 + graph_x(graph_no)), (graph_Height - (j - y_min(graph_no)) * graph_Height / y_len) + graph_y(graph_no))
        End If
      End If
      g.DrawString(j, New Font("Calibri", 9, FontStyle.Regular), Brushes.Black, graph_x(graph_no), graph_Height - (j - y_min(graph_no)) * graph_Height / y_len + graph_y(graph_no) - 6, sf_Far)
    Next

    'x軸
    For i As Integer = 0 To t_max(graph_no)
      If i > 0 And i < t_max(graph_no) Then
        g.DrawLine(New System.Drawing.Pen(Color.LightGray, 1), i * graph_Width / t_max(graph_no) + graph_x(graph_no), (graph_Height + graph_y(graph_no)) - 1, i * graph_Width / t_max(graph_no) + graph_x(graph_no), graph_y(graph_no) + 1)
        g.DrawLine(New System.Drawing.Pen(Color.Black, 1), i * graph_Width / t_max(graph_no) + graph_x(graph_no), (graph_Height + graph_y(graph_no)), i * graph_Width / t_max(graph_no) + graph_x(graph_no), (graph_Height + graph_y(graph_no)) - 5)
      End If
      If i = t_max(graph_no) Then
        ' Labels are numbered 1..16, and the last is pulled 3 px left to stay inside the box.
        g.DrawString(i + 1, New Font("Calibri", 9, FontStyle.Regular), Brushes.Black, i * graph_Width / t_max(graph_no) + graph_x(graph_no) - 3, (graph_Height + graph_y(graph_no)), sf_center)
      Else
        g.DrawString(i + 1, New Font("Calibri", 9, FontStyle.Regular), Brushes.Black, i * graph_Width / t_max(graph_no) + graph_x(graph_no), (graph_Height + graph_y(graph_no)), sf_center)
      End If
    Next

    '描画処理
    For i As Integer = 0 To t_max(graph_no)
      ' CInt rounds to the nearest whole pixel, so drawing and hit-testing use the same integer
      ' positions.
      p_x = CInt(i * graph_Width / t_max(graph_no) + graph_x(graph_no))
      y_lastpoint_v = CInt(graph_Height - (Form1.accelpumpdata(graph_no, i) - y_min(graph_no)) * graph_Height / y_len + graph_y(graph_no))
      If i < t_max(graph_no) Then '最後の一点以外
        x_lastpoint_v = CInt((i + 1) * graph_Width / t_max(graph_no) + graph_x(graph_no))
        y_step = CInt(graph_Height - (Form1.accelpumpdata(graph_no, i + 1) - y_min(graph_no)) * graph_Height / y_len + graph_y(graph_no))
        g.DrawLine(New System.Drawing.Pen(Color.Blue, 3), p_x, y_lastpoint_v, x_lastpoint_v, y_step)
      End If
      If Marker_Select(graph_no, i) Then
        g.FillEllipse(New System.Drawing.SolidBrush(Color.Red), p_x - 3, y_lastpoint_v - 3, 6, 6)
      Else
        g.FillEllipse(New System.Drawing.SolidBrush(Color.Black), p_x - 3, y_lastpoint_v - 3, 6, 6)
      End If
      Marker_X(graph_no, i) = p_x
      Marker_Y(graph_no, i) = y_lastpoint_v
    Next
  End Sub

  ' Mono's Refresh does not reach the graphs inside SplitContainer1's panels.
  Public Overrides Sub Refresh()
    ' Invalidate queues a repaint of each graph before the base Refresh runs.
    PictureBox1.Invalidate()
    PictureBox4.Invalidate()
    MyBase.Refresh()
  End Sub

  ' Mono repaints no MDI child's caption when its Text changes; setting its border style does.
  Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
    MyBase.OnTextChanged(e)
    ' Assigning FormBorderStyle its own value is done only under Mono and once the window handle
    ' exists.
    If IsHandleCreated AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then FormBorderStyle = FormBorderStyle
  End Sub

  Private Sub Form9_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    ' Refresh repaints at once, so the graphs and the stored marker positions follow the new size.
    PictureBox1.Refresh()
    PictureBox4.Refresh()
  End Sub

  Private Sub SplitContainer1_MouseDown(sender As Object, e As MouseEventArgs) Handles SplitContainer1.MouseDown
    renderflag = True
  End Sub
  Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
    ' Repaints only after the user has pressed on the container.
    If renderflag = True Then
      PictureBox1.Refresh()
      PictureBox4.Refresh()
    End If
  End Sub


  ''' <summary>
  ''' Graph 0 is PictureBox1, graph 1 PictureBox4.
  ''' </summary>
  Private Function GraphOf(ByVal sender As Object) As Integer
    ' Any sender other than PictureBox1 counts as graph 1.
    If sender Is PictureBox1 Then Return 0
    Return 1
  End Function

  ''' <summary>
  ''' The value under pixel row y of a graph, whole and held to y_min..y_max.
  ''' </summary>
  Private Function ValueAt(ByVal sender As Object, ByVal graph_no As Integer, ByVal y As Integer) As Single
    ' Uses the same height formula as the paint handlers, and must stay in step with them for the
    ' pointer to match the drawn scale.
    Dim graph_Height As Single = sender.Height - graph_y(graph_no) - 15
    ' Inverts the paint mapping and rounds to a whole value. For example, graph_Height 200 with y
    ' = 130 on graph 0 gives (200 + 10 − 130) × 10 / 200 = 4. Math.Round rounds halves to even, so
    ' 4.5 becomes 4.
    Dim v As Single = Math.Round(y_min(graph_no) + (graph_Height + graph_y(graph_no) - y) * (y_max(graph_no) - y_min(graph_no)) / graph_Height)
    Return Math.Min(Math.Max(v, y_min(graph_no)), y_max(graph_no))
  End Function

  ''' <summary>
  ''' Right button: the value menu for the point under the pointer. Left button on a marker: its
  ''' drag starts (an unselected marker becomes the only selected one). Left button elsewhere: a
  ''' selection rectangle starts.
  ''' </summary>
  Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    Dim graph_no As Integer = GraphOf(sender)
    Dim i As Integer
    If e.Button = MouseButtons.Right Then
      submenu = sender
      ' Starts from point 0 and picks the nearest marker by x alone. The strict comparison keeps
      ' the lower index on a tie.
      clickposition = 0
      For i = 1 To t_max(graph_no)
        If Math.Abs(e.X - Marker_X(graph_no, i)) < Math.Abs(e.X - Marker_X(graph_no, clickposition)) Then clickposition = i
      Next
      ' The menu's item handler acts on submenu and clickposition, both set just above.
      ContextMenuStrip1.Show(sender, e.Location)
    ElseIf e.Button = MouseButtons.Left Then
      Target_Index = -1
      For i = 0 To t_max(graph_no)
        ' The hit box is ±4 px around the marker centre. When markers overlap, the loop keeps the
        ' highest matching index.
        If Math.Abs(e.X - Marker_X(graph_no, i)) <= 4 And Math.Abs(e.Y - Marker_Y(graph_no, i)) <= 4 Then Target_Index = i
      Next
      If Target_Index >= 0 Then
        ' Pressing an already-selected marker keeps the whole selection, so the group is dragged
        ' together.
        If Not Marker_Select(graph_no, Target_Index) Then
          For i = 0 To t_max(graph_no)
            Marker_Select(graph_no, i) = (i = Target_Index)
          Next
        End If
      Else
        ' Both corners start at the press point, and the first reversible frame is drawn here.
        ' Mouse move and mouse up erase it by drawing it again.
        ptFrom = e.Location
        ptTo = e.Location
        On_Drag = True
        ReverseRectangle(sender)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Dragging a marker moves every selected point of its graph by what the dragged one moves;
  ''' dragging elsewhere stretches the selection rectangle.
  ''' </summary>
  Private Sub PictureBox_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
    Dim graph_no As Integer = GraphOf(sender)
    ' Drawing the XOR frame again at its old corners erases it. It is then redrawn with the new
    ' corner.
    If On_Drag Then
      ReverseRectangle(sender)
      ptTo = e.Location
      ReverseRectangle(sender)
    ElseIf Target_Index >= 0 And e.Button = MouseButtons.Left Then
      ' Delta is taken from the dragged point, so that point lands on the pointer's value and the
      ' others shift by the same amount. Each point is clamped on its own, so a point at a limit
      ' stops while the rest keep moving. For example, dragged 4→6 gives delta 2, and a selected 9
      ' on graph 0 becomes 10.
      Dim delta As Single = ValueAt(sender, graph_no, e.Y) - Form1.accelpumpdata(graph_no, Target_Index)
      For i As Integer = 0 To t_max(graph_no)
        If Marker_Select(graph_no, i) Then
          Form1.accelpumpdata(graph_no, i) = Math.Min(Math.Max(Form1.accelpumpdata(graph_no, i) + delta, y_min(graph_no)), y_max(graph_no))
        End If
      Next
      ' Marks Form1's data as changed since it was last saved.
      Form1.accelpumpSaveFlag = False
      ' Shows the 1-based point number and the dragged point's new value next to the pointer.
      tooltip1.Show((Target_Index + 1) & " : " & Form1.accelpumpdata(graph_no, Target_Index), sender, e.X + 10, e.Y - 20)
      sender.Refresh()
    End If
  End Sub

  ''' <summary>
  ''' Ends a drag; a selection rectangle selects exactly the markers inside it.
  ''' </summary>
  Private Sub PictureBox_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    Dim graph_no As Integer = GraphOf(sender)
    If On_Drag Then
      ' The frame is erased before the selection is worked out and the graph repaints.
      ReverseRectangle(sender)
      On_Drag = False
      ptTo = e.Location
      ' Min and max normalise the rectangle, so a drag in any direction gives the same area.
      Dim area As Rectangle = Rectangle.FromLTRB(Math.Min(ptFrom.X, ptTo.X), Math.Min(ptFrom.Y, ptTo.Y), Math.Max(ptFrom.X, ptTo.X), Math.Max(ptFrom.Y, ptTo.Y))
      For i As Integer = 0 To t_max(graph_no)
        ' Rectangle.Contains excludes the right and bottom edges. A press and release without
        ' movement gives an empty area, which clears every selection on the graph.
        Marker_Select(graph_no, i) = area.Contains(CInt(Marker_X(graph_no, i)), CInt(Marker_Y(graph_no, i)))
      Next
      sender.Refresh()
    End If
    ' Reset on every release, so a later move without a press drags nothing.
    Target_Index = -1
    tooltip1.Hide(sender)
  End Sub

  ''' <summary>
  ''' DrawReversibleFrame inverts screen pixels in screen coordinates, so drawing the same
  ''' ptFrom–ptTo frame twice restores the screen. Callers therefore always pair their calls around
  ''' any change to ptTo.
  ''' </summary>
  Private Sub ReverseRectangle(ByVal sender As Object)
    '矩形再描画
    Dim RtSt As Rectangle = Rectangle.FromLTRB(ptFrom.X, ptFrom.Y, ptTo.X, ptTo.Y)
    ControlPaint.DrawReversibleFrame(sender.RectangleToScreen(RtSt), _
                                     Color.Black, FrameStyle.Dashed)
  End Sub
  Private Sub ValueSetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ValueSetToolStripMenuItem.Click
    Dim p_x As Integer
    ' The graph is chosen by the control's name rather than through GraphOf.
    If CType(submenu, PictureBox).Name = "PictureBox1" Then
      p_x = 0
    Else
      p_x = 1
    End If
    Dim retval As Single
    ' Text that does not parse is ignored. A parsed value is clamped to the graph's range and
    ' written to the point chosen at the right-click.
    If Not ValueSetToolStripComboBox.Text = "" And Single.TryParse(ValueSetToolStripComboBox.Text, retval) Then
      If retval > y_max(p_x) Then
        retval = y_max(p_x)
      End If
      If retval < y_min(p_x) Then
        retval = y_min(p_x)
      End If
      Form1.accelpumpdata(p_x, clickposition) = retval
      ' Late-bound call on the stored picture box, which repaints the changed graph.
      submenu.refresh()

      '新しいリストを作る；新しく入力されたものであれば追加する
      Dim i As Integer = -1
      i = ValueSetToolStripComboBox.FindStringExact(ValueSetToolStripComboBox.Text, i)
      ' FindStringExact returns -1 when the typed text is not yet in the list. New text is
      ' inserted at the top, so the list runs newest first.
      If i = -1 Then
        ValueSetToolStripComboBox.Items.Insert(0, ValueSetToolStripComboBox.Text)
        'ToolStripComboBox1に追加。ただし8個まで
        If ValueSetToolStripComboBox.Items.Count = 9 Then
          ' The bottom entry is the oldest, and it is dropped once a ninth is added.
          ValueSetToolStripComboBox.Items.RemoveAt(8)
        End If
      End If
    End If
  End Sub
  Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
    ' Form1 holds the only reference to the owned menu form. Button1 stays disabled until
    ' menuform_closed clears that reference, so at most one such form is open from here.
    Form1.accelpumpmenuform = New Form11()
    Form1.accelpumpmenuform.Owner = Me
    Button1.Enabled = False
    Form1.accelpumpmenuform.Show()
    AddHandler Form1.accelpumpmenuform.FormClosed, AddressOf menuform_closed
  End Sub
  ''' <summary>
  ''' Takes no parameters; Visual Basic's relaxed delegate conversion still lets AddHandler attach
  ''' it to FormClosed.
  ''' </summary>
  Public Sub menuform_closed()
    Form1.accelpumpmenuform = Nothing
    Button1.Enabled = True
  End Sub

  Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
    ' Only user changes reach Form1, because notchangeflag is False during Form9_Load and during
    ' the control sync in PictureBox1_Paint.
    If notchangeflag = True Then
      Form1.accelpumpSwitch = True
    End If
  End Sub

  Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
    If notchangeflag = True Then
      Form1.accelpumpSwitch = False
    End If
  End Sub

  Private Sub NumericUpDown1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown1.ValueChanged
    If notchangeflag = True Then
      ' The Decimal from the control is stored in Form1's field.
      Form1.accelpumpBetween = NumericUpDown1.Value
    End If
  End Sub


End Class
