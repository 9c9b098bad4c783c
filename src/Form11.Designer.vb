<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form11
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form11))
        Me.OpenButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.NewButton = New System.Windows.Forms.Button
        Me.SaveAsButton = New System.Windows.Forms.Button
        Me.ReadButton = New System.Windows.Forms.Button
        Me.VerifyButton = New System.Windows.Forms.Button
        Me.WriteButton = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'OpenButton
        '
        resources.ApplyResources(Me.OpenButton, "OpenButton")
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        resources.ApplyResources(Me.SaveButton, "SaveButton")
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        resources.ApplyResources(Me.NewButton, "NewButton")
        Me.NewButton.Name = "NewButton"
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        resources.ApplyResources(Me.SaveAsButton, "SaveAsButton")
        Me.SaveAsButton.Name = "SaveAsButton"
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'ReadButton
        '
        resources.ApplyResources(Me.ReadButton, "ReadButton")
        Me.ReadButton.Name = "ReadButton"
        Me.ReadButton.UseVisualStyleBackColor = True
        '
        'VerifyButton
        '
        resources.ApplyResources(Me.VerifyButton, "VerifyButton")
        Me.VerifyButton.Name = "VerifyButton"
        Me.VerifyButton.UseVisualStyleBackColor = True
        '
        'WriteButton
        '
        resources.ApplyResources(Me.WriteButton, "WriteButton")
        Me.WriteButton.Name = "WriteButton"
        Me.WriteButton.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form11
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ReadButton)
        Me.Controls.Add(Me.VerifyButton)
        Me.Controls.Add(Me.WriteButton)
        Me.Controls.Add(Me.SaveAsButton)
        Me.Controls.Add(Me.NewButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.OpenButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form11"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents NewButton As System.Windows.Forms.Button
    Friend WithEvents SaveAsButton As System.Windows.Forms.Button
    Friend WithEvents ReadButton As System.Windows.Forms.Button
    Friend WithEvents VerifyButton As System.Windows.Forms.Button
    Friend WithEvents WriteButton As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
