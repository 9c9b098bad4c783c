' Switches the active map data type from paired menu items and toolbar buttons, and also sets map
' colours and opens side windows. A map-type click is skipped when its item is already checked;
' otherwise it may ask about unsaved adjustment-table edits, then sets datatype and calls
' DataTypeChange, NewDataInitialize and the New handler, in that order. DataTypeChange must run
' after every datatype change, because each handler's early exit reads the check marks it sets.
' datatype, adjtableSaveFlag and adjtableform are form-level state shared by these handlers and
' igtocolor.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "MAP関連"

    ''' <summary>
    ''' Does inline what MapTypeSelect does, with type code 5. The menu item and the toolbar button
    ''' share this handler.
    ''' </summary>
    Private Sub MAP2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MAP2ToolStripMenuItem.Click, Sub2ToolStripButton.Click
        '既にそれがチェックされていたら何もしない
        If MAP2ToolStripMenuItem.Checked = True Then Exit Sub

        ' Prompts only when the adjustment-table form exists and has unsaved edits. Cancel leaves
        ' the current format untouched.
        If adjtableform IsNot Nothing And adjtableSaveFlag = False Then
            If MessageBox.Show(My.Resources.nosaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' The code is set before DataTypeChange so the check marks show it, and before
        ' NewDataInitialize so the new data is built for that type.
        datatype = 5
        DataTypeChange()
        NewDataInitialize()
        ' Marks the fresh map as saved, so the prompt above stays silent on the next switch until
        ' the map is edited.
        adjtableSaveFlag = True
        NewNToolStripMenuItem_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Same sequence as the MAP2 handler, with code 6.
    ''' </summary>
    Private Sub MAP3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MAP3ToolStripMenuItem.Click, Sub3ToolStripButton.Click
        '既にそれがチェックされていたら何もしない
        If MAP3ToolStripMenuItem.Checked = True Then Exit Sub

        ' Same unsaved-edits prompt as for MAP2; Cancel keeps the current type.
        If adjtableform IsNot Nothing And adjtableSaveFlag = False Then
            If MessageBox.Show(My.Resources.nosaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        datatype = 6
        DataTypeChange()
        NewDataInitialize()
        adjtableSaveFlag = True
        NewNToolStripMenuItem_Click(sender, e)

    End Sub


    ''' <summary>
    ''' File メニューとツールバーに現在の datatype を表示する。MAP2/MAP3 の Click はこれが付けたチェックを見る。
    ''' </summary>
    Private Sub DataTypeChange()
        ' Each item/button pair is set from one comparison, so only the pair for the current code
        ' (0, 1, 2, 4, 5 or 6) ends up checked. Any other code, such as 3, leaves every pair
        ' unchecked.
        FuelAdjMAPToolStripMenuItem.Checked = (datatype = 0)
        SubToolStripButton.Checked = (datatype = 0)
        FuelInjectionMAPToolStripMenuItem.Checked = (datatype = 1)
        FullToolStripButton.Checked = (datatype = 1)
        IgnitionMAPToolStripMenuItem.Checked = (datatype = 2)
        IgnitionToolStripButton.Checked = (datatype = 2)
        MAP1ToolStripMenuItem.Checked = (datatype = 4)
        Sub1ToolStripButton.Checked = (datatype = 4)
        MAP2ToolStripMenuItem.Checked = (datatype = 5)
        Sub2ToolStripButton.Checked = (datatype = 5)
        MAP3ToolStripMenuItem.Checked = (datatype = 6)
        Sub3ToolStripButton.Checked = (datatype = 6)
    End Sub

    ''' <summary>
    ''' What MAP2ToolStripMenuItem_Click does for 5, for another type: nothing when its item is
    ''' already checked, else the unsaved prompt, then a new map of that type.
    ''' </summary>
    Private Sub MapTypeSelect(ByVal item As ToolStripMenuItem, ByVal newtype As Integer, ByVal sender As Object, ByVal e As System.EventArgs)
        ' Relies on DataTypeChange having checked the item for the current datatype.
        If item.Checked = True Then Exit Sub

        If adjtableform IsNot Nothing And adjtableSaveFlag = False Then
            If MessageBox.Show(My.Resources.nosaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' After the prompt, nothing can cancel, so the switch always completes.
        datatype = newtype
        DataTypeChange()
        NewDataInitialize()
        adjtableSaveFlag = True
        NewNToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Each wrapper pairs its menu item with its type code; the item is the one whose check
    ''' DataTypeChange ties to that code.
    ''' </summary>
    Private Sub FuelAdjMAPToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FuelAdjMAPToolStripMenuItem.Click, SubToolStripButton.Click
        MapTypeSelect(FuelAdjMAPToolStripMenuItem, 0, sender, e)
    End Sub

    Private Sub MAP1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MAP1ToolStripMenuItem.Click, Sub1ToolStripButton.Click
        MapTypeSelect(MAP1ToolStripMenuItem, 4, sender, e)
    End Sub

    Private Sub FuelInjectionMAPToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FuelInjectionMAPToolStripMenuItem.Click, FullToolStripButton.Click
        MapTypeSelect(FuelInjectionMAPToolStripMenuItem, 1, sender, e)
    End Sub

    Private Sub IgnitionMAPToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IgnitionMAPToolStripMenuItem.Click, IgnitionToolStripButton.Click
        MapTypeSelect(IgnitionMAPToolStripMenuItem, 2, sender, e)
    End Sub

    ''' <summary>
    ''' The colour of a value of the current datatype: blue at Color_Min, green half way, red at
    ''' Value_Max, held at the ends. A type with no range (3) gets the blue end.
    ''' </summary>
    Public Function igtocolor(ByVal value As Integer, ByVal alpha As Integer) As Color
        ' Color_Min and Value_Max are read at the current datatype, so colours rescale whenever
        ' the type changes.
        Dim range As Single = Value_Max(datatype) - Color_Min(datatype)
        Dim t As Single = 0
        ' For example, with Color_Min 0, Value_Max 200 and value 50, t is 0.25, which gives R 124,
        ' G 168 and B 211.
        If range > 0 Then t = (value - Color_Min(datatype)) / range
        If t < 0 Then t = 0
        If t > 1 Then t = 1
        ' Each channel stays between 80 and 255, so no colour is darker than 80. alpha is passed
        ' through unchanged.
        Return Color.FromArgb(alpha, CInt(80 + 175 * t), CInt(80 + 175 * (1 - Math.Abs(2 * t - 1))), CInt(80 + 175 * (1 - t)))
    End Function

#End Region

#Region "隣接"

    ''' <summary>
    ''' 加速ポンプウィンドウを開く／閉じる。Form11 は既定のインスタンス Form9 を読むので、それを開く。
    ''' </summary>
    Private Sub AccelPumpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccelPumpToolStripMenuItem.Click, AccelPumpToolStripButton.Click
        ' The menu item's check is taken as the sign that the window is open.
        If AccelPumpToolStripMenuItem.Checked = True Then
            accelpumpform.Close()
        Else
            accelpumpform = Form9
            ' MdiParent is set before Show so the window opens inside this form.
            accelpumpform.MdiParent = Me
            accelpumpform.Show()
            accelpumpform.Select()
        End If
    End Sub

    ''' <summary>
    ''' 開いている各ウィンドウを adjform_init の位置と大きさに戻す。
    ''' </summary>
    Private Sub LayoutResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LayoutResetToolStripMenuItem.Click
        ' Recomputes the stored bounds first, and the SetBounds calls below then apply them. The
        ' table and graph windows are tested for Nothing, while the panel and pump windows are
        ' gated by their menu checks.
        adjform_init()
        If adjtableform IsNot Nothing Then adjtableform.SetBounds(adjtableform_x, adjtableform_y, adjtableform_w, adjtableform_h)
        If adjgraphform IsNot Nothing Then adjgraphform.SetBounds(adjgraphform_x, adjgraphform_y, adjgraphform_w, adjgraphform_h)
        If PanelToolStripMenuItem.Checked Then panelform.SetBounds(panelform_x, panelform_y, panelform_w, panelform_h)
        If AccelPumpToolStripMenuItem.Checked Then accelpumpform.SetBounds(pumpform_x, pumpform_y, pumpform_w, pumpform_h)
    End Sub

    Private Sub マップ選択ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles マップ選択ToolStripMenuItem.Click
        ' Created before the connection check, so both exit paths dispose it.
        Dim f As New Form13
        'Connect状態を確認
        If ConnectToolStripMenuItem.Checked = False Then
            '接続されなければ終了
            ConnectToolStripMenuItem_Click(sender, e)
            ' The connect handler may fail or be refused, so the check is read again to see
            ' whether a connection now exists.
            If ConnectToolStripMenuItem.Checked = False Then
                f.Dispose()
                Exit Sub
            End If
        End If

        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.Dispose()

    End Sub

#End Region

End Class
