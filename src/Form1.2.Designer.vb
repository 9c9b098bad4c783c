Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MagnificationsToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents WriteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents VerifyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SetValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncreaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecreaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MagnificationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X075ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X08ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X09ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X05ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X075ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X08ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X09ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X11ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X12ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X15ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X20ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TPSSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
