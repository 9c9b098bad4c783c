''' <summary>
''' Loads Form1.adjtabledata into a 21-row by 29-column grid and lets the user edit it. Columns are
''' headed 0 to 14000 in steps of 500, and rows run from 100% down to 0% in steps of 5. Typed edits,
''' paste, scale, add, subtract, set value and row or column insert and delete all write to the grid
''' cells, recolor the cells with Form1.igtocolor and mark Form1.adjtableSaveFlag false. Except for
''' undo and redo, they also store a snapshot with saveUndoBuffer, and each refreshes
''' Form1.adjgraphform when the graph menu item is checked. Bulk writers turn Form1.InitFlag off so
''' that CellValueChanged skips its per-cell work. Header clicks keep their own row and column
''' flags, which the insert and delete items read, and a timer paints white the cell that matches
''' Form1.nowrpm and Form1.nowtps while Form1.commOK is set.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Cleared whenever a header is clicked, together with the per-cell selection colors.
    ''' </summary>
    Dim Marker_Select(0 To Form1.SPDCOLUM) As Boolean
    ''' <summary>
    ''' One flag per column, set by column header clicks; InsertColumn and DeleteColumn act on the
    ''' flagged columns, and a row header click clears them all.
    ''' </summary>
    Dim Select_Col(0 To Form1.SPDCOLUM) As Boolean
    ''' <summary>
    ''' One flag per grid row (indexes 0 to 20), set by row header clicks; InsertLine and DeleteLine
    ''' act on the flagged rows, and a column header click clears them all.
    ''' </summary>
    Dim Select_Row(0 To 20) As Boolean

    ''' <summary>
    ''' Column index of the cell the timer last painted white; it pairs with t_old, which holds the
    ''' row. Both start at 0, so the first marked position is the top-left cell.
    ''' </summary>
    Dim r_old As Integer = 0
    Dim t_old As Integer = 0
    ''' <summary>
    ''' The back color the marked cell had before the timer turned it white, put back when the
    ''' marker moves away.
    ''' </summary>
    Dim cell_color As Color
    ''' <summary>
    ''' False until the first timer tick has stored cell_color; Load resets it so that nothing is
    ''' restored before a real color has been read.
    ''' </summary>
    Dim cell_color_flag As Boolean = False

    '隠す
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> Get
            ' Read when the window handle is created, so the extra class style bit below only
            ' takes effect then; the base parameters are kept and only ClassStyle is extended.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or 512
            Return cp
        End Get
    End Property


    ''' <summary>
    ''' Asks for confirmation while the table is marked unsaved; Cancel keeps the form open and
    ''' leaves the timer running. Load itself marks the table unsaved, so a table that was just
    ''' opened and never edited also asks.
    ''' </summary>
    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Form1.adjtableSaveFlag = False Then
            If MessageBox.Show(My.Resources.nosaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Stopped only once the close is certain, because a cancelled close returns above with the
        ' timer still on.
        Timer1.Enabled = False
        ' Mono raises no Deactivate for a closing MDI child that holds the focus.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then OnDeactivate(EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' Enables Form1's editing menu and tool buttons while this table is active; Form2_Deactivate
    ''' turns the same seven items off, so the two lists must stay in step.
    ''' </summary>
    Private Sub Form2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Form1.EditEToolStripMenuItem.Enabled = True
        Form1.CopyToolStripButton.Enabled = True
        Form1.PasteToolStripButton.Enabled = True
        Form1.ValuesetToolStripButton.Enabled = True
        Form1.IncreaseToolStripDropDownButton.Enabled = True
        Form1.DecreaseToolStripDropDownButton.Enabled = True
        Form1.MagnificationsToolStripDropDownButton.Enabled = True
    End Sub

    ' Mono's Select activates no MDI child; Activate does once Form1 shows, not always raising Activated.
    Protected Overrides Sub [Select](ByVal directed As Boolean, ByVal forward As Boolean)
        If Type.GetType("Mono.Runtime") Is Nothing Then
            MyBase.Select(directed, forward)
        Else
            ' Raises Activated at once so the Form1 editing items turn on, then queues Activate to
            ' run after the current message has been handled.
            OnActivated(EventArgs.Empty)
            BeginInvoke(New MethodInvoker(AddressOf Activate))
        End If
    End Sub

    ''' <summary>
    ''' Mirror of Form2_Activated; under Mono, FormClosing calls OnDeactivate so these items do not
    ''' stay enabled after the form closes.
    ''' </summary>
    Private Sub Form2_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Form1.EditEToolStripMenuItem.Enabled = False
        Form1.CopyToolStripButton.Enabled = False
        Form1.PasteToolStripButton.Enabled = False
        Form1.ValuesetToolStripButton.Enabled = False
        Form1.IncreaseToolStripDropDownButton.Enabled = False
        Form1.DecreaseToolStripDropDownButton.Enabled = False
        Form1.MagnificationsToolStripDropDownButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets up the grid, copies the table from Form1 and enables Form1's file and write/verify
    ''' items. Cells are written with Form1.InitFlag false, so CellValueChanged ignores them, and
    ''' InitFlag is only set back to true at the very end.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dgvGrid As DataGridViewUserControl
        Const strTarget As String = "DoubleBuffered"

        ' DoubleBuffered is a protected member of DataGridView, so it is found by reflection with
        ' NonPublic binding and set on the grid instance.
        Dim t As Type = GetType(DataGridView)
        Dim pi As System.Reflection.PropertyInfo = _
           t.GetProperty(strTarget, _
               System.Reflection.BindingFlags.Instance Or _
               System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(Me.DataGridViewUserControl1, True, Nothing)

        ' Position and size come from fields kept in Form1.
        Me.Location = New System.Drawing.Point(Form1.adjtableform_x, Form1.adjtableform_y)
        Me.Size = New System.Drawing.Size(Form1.adjtableform_w, Form1.adjtableform_h)

        ' The row template gets the custom header cell before RowCount is set further down, so all
        ' 21 rows are created with it; setting it after the rows exist would not change them.
        dgvGrid = Me.DataGridViewUserControl1

        ' DataGridView の RowHeaderCell をカスタマイズしたものに変更
        '（click で行を選択できる）
        dgvGrid.RowTemplate.HeaderCell = New myDataGridViewRowHeaderCell

        ' 列ヘッダーを表示
        dgvGrid.ReadOnly = False

        dgvGrid.ColumnHeadersVisible = True
        dgvGrid.RowHeadersVisible = True
        '行列の幅変更の禁止
        dgvGrid.AllowUserToResizeColumns = False
        dgvGrid.AllowUserToResizeRows = False
        '追加，削除を禁止
        dgvGrid.AllowUserToAddRows = False
        dgvGrid.AllowUserToDeleteRows = False

        dgvGrid.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        dgvGrid.RowHeadersWidth = 72
        dgvGrid.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Label for the top-left header cell, which is also the cell clicked to select or clear
        ' everything.
        dgvGrid.TopLeftHeaderCell.Value = "TPS/rpm"
        ' ヘッダー値を設定する
        '列
        dgvGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        'セルのテキストと背景色
        dgvGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.Silver
        dgvGrid.RowHeadersDefaultCellStyle.BackColor = Color.Silver


        ' 29 columns and 21 rows. The loops in this form use 0 To Form1.SPDCOLUM for columns and 0
        ' To 20 for rows, and DeleteColumn shifts up to column 28, so these counts must stay
        ' consistent with those bounds.
        dgvGrid.ColumnCount = 29
        dgvGrid.RowCount = 21

        For Each dgvCol As DataGridViewColumn In dgvGrid.Columns
            ' Header text and name are the index times 500: column 0 is "0", column 1 is "500" and
            ' column 28 is "14000".
            Dim i As Integer = dgvCol.Index
            dgvCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            'ヘッダーセルのソート表示を消す
            dgvCol.HeaderCell.SortGlyphDirection = SortOrder.None
            'ヘッダーセル競合クリックで並び替え禁止
            dgvCol.SortMode = DataGridViewColumnSortMode.NotSortable
            '列の名称変更
            dgvCol.HeaderText = CStr(i * 500)
            dgvCol.Name = CStr(i * 500)
            '初期値
            dgvCol.Width = 45
        Next

        Dim percent As Integer
        percent = 100
        For Each so As DataGridViewRow In dgvGrid.Rows
            ' Padded on the left and cut to the last four characters, so the labels line up: 100
            ' gives "100%", 95 gives " 95%" and 0 gives "  0%". Row 0 is 100% and row 20 is 0%.
            so.HeaderCell.Value = Strings.Right("   " & CStr(percent) & "%", 4)

            percent = percent - 5
        Next so
        dgvGrid.Invalidate()

        Form1.InitFlag = False
        For col As Integer = 0 To Form1.SPDCOLUM
            For row As Integer = 0 To 20
                ' The grid indexer and adjtabledata both take the column first.
                dgvGrid(col, row).Value = Form1.adjtabledata(col, row)
                ' Each cell's back color is derived from its value converted by CInt, which rounds
                ' half to even: 12.5 gives 12 and 13.5 gives 14.
                dgvGrid(col, row).Style.BackColor = Form1.igtocolor(CInt(dgvGrid(col, row).Value), 255)
            Next row
        Next col
        ' Marked unsaved straight after loading, which makes FormClosing ask before closing even
        ' if nothing was edited.
        Form1.adjtableSaveFlag = False
        Form1.PropertyPToolStripMenuItem.Enabled = True
        ' Plain Save is enabled only when Form1 holds a file path; Save As is enabled in either
        ' case.
        If Form1.fullpathname <> "" Then
            Form1.SaveSToolStripMenuItem.Enabled = True
            Form1.SaveToolStripButton.Enabled = True
        End If
        Form1.SaveAsAToolStripMenuItem.Enabled = True
        Form1.CloseCToolStripMenuItem.Enabled = True
        Form1.GraphToolStripMenuItem.Enabled = True
        Form1.WriteToolStripMenuItem.Enabled = True
        Form1.VerifyToolStripMenuItem.Enabled = True
        Form1.WriteToolStripButton.Enabled = True
        Form1.VerifyToolStripButton.Enabled = True
        ' Makes the first timer tick store the current color of cell (r_old, t_old) instead of
        ' restoring one.
        cell_color_flag = False
        Timer1.Enabled = True

        ' Pending window messages are handled here, while InitFlag is still false.
        System.Windows.Forms.Application.DoEvents()


        ' From here on, CellValueChanged treats value changes as user edits.
        Form1.InitFlag = True
    End Sub

    ''' <summary>
    ''' Keeps the header-based selection. The top-left header toggles select all, a row header
    ''' selects rows, and a column header selects columns, with Shift extending a range and Ctrl
    ''' toggling one. Select_Row and Select_Col are rebuilt and then copied onto the grid's own cell
    ''' selection. A right click opens ContextMenuStrip3 on a row header, ContextMenuStrip2 on a
    ''' column header and ContextMenuStrip1 on a cell, each at the mouse position.
    ''' </summary>
    Private Sub DataGridViewUserControl1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewUserControl1.CellMouseClick
        ' ColumnIndex -1 is the row header column and RowIndex -1 is the column header row; both
        ' -1 together is the top-left header cell.
        If e.ColumnIndex < 0 Then
            If e.RowIndex < 0 Then
                ' select_row_f stays true only if every row flag is set, and select_col_f only if
                ' every column flag is set.
                Dim select_row_f As Boolean = True
                For row As Integer = 0 To 20
                    If Not Select_Row(row) Then select_row_f = False
                Next
                Dim select_col_f As Boolean = True
                For col As Integer = 0 To Form1.SPDCOLUM
                    If Not Select_Col(col) Then select_col_f = False
                    Marker_Select(col) = False
                Next
                For r As Integer = 0 To 20
                    For c As Integer = 0 To Form1.SPDCOLUM
                        ' Resets any per-cell selection color so that the grid's default selection
                        ' color shows.
                        DataGridViewUserControl1(c, r).Style.SelectionBackColor = Color.Empty
                    Next c
                Next r

                ' If everything was already selected by rows or by columns, this click clears it
                ' all; otherwise it selects all and sets both flag arrays, so repeated clicks
                ' toggle.
                If select_row_f Or select_col_f Then
                    DataGridViewUserControl1.CurrentCell = Nothing
                    DataGridViewUserControl1.ClearSelection()
                    For r As Integer = 0 To 20
                        Select_Row(r) = False
                    Next r
                    For c As Integer = 0 To Form1.SPDCOLUM
                        Select_Col(c) = False
                    Next c
                Else

                    DataGridViewUserControl1.CurrentCell = Nothing
                    DataGridViewUserControl1.SelectAll()
                    For r As Integer = 0 To 20
                        Select_Row(r) = True
                    Next r
                    For c As Integer = 0 To Form1.SPDCOLUM
                        Select_Col(c) = True
                    Next c
                End If

            Else

                ' A row header click drops the column flags, so row and column flags are never set
                ' at the same time by a click.
                For col As Integer = 0 To Form1.SPDCOLUM
                    Select_Col(col) = False
                Next col
                ' Shift with a left click extends the selection from the first and last flagged
                ' rows to the clicked row. With no row flagged, start stays -1 and end stays 21,
                ' so none of the three branches below fires.
                If Control.ModifierKeys = Keys.Shift And e.Button <> Windows.Forms.MouseButtons.Right Then
                    Dim select_row_start As Integer
                    Dim select_row_end As Integer
                    select_row_start = -1
                    select_row_end = 21
                    For row As Integer = 0 To 20
                        If Select_Row(row) Then
                            If select_row_start < 0 Then
                                select_row_start = row
                            End If
                            If select_row_start >= 0 Then
                                select_row_end = row
                            End If
                        End If
                    Next row
                    ' Example: rows 3 to 5 are flagged, so start is 3 and end is 5. Shift-clicking
                    ' row 1 flags 1 to 3, giving 1 to 5; Shift-clicking row 9 flags 5 to 9, giving
                    ' 3 to 9.
                    If e.RowIndex < select_row_start Then
                        For row As Integer = e.RowIndex To select_row_start
                            Select_Row(row) = True
                        Next row
                    End If
                    If e.RowIndex > select_row_start And select_row_start >= 0 And e.RowIndex < select_row_end Then
                        For row As Integer = select_row_start To e.RowIndex
                            Select_Row(row) = True
                        Next row
                    End If

                    If e.RowIndex > select_row_end Then
                        For row As Integer = select_row_end To e.RowIndex
                            Select_Row(row) = True
                        Next row
                    End If

                ElseIf Control.ModifierKeys = Keys.Control And e.Button <> Windows.Forms.MouseButtons.Right Then
                    ' Ctrl toggles only the clicked row and keeps the other flags.
                    Select_Row(e.RowIndex) = Not Select_Row(e.RowIndex)
                Else
                    ' A right click on an already flagged row keeps the whole selection so the
                    ' context menu acts on it; any other plain click leaves only the clicked row
                    ' flagged.
                    If e.Button = Windows.Forms.MouseButtons.Right And Select_Row(e.RowIndex) Then
                    Else
                        For row As Integer = 0 To 20
                            Select_Row(row) = False
                        Next row
                        Select_Row(e.RowIndex) = True
                    End If
                End If
                ' The grid's selection is cleared and rebuilt from the row flags, so whole rows
                ' are highlighted instead of single cells.
                DataGridViewUserControl1.CurrentCell = Nothing
                DataGridViewUserControl1.ClearSelection()
                'マーカーを解除

                For col As Integer = 0 To Form1.SPDCOLUM
                    Marker_Select(col) = False
                Next
                For row As Integer = 0 To 20
                    For col As Integer = 0 To Form1.SPDCOLUM
                        DataGridViewUserControl1(col, row).Style.SelectionBackColor = Color.Empty
                        ' Each cell of a flagged row is selected, which lets paste see the row as
                        ' fully selected.
                        DataGridViewUserControl1(col, row).Selected = Select_Row(row)
                    Next col
                Next row

                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' GetCellDisplayRectangle gives the header cell's origin inside the grid, and
                    ' e.X and e.Y are relative to that cell, so their sum is the click point in
                    ' grid coordinates.
                    ContextMenuStrip3.Show(Me.DataGridViewUserControl1, Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X + e.X, Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y + e.Y)
                End If

            End If
        Else
            ' Column header branch: same logic as the row header branch, after clearing the row
            ' flags.
            If e.RowIndex < 0 Then
                For row As Integer = 0 To 20
                    Select_Row(row) = False
                Next row
                If Control.ModifierKeys = Keys.Shift And e.Button <> Windows.Forms.MouseButtons.Right Then
                    Dim select_col_start As Integer
                    Dim select_col_end As Integer
                    select_col_start = -1
                    ' Only two Shift cases exist here: a click left of the first flagged column or
                    ' right of the last one. A click between them, or with no column flagged
                    ' (start -1, end 29), leaves the flags unchanged.
                    select_col_end = 29
                    For col As Integer = 0 To Form1.SPDCOLUM
                        If Select_Col(col) Then
                            If select_col_start < 0 Then
                                select_col_start = col
                            End If
                            If select_col_start >= 0 Then
                                select_col_end = col
                            End If
                        End If
                    Next col
                    If e.ColumnIndex < select_col_start Then

                        For col As Integer = e.ColumnIndex To select_col_start
                            Select_Col(col) = True
                        Next col
                    End If
                    If e.ColumnIndex > select_col_end Then
                        For col As Integer = select_col_end To e.ColumnIndex
                            Select_Col(col) = True
                        Next col
                    End If

                ElseIf Control.ModifierKeys = Keys.Control And e.Button <> Windows.Forms.MouseButtons.Right Then
                    Select_Col(e.ColumnIndex) = Not Select_Col(e.ColumnIndex)
                Else

                    If e.Button = Windows.Forms.MouseButtons.Right And Select_Col(e.ColumnIndex) Then
                    Else
                        For col As Integer = 0 To Form1.SPDCOLUM
                            Select_Col(col) = False
                        Next col
                        Select_Col(e.ColumnIndex) = True
                    End If
                End If

                ' The selection is rebuilt from the column flags, so a flagged column has all 21
                ' cells selected, which paste treats as a full column.
                DataGridViewUserControl1.CurrentCell = Nothing
                DataGridViewUserControl1.ClearSelection()
                'マーカーを解除
                For col As Integer = 0 To Form1.SPDCOLUM
                    Marker_Select(col) = False
                Next
                For col As Integer = 0 To Form1.SPDCOLUM
                    For row As Integer = 0 To 20
                        DataGridViewUserControl1(col, row).Style.SelectionBackColor = Color.Empty
                        DataGridViewUserControl1(col, row).Selected = Select_Col(col)
                    Next row
                Next col

                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ContextMenuStrip2.Show(Me.DataGridViewUserControl1, Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X + e.X, Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y + e.Y)
                End If

            Else
                'コンテキストメニューを表示するための修正
                For row As Integer = 0 To 20
                    ' A plain cell click clears both header flag arrays, so the insert and delete
                    ' items find nothing flagged until a header is clicked again.
                    Select_Row(row) = False
                Next row
                For col As Integer = 0 To Form1.SPDCOLUM
                    Select_Col(col) = False
                Next col
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    'マウスのある場所のセルを選択する
                    If DataGridViewUserControl1(e.ColumnIndex, e.RowIndex).Selected = False Then
                        ' Right-clicking an unselected cell makes it the current cell so the menu
                        ' acts on it; on a cell that is already selected, the existing selection
                        ' is kept.
                        DataGridViewUserControl1.CurrentCell = DataGridViewUserControl1(e.ColumnIndex, e.RowIndex)
                    End If
                    ContextMenuStrip1.Show(Me.DataGridViewUserControl1, Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X + e.X, Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y + e.Y)
                End If

            End If
        End If
        ' The graph picture box is repainted after any click while the graph menu item is checked.
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If

    End Sub



    ''' <summary>
    ''' Does its work only while InitFlag is true, which is for single user edits; bulk writers
    ''' switch the flag off and recolor the cells themselves. Header positions (index -1) are
    ''' skipped.
    ''' </summary>
    Private Sub DataGridViewUserControl1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl1.CellValueChanged

        If Form1.InitFlag And e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            Form1.adjtableSaveFlag = False
            ' Recolors the edited cell from its new value.
            DataGridViewUserControl1(e.ColumnIndex, e.RowIndex).Style.BackColor = Form1.igtocolor(CInt(DataGridViewUserControl1(e.ColumnIndex, e.RowIndex).Value), 255)

            If Form1.GraphToolStripMenuItem.Checked Then
                Form1.adjgraphform.PictureBox5.Refresh()
            End If
        End If

    End Sub

    Private Sub DataGridViewUserControl1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewUserControl1.DataError
        'エラーダイアログを出さない
        e.Cancel = False

    End Sub

    ''' <summary>
    ''' Rejects typed text that is empty, longer than six characters, not numeric or outside the
    ''' datatype's range. Each rejection calls CancelEdit, which puts the old value back, and sets
    ''' e.Cancel, which keeps the cell current.
    ''' </summary>
    Private Sub DataGridViewUserControl1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridViewUserControl1.CellValidating
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' An empty entry counts as a cancelled edit, so the cell keeps its old value instead of
        ' becoming blank.
        If e.FormattedValue.ToString() = "" Then

            dgv.CancelEdit()
            e.Cancel = True

            Exit Sub
        End If

        ' "-123.5" has six characters and passes this check; "-1234.5" has seven and is rejected.
        If e.FormattedValue.ToString().Length > 6 Then
            dgv.CancelEdit()
            e.Cancel = True
            Exit Sub
        End If
        ' Typed text that is no number, or a value outside the limits for the current data type,
        ' is rejected, not clamped. Paste and the menu operations clamp instead.
        If Not IsNumeric(e.FormattedValue) OrElse (e.FormattedValue.ToString() < Form1.Value_Min(Form1.datatype) Or e.FormattedValue.ToString() > Form1.Value_Max(Form1.datatype)) Then
            dgv.CancelEdit()
            e.Cancel = True
        Else
            ' Reached only for accepted text; the graph is repainted while the graph menu item is
            ' checked.
            If Form1.GraphToolStripMenuItem.Checked Then
                Form1.adjgraphform.PictureBox5.Refresh()
            End If
        End If

    End Sub
    ''' <summary>
    ''' CellParsing runs when an accepted entry is committed but before it is stored, so the
    ''' snapshot taken here still holds the old table and undo can return to it.
    ''' </summary>
    Private Sub DataGridViewUserControl1_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DataGridViewUserControl1.CellParsing

        saveUndoBuffer()

    End Sub
    Private Sub DataGridViewUserControl1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl1.CellValidated
        Dim dgv As DataGridView = CType(sender, DataGridView)

        ' Clears any error text on the row once its cell has passed validation.
        dgv.Rows(e.RowIndex).ErrorText = Nothing
    End Sub


    ''' <summary>
    ''' Changes only the displayed text, not the stored value. The value is shown as a Single cut to
    ''' steps of 0.5 for datatype 0 or 1 and steps of 0.1 for datatype 2; other datatypes are shown
    ''' uncut. Truncate cuts toward zero, so 12.7 shows as 12.5, -12.7 as -12.5, and under datatype
    ''' 2, 3.46 shows as 3.4.
    ''' </summary>
    Private Sub DataGridViewUserControl1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewUserControl1.CellFormatting

        If e.Value Is Nothing Then Exit Sub
        e.Value = CType(e.Value, Single)

        If Form1.datatype = 0 Or Form1.datatype = 1 Then
            e.Value = Math.Truncate(e.Value * 2) / 2
        ElseIf Form1.datatype = 2 Then
            e.Value = Math.Truncate(e.Value * 10) / 10
        End If
    End Sub
    ''' <summary>
    ''' The grid reuses its text box editing control from one edit to the next, so the KeyPress
    ''' handler is removed before it is added; without the removal, each new edit would attach
    ''' another copy.
    ''' </summary>
    Private Sub DataGridViewUserControl1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewUserControl1.EditingControlShowing


        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = CType(sender, DataGridView)
            'DataGridViewTextBoxEditingControlを取得
            Dim tb As DataGridViewTextBoxEditingControl = _
                CType(e.Control, DataGridViewTextBoxEditingControl)

            'KeyPressイベントハンドラを削除
            RemoveHandler tb.KeyPress, _
                New KeyPressEventHandler(AddressOf dataGridViewTextBox_KeyPress)
            'KeyPressイベントハンドラを追加
            AddHandler tb.KeyPress, _
                New KeyPressEventHandler(AddressOf dataGridViewTextBox_KeyPress)

        End If


    End Sub

    ''' <summary>
    ''' Lets through digits, Backspace, "." and "-" and swallows every other character, both in the
    ''' editing text box and on the grid itself. Position is not checked, so "1-2" can be typed and
    ''' is then rejected by CellValidating.
    ''' </summary>
    Private Sub dataGridViewTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridViewUserControl1.KeyPress
        If e.KeyChar >= "0"c And e.KeyChar <= "9"c Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = "."c Or e.KeyChar = "-" Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by the copy items of the three context menus.
    ''' </summary>
    Private Sub CopyCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, CopyToolStripMenuItem3.Click, CopyToolStripMenuItem2.Click
        copy()
    End Sub
    Public Sub copy()
        ' Copies the selected cells tab-separated and without header text, as set by
        ' ClipboardCopyMode in Load. GetClipboardContent returns Nothing when no cell is selected,
        ' and the clipboard is then left untouched.
        Dim content As DataObject = DataGridViewUserControl1.GetClipboardContent()
        If content IsNot Nothing Then
            System.Windows.Forms.Clipboard.SetDataObject(content)
        End If
    End Sub

    Private Sub PasteVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem3.Click, PasteToolStripMenuItem2.Click
        paste()
    End Sub
    ''' <summary>
    ''' Pastes tab-separated clipboard text with the values clamped to Value_Min and Value_Max for
    ''' the current datatype. When cells are selected, one line of 29 fields fills each fully
    ''' selected row, 21 single fields fill each fully selected column, and any other shape is
    ''' written as a block from the first selected cell, cut off at the grid edges. When there is a
    ''' current cell but no selection, whole lines replace rows starting at the current row.
    ''' </summary>
    Public Sub paste()
        Dim s_tmp As Single
        Dim dgv As DataGridView

        Dim select_line(0 To 20) As Boolean
        Dim line_count As Integer = 0

        Dim select_col_f(0 To Form1.SPDCOLUM) As Boolean
        Dim select_col_cnt As Integer = 0

        s_tmp = 0

        dgv = DataGridViewUserControl1
        Dim clipstr As String
        Dim lines() As String
        Dim row As String
        Dim clipCSV() As String
        Dim cur_row As Integer

        Dim r_s As Integer
        Dim c_s As Integer

        ' An empty clipboard, or one with no text, gives an empty string and ends the paste.
        clipstr = Clipboard.GetText()

        'クリップボードが空か、文字列でない時は、貼り付けない
        If String.IsNullOrEmpty(clipstr) Then
            Exit Sub
        End If


        Dim c As Integer
        Dim r As Integer


        c_s = 0
        r_s = 0

        'コピー元の文末の改行を削除し、Split する
        '改行コードは\r\nまたは\nとする
        clipstr = clipstr.Replace(vbCrLf, vbLf)
        ' Line breaks are normalized to LF and trailing ones removed, so a trailing break does not
        ' create an empty last line. Example: "1\t2\r\n3\t4\r\n" becomes the two lines "1\t2" and
        ' "3\t4".
        clipstr = clipstr.Replace(vbCr, vbLf)
        clipstr = clipstr.TrimEnd(CType(vbLf, Char))
        lines = clipstr.Split(CType(vbLf, Char))

        ' The snapshot is taken before the checks below, so a paste that stops with an error still
        ' leaves an undo step equal to the current table.
        saveUndoBuffer()

        'ラインペースト
        If dgv.SelectedCells.Count >= 1 Or dgv.CurrentCell Is Nothing Then
            '列選択の場合
            If dgv.SelectedCells.Count = 0 Then
                ' Reached only when nothing is selected and there is no current cell.
                MessageBox.Show(My.Resources.paste_notselect, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' r_s receives the column and c_s the row of the anchor cell. Rows are scanned top to
            ' bottom and, within a row, columns left to right, so the anchor is the leftmost
            ' selected cell of the topmost row that has a selection.
            r_s = -1
            c_s = 0
            For x As Integer = 0 To 20
                For w As Integer = 0 To Form1.SPDCOLUM

                    If dgv.Item(w, x).Selected = True Then
                        r_s = w
                        c_s = x
                        Exit For
                    End If
                Next w
                If r_s >= 0 Then
                    Exit For
                End If
            Next x

            'Table貼り付け以外でありなら--->列の一致
            'Row貼り付けであれば---------->行の一致
            Dim a As Integer = 0
            ' First pass: max counts every field, including empty ones; cnt counts the lines; and
            ' a ends as the field count of the last line. Any non-empty field that does not parse
            ' ends the paste here, before anything is written.
            Dim cnt As Integer = 0
            Dim max As Integer
            max = 0
            'いくつ貼り付けるかカウント
            For Each row In lines
                a = 0
                clipCSV = row.Split(Chr(9))
                For Each tmp As String In clipCSV
                    max = max + 1
                    If tmp <> "" Then
                        ' Nothing as the format provider means the current culture decides the
                        ' decimal and thousands separators.
                        If Single.TryParse(tmp, Globalization.NumberStyles.AllowLeadingWhite Or Globalization.NumberStyles.AllowTrailingWhite Or Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint Or Globalization.NumberStyles.AllowThousands Or Globalization.NumberStyles.AllowExponent, Nothing, s_tmp) = True Then
                        Else
                            MessageBox.Show(My.Resources.paste_invaliddata + "(" + tmp + ")", My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If
                    a = a + 1
                Next tmp
                cnt = cnt + 1
            Next row


            ' One line of exactly 29 fields is a full row: it goes to every row whose cells are
            ' all selected, and an error is shown if there is no such row. So a single 29-field
            ' line cannot be pasted from one selected cell; with rows 5 and 7 selected by their
            ' headers, both receive the same values.
            If max = 29 And cnt = 1 Then                '（指定行全部）
                '（指定行全部）
                For c = 0 To 20
                    Dim cnt_r As Integer = 0

                    For r = 0 To Form1.SPDCOLUM
                        If dgv.Item(r, c).Selected = True Then
                            cnt_r = cnt_r + 1
                        End If
                    Next r
                    If cnt_r = 29 Then
                        select_line(c) = True
                        line_count = line_count + 1
                    Else
                        select_line(c) = False
                    End If
                Next c
                If line_count = 0 Then
                    MessageBox.Show(My.Resources.paste_notline, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            ElseIf max = 21 And a = 1 Then    '（指定列全部）
                '（指定列全部）
                For c = 0 To Form1.SPDCOLUM
                    ' Twenty-one fields in all, with a single field on the last line (the shape of
                    ' a one-column copy), are taken as a full column. Each fully selected column
                    ' then receives them from row 0 downward, and an error is shown if no column
                    ' is fully selected.
                    Dim cnt_r As Integer = 0
                    For r = 0 To 20
                        If dgv.Item(c, r).Selected = True Then
                            cnt_r = cnt_r + 1
                        End If
                    Next r
                    If cnt_r = 21 Then
                        select_col_f(c) = True
                        select_col_cnt = select_col_cnt + 1
                    Else
                        select_col_f(c) = False
                    End If

                Next c
                If select_col_cnt = 0 Then
                    MessageBox.Show(My.Resources.paste_notcolum, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            ' Second pass does the writing. InitFlag is off so CellValueChanged does no per-cell
            ' work, and each written cell is recolored here instead.
            Form1.InitFlag = False
            Form1.adjtableSaveFlag = False

            cnt = 0
            For Each row In lines
                a = 0
                clipCSV = row.Split(Chr(9))
                For Each tmp As String In clipCSV
                    If tmp <> "" Then
                        If Single.TryParse(tmp, Globalization.NumberStyles.AllowLeadingWhite Or Globalization.NumberStyles.AllowTrailingWhite Or Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint Or Globalization.NumberStyles.AllowThousands Or Globalization.NumberStyles.AllowExponent, Nothing, s_tmp) = True Then
                            ' Out-of-range values are clamped here, unlike typed entries, which
                            ' CellValidating rejects. Empty fields are skipped and leave their
                            ' cells unchanged.
                            If s_tmp < Form1.Value_Min(Form1.datatype) Then
                                s_tmp = CSng(Form1.Value_Min(Form1.datatype))
                            End If
                            If s_tmp > Form1.Value_Max(Form1.datatype) Then
                                s_tmp = CSng(Form1.Value_Max(Form1.datatype))
                            End If
                            ' Row mode: the field index a is the column, repeated in each flagged
                            ' row.
                            If line_count > 0 Then
                                For y As Integer = 0 To 20
                                    If select_line(y) = True Then
                                        dgv.Item(a, y).Value = s_tmp
                                        dgv.Item(a, y).Style.BackColor = Form1.igtocolor(CInt(s_tmp), 255)
                                    End If
                                Next y
                            ElseIf select_col_cnt > 0 Then
                                For i_x As Integer = 0 To Form1.SPDCOLUM
                                    If select_col_f(i_x) = True Then
                                        dgv.Item(i_x, cnt).Value = s_tmp
                                        dgv.Item(i_x, cnt).Style.BackColor = Form1.igtocolor(CInt(s_tmp), 255)
                                    End If
                                Next i_x
                            Else
                                ' Block mode: field a of line cnt goes to column r_s + a, row c_s
                                ' + cnt, and anything past the last column or row is dropped.
                                ' Example: a 3 by 3 block anchored at the second-to-last column
                                ' and row keeps only its top-left 2 by 2 part.
                                If r_s + a <= Form1.SPDCOLUM And c_s + cnt <= 20 Then
                                    dgv.Item(r_s + a, c_s + cnt).Value = s_tmp
                                    dgv.Item(r_s + a, c_s + cnt).Style.BackColor = Form1.igtocolor(CInt(s_tmp), 255)
                                End If
                            End If
                        End If
                    End If
                    a = a + 1
                Next tmp
                cnt = cnt + 1
            Next row
            Form1.InitFlag = True
        Else
            'セル選択の場合
            cur_row = dgv.CurrentCell.RowIndex

            ' Each line must have exactly as many fields as the grid has columns and replaces a
            ' whole row, starting at the current cell's row.
            For Each rowstr As String In lines
                clipCSV = rowstr.Split(Chr(9))
                'クリップボードの列数と貼り付け開始位置からの列数が合わなければ、処理を抜ける  
                If clipCSV.Length <> dgv.ColumnCount Then
                    MessageBox.Show(My.Resources.paste_notcolum, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                With dgv.Rows.Item(cur_row)
                    ' Only the first field of a line is checked for a number; later fields that
                    ' fail to parse are written as 0, and the others are clamped.
                    If Single.TryParse(clipCSV(0), Globalization.NumberStyles.AllowLeadingWhite Or Globalization.NumberStyles.AllowTrailingWhite Or Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint Or Globalization.NumberStyles.AllowThousands Or Globalization.NumberStyles.AllowExponent, Nothing, s_tmp) = True Then
                    Else
                        MessageBox.Show(My.Resources.paste_invaliddata, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Lines before this one have already been written when a later line fails a
                    ' check and ends the paste.
                    Form1.InitFlag = False
                    Form1.adjtableSaveFlag = False
                    For col As Integer = 0 To .Cells.Count - 1
                        If Single.TryParse(clipCSV(col), Globalization.NumberStyles.AllowLeadingWhite Or Globalization.NumberStyles.AllowTrailingWhite Or Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint Or Globalization.NumberStyles.AllowThousands Or Globalization.NumberStyles.AllowExponent, Nothing, s_tmp) = True Then
                            If s_tmp < Form1.Value_Min(Form1.datatype) Then
                                s_tmp = CSng(Form1.Value_Min(Form1.datatype))
                            End If

                            If s_tmp > Form1.Value_Max(Form1.datatype) Then
                                s_tmp = CSng(Form1.Value_Max(Form1.datatype))
                            End If
                        Else
                            s_tmp = 0
                        End If

                        .Cells(col).Value = s_tmp
                        .Cells(col).Style.BackColor = Form1.igtocolor(CInt(s_tmp), 255)

                    Next col
                    Form1.InitFlag = True
                End With
                cur_row += 1
                ' Stops at the last grid row, so extra clipboard lines are ignored.
                If cur_row >= dgv.RowCount Then
                    Exit For
                End If
            Next rowstr
        End If
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the eight scaling menu items; the item itself is passed on, because its text
    ''' carries the factor.
    ''' </summary>
    Private Sub sub倍率変更_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X05ToolStripMenuItem.Click, X075ToolStripMenuItem.Click, X08ToolStripMenuItem.Click, X09ToolStripMenuItem.Click, X11ToolStripMenuItem.Click, X12ToolStripMenuItem.Click, X125ToolStripMenuItem.Click, X2ToolStripMenuItem.Click
        Dim menu As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        magnifications(menu)

    End Sub
    ''' <summary>
    ''' Multiplies each selected cell by the number in the menu text after its first character,
    ''' clamps the result to the datatype's range and recolors the cell. Example: a factor of 1.25
    ''' turns 40 into 50, or into 45 when Value_Max is 45.
    ''' </summary>
    Public Sub magnifications(ByVal menu As ToolStripMenuItem)
        Dim i As Object
        Dim min As Single
        Dim max As Single

        min = CSng(Form1.Value_Min(Form1.datatype))
        max = CSng(Form1.Value_Max(Form1.datatype))

        Dim dgv As DataGridView

        dgv = DataGridViewUserControl1
        ' The table is marked unsaved and snapshotted even when no cell is selected.
        Form1.adjtableSaveFlag = False
        saveUndoBuffer()

        Form1.InitFlag = False


        ' i is an Object, so the indexing and the arithmetic on Value are late-bound and work on
        ' whatever numeric type the cell holds. Convert.ToSingle parses the menu text using the
        ' current culture.
        For i = 0 To dgv.SelectedCells.Count - 1
            dgv.SelectedCells(i).Value *= Convert.ToSingle(menu.Text.Remove(0, 1))

            If dgv.SelectedCells(i).Value > max Then
                dgv.SelectedCells(i).Value = max
            End If
            If dgv.SelectedCells(i).Value < min Then
                dgv.SelectedCells(i).Value = min
            End If

            dgv.SelectedCells(i).Style.BackColor = Form1.igtocolor(CInt(dgv.SelectedCells(i).Value), 255)
        Next i
        Form1.InitFlag = True
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If

    End Sub

    Private Sub sub増_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click, ToolStripMenuItem10.Click, ToolStripMenuItem11.Click, ToolStripMenuItem8.Click, ToolStripMenuItem12.Click, ToolStripMenuItem13.Click, ToolStripMenuItem14.Click, ToolStripMenuItem21.Click, ToolStripMenuItem22.Click, ToolStripMenuItem23.Click, ToolStripMenuItem24.Click

        Dim menu As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        increase(menu)
    End Sub
    ''' <summary>
    ''' Adds the number in the menu text after its first character to each selected cell, then
    ''' clamps and recolors it. Example: adding 5 to 43 with a maximum of 45 gives 45.
    ''' </summary>
    Public Sub increase(ByVal menu As ToolStripMenuItem)
        Form1.adjtableSaveFlag = False
        saveUndoBuffer()
        Dim i As Object
        Dim min As Single
        Dim max As Single
        min = CSng(Form1.Value_Min(Form1.datatype))
        max = CSng(Form1.Value_Max(Form1.datatype))

        Dim dgv As DataGridView

        dgv = DataGridViewUserControl1

        Form1.InitFlag = False

        For i = 0 To dgv.SelectedCells.Count - 1
            dgv.SelectedCells(i).Value += Convert.ToSingle(menu.Text.Remove(0, 1))

            If dgv.SelectedCells(i).Value > max Then
                dgv.SelectedCells(i).Value = max
            End If
            If dgv.SelectedCells(i).Value < min Then
                dgv.SelectedCells(i).Value = min
            End If

            dgv.SelectedCells(i).Style.BackColor = Form1.igtocolor(CInt(dgv.SelectedCells(i).Value), 255)
        Next i
        Form1.InitFlag = True
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If
    End Sub

    Private Sub sub減_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click, ToolStripMenuItem15.Click, ToolStripMenuItem16.Click, ToolStripMenuItem17.Click, ToolStripMenuItem18.Click, ToolStripMenuItem19.Click, ToolStripMenuItem20.Click, ToolStripMenuItem27.Click, ToolStripMenuItem28.Click, ToolStripMenuItem29.Click, ToolStripMenuItem30.Click
        Dim menu As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)

        decrease(menu)
    End Sub
    ''' <summary>
    ''' Subtracts the number in the menu text after its first character from each selected cell,
    ''' then clamps and recolors it. Example: subtracting 10 from 3 with a minimum of 0 gives 0.
    ''' </summary>
    Public Sub decrease(ByVal menu As ToolStripMenuItem)
        Dim i As Object
        Dim min As Single
        Dim max As Single
        min = CSng(Form1.Value_Min(Form1.datatype))
        max = CSng(Form1.Value_Max(Form1.datatype))

        Dim dgv As DataGridView

        dgv = DataGridViewUserControl1
        Form1.adjtableSaveFlag = False
        saveUndoBuffer()
        Form1.InitFlag = False

        For i = 0 To dgv.SelectedCells.Count - 1
            dgv.SelectedCells(i).Value -= Convert.ToSingle(menu.Text.Remove(0, 1))

            dgv.SelectedCells(i).Style.BackColor = Form1.igtocolor(CInt(dgv.SelectedCells(i).Value), 255)
            If dgv.SelectedCells(i).Value > max Then
                dgv.SelectedCells(i).Value = max
            End If

            If dgv.SelectedCells(i).Value < min Then
                dgv.SelectedCells(i).Value = min
            End If
            ' The color that stays is the one computed from the clamped value.
            dgv.SelectedCells(i).Style.BackColor = Form1.igtocolor(CInt(dgv.SelectedCells(i).Value), 255)
        Next i
        Form1.InitFlag = True
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Parses valtext with the current culture and writes it to every selected cell. Text that does
    ''' not parse changes nothing beyond the undo snapshot and the save flag.
    ''' </summary>
    Public Sub ValueSet(ByVal valtext As String)

        Form1.adjtableSaveFlag = False
        saveUndoBuffer()

        Dim i As Object
        Dim min, max As Single

        min = CSng(Form1.Value_Min(Form1.datatype))
        max = CSng(Form1.Value_Max(Form1.datatype))

        Dim cset As Single

        '入力文字列を数値に変換できるかチェックする
        If Single.TryParse(valtext, cset) Then

            Dim dgv As DataGridView

            dgv = DataGridViewUserControl1

            ' A value outside Value_Min..Value_Max shows an error and writes nothing; the clamped
            ' cset is not used afterwards.
            If (cset > max) Then
                cset = max
                MessageBox.Show(My.Resources.setting_value_over, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf (cset < min) Then
                cset = min
                MessageBox.Show(My.Resources.setting_value_under, My.Resources.messagebox_error, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Form1.InitFlag = False
                For i = 0 To dgv.SelectedCells.Count - 1
                    dgv.SelectedCells(i).Value = cset
                    dgv.SelectedCells(i).Style.BackColor = Form1.igtocolor(CInt(cset), 255)
                Next i
                Form1.InitFlag = True

                If Form1.GraphToolStripMenuItem.Checked Then
                    Form1.adjgraphform.PictureBox5.Refresh()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Takes the value from the text of Form1's combo box.
    ''' </summary>
    Private Sub ChangeValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeValueToolStripMenuItem.Click
        ValueSet(Form1.ValueSetToolStripComboBox.Text)
    End Sub

    ''' <summary>
    ''' While Form1.commOK and InitFlag are set and a start color has been stored, paints white the
    ''' cell for the live Form1.nowrpm and Form1.nowtps and gives the previously marked cell its
    ''' stored color back. Otherwise it keeps (r_old, t_old) in its value color or, on the first
    ''' tick, stores that cell's color.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ptr_c As Integer
        Dim ptr_r As Integer
        If Form1.commOK And Form1.InitFlag And cell_color_flag Then
            ' Integer division. The column is (rpm + 100) \ 500, so 1399 gives column 2 ("1000")
            ' and 1400 gives column 3 ("1500"). The row is 20 - (tps + 20) \ 50, so tps 0 to 29
            ' gives row 20 (0%), 30 to 79 gives row 19 (5%), and 980 or more gives row 0 (100%).
            ptr_c = (Form1.nowrpm + 100) \ 500
            ptr_r = 20 - (Form1.nowtps + 20) \ 50
            If ptr_c > Form1.SPDCOLUM Then ptr_c = Form1.SPDCOLUM
            If ptr_c < 0 Then ptr_c = 0
            If ptr_r > 20 Then ptr_r = 20
            If ptr_r < 0 Then ptr_r = 0

            ' The grid is touched only when the marker moves, so a steady operating point causes
            ' no repaint.
            If ptr_c <> r_old Or ptr_r <> t_old Then

                DataGridViewUserControl1.SuspendLayout()
                ' Restore first, then store the new cell's color before painting it white, so
                ' cell_color always holds the color hidden under the marker.
                DataGridViewUserControl1(r_old, t_old).Style.BackColor = cell_color

                cell_color = DataGridViewUserControl1(ptr_c, ptr_r).Style.BackColor
                DataGridViewUserControl1(ptr_c, ptr_r).Style.BackColor = Color.White

                DataGridViewUserControl1.ResumeLayout()
                ' Mono repaints no cell whose Style.BackColor alone changes.
                DataGridViewUserControl1.InvalidateCell(r_old, t_old)
                DataGridViewUserControl1.InvalidateCell(ptr_c, ptr_r)

                ' r_old takes the column and t_old the row.
                r_old = ptr_c
                t_old = ptr_r
            End If
        Else
            ' Without a connection, the color of the cell's value is put back on every tick, so no
            ' white marker is left showing and an edited cell keeps its new color.
            If cell_color_flag Then
                cell_color = Form1.igtocolor(CInt(DataGridViewUserControl1(r_old, t_old).Value), 255)
                If DataGridViewUserControl1(r_old, t_old).Style.BackColor <> cell_color Then DataGridViewUserControl1.InvalidateCell(r_old, t_old)
                DataGridViewUserControl1(r_old, t_old).Style.BackColor = cell_color
            Else
                ' First tick: nothing has been marked yet, so the present color of (r_old, t_old),
                ' at first cell (0, 0), is stored as the color to restore.
                cell_color = DataGridViewUserControl1(r_old, t_old).Style.BackColor
                cell_color_flag = True
            End If
        End If
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        undo()
    End Sub
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        redo()
    End Sub

    ''' <summary>
    ''' Copies the whole grid into slot adjUndoHistory of Form1.adjtableundo, which holds slots 0 to
    ''' 9, then advances the index. Any new snapshot turns redo off. Example: after two edits the
    ''' index is 2, slots 0 and 1 hold the table as it was before each edit, and adjRedoHistory is
    ''' 1.
    ''' </summary>
    Public Sub saveUndoBuffer()
        Dim row As Integer
        Dim col As Integer

        With DataGridViewUserControl1
            For col = 0 To Form1.SPDCOLUM
                For row = 0 To 20
                    Form1.adjtableundo(Form1.adjUndoHistory)(col, row) = CSng(.Item(col, row).Value)
                Next row
            Next col
        End With
        ' With the index at 9, slots 1 to 9 move down one place instead, dropping the oldest; slot
        ' 9 keeps a copy of the new snapshot and the index stays 9.
        If (Form1.adjUndoHistory + 1) > 9 Then
            For col = 0 To Form1.SPDCOLUM
                For row = 0 To 20
                    For i As Integer = 0 To 8
                        Form1.adjtableundo(i)(col, row) = Form1.adjtableundo(i + 1)(col, row)
                    Next i
                Next row
            Next col
        Else
            ' adjRedoHistory is left one below the index, so undo and redo can tell whether a
            ' later state is stored.
            Form1.adjRedoHistory = Form1.adjUndoHistory
            Form1.adjUndoHistory += 1
        End If
        Form1.UndoUToolStripMenuItem.Enabled = True
        Me.UndoToolStripMenuItem.Enabled = True
        Form1.RedoRToolStripMenuItem.Enabled = False
        Me.RedoToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Stores the current grid in slot adjUndoHistory so redo can return to it, steps the index
    ''' back one and loads that slot, recoloring each cell with InitFlag off. This method has no
    ''' check of its own for index 0; it depends on the undo menu items being disabled there.
    ''' </summary>
    Public Sub undo()
        Dim row As Integer
        Dim col As Integer

        With DataGridViewUserControl1
            Form1.adjtableSaveFlag = False
            Form1.InitFlag = False
            For col = 0 To Form1.SPDCOLUM
                For row = 0 To 20
                    Form1.adjtableundo(Form1.adjUndoHistory)(col, row) = CSng(.Item(col, row).Value)
                Next row
            Next col

            ' Example: two edits leave the index at 2 and adjRedoHistory at 1. Undo stores the
            ' current table in slot 2, moves to index 1 and loads the table from before the second
            ' edit; since 1 <= 1, redo stays enabled.
            Form1.adjUndoHistory -= 1

            For col = 0 To Form1.SPDCOLUM
                For row = 0 To 20
                    .Item(col, row).Value = Form1.adjtableundo(Form1.adjUndoHistory)(col, row)
                    .Item(col, row).Style.BackColor = Form1.igtocolor(CInt(.Item(col, row).Value), 255)
                Next row
            Next col

            Form1.InitFlag = True
            If Form1.GraphToolStripMenuItem.Checked Then
                Form1.adjgraphform.PictureBox5.Refresh()
            End If
        End With

        If Form1.adjUndoHistory <= Form1.adjRedoHistory Then
            Form1.RedoRToolStripMenuItem.Enabled = True
            Me.RedoToolStripMenuItem.Enabled = True
        Else

            Form1.RedoRToolStripMenuItem.Enabled = False
            Me.RedoToolStripMenuItem.Enabled = False
        End If
        ' At index 0 no older state is stored, so both undo items are disabled.
        If Form1.adjUndoHistory = 0 Then
            Form1.UndoUToolStripMenuItem.Enabled = False
            Me.UndoToolStripMenuItem.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Steps the index forward and loads that slot. The current grid is not stored first, because
    ''' after an undo the slot being left already holds it.
    ''' </summary>
    Public Sub redo()
        Dim row As Integer
        Dim col As Integer
        With DataGridViewUserControl1
            Form1.adjtableSaveFlag = False
            Form1.InitFlag = False
            ' Continuing the example in undo: index 1 becomes 2 and slot 2 is loaded, which is the
            ' table as it was before the undo; since 2 > 1, redo turns off.
            Form1.adjUndoHistory += 1
            For col = 0 To Form1.SPDCOLUM
                For row = 0 To 20
                    .Item(col, row).Value = Form1.adjtableundo(Form1.adjUndoHistory)(col, row)
                    .Item(col, row).Style.BackColor = Form1.igtocolor(CInt(.Item(col, row).Value), 255)
                Next row
            Next col

            Form1.InitFlag = True
            If Form1.GraphToolStripMenuItem.Checked Then
                Form1.adjgraphform.PictureBox5.Refresh()
            End If
        End With
        If Form1.adjUndoHistory <= Form1.adjRedoHistory Then
            Form1.RedoRToolStripMenuItem.Enabled = True
            Me.RedoToolStripMenuItem.Enabled = True
        Else
            Form1.RedoRToolStripMenuItem.Enabled = False
            Me.RedoToolStripMenuItem.Enabled = False
        End If
        ' After a redo there is always a step to undo.
        Form1.UndoUToolStripMenuItem.Enabled = True
        Me.UndoToolStripMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' Clears the current cell once the form is shown, so no cell is current when editing starts.
    ''' </summary>
    Private Sub Form2_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        DataGridViewUserControl1.CurrentCell = Nothing

    End Sub

    ''' <summary>
    ''' For each flagged row, shifts the rows below it down one, losing the last row, and fills the
    ''' flagged row with zeros. Rows are handled top to bottom and the flags do not move with the
    ''' data. Example: with rows 3 and 4 flagged, rows 3 and 4 become zero rows, old rows 3 to 18
    ''' move to rows 5 to 20, and old rows 19 and 20 are lost.
    ''' </summary>
    Private Sub InsertLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertLineToolStripMenuItem.Click
        Dim i As Object
        Dim m As Integer
        Dim dgv As DataGridView

        dgv = DataGridViewUserControl1
        Form1.InitFlag = False
        Form1.adjtableSaveFlag = False
        saveUndoBuffer()

        For i = 0 To 20
            If Select_Row(i) Then
                Select_Row(i) = False
                ' Copies from the bottom up so each row is read before it is overwritten.
                For m = 20 To i + 1 Step -1

                    For col As Integer = 0 To Form1.SPDCOLUM
                        dgv.Item(col, m).Value = dgv.Item(col, m - 1).Value
                        dgv.Item(col, m).Style.BackColor = Form1.igtocolor(CInt(dgv.Item(col, m).Value), 255)
                    Next col
                Next m
                For col As Integer = 0 To Form1.SPDCOLUM
                    ' The inserted row is filled with 0 and colored for 0.
                    dgv.Item(col, i).Value = 0
                    dgv.Item(col, i).Style.BackColor = Form1.igtocolor(CInt(dgv.Item(col, i).Value), 255)
                Next col

            End If

        Next i

        dgv.CurrentCell = Nothing
        dgv.ClearSelection()
        'コンテキストメニューの選択解除
        For i = 0 To 20
            Select_Row(i) = False
        Next i
        For i = 0 To Form1.SPDCOLUM
            Select_Col(i) = False
        Next i
        Form1.InitFlag = True
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Removes each flagged row by pulling every row below it up one and zeroing the last row. The
    ''' flags move with the data, and i only advances past unflagged rows, so the same index is
    ''' tested again after a shift. Example: with rows 3 and 4 flagged, row 3 is removed, old row 4
    ''' arrives at index 3 still flagged and is removed in turn.
    ''' </summary>
    Private Sub DeleteLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLineToolStripMenuItem.Click
        Dim i As Object
        Dim m As Integer
        Dim dgv As DataGridView


        dgv = DataGridViewUserControl1
        Form1.InitFlag = False
        Form1.adjtableSaveFlag = False
        saveUndoBuffer()

        i = 0
        While i <= 20
            If Select_Row(i) Then
                ' Copies from the top down so each row is read before it is overwritten.
                For m = i To 19
                    For col As Integer = 0 To Form1.SPDCOLUM
                        dgv.Item(col, m).Value = dgv.Item(col, m + 1).Value
                        dgv.Item(col, m).Style.BackColor = Form1.igtocolor(CInt(dgv.Item(col, m).Value), 255)
                    Next col
                    Select_Row(m) = Select_Row(m + 1)

                Next m
                ' After the For loop m is 20, the last row, which is zeroed and unflagged. When i
                ' itself is 20, the loop does not run and m is still 20.
                For col As Integer = 0 To Form1.SPDCOLUM
                    dgv.Item(col, m).Value = 0
                    dgv.Item(col, m).Style.BackColor = Form1.igtocolor(CInt(dgv.Item(col, m).Value), 255)
                Next col
                Select_Row(m) = False
            Else
                i = i + 1
            End If

        End While


        dgv.CurrentCell = Nothing
        dgv.ClearSelection()
        'コンテキストメニューの選択解除
        For i = 0 To 20
            Select_Row(i) = False
        Next i
        For i = 0 To Form1.SPDCOLUM
            Select_Col(i) = False
        Next i
        Form1.InitFlag = True
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If

    End Sub


    ''' <summary>
    ''' Column version of InsertLine: for each flagged column, the columns to its right shift one
    ''' place right, losing the last column, and the flagged column is filled with zeros. With
    ''' columns 3 and 4 flagged, two zero columns appear at 3 and 4.
    ''' </summary>
    Private Sub InsertColumnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertColumnToolStripMenuItem.Click
        Dim i As Object
        Dim m As Integer
        Dim dgv As DataGridView

        dgv = DataGridViewUserControl1
        Form1.InitFlag = False
        Form1.adjtableSaveFlag = False
        saveUndoBuffer()

        For i = 0 To Form1.SPDCOLUM
            If Select_Col(i) Then
                Select_Col(i) = False
                ' Copies from the right end leftward so each column is read before it is
                ' overwritten.
                For m = Form1.SPDCOLUM To i + 1 Step -1
                    For row As Integer = 0 To 20
                        dgv.Item(m, row).Value = dgv.Item(m - 1, row).Value
                        dgv.Item(m, row).Style.BackColor = Form1.igtocolor(CInt(dgv.Item(m, row).Value), 255)
                    Next row
                Next m
                For row As Integer = 0 To 20
                    dgv.Item(i, row).Value = 0
                    dgv.Item(i, row).Style.BackColor = Form1.igtocolor(CInt(dgv.Item(i, row).Value), 255)
                Next row

            End If

        Next i
        dgv.CurrentCell = Nothing
        dgv.ClearSelection()
        'コンテキストメニューの選択解除
        For i = 0 To 20
            Select_Row(i) = False
        Next i
        For i = 0 To Form1.SPDCOLUM
            Select_Col(i) = False
        Next i
        Form1.InitFlag = True
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Column version of DeleteLine: each flagged column is removed by pulling the columns to its
    ''' right one place left, and the flags move with the data, so index i is tested again after a
    ''' shift.
    ''' </summary>
    Private Sub DeleteColumnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteColumnToolStripMenuItem.Click
        Dim i As Object
        Dim m As Integer
        Dim dgv As DataGridView

        dgv = DataGridViewUserControl1
        Form1.InitFlag = False
        Form1.adjtableSaveFlag = False
        saveUndoBuffer()

        i = 0
        While i <= Form1.SPDCOLUM
            If Select_Col(i) Then
                ' Runs up to m = 27 because it reads column m + 1, so the last column read is 28.
                For m = i To 27
                    For row As Integer = 0 To 20
                        dgv.Item(m, row).Value = dgv.Item(m + 1, row).Value
                        dgv.Item(m, row).Style.BackColor = Form1.igtocolor(CInt(dgv.Item(m, row).Value), 255)
                    Next row
                    Select_Col(m) = Select_Col(m + 1)

                Next m
                ' After the loop m is 28, the last column, which is zeroed and unflagged; when i
                ' is 28 the loop does not run and m is still 28.
                For row As Integer = 0 To 20
                    dgv.Item(m, row).Value = 0
                    dgv.Item(m, row).Style.BackColor = Form1.igtocolor(CInt(dgv.Item(m, row).Value), 255)
                Next row
                Select_Col(m) = False
            Else
                i = i + 1
            End If
        End While
        dgv.CurrentCell = Nothing
        dgv.ClearSelection()
        'コンテキストメニューの選択解除
        For i = 0 To 20
            Select_Row(i) = False
        Next i
        For i = 0 To Form1.SPDCOLUM
            Select_Col(i) = False
        Next i
        Form1.InitFlag = True
        If Form1.GraphToolStripMenuItem.Checked Then
            Form1.adjgraphform.PictureBox5.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Fits the rows and columns to the client area. Row height is (client height - 20) / 22, at
    ''' least 16, and column width is (client width - 100) / 28, at least 45. Example: a 1400 by 500
    ''' client area gives width 46.4, rounded to 46, and height 21.8, rounded to 22.
    ''' </summary>
    Private Sub Form2_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Dim h As Double
        Dim w As Double
        Dim i As Integer
        ' Divides by 21 rows plus one.
        h = (Me.ClientSize.Height - 20) / (21 + 1)
        If h < 16 Then h = 16


        Me.DataGridViewUserControl1.RowTemplate.Height = CInt(h)

        w = (Me.ClientSize.Width - 100) / 28
        If w < 45 Then w = 45


        ' The row template height is always set, but existing rows and columns are resized only
        ' once InitFlag is true.
        If Form1.InitFlag Then
            For i = 0 To 20
                Me.DataGridViewUserControl1.Rows(i).Height = CInt(h)
            Next i
            For i = 0 To Form1.SPDCOLUM
                Me.DataGridViewUserControl1.Columns(i).Width = CInt(w)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Row header cell used for every row, through the row template set in Load.
    ''' </summary>
    Public Class myDataGridViewRowHeaderCell

        Inherits DataGridViewRowHeaderCell

        ''' <summary>
        ''' Removes ContentBackground from paintParts and leaves all other painting to the base
        ''' class.
        ''' </summary>
        Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
            '描画するとき、選択されず、選択背景色を表示しないようにする
            MyBase.Paint(graphics, _
                clipBounds, _
                cellBounds, _
                rowIndex, _
                cellState, _
                value, _
                formattedValue, _
                errorText, _
                cellStyle, _
                advancedBorderStyle, _
                 paintParts And Not DataGridViewPaintParts.ContentBackground)
        End Sub

    End Class

End Class
