<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form8
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form8))
        Me.Label12 = New System.Windows.Forms.Label
        Me.RevLimitRadioButtonON = New System.Windows.Forms.RadioButton
        Me.RevLimitRadioButtonOFF = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LimitNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.SubFullNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.FullSubNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.NoRevLimitNumericupDown = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PitinLimitRadioButtonOFF = New System.Windows.Forms.RadioButton
        Me.PitinLimitRadioButtonON = New System.Windows.Forms.RadioButton
        Me.PitinLimitNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        CType(Me.LimitNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubFullNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FullSubNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NoRevLimitNumericupDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PitinLimitNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'RevLimitRadioButtonON
        '
        resources.ApplyResources(Me.RevLimitRadioButtonON, "RevLimitRadioButtonON")
        Me.RevLimitRadioButtonON.Name = "RevLimitRadioButtonON"
        Me.RevLimitRadioButtonON.TabStop = True
        Me.RevLimitRadioButtonON.UseVisualStyleBackColor = True
        '
        'RevLimitRadioButtonOFF
        '
        resources.ApplyResources(Me.RevLimitRadioButtonOFF, "RevLimitRadioButtonOFF")
        Me.RevLimitRadioButtonOFF.Name = "RevLimitRadioButtonOFF"
        Me.RevLimitRadioButtonOFF.TabStop = True
        Me.RevLimitRadioButtonOFF.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'LimitNumericUpDown
        '
        resources.ApplyResources(Me.LimitNumericUpDown, "LimitNumericUpDown")
        Me.LimitNumericUpDown.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.LimitNumericUpDown.Maximum = New Decimal(New Integer() {14000, 0, 0, 0})
        Me.LimitNumericUpDown.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.LimitNumericUpDown.Name = "LimitNumericUpDown"
        Me.LimitNumericUpDown.Value = New Decimal(New Integer() {9600, 0, 0, 0})
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Yes
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Abort
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SubFullNumericUpDown
        '
        resources.ApplyResources(Me.SubFullNumericUpDown, "SubFullNumericUpDown")
        Me.SubFullNumericUpDown.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.SubFullNumericUpDown.Maximum = New Decimal(New Integer() {14000, 0, 0, 0})
        Me.SubFullNumericUpDown.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.SubFullNumericUpDown.Name = "SubFullNumericUpDown"
        Me.SubFullNumericUpDown.Value = New Decimal(New Integer() {9600, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'FullSubNumericUpDown
        '
        resources.ApplyResources(Me.FullSubNumericUpDown, "FullSubNumericUpDown")
        Me.FullSubNumericUpDown.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.FullSubNumericUpDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.FullSubNumericUpDown.Name = "FullSubNumericUpDown"
        Me.FullSubNumericUpDown.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RevLimitRadioButtonOFF)
        Me.GroupBox1.Controls.Add(Me.RevLimitRadioButtonON)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'NoRevLimitNumericupDown
        '
        resources.ApplyResources(Me.NoRevLimitNumericupDown, "NoRevLimitNumericupDown")
        Me.NoRevLimitNumericupDown.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NoRevLimitNumericupDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NoRevLimitNumericupDown.Name = "NoRevLimitNumericupDown"
        Me.NoRevLimitNumericupDown.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PitinLimitRadioButtonOFF)
        Me.GroupBox2.Controls.Add(Me.PitinLimitRadioButtonON)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'PitinLimitRadioButtonOFF
        '
        resources.ApplyResources(Me.PitinLimitRadioButtonOFF, "PitinLimitRadioButtonOFF")
        Me.PitinLimitRadioButtonOFF.Name = "PitinLimitRadioButtonOFF"
        Me.PitinLimitRadioButtonOFF.TabStop = True
        Me.PitinLimitRadioButtonOFF.UseVisualStyleBackColor = True
        '
        'PitinLimitRadioButtonON
        '
        resources.ApplyResources(Me.PitinLimitRadioButtonON, "PitinLimitRadioButtonON")
        Me.PitinLimitRadioButtonON.Name = "PitinLimitRadioButtonON"
        Me.PitinLimitRadioButtonON.TabStop = True
        Me.PitinLimitRadioButtonON.UseVisualStyleBackColor = True
        '
        'PitinLimitNumericUpDown
        '
        resources.ApplyResources(Me.PitinLimitNumericUpDown, "PitinLimitNumericUpDown")
        Me.PitinLimitNumericUpDown.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.PitinLimitNumericUpDown.Maximum = New Decimal(New Integer() {9000, 0, 0, 0})
        Me.PitinLimitNumericUpDown.Minimum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.PitinLimitNumericUpDown.Name = "PitinLimitNumericUpDown"
        Me.PitinLimitNumericUpDown.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Name = "Label10"
        '
        'Form8
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PitinLimitNumericUpDown)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.NoRevLimitNumericupDown)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FullSubNumericUpDown)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.SubFullNumericUpDown)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LimitNumericUpDown)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label12)
        Me.Name = "Form8"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.LimitNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubFullNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FullSubNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NoRevLimitNumericupDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PitinLimitNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RevLimitRadioButtonON As System.Windows.Forms.RadioButton
    Friend WithEvents RevLimitRadioButtonOFF As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LimitNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SubFullNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FullSubNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NoRevLimitNumericupDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PitinLimitRadioButtonOFF As System.Windows.Forms.RadioButton
    Friend WithEvents PitinLimitRadioButtonON As System.Windows.Forms.RadioButton
    Friend WithEvents PitinLimitNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
#End Region
End Class
