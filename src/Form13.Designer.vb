<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form13
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form13))
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MAPSelect0 = New System.Windows.Forms.RadioButton
        Me.MAPSelect1 = New System.Windows.Forms.RadioButton
        Me.MAPSelect2 = New System.Windows.Forms.RadioButton
        Me.MAPSelect3 = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.SuspendLayout()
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
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'MAPSelect0
        '
        resources.ApplyResources(Me.MAPSelect0, "MAPSelect0")
        Me.MAPSelect0.Name = "MAPSelect0"
        Me.MAPSelect0.TabStop = True
        Me.MAPSelect0.UseVisualStyleBackColor = True
        '
        'MAPSelect1
        '
        resources.ApplyResources(Me.MAPSelect1, "MAPSelect1")
        Me.MAPSelect1.Name = "MAPSelect1"
        Me.MAPSelect1.TabStop = True
        Me.MAPSelect1.UseVisualStyleBackColor = True
        '
        'MAPSelect2
        '
        resources.ApplyResources(Me.MAPSelect2, "MAPSelect2")
        Me.MAPSelect2.Name = "MAPSelect2"
        Me.MAPSelect2.TabStop = True
        Me.MAPSelect2.UseVisualStyleBackColor = True
        '
        'MAPSelect3
        '
        resources.ApplyResources(Me.MAPSelect3, "MAPSelect3")
        Me.MAPSelect3.Name = "MAPSelect3"
        Me.MAPSelect3.TabStop = True
        Me.MAPSelect3.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Form13
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.MAPSelect3)
        Me.Controls.Add(Me.MAPSelect2)
        Me.Controls.Add(Me.MAPSelect1)
        Me.Controls.Add(Me.MAPSelect0)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form13"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MAPSelect0 As System.Windows.Forms.RadioButton
    Friend WithEvents MAPSelect1 As System.Windows.Forms.RadioButton
    Friend WithEvents MAPSelect2 As System.Windows.Forms.RadioButton
    Friend WithEvents MAPSelect3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
