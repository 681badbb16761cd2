<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PCSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.LoadSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.PCSettingsToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ModemConfigurationToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.TerminalToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TimeStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolLabelBaudRate = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolLabelOther = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ComPortMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BaudRateMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WindowNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ConfigureToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem1})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(444, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.WindowNameToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FileToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.NewToolStripMenuItem.Image = My.Resources.Resources.GARVOLIX_1
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.NewToolStripMenuItem.Text = "&New Window"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.ExitToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ExitToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources._exit
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ConfigureToolStripMenuItem
        '
        Me.ConfigureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PCSettingsToolStripMenuItem, Me.DefaultToolStripMenuItem, Me.ToolStripMenuItem1, Me.DefaultToolStripMenuItem1})
        Me.ConfigureToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ConfigureToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ConfigureToolStripMenuItem.Name = "ConfigureToolStripMenuItem"
        Me.ConfigureToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ConfigureToolStripMenuItem.Size = New System.Drawing.Size(96, 20)
        Me.ConfigureToolStripMenuItem.Text = "&Tools Window"
        '
        'PCSettingsToolStripMenuItem
        '
        Me.PCSettingsToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.PCSettingsToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.PCSettingsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.PCSettingsToolStripMenuItem.Image = My.Resources.Resources.Setting_3
        Me.PCSettingsToolStripMenuItem.Name = "PCSettingsToolStripMenuItem"
        Me.PCSettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PCSettingsToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.PCSettingsToolStripMenuItem.Text = "&PC Settings"
        Me.PCSettingsToolStripMenuItem.ToolTipText = "PC Settings"
        '
        'DefaultToolStripMenuItem
        '
        Me.DefaultToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DefaultToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.DefaultToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.DefaultToolStripMenuItem.Image = My.Resources.Resources.Quit
        Me.DefaultToolStripMenuItem.Name = "DefaultToolStripMenuItem"
        Me.DefaultToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.DefaultToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DefaultToolStripMenuItem.Text = "&Modem Configuration"
        Me.DefaultToolStripMenuItem.ToolTipText = "Modem Configuration"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.Communicate_1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItem1.Text = "&Loop Back Test"
        Me.ToolStripMenuItem1.ToolTipText = "Loop Back Test"
        '
        'DefaultToolStripMenuItem1
        '
        Me.DefaultToolStripMenuItem1.BackColor = System.Drawing.Color.White
        Me.DefaultToolStripMenuItem1.Checked = True
        Me.DefaultToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DefaultToolStripMenuItem1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.DefaultToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
        Me.DefaultToolStripMenuItem1.Image = My.Resources.Resources.Finalterminal
        Me.DefaultToolStripMenuItem1.Name = "DefaultToolStripMenuItem1"
        Me.DefaultToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.DefaultToolStripMenuItem1.Size = New System.Drawing.Size(234, 22)
        Me.DefaultToolStripMenuItem1.Text = "&Terminal"
        Me.DefaultToolStripMenuItem1.ToolTipText = "Terminal"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrToolStripMenuItem, Me.ToolStripSeparator3, Me.LoadSettingsToolStripMenuItem, Me.SaveSettingsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.OptionsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        Me.OptionsToolStripMenuItem.Visible = False
        '
        'PrToolStripMenuItem
        '
        Me.PrToolStripMenuItem.Checked = True
        Me.PrToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PrToolStripMenuItem.Name = "PrToolStripMenuItem"
        Me.PrToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.PrToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.PrToolStripMenuItem.Text = "S&how Warnings"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(202, 6)
        '
        'LoadSettingsToolStripMenuItem
        '
        Me.LoadSettingsToolStripMenuItem.Name = "LoadSettingsToolStripMenuItem"
        Me.LoadSettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LoadSettingsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.LoadSettingsToolStripMenuItem.Text = "Load Settings"
        '
        'SaveSettingsToolStripMenuItem
        '
        Me.SaveSettingsToolStripMenuItem.Name = "SaveSettingsToolStripMenuItem"
        Me.SaveSettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveSettingsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SaveSettingsToolStripMenuItem.Text = "Save Settings"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem1})
        Me.HelpToolStripMenuItem1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.HelpToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(45, 20)
        Me.HelpToolStripMenuItem1.Text = "&Help"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.question
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem3.Text = "Help File"
        Me.ToolStripMenuItem3.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.BackColor = System.Drawing.Color.White
        Me.AboutToolStripMenuItem1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.AboutToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
        Me.AboutToolStripMenuItem1.Image = My.Resources.Resources.About
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem1.Text = "&About GARVOLIX"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PCSettingsToolStripButton, Me.ModemConfigurationToolStripButton, Me.ToolStripButton2, Me.TerminalToolStripButton, Me.ToolStripSeparator2, Me.AboutToolStripButton, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(444, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PCSettingsToolStripButton
        '
        Me.PCSettingsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PCSettingsToolStripButton.Image = My.Resources.Resources.Setting_3
        Me.PCSettingsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PCSettingsToolStripButton.Name = "PCSettingsToolStripButton"
        Me.PCSettingsToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PCSettingsToolStripButton.Text = "PC Settings"
        Me.PCSettingsToolStripButton.ToolTipText = "PC Settings (Ctrl + P)"
        '
        'ModemConfigurationToolStripButton
        '
        Me.ModemConfigurationToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ModemConfigurationToolStripButton.Image = My.Resources.Resources.Quit
        Me.ModemConfigurationToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModemConfigurationToolStripButton.Name = "ModemConfigurationToolStripButton"
        Me.ModemConfigurationToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ModemConfigurationToolStripButton.Text = "Modem Configuration (Ctrl + M)"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.Communicate_1
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "Loop Back Test (Ctrl + L)"
        '
        'TerminalToolStripButton
        '
        Me.TerminalToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TerminalToolStripButton.Image = My.Resources.Resources.Finalterminal
        Me.TerminalToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TerminalToolStripButton.Name = "TerminalToolStripButton"
        Me.TerminalToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.TerminalToolStripButton.Text = "Terminal (Ctrl + T)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'AboutToolStripButton
        '
        Me.AboutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AboutToolStripButton.Image = My.Resources.Resources.About
        Me.AboutToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AboutToolStripButton.Name = "AboutToolStripButton"
        Me.AboutToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.AboutToolStripButton.Text = "About"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.question
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Help File (F1)"
        Me.ToolStripButton1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "MTM Files(*.MTM)|*.MTM"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.StatusStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TimeStripStatusLabel, Me.ToolStripStatusLabel1, Me.ToolStripDropDownButton1, Me.ToolLabelBaudRate, Me.ToolStripDropDownButton2, Me.ToolLabelOther, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 594)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 17, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(444, 24)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TimeStripStatusLabel
        '
        Me.TimeStripStatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.TimeStripStatusLabel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TimeStripStatusLabel.ForeColor = System.Drawing.Color.Black
        Me.TimeStripStatusLabel.Name = "TimeStripStatusLabel"
        Me.TimeStripStatusLabel.Size = New System.Drawing.Size(0, 19)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(4, 19)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ToolStripDropDownButton1.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(13, 22)
        '
        'ToolLabelBaudRate
        '
        Me.ToolLabelBaudRate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolLabelBaudRate.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ToolLabelBaudRate.ForeColor = System.Drawing.Color.Black
        Me.ToolLabelBaudRate.Name = "ToolLabelBaudRate"
        Me.ToolLabelBaudRate.Size = New System.Drawing.Size(4, 19)
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ToolStripDropDownButton2.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(13, 22)
        '
        'ToolLabelOther
        '
        Me.ToolLabelOther.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolLabelOther.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ToolLabelOther.ForeColor = System.Drawing.Color.Black
        Me.ToolLabelOther.Name = "ToolLabelOther"
        Me.ToolLabelOther.Size = New System.Drawing.Size(4, 19)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStripProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripProgressBar1.RightToLeftLayout = True
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(50, 18)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ComPortMenuStrip
        '
        Me.ComPortMenuStrip.Name = "ComPortMenuStrip"
        Me.ComPortMenuStrip.Size = New System.Drawing.Size(61, 4)
        '
        'BaudRateMenuStrip
        '
        Me.BaudRateMenuStrip.Name = "BaudRateMenuStrip"
        Me.BaudRateMenuStrip.Size = New System.Drawing.Size(61, 4)
        '
        'WindowNameToolStripMenuItem
        '
        Me.WindowNameToolStripMenuItem.Name = "WindowNameToolStripMenuItem"
        Me.WindowNameToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.WindowNameToolStripMenuItem.Text = "Window Name"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(185, 6)
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(444, 618)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GARVOLIX - Fenvinia MultiFunction Tool"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PCSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PCSettingsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ModemConfigurationToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TerminalToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TimeStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolLabelBaudRate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ComPortMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BaudRateMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolLabelOther As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LoadSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator

End Class
