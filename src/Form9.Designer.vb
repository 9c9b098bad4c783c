<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form9
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form9))
    Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
    Me.PictureBox1 = New System.Windows.Forms.PictureBox
    Me.Pic1label10 = New System.Windows.Forms.Label
    Me.PictureBox4 = New System.Windows.Forms.PictureBox
    Me.Button1 = New System.Windows.Forms.Button
    Me.RadioButton2 = New System.Windows.Forms.RadioButton
    Me.RadioButton1 = New System.Windows.Forms.RadioButton
    Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ValueSetToolStripComboBox = New System.Windows.Forms.ToolStripComboBox
    Me.ValueSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
    Me.Label1 = New System.Windows.Forms.Label
    Me.SplitContainer1.Panel1.SuspendLayout()
    Me.SplitContainer1.Panel2.SuspendLayout()
    Me.SplitContainer1.SuspendLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ContextMenuStrip1.SuspendLayout()
    CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'SplitContainer1
    '
    resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
    Me.SplitContainer1.Name = "SplitContainer1"
    '
    'SplitContainer1.Panel1
    '
    Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
    Me.SplitContainer1.Panel1.Controls.Add(Me.Pic1label10)
    '
    'SplitContainer1.Panel2
    '
    Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox4)
    '
    'PictureBox1
    '
    Me.PictureBox1.BackColor = System.Drawing.Color.White
    resources.ApplyResources(Me.PictureBox1, "PictureBox1")
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.TabStop = False
    '
    'Pic1label10
    '
    resources.ApplyResources(Me.Pic1label10, "Pic1label10")
    Me.Pic1label10.Name = "Pic1label10"
    '
    'PictureBox4
    '
    Me.PictureBox4.BackColor = System.Drawing.Color.White
    resources.ApplyResources(Me.PictureBox4, "PictureBox4")
    Me.PictureBox4.Name = "PictureBox4"
    Me.PictureBox4.TabStop = False
    '
    'Button1
    '
    resources.ApplyResources(Me.Button1, "Button1")
    Me.Button1.Name = "Button1"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'RadioButton2
    '
    resources.ApplyResources(Me.RadioButton2, "RadioButton2")
    Me.RadioButton2.Checked = True
    Me.RadioButton2.Name = "RadioButton2"
    Me.RadioButton2.TabStop = True
    Me.RadioButton2.UseVisualStyleBackColor = True
    '
    'RadioButton1
    '
    resources.ApplyResources(Me.RadioButton1, "RadioButton1")
    Me.RadioButton1.Name = "RadioButton1"
    Me.RadioButton1.UseVisualStyleBackColor = True
    '
    'ContextMenuStrip1
    '
    Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValueSetToolStripComboBox, Me.ValueSetToolStripMenuItem})
    Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
    Me.ContextMenuStrip1.ShowImageMargin = False
    resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
    '
    'ValueSetToolStripComboBox
    '
    Me.ValueSetToolStripComboBox.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ValueSetToolStripComboBox.Name = "ValueSetToolStripComboBox"
    resources.ApplyResources(Me.ValueSetToolStripComboBox, "ValueSetToolStripComboBox")
    '
    'ValueSetToolStripMenuItem
    '
    Me.ValueSetToolStripMenuItem.Name = "ValueSetToolStripMenuItem"
    resources.ApplyResources(Me.ValueSetToolStripMenuItem, "ValueSetToolStripMenuItem")
    '
    'NumericUpDown1
    '
    Me.NumericUpDown1.DecimalPlaces = 1
    Me.NumericUpDown1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
    Me.NumericUpDown1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
    Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.NumericUpDown1.Name = "NumericUpDown1"
    Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 65536})
    '
    'Label1
    '
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Name = "Label1"
    '
    'Form9
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.NumericUpDown1)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.SplitContainer1)
    Me.Controls.Add(Me.RadioButton2)
    Me.Controls.Add(Me.RadioButton1)
    Me.Controls.Add(Me.Label1)
    Me.Name = "Form9"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.SplitContainer1.Panel1.ResumeLayout(False)
    Me.SplitContainer1.Panel1.PerformLayout()
    Me.SplitContainer1.Panel2.ResumeLayout(False)
    Me.SplitContainer1.ResumeLayout(False)
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ContextMenuStrip1.ResumeLayout(False)
    CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
  Friend WithEvents Pic1label10 As System.Windows.Forms.Label
  Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents ValueSetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ValueSetToolStripComboBox As System.Windows.Forms.ToolStripComboBox
  Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
