Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuelAdjMAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MAP1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MAP2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MAP3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuelInjectionMAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IgnitionMAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertyPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecentFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastePToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncreaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecreaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagnificationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X075ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X08ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X09ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccelPumpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnigmaNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisconnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerifyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RevLimitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TPSSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.マップ選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayoutResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutEnigmaDataEditerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.SubToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Sub1ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Sub2ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Sub3ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FullToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.IgnitionToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ValueSetToolStripComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ValuesetToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.IncreaseToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecreaseToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagnificationsToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.X05ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X075ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X08ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X09ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X11ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X12ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X15ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X20ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GraphToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PanelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.AccelPumpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConnectToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.VerifyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ReadToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.WriteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ConnectToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FilenameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DateToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TitleToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CommentToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileFToolStripMenuItem, Me.EditEToolStripMenuItem, Me.ViewVToolStripMenuItem, Me.EnigmaNToolStripMenuItem, Me.WindowWToolStripMenuItem, Me.HelpHToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.MdiWindowListItem = Me.WindowWToolStripMenuItem
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileFToolStripMenuItem
        '
        Me.FileFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FuelAdjMAPToolStripMenuItem, Me.ToolStripMenuItem41, Me.FuelInjectionMAPToolStripMenuItem, Me.IgnitionMAPToolStripMenuItem, Me.ToolStripMenuItem39, Me.NewNToolStripMenuItem, Me.OpenOToolStripMenuItem, Me.ToolStripMenuItem2, Me.PropertyPToolStripMenuItem, Me.ToolStripMenuItem5, Me.SaveSToolStripMenuItem, Me.SaveAsAToolStripMenuItem, Me.ToolStripMenuItem4, Me.CloseCToolStripMenuItem, Me.ToolStripMenuItem1, Me.RecentFilesToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExitToolStripMenuItem})
        resources.ApplyResources(Me.FileFToolStripMenuItem, "FileFToolStripMenuItem")
        Me.FileFToolStripMenuItem.Name = "FileFToolStripMenuItem"
        '
        'FuelAdjMAPToolStripMenuItem
        '
        Me.FuelAdjMAPToolStripMenuItem.Name = "FuelAdjMAPToolStripMenuItem"
        resources.ApplyResources(Me.FuelAdjMAPToolStripMenuItem, "FuelAdjMAPToolStripMenuItem")
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MAP1ToolStripMenuItem, Me.MAP2ToolStripMenuItem, Me.MAP3ToolStripMenuItem})
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        resources.ApplyResources(Me.ToolStripMenuItem41, "ToolStripMenuItem41")
        '
        'MAP1ToolStripMenuItem
        '
        Me.MAP1ToolStripMenuItem.Name = "MAP1ToolStripMenuItem"
        resources.ApplyResources(Me.MAP1ToolStripMenuItem, "MAP1ToolStripMenuItem")
        '
        'MAP2ToolStripMenuItem
        '
        Me.MAP2ToolStripMenuItem.Name = "MAP2ToolStripMenuItem"
        resources.ApplyResources(Me.MAP2ToolStripMenuItem, "MAP2ToolStripMenuItem")
        '
        'MAP3ToolStripMenuItem
        '
        Me.MAP3ToolStripMenuItem.Name = "MAP3ToolStripMenuItem"
        resources.ApplyResources(Me.MAP3ToolStripMenuItem, "MAP3ToolStripMenuItem")
        '
        'FuelInjectionMAPToolStripMenuItem
        '
        Me.FuelInjectionMAPToolStripMenuItem.Name = "FuelInjectionMAPToolStripMenuItem"
        resources.ApplyResources(Me.FuelInjectionMAPToolStripMenuItem, "FuelInjectionMAPToolStripMenuItem")
        '
        'IgnitionMAPToolStripMenuItem
        '
        Me.IgnitionMAPToolStripMenuItem.Name = "IgnitionMAPToolStripMenuItem"
        resources.ApplyResources(Me.IgnitionMAPToolStripMenuItem, "IgnitionMAPToolStripMenuItem")
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        resources.ApplyResources(Me.ToolStripMenuItem39, "ToolStripMenuItem39")
        '
        'NewNToolStripMenuItem
        '
        Me.NewNToolStripMenuItem.Name = "NewNToolStripMenuItem"
        resources.ApplyResources(Me.NewNToolStripMenuItem, "NewNToolStripMenuItem")
        '
        'OpenOToolStripMenuItem
        '
        Me.OpenOToolStripMenuItem.Name = "OpenOToolStripMenuItem"
        resources.ApplyResources(Me.OpenOToolStripMenuItem, "OpenOToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'PropertyPToolStripMenuItem
        '
        Me.PropertyPToolStripMenuItem.Name = "PropertyPToolStripMenuItem"
        resources.ApplyResources(Me.PropertyPToolStripMenuItem, "PropertyPToolStripMenuItem")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'SaveSToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveSToolStripMenuItem, "SaveSToolStripMenuItem")
        Me.SaveSToolStripMenuItem.Name = "SaveSToolStripMenuItem"
        '
        'SaveAsAToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveAsAToolStripMenuItem, "SaveAsAToolStripMenuItem")
        Me.SaveAsAToolStripMenuItem.Name = "SaveAsAToolStripMenuItem"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'CloseCToolStripMenuItem
        '
        Me.CloseCToolStripMenuItem.Name = "CloseCToolStripMenuItem"
        resources.ApplyResources(Me.CloseCToolStripMenuItem, "CloseCToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'RecentFilesToolStripMenuItem
        '
        Me.RecentFilesToolStripMenuItem.Name = "RecentFilesToolStripMenuItem"
        resources.ApplyResources(Me.RecentFilesToolStripMenuItem, "RecentFilesToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'EditEToolStripMenuItem
        '
        Me.EditEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoUToolStripMenuItem, Me.RedoRToolStripMenuItem, Me.ToolStripMenuItem40, Me.CopyCToolStripMenuItem, Me.PastePToolStripMenuItem, Me.ToolStripMenuItem6, Me.SetValueToolStripMenuItem, Me.IncreaseToolStripMenuItem, Me.DecreaseToolStripMenuItem, Me.MagnificationsToolStripMenuItem})
        resources.ApplyResources(Me.EditEToolStripMenuItem, "EditEToolStripMenuItem")
        Me.EditEToolStripMenuItem.Name = "EditEToolStripMenuItem"
        '
        'UndoUToolStripMenuItem
        '
        resources.ApplyResources(Me.UndoUToolStripMenuItem, "UndoUToolStripMenuItem")
        Me.UndoUToolStripMenuItem.Name = "UndoUToolStripMenuItem"
        '
        'RedoRToolStripMenuItem
        '
        resources.ApplyResources(Me.RedoRToolStripMenuItem, "RedoRToolStripMenuItem")
        Me.RedoRToolStripMenuItem.Name = "RedoRToolStripMenuItem"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        resources.ApplyResources(Me.ToolStripMenuItem40, "ToolStripMenuItem40")
        '
        'CopyCToolStripMenuItem
        '
        Me.CopyCToolStripMenuItem.Name = "CopyCToolStripMenuItem"
        resources.ApplyResources(Me.CopyCToolStripMenuItem, "CopyCToolStripMenuItem")
        '
        'PastePToolStripMenuItem
        '
        Me.PastePToolStripMenuItem.Name = "PastePToolStripMenuItem"
        resources.ApplyResources(Me.PastePToolStripMenuItem, "PastePToolStripMenuItem")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'SetValueToolStripMenuItem
        '
        Me.SetValueToolStripMenuItem.Name = "SetValueToolStripMenuItem"
        resources.ApplyResources(Me.SetValueToolStripMenuItem, "SetValueToolStripMenuItem")
        '
        'IncreaseToolStripMenuItem
        '
        Me.IncreaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem23, Me.ToolStripMenuItem24, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26, Me.ToolStripMenuItem27, Me.ToolStripMenuItem28, Me.ToolStripMenuItem29, Me.ToolStripMenuItem30})
        Me.IncreaseToolStripMenuItem.Name = "IncreaseToolStripMenuItem"
        resources.ApplyResources(Me.IncreaseToolStripMenuItem, "IncreaseToolStripMenuItem")
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        resources.ApplyResources(Me.ToolStripMenuItem23, "ToolStripMenuItem23")
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        resources.ApplyResources(Me.ToolStripMenuItem24, "ToolStripMenuItem24")
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        resources.ApplyResources(Me.ToolStripMenuItem25, "ToolStripMenuItem25")
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        resources.ApplyResources(Me.ToolStripMenuItem26, "ToolStripMenuItem26")
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        resources.ApplyResources(Me.ToolStripMenuItem27, "ToolStripMenuItem27")
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        resources.ApplyResources(Me.ToolStripMenuItem28, "ToolStripMenuItem28")
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        resources.ApplyResources(Me.ToolStripMenuItem29, "ToolStripMenuItem29")
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        resources.ApplyResources(Me.ToolStripMenuItem30, "ToolStripMenuItem30")
        '
        'DecreaseToolStripMenuItem
        '
        Me.DecreaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem31, Me.ToolStripMenuItem32, Me.ToolStripMenuItem33, Me.ToolStripMenuItem34, Me.ToolStripMenuItem35, Me.ToolStripMenuItem36, Me.ToolStripMenuItem37, Me.ToolStripMenuItem38})
        Me.DecreaseToolStripMenuItem.Name = "DecreaseToolStripMenuItem"
        resources.ApplyResources(Me.DecreaseToolStripMenuItem, "DecreaseToolStripMenuItem")
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        resources.ApplyResources(Me.ToolStripMenuItem31, "ToolStripMenuItem31")
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        resources.ApplyResources(Me.ToolStripMenuItem32, "ToolStripMenuItem32")
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        resources.ApplyResources(Me.ToolStripMenuItem33, "ToolStripMenuItem33")
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        resources.ApplyResources(Me.ToolStripMenuItem34, "ToolStripMenuItem34")
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        resources.ApplyResources(Me.ToolStripMenuItem35, "ToolStripMenuItem35")
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        resources.ApplyResources(Me.ToolStripMenuItem36, "ToolStripMenuItem36")
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        resources.ApplyResources(Me.ToolStripMenuItem37, "ToolStripMenuItem37")
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        resources.ApplyResources(Me.ToolStripMenuItem38, "ToolStripMenuItem38")
        '
        'MagnificationsToolStripMenuItem
        '
        Me.MagnificationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X05ToolStripMenuItem, Me.X075ToolStripMenuItem, Me.X08ToolStripMenuItem, Me.X09ToolStripMenuItem, Me.X11ToolStripMenuItem, Me.X12ToolStripMenuItem, Me.X15ToolStripMenuItem, Me.X20ToolStripMenuItem})
        Me.MagnificationsToolStripMenuItem.Name = "MagnificationsToolStripMenuItem"
        resources.ApplyResources(Me.MagnificationsToolStripMenuItem, "MagnificationsToolStripMenuItem")
        '
        'X05ToolStripMenuItem
        '
        Me.X05ToolStripMenuItem.Name = "X05ToolStripMenuItem"
        resources.ApplyResources(Me.X05ToolStripMenuItem, "X05ToolStripMenuItem")
        '
        'X075ToolStripMenuItem
        '
        Me.X075ToolStripMenuItem.Name = "X075ToolStripMenuItem"
        resources.ApplyResources(Me.X075ToolStripMenuItem, "X075ToolStripMenuItem")
        '
        'X08ToolStripMenuItem
        '
        Me.X08ToolStripMenuItem.Name = "X08ToolStripMenuItem"
        resources.ApplyResources(Me.X08ToolStripMenuItem, "X08ToolStripMenuItem")
        '
        'X09ToolStripMenuItem
        '
        Me.X09ToolStripMenuItem.Name = "X09ToolStripMenuItem"
        resources.ApplyResources(Me.X09ToolStripMenuItem, "X09ToolStripMenuItem")
        '
        'X11ToolStripMenuItem
        '
        Me.X11ToolStripMenuItem.Name = "X11ToolStripMenuItem"
        resources.ApplyResources(Me.X11ToolStripMenuItem, "X11ToolStripMenuItem")
        '
        'X12ToolStripMenuItem
        '
        Me.X12ToolStripMenuItem.Name = "X12ToolStripMenuItem"
        resources.ApplyResources(Me.X12ToolStripMenuItem, "X12ToolStripMenuItem")
        '
        'X15ToolStripMenuItem
        '
        Me.X15ToolStripMenuItem.Name = "X15ToolStripMenuItem"
        resources.ApplyResources(Me.X15ToolStripMenuItem, "X15ToolStripMenuItem")
        '
        'X20ToolStripMenuItem
        '
        Me.X20ToolStripMenuItem.Name = "X20ToolStripMenuItem"
        resources.ApplyResources(Me.X20ToolStripMenuItem, "X20ToolStripMenuItem")
        '
        'ViewVToolStripMenuItem
        '
        Me.ViewVToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GraphToolStripMenuItem, Me.PanelToolStripMenuItem, Me.AccelPumpToolStripMenuItem})
        resources.ApplyResources(Me.ViewVToolStripMenuItem, "ViewVToolStripMenuItem")
        Me.ViewVToolStripMenuItem.Name = "ViewVToolStripMenuItem"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        resources.ApplyResources(Me.GraphToolStripMenuItem, "GraphToolStripMenuItem")
        '
        'PanelToolStripMenuItem
        '
        Me.PanelToolStripMenuItem.Name = "PanelToolStripMenuItem"
        resources.ApplyResources(Me.PanelToolStripMenuItem, "PanelToolStripMenuItem")
        '
        'AccelPumpToolStripMenuItem
        '
        Me.AccelPumpToolStripMenuItem.Name = "AccelPumpToolStripMenuItem"
        resources.ApplyResources(Me.AccelPumpToolStripMenuItem, "AccelPumpToolStripMenuItem")
        '
        'EnigmaNToolStripMenuItem
        '
        Me.EnigmaNToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.DisconnectToolStripMenuItem, Me.ReadToolStripMenuItem, Me.WriteToolStripMenuItem, Me.VerifyToolStripMenuItem, Me.RevLimitToolStripMenuItem, Me.TPSSettingToolStripMenuItem, Me.マップ選択ToolStripMenuItem, Me.PasswordToolStripMenuItem, Me.TestToolStripMenuItem})
        resources.ApplyResources(Me.EnigmaNToolStripMenuItem, "EnigmaNToolStripMenuItem")
        Me.EnigmaNToolStripMenuItem.Name = "EnigmaNToolStripMenuItem"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        resources.ApplyResources(Me.ConnectToolStripMenuItem, "ConnectToolStripMenuItem")
        '
        'DisconnectToolStripMenuItem
        '
        resources.ApplyResources(Me.DisconnectToolStripMenuItem, "DisconnectToolStripMenuItem")
        Me.DisconnectToolStripMenuItem.Name = "DisconnectToolStripMenuItem"
        '
        'ReadToolStripMenuItem
        '
        Me.ReadToolStripMenuItem.Name = "ReadToolStripMenuItem"
        resources.ApplyResources(Me.ReadToolStripMenuItem, "ReadToolStripMenuItem")
        '
        'WriteToolStripMenuItem
        '
        resources.ApplyResources(Me.WriteToolStripMenuItem, "WriteToolStripMenuItem")
        Me.WriteToolStripMenuItem.Name = "WriteToolStripMenuItem"
        '
        'VerifyToolStripMenuItem
        '
        resources.ApplyResources(Me.VerifyToolStripMenuItem, "VerifyToolStripMenuItem")
        Me.VerifyToolStripMenuItem.Name = "VerifyToolStripMenuItem"
        '
        'RevLimitToolStripMenuItem
        '
        Me.RevLimitToolStripMenuItem.Name = "RevLimitToolStripMenuItem"
        resources.ApplyResources(Me.RevLimitToolStripMenuItem, "RevLimitToolStripMenuItem")
        '
        'TPSSettingToolStripMenuItem
        '
        Me.TPSSettingToolStripMenuItem.Name = "TPSSettingToolStripMenuItem"
        resources.ApplyResources(Me.TPSSettingToolStripMenuItem, "TPSSettingToolStripMenuItem")
        '
        'マップ選択ToolStripMenuItem
        '
        Me.マップ選択ToolStripMenuItem.Name = "マップ選択ToolStripMenuItem"
        resources.ApplyResources(Me.マップ選択ToolStripMenuItem, "マップ選択ToolStripMenuItem")
        '
        'PasswordToolStripMenuItem
        '
        resources.ApplyResources(Me.PasswordToolStripMenuItem, "PasswordToolStripMenuItem")
        Me.PasswordToolStripMenuItem.Name = "PasswordToolStripMenuItem"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        resources.ApplyResources(Me.TestToolStripMenuItem, "TestToolStripMenuItem")
        '
        'WindowWToolStripMenuItem
        '
        Me.WindowWToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LayoutResetToolStripMenuItem})
        resources.ApplyResources(Me.WindowWToolStripMenuItem, "WindowWToolStripMenuItem")
        Me.WindowWToolStripMenuItem.Name = "WindowWToolStripMenuItem"
        '
        'LayoutResetToolStripMenuItem
        '
        Me.LayoutResetToolStripMenuItem.Name = "LayoutResetToolStripMenuItem"
        resources.ApplyResources(Me.LayoutResetToolStripMenuItem, "LayoutResetToolStripMenuItem")
        '
        'HelpHToolStripMenuItem
        '
        Me.HelpHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutEnigmaDataEditerToolStripMenuItem})
        resources.ApplyResources(Me.HelpHToolStripMenuItem, "HelpHToolStripMenuItem")
        Me.HelpHToolStripMenuItem.Name = "HelpHToolStripMenuItem"
        '
        'AboutEnigmaDataEditerToolStripMenuItem
        '
        Me.AboutEnigmaDataEditerToolStripMenuItem.Name = "AboutEnigmaDataEditerToolStripMenuItem"
        resources.ApplyResources(Me.AboutEnigmaDataEditerToolStripMenuItem, "AboutEnigmaDataEditerToolStripMenuItem")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.HotTrack
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubToolStripButton, Me.Sub1ToolStripButton, Me.Sub2ToolStripButton, Me.Sub3ToolStripButton, Me.FullToolStripButton, Me.IgnitionToolStripButton, Me.ToolStripSeparator4, Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.ValueSetToolStripComboBox, Me.ValuesetToolStripButton, Me.ToolStripLabel1, Me.IncreaseToolStripDropDownButton, Me.DecreaseToolStripDropDownButton, Me.MagnificationsToolStripDropDownButton, Me.ToolStripSeparator2, Me.GraphToolStripButton, Me.PanelToolStripButton, Me.AccelPumpToolStripButton, Me.ToolStripSeparator3, Me.ConnectToolStripButton, Me.VerifyToolStripButton, Me.ReadToolStripButton, Me.WriteToolStripButton})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'SubToolStripButton
        '
        Me.SubToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.SubToolStripButton, "SubToolStripButton")
        Me.SubToolStripButton.Name = "SubToolStripButton"
        '
        'Sub1ToolStripButton
        '
        Me.Sub1ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Sub1ToolStripButton, "Sub1ToolStripButton")
        Me.Sub1ToolStripButton.Name = "Sub1ToolStripButton"
        '
        'Sub2ToolStripButton
        '
        Me.Sub2ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Sub2ToolStripButton, "Sub2ToolStripButton")
        Me.Sub2ToolStripButton.Name = "Sub2ToolStripButton"
        '
        'Sub3ToolStripButton
        '
        Me.Sub3ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Sub3ToolStripButton, "Sub3ToolStripButton")
        Me.Sub3ToolStripButton.Name = "Sub3ToolStripButton"
        '
        'FullToolStripButton
        '
        Me.FullToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.FullToolStripButton, "FullToolStripButton")
        Me.FullToolStripButton.Name = "FullToolStripButton"
        '
        'IgnitionToolStripButton
        '
        Me.IgnitionToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.IgnitionToolStripButton, "IgnitionToolStripButton")
        Me.IgnitionToolStripButton.Name = "IgnitionToolStripButton"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.NewToolStripButton, "NewToolStripButton")
        Me.NewToolStripButton.Name = "NewToolStripButton"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.OpenToolStripButton, "OpenToolStripButton")
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.SaveToolStripButton, "SaveToolStripButton")
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.CopyToolStripButton, "CopyToolStripButton")
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.PasteToolStripButton, "PasteToolStripButton")
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        '
        'ValueSetToolStripComboBox
        '
        Me.ValueSetToolStripComboBox.Name = "ValueSetToolStripComboBox"
        resources.ApplyResources(Me.ValueSetToolStripComboBox, "ValueSetToolStripComboBox")
        '
        'ValuesetToolStripButton
        '
        Me.ValuesetToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ValuesetToolStripButton, "ValuesetToolStripButton")
        Me.ValuesetToolStripButton.Name = "ValuesetToolStripButton"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'IncreaseToolStripDropDownButton
        '
        Me.IncreaseToolStripDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.IncreaseToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14})
        resources.ApplyResources(Me.IncreaseToolStripDropDownButton, "IncreaseToolStripDropDownButton")
        Me.IncreaseToolStripDropDownButton.Name = "IncreaseToolStripDropDownButton"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        '
        'DecreaseToolStripDropDownButton
        '
        Me.DecreaseToolStripDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DecreaseToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem22, Me.ToolStripMenuItem21, Me.ToolStripMenuItem20, Me.ToolStripMenuItem19, Me.ToolStripMenuItem18, Me.ToolStripMenuItem17, Me.ToolStripMenuItem16, Me.ToolStripMenuItem15})
        resources.ApplyResources(Me.DecreaseToolStripDropDownButton, "DecreaseToolStripDropDownButton")
        Me.DecreaseToolStripDropDownButton.Name = "DecreaseToolStripDropDownButton"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        resources.ApplyResources(Me.ToolStripMenuItem22, "ToolStripMenuItem22")
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        resources.ApplyResources(Me.ToolStripMenuItem21, "ToolStripMenuItem21")
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        resources.ApplyResources(Me.ToolStripMenuItem20, "ToolStripMenuItem20")
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        resources.ApplyResources(Me.ToolStripMenuItem19, "ToolStripMenuItem19")
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        '
        'MagnificationsToolStripDropDownButton
        '
        Me.MagnificationsToolStripDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MagnificationsToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X05ToolStripMenuItem1, Me.X075ToolStripMenuItem1, Me.X08ToolStripMenuItem1, Me.X09ToolStripMenuItem1, Me.X11ToolStripMenuItem1, Me.X12ToolStripMenuItem1, Me.X15ToolStripMenuItem1, Me.X20ToolStripMenuItem1})
        resources.ApplyResources(Me.MagnificationsToolStripDropDownButton, "MagnificationsToolStripDropDownButton")
        Me.MagnificationsToolStripDropDownButton.Name = "MagnificationsToolStripDropDownButton"
        '
        'X05ToolStripMenuItem1
        '
        Me.X05ToolStripMenuItem1.Name = "X05ToolStripMenuItem1"
        resources.ApplyResources(Me.X05ToolStripMenuItem1, "X05ToolStripMenuItem1")
        '
        'X075ToolStripMenuItem1
        '
        Me.X075ToolStripMenuItem1.Name = "X075ToolStripMenuItem1"
        resources.ApplyResources(Me.X075ToolStripMenuItem1, "X075ToolStripMenuItem1")
        '
        'X08ToolStripMenuItem1
        '
        Me.X08ToolStripMenuItem1.Name = "X08ToolStripMenuItem1"
        resources.ApplyResources(Me.X08ToolStripMenuItem1, "X08ToolStripMenuItem1")
        '
        'X09ToolStripMenuItem1
        '
        Me.X09ToolStripMenuItem1.Name = "X09ToolStripMenuItem1"
        resources.ApplyResources(Me.X09ToolStripMenuItem1, "X09ToolStripMenuItem1")
        '
        'X11ToolStripMenuItem1
        '
        Me.X11ToolStripMenuItem1.Name = "X11ToolStripMenuItem1"
        resources.ApplyResources(Me.X11ToolStripMenuItem1, "X11ToolStripMenuItem1")
        '
        'X12ToolStripMenuItem1
        '
        Me.X12ToolStripMenuItem1.Name = "X12ToolStripMenuItem1"
        resources.ApplyResources(Me.X12ToolStripMenuItem1, "X12ToolStripMenuItem1")
        '
        'X15ToolStripMenuItem1
        '
        Me.X15ToolStripMenuItem1.Name = "X15ToolStripMenuItem1"
        resources.ApplyResources(Me.X15ToolStripMenuItem1, "X15ToolStripMenuItem1")
        '
        'X20ToolStripMenuItem1
        '
        Me.X20ToolStripMenuItem1.Name = "X20ToolStripMenuItem1"
        resources.ApplyResources(Me.X20ToolStripMenuItem1, "X20ToolStripMenuItem1")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'GraphToolStripButton
        '
        Me.GraphToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.GraphToolStripButton, "GraphToolStripButton")
        Me.GraphToolStripButton.Name = "GraphToolStripButton"
        '
        'PanelToolStripButton
        '
        Me.PanelToolStripButton.BackColor = System.Drawing.SystemColors.HotTrack
        Me.PanelToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.PanelToolStripButton, "PanelToolStripButton")
        Me.PanelToolStripButton.Name = "PanelToolStripButton"
        '
        'AccelPumpToolStripButton
        '
        Me.AccelPumpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.AccelPumpToolStripButton, "AccelPumpToolStripButton")
        Me.AccelPumpToolStripButton.Name = "AccelPumpToolStripButton"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ConnectToolStripButton
        '
        Me.ConnectToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ConnectToolStripButton, "ConnectToolStripButton")
        Me.ConnectToolStripButton.Name = "ConnectToolStripButton"
        '
        'VerifyToolStripButton
        '
        Me.VerifyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.VerifyToolStripButton, "VerifyToolStripButton")
        Me.VerifyToolStripButton.Name = "VerifyToolStripButton"
        '
        'ReadToolStripButton
        '
        Me.ReadToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ReadToolStripButton, "ReadToolStripButton")
        Me.ReadToolStripButton.Name = "ReadToolStripButton"
        '
        'WriteToolStripButton
        '
        Me.WriteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.WriteToolStripButton, "WriteToolStripButton")
        Me.WriteToolStripButton.Name = "WriteToolStripButton"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripStatusLabel, Me.ToolStripStatusLabel2, Me.FilenameToolStripStatusLabel, Me.ToolStripStatusLabel3, Me.DateToolStripStatusLabel, Me.ToolStripStatusLabel4, Me.TitleToolStripStatusLabel, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel5, Me.CommentToolStripStatusLabel})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ConnectToolStripStatusLabel
        '
        resources.ApplyResources(Me.ConnectToolStripStatusLabel, "ConnectToolStripStatusLabel")
        Me.ConnectToolStripStatusLabel.BackColor = System.Drawing.Color.LightGray
        Me.ConnectToolStripStatusLabel.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ConnectToolStripStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ConnectToolStripStatusLabel.Name = "ConnectToolStripStatusLabel"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        '
        'FilenameToolStripStatusLabel
        '
        resources.ApplyResources(Me.FilenameToolStripStatusLabel, "FilenameToolStripStatusLabel")
        Me.FilenameToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.FilenameToolStripStatusLabel.Name = "FilenameToolStripStatusLabel"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        resources.ApplyResources(Me.ToolStripStatusLabel3, "ToolStripStatusLabel3")
        '
        'DateToolStripStatusLabel
        '
        resources.ApplyResources(Me.DateToolStripStatusLabel, "DateToolStripStatusLabel")
        Me.DateToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.DateToolStripStatusLabel.Name = "DateToolStripStatusLabel"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        resources.ApplyResources(Me.ToolStripStatusLabel4, "ToolStripStatusLabel4")
        '
        'TitleToolStripStatusLabel
        '
        resources.ApplyResources(Me.TitleToolStripStatusLabel, "TitleToolStripStatusLabel")
        Me.TitleToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.TitleToolStripStatusLabel.Name = "TitleToolStripStatusLabel"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        resources.ApplyResources(Me.ToolStripStatusLabel5, "ToolStripStatusLabel5")
        '
        'CommentToolStripStatusLabel
        '
        Me.CommentToolStripStatusLabel.Name = "CommentToolStripStatusLabel"
        resources.ApplyResources(Me.CommentToolStripStatusLabel, "CommentToolStripStatusLabel")
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
