Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "MAP関連"

    ''' <summary>
    ''' Also handles the toolbar button, which checks the menu item's Checked state, so clicking it
    ''' again while MAP2 is already selected does nothing.
    ''' </summary>
    Private Sub MAP2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MAP2ToolStripMenuItem.Click, Sub2ToolStripButton.Click
        '既にそれがチェックされていたら何もしない
        If MAP2ToolStripMenuItem.Checked = True Then Exit Sub

        ' Prompts only when the adjacency-table form exists and has unsaved edits. Cancel leaves
        ' the current format untouched.
        If adjtableform IsNot Nothing And adjtableSaveFlag = False Then
            If MessageBox.Show(My.Resources.nosaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        datatype = 5
        DataTypeChange()
        NewDataInitialize()
        ' Any unsaved edits were absent or discarded above, so the table counts as saved.
        adjtableSaveFlag = True
        NewNToolStripMenuItem_Click(sender, e)

    End Sub

    Private Sub MAP3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MAP3ToolStripMenuItem.Click, Sub3ToolStripButton.Click
        '既にそれがチェックされていたら何もしない
        If MAP3ToolStripMenuItem.Checked = True Then Exit Sub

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

#End Region

#Region "隣接"

    Private Sub マップ選択ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles マップ選択ToolStripMenuItem.Click
        Dim f As New Form13
        'Connect状態を確認
        If ConnectToolStripMenuItem.Checked = False Then
            '接続されなければ終了
            ConnectToolStripMenuItem_Click(sender, e)
            ' Checked stays False if connecting failed.
            If ConnectToolStripMenuItem.Checked = False Then Exit Sub
        End If

        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when closed.
        f.Dispose()

    End Sub

#End Region

End Class
