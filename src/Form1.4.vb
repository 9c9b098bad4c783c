' Drives the main window's file lifecycle: startup sizing and data-array allocation, the
' most-recently-used file list, New and Open commands, and shutdown. New and Open share one
' pattern: ask before discarding unsaved work, close the existing adjustment table window, reset
' or load the data, then reopen the table and graph windows. The save flag and the Save controls'
' enabled state are kept in step with whether the data has a file behind it.
Imports System.IO.Ports
Imports System.Threading
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports ElveRix.BrariLio

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Constant

    ' global variable

    Public WithEvents mruList As BrariLio.MRUMenu


    Private Sub AboutEnigmaDataEditerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutEnigmaDataEditerToolStripMenuItem.Click
        Dim AboutForm1 As AboutBox1 = New AboutBox1
        AboutForm1.ShowDialog(Me)
    End Sub

    Private Sub Form1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Disconnect()
        ' The recent-files list is written out on close so it can be read back by Load at the next
        ' startup.
        mruList.Save()
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "MapMake for " & DATAMODEL
        Me.Location = New Point(0, 0)
        Me.Size = New Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        PictureBox1.Location = New Point(Me.Width - 182 - 90, 2)
        Me.datatype = 0
        DataTypeChange()
        ' VB upper bounds are inclusive, so this is a 33 by 22 table.
        ReDim adjtabledata(32, 21)
        ReDim adjtableundo(10)
        Dim K As Integer
        ' Each of the first ten undo slots gets its own table of the same shape as the live one.
        For K = 0 To 9
            ReDim adjtableundo(K)(32, 21)
        Next
        ReDim accelpumpdata(2, 16)
        NewDataInitialize()
        NewAccelPumpInitialize()

        mruList = New BrariLio.MRUMenu(RecentFilesToolStripMenuItem, Me)     'MRUメニューの作成 
        ' The file name includes DATAMODEL, so each model keeps its own recent-files history.
        mruList.FileName = Application.UserAppDataPath() + "\mru" + DATAMODEL + ".xml"
        mruList.MaxItems = 5
        mruList.ShowClearRecent("Clear Recent Items") = False
        mruList.Load()

        ' Startup reuses the New handler, so the first map goes through the same model dialog and
        ' initialization as File > New.
        NewNToolStripMenuItem_Click(sender, e)
        PanelToolStripMenuItem_Click(sender, e)

        AccelPumpToolStripMenuItem_Click(sender, e)
        adjtableform.Select()

    End Sub

    Private Sub NewNToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewNToolStripMenuItem.Click, NewToolStripButton.Click
        If adjtableform IsNot Nothing And adjtableSaveFlag = False Then

            ' Choosing Cancel leaves the current table and connection untouched.
            Dim resp1 As DialogResult = MessageBox.Show(My.Resources.nosaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If resp1 = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If

        '通信中なら切断する
        If commOK = True Then Disconnect()

        '既にテーブルがあるなら閉じる
        If adjtableform IsNot Nothing Then
            ' Marked as saved because the user has already agreed to discard changes.
            adjtableSaveFlag = True 'データは保存されてるとする
            adjtable_close()
            ' Lets pending window messages from the close run before new windows are created.
            Application.DoEvents()
        End If

        Dim modelform As New Form14
        modelform.ShowDialog()
        modelform.Dispose()
        ' The title is rebuilt after the model dialog so it shows the current DATAMODEL.
        Me.Text = "MapMake for " & DATAMODEL

        NewDataInitialize()

        filename = My.Resources.newmapname 'ファイル名
        FilenameToolStripStatusLabel.Text = filename

        fullpathname = "" 'フルファイルパス

        newdate = System.DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") '作成日
        savedate = "" '保存日
        DateToolStripStatusLabel.Text = savedate

        version = DATAFILEVER
        model = DATAMODEL


        title = My.Resources.newmapname 'ファイル名
        TitleToolStripStatusLabel.Text = title

        comment = "コメント" 'コメント
        CommentToolStripStatusLabel.Text = comment

        adjform_init()
        adjtable_open()
        adjgraph_open()
        adjtableform.Select()
        ' A new map has no file path, so plain Save stays disabled until a file is opened.
        SaveSToolStripMenuItem.Enabled = False
        SaveToolStripButton.Enabled = False
    End Sub

    Private Sub OpenOToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenOToolStripMenuItem.Click, OpenToolStripButton.Click
        Dim fd As OpenFileDialog = New OpenFileDialog()

        If adjtableform IsNot Nothing And adjtableSaveFlag = False Then

            Dim resp1 As DialogResult = MessageBox.Show(My.Resources.nosaveopen_message, My.Resources.messagebox_warning, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If resp1 = Windows.Forms.DialogResult.Cancel Then
                fd.Dispose()
                Exit Sub
            End If
        End If
        fd.Title = My.Resources.openfileform_title

        fd.Filter = "MapMake MAP data file(*.mmm)|*.mmm|all file(*.*)|*.*"
        fd.FilterIndex = 1
        fd.RestoreDirectory = True


        If fd.ShowDialog() = DialogResult.OK Then
            ' The chosen path is added to the recent list before loadfile runs.
            mruList.AddItem(fd.FileName)
            If loadfile(fd.FileName) Then
                If adjtableform IsNot Nothing Then
                    ' Set before closing the old table, since the unsaved-data prompt was already
                    ' answered above.
                    adjtableSaveFlag = True 'データは保存されてるとする
                    adjtable_close()
                    Application.DoEvents()
                End If
                adjtable_open()
                adjform_init()
                adjgraph_open()

                adjtableform.Select()
                ' Freshly loaded data matches its file, so it counts as saved and Save can write
                ' back to that path.
                adjtableSaveFlag = True
                SaveSToolStripMenuItem.Enabled = True
                SaveToolStripButton.Enabled = True
            End If
        End If
        fd.Dispose()
    End Sub

End Class
