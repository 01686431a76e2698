Imports Janus.Windows.ExplorerBar
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Tab
Imports Janus.Windows.UI
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ExplorerBarGroup1 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        Dim ExplorerBarGroup3 As Janus.Windows.ExplorerBar.ExplorerBarGroup
        Dim ExplorerBarItem1 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem5 As Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem6 As Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim ExplorerBarItem7 As Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim GridEX1_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        ExplorerBarItem5 = New Janus.Windows.ExplorerBar.ExplorerBarItem
        ExplorerBarGroup3 = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        ExplorerBarItem6 = New Janus.Windows.ExplorerBar.ExplorerBarItem
        ExplorerBarItem7 = New Janus.Windows.ExplorerBar.ExplorerBarItem
        JanusColorScheme1 = New Janus.Windows.Common.JanusColorScheme
        GridEX1_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ttbPrint = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.explorerBarHome = New Janus.Windows.ExplorerBar.ExplorerBar
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ctrNoOfMeter = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.ctrReadSeq = New System.Windows.Forms.CheckBox
        Me.StatusLabel1 = New System.Windows.Forms.Label
        Me.StatusLabel2 = New System.Windows.Forms.Label
        Me.StatusLabel3 = New System.Windows.Forms.Label
        Me.BtnUpdateStatus = New System.Windows.Forms.Button
        Me.ctrAutoUpdate = New System.Windows.Forms.CheckBox
        Me.ctrAutoUpdateInterval = New System.Windows.Forms.NumericUpDown
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.nebTotPowerFactor = New System.Windows.Forms.TextBox
        Me.nebFrequency = New System.Windows.Forms.TextBox
        Me.lblTotPowerFactor = New System.Windows.Forms.Label
        Me.lblFrequency = New System.Windows.Forms.Label
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.nebCurrentDemandC = New System.Windows.Forms.TextBox
        Me.nebCurrentDemandB = New System.Windows.Forms.TextBox
        Me.nebCurrentDemandA = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.nebZeroSeqCurrent = New System.Windows.Forms.TextBox
        Me.nebNegSeqCurrent = New System.Windows.Forms.TextBox
        Me.nebPosSeqCurrent = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.nebCurrent_C = New System.Windows.Forms.TextBox
        Me.nebCurrent_B = New System.Windows.Forms.TextBox
        Me.nebCurrent_N = New System.Windows.Forms.TextBox
        Me.nebCurrentTHD_C = New System.Windows.Forms.TextBox
        Me.nebCurrent_A = New System.Windows.Forms.TextBox
        Me.nebCurrentTHD_B = New System.Windows.Forms.TextBox
        Me.nebCurrentTHD_A = New System.Windows.Forms.TextBox
        Me.lblCurrentTHD_C = New System.Windows.Forms.Label
        Me.lblCurrentTHD_B = New System.Windows.Forms.Label
        Me.lblCurrentTHD_A = New System.Windows.Forms.Label
        Me.lblCurrentN = New System.Windows.Forms.Label
        Me.lblCurrentC = New System.Windows.Forms.Label
        Me.lblCurrentB = New System.Windows.Forms.Label
        Me.lblCurrentA = New System.Windows.Forms.Label
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox
        Me.nebZeroSeqPhaseVolt = New System.Windows.Forms.TextBox
        Me.nebNegSeqPhaseVolt = New System.Windows.Forms.TextBox
        Me.nebPosSeqPhaseVolt = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nebVoltageTHD_C = New System.Windows.Forms.TextBox
        Me.nebVoltageTHD_B = New System.Windows.Forms.TextBox
        Me.nebVoltageTHD_A = New System.Windows.Forms.TextBox
        Me.nebVoltageCN = New System.Windows.Forms.TextBox
        Me.nebVoltageBN = New System.Windows.Forms.TextBox
        Me.nebVoltageAN = New System.Windows.Forms.TextBox
        Me.nebVoltageAC = New System.Windows.Forms.TextBox
        Me.nebVoltageBC = New System.Windows.Forms.TextBox
        Me.nebVoltageAB = New System.Windows.Forms.TextBox
        Me.lblVoltageTHD_C = New System.Windows.Forms.Label
        Me.lblVoltageTHD_B = New System.Windows.Forms.Label
        Me.lblVoltageTHD_A = New System.Windows.Forms.Label
        Me.lblVoltageCN = New System.Windows.Forms.Label
        Me.lblVoltageBN = New System.Windows.Forms.Label
        Me.lblVoltageAN = New System.Windows.Forms.Label
        Me.lblVoltageAC = New System.Windows.Forms.Label
        Me.lblVoltageBC = New System.Windows.Forms.Label
        Me.lblVoltageAB = New System.Windows.Forms.Label
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.nebApparentPowerDemand = New System.Windows.Forms.TextBox
        Me.nebRealPowerDemand = New System.Windows.Forms.TextBox
        Me.lblApparentPowerDemand = New System.Windows.Forms.Label
        Me.lblRealPowerDemand = New System.Windows.Forms.Label
        Me.nebTotApparentPower = New System.Windows.Forms.TextBox
        Me.nebApparentPower_C = New System.Windows.Forms.TextBox
        Me.nebApparentPower_B = New System.Windows.Forms.TextBox
        Me.nebApparentPower_A = New System.Windows.Forms.TextBox
        Me.nebTotRealPower = New System.Windows.Forms.TextBox
        Me.nebRealPower_C = New System.Windows.Forms.TextBox
        Me.nebRealPower_B = New System.Windows.Forms.TextBox
        Me.nebRealPower_A = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTotRealPower = New System.Windows.Forms.Label
        Me.lblRealPowerC = New System.Windows.Forms.Label
        Me.lblRealPowerB = New System.Windows.Forms.Label
        Me.lblRealPowerA = New System.Windows.Forms.Label
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.nebRealEnergyN = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.nebReactiveEnergyN = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.nebReactiveEnergyP = New System.Windows.Forms.TextBox
        Me.nebApparentEnergy = New System.Windows.Forms.TextBox
        Me.nebRealEnergyP = New System.Windows.Forms.TextBox
        Me.lblReactiveEnergy = New System.Windows.Forms.Label
        Me.lblApparentEnergy = New System.Windows.Forms.Label
        Me.lblRealEnergy = New System.Windows.Forms.Label
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.StatusLabel4 = New System.Windows.Forms.Label
        Me.StatusLabel5 = New System.Windows.Forms.Label
        Me.StatusLabel6 = New System.Windows.Forms.Label
        Me.btnReadSetting = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.nebReactivePowerDemand = New System.Windows.Forms.TextBox
        Me.lblReactivePowerDemand = New System.Windows.Forms.Label
        Me.nebTotReactivePower = New System.Windows.Forms.TextBox
        Me.nebReactivePower_C = New System.Windows.Forms.TextBox
        Me.nebReactivePower_B = New System.Windows.Forms.TextBox
        Me.nebReactivePower_A = New System.Windows.Forms.TextBox
        Me.lblTotReativePower = New System.Windows.Forms.Label
        Me.lblReativePowerC = New System.Windows.Forms.Label
        Me.lblReativePowerB = New System.Windows.Forms.Label
        Me.lblReativePowerA = New System.Windows.Forms.Label
        Me.nebMaxRealPowerDemand = New System.Windows.Forms.TextBox
        Me.lblMaxRealPowerDemand = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.explorerBarHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.ctrNoOfMeter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrAutoUpdateInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.UiTabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1, Me.ttbPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1090, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem2})
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.help
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripSplitButton1.Text = "Help"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItem1.Text = "Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(104, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItem2.Text = "About"
        '
        'ttbPrint
        '
        Me.ttbPrint.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ttbPrint.Enabled = False
        Me.ttbPrint.Image = My.Resources.Resources.print
        Me.ttbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ttbPrint.Name = "ttbPrint"
        Me.ttbPrint.Size = New System.Drawing.Size(52, 22)
        Me.ttbPrint.Text = "Print"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.explorerBarHome)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.SplitContainer1.Panel2.Controls.Add(Me.UiTab1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1090, 662)
        Me.SplitContainer1.SplitterDistance = 181
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 1
        '
        'explorerBarHome
        '
        Me.explorerBarHome.BackgroundFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.explorerBarHome.BackgroundFormatStyle.FontStrikeout = Janus.Windows.ExplorerBar.TriState.[True]
        Me.explorerBarHome.BackgroundFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.explorerBarHome.BackgroundThemeStyle = Janus.Windows.ExplorerBar.BackgroundThemeStyle.GradientVertical
        Me.explorerBarHome.BlendColor = System.Drawing.SystemColors.Window
        Me.explorerBarHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.explorerBarHome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.explorerBarHome.FlatBorderColor = System.Drawing.SystemColors.ControlDark
        Me.explorerBarHome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ExplorerBarGroup1.Cursor = System.Windows.Forms.Cursors.Default
        ExplorerBarItem1.Icon = CType(resources.GetObject("ExplorerBarItem1.Icon"), System.Drawing.Icon)
        ExplorerBarItem1.Key = "Status"
        ExplorerBarItem1.StateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Black
        ExplorerBarItem1.Text = "Meter Status"
        ExplorerBarItem5.Icon = CType(resources.GetObject("ExplorerBarItem2.Icon"), System.Drawing.Icon)
        ExplorerBarItem5.Key = "Configuration"
        ExplorerBarItem5.Text = "Meter Settings"
        ExplorerBarGroup1.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {ExplorerBarItem1, ExplorerBarItem5})
        ExplorerBarGroup1.Key = "GrpDPM"
        ExplorerBarGroup1.Text = "DPM Master"
        ExplorerBarGroup3.Cursor = System.Windows.Forms.Cursors.Default
        ExplorerBarItem6.Key = "CommSetting"
        ExplorerBarItem6.Text = "Communication Setting"
        ExplorerBarItem6.Visible = False
        ExplorerBarItem7.Icon = CType(resources.GetObject("ExplorerBarItem4.Icon"), System.Drawing.Icon)
        ExplorerBarItem7.Key = "Password"
        ExplorerBarItem7.Shortcut = System.Windows.Forms.Shortcut.ShiftF4
        ExplorerBarItem7.Text = "Change Password"
        ExplorerBarGroup3.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {ExplorerBarItem6, ExplorerBarItem7})
        ExplorerBarGroup3.Key = "GrpAdmin"
        ExplorerBarGroup3.Text = "Administration"
        Me.explorerBarHome.Groups.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarGroup() {ExplorerBarGroup1, ExplorerBarGroup3})
        Me.explorerBarHome.GroupSeparation = 15
        Me.explorerBarHome.GroupsStateStyles.FormatStyle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.explorerBarHome.GroupsStateStyles.FormatStyle.BackColorGradient = System.Drawing.Color.AliceBlue
        Me.explorerBarHome.GroupsStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Black
        Me.explorerBarHome.HeaderRoundedCorners = Janus.Windows.ExplorerBar.HeaderRoundCorners.All
        Me.explorerBarHome.ItemsStateStyles.FormatStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.explorerBarHome.ItemsStateStyles.HotFormatStyle.FontBold = Janus.Windows.ExplorerBar.TriState.[True]
        Me.explorerBarHome.ItemsStateStyles.HotFormatStyle.ForeColor = System.Drawing.Color.Navy
        Me.explorerBarHome.ItemsStateStyles.SelectedFormatStyle.BackColor = System.Drawing.SystemColors.Window
        Me.explorerBarHome.ItemsStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.explorerBarHome.Location = New System.Drawing.Point(0, 0)
        Me.explorerBarHome.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.explorerBarHome.Name = "explorerBarHome"
        Me.explorerBarHome.ScrollBarStyle.ControlColor = System.Drawing.SystemColors.Window
        Me.explorerBarHome.ScrollBarStyle.HoverBaseColor = System.Drawing.SystemColors.Window
        Me.explorerBarHome.ScrollBarStyle.HoverBlendColor = System.Drawing.SystemColors.Window
        Me.explorerBarHome.ScrollBarStyle.ScrollBarColor = System.Drawing.SystemColors.Window
        Me.explorerBarHome.Size = New System.Drawing.Size(181, 662)
        Me.explorerBarHome.SpecialGroupsStateStyles.FormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.explorerBarHome.SpecialGroupsStateStyles.FormatStyle.ForeColor = System.Drawing.Color.RoyalBlue
        Me.explorerBarHome.SpecialGroupsStateStyles.SelectedFormatStyle.BackColor = System.Drawing.SystemColors.Window
        Me.explorerBarHome.TabIndex = 5
        Me.explorerBarHome.TopMargin = 10
        Me.explorerBarHome.UseCompatibleTextRendering = False
        Me.explorerBarHome.VisualStyleAreas.BackgroundStyle = Janus.Windows.ExplorerBar.VisualStyle.Office2003
        Me.explorerBarHome.VisualStyleAreas.GroupHeaderStyle = Janus.Windows.ExplorerBar.VisualStyle.Office2007Glass
        Me.explorerBarHome.VisualStyleAreas.HoverItemStyle = Janus.Windows.ExplorerBar.VisualStyle.Office2007Blue
        Me.explorerBarHome.VisualStyleAreas.ItemsStyle = Janus.Windows.ExplorerBar.VisualStyle.Office2003
        Me.explorerBarHome.VisualStyleManager = Me.VisualStyleManager1
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.ActiveCaptionColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer))
        JanusColorScheme1.ActiveCaptionTextColor = System.Drawing.Color.White
        JanusColorScheme1.ControlColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        JanusColorScheme1.ControlDarkColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer))
        JanusColorScheme1.ControlTextColor = System.Drawing.Color.Black
        JanusColorScheme1.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        JanusColorScheme1.GrayTextColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer))
        JanusColorScheme1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer))
        JanusColorScheme1.HighlightTextColor = System.Drawing.Color.White
        JanusColorScheme1.InfoColor = System.Drawing.Color.White
        JanusColorScheme1.InfoTextColor = System.Drawing.Color.Black
        JanusColorScheme1.MenuColor = System.Drawing.Color.White
        JanusColorScheme1.MenuTextColor = System.Drawing.Color.Black
        JanusColorScheme1.Name = "Scheme0"
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.UseThemes = False
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
        JanusColorScheme1.WindowColor = System.Drawing.Color.White
        JanusColorScheme1.WindowTextColor = System.Drawing.Color.Black
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        '
        'UiTab1
        '
        Me.UiTab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.UiTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiTab1.Enabled = False
        Me.UiTab1.FirstTabOffset = 3
        Me.UiTab1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiTab1.Location = New System.Drawing.Point(0, 0)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.Size = New System.Drawing.Size(903, 662)
        Me.UiTab1.TabIndex = 0
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2})
        Me.UiTab1.TabsStateStyles.FormatStyle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UiTab1.TabsStateStyles.SelectedFormatStyle.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.GroupBox7)
        Me.UiTabPage1.Controls.Add(Me.Panel1)
        Me.UiTabPage1.Icon = CType(resources.GetObject("UiTabPage1.Icon"), System.Drawing.Icon)
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 27)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(899, 632)
        Me.UiTabPage1.StateStyles.FormatStyle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Meter Status"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ctrNoOfMeter)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.ctrReadSeq)
        Me.GroupBox7.Controls.Add(Me.StatusLabel1)
        Me.GroupBox7.Controls.Add(Me.StatusLabel2)
        Me.GroupBox7.Controls.Add(Me.StatusLabel3)
        Me.GroupBox7.Controls.Add(Me.BtnUpdateStatus)
        Me.GroupBox7.Controls.Add(Me.ctrAutoUpdate)
        Me.GroupBox7.Controls.Add(Me.ctrAutoUpdateInterval)
        Me.GroupBox7.Controls.Add(Me.Label57)
        Me.GroupBox7.Controls.Add(Me.Label58)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(21, 9)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(860, 82)
        Me.GroupBox7.TabIndex = 25
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Update Setting & Status"
        '
        'ctrNoOfMeter
        '
        Me.ctrNoOfMeter.Location = New System.Drawing.Point(513, 26)
        Me.ctrNoOfMeter.Margin = New System.Windows.Forms.Padding(4)
        Me.ctrNoOfMeter.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.ctrNoOfMeter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ctrNoOfMeter.Name = "ctrNoOfMeter"
        Me.ctrNoOfMeter.Size = New System.Drawing.Size(45, 20)
        Me.ctrNoOfMeter.TabIndex = 52
        Me.ctrNoOfMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctrNoOfMeter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(411, 29)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 14)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Number of Meters"
        '
        'ctrReadSeq
        '
        Me.ctrReadSeq.AutoSize = True
        Me.ctrReadSeq.Location = New System.Drawing.Point(104, 28)
        Me.ctrReadSeq.Margin = New System.Windows.Forms.Padding(4)
        Me.ctrReadSeq.Name = "ctrReadSeq"
        Me.ctrReadSeq.Size = New System.Drawing.Size(111, 18)
        Me.ctrReadSeq.TabIndex = 51
        Me.ctrReadSeq.Text = "Read sequentially"
        Me.ctrReadSeq.UseVisualStyleBackColor = True
        '
        'StatusLabel1
        '
        Me.StatusLabel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusLabel1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel1.Location = New System.Drawing.Point(8, 52)
        Me.StatusLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Size = New System.Drawing.Size(240, 21)
        Me.StatusLabel1.TabIndex = 50
        Me.StatusLabel1.Text = "Ready"
        Me.StatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabel2
        '
        Me.StatusLabel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusLabel2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusLabel2.Location = New System.Drawing.Point(255, 52)
        Me.StatusLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(253, 21)
        Me.StatusLabel2.TabIndex = 48
        Me.StatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabel3
        '
        Me.StatusLabel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusLabel3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusLabel3.Location = New System.Drawing.Point(512, 52)
        Me.StatusLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel3.Name = "StatusLabel3"
        Me.StatusLabel3.Size = New System.Drawing.Size(88, 21)
        Me.StatusLabel3.TabIndex = 49
        Me.StatusLabel3.Text = "Port: Close"
        Me.StatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnUpdateStatus
        '
        Me.BtnUpdateStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.BtnUpdateStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUpdateStatus.Location = New System.Drawing.Point(703, 14)
        Me.BtnUpdateStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnUpdateStatus.Name = "BtnUpdateStatus"
        Me.BtnUpdateStatus.Size = New System.Drawing.Size(139, 32)
        Me.BtnUpdateStatus.TabIndex = 3
        Me.BtnUpdateStatus.Text = "Update Now"
        Me.BtnUpdateStatus.UseVisualStyleBackColor = False
        '
        'ctrAutoUpdate
        '
        Me.ctrAutoUpdate.AutoSize = True
        Me.ctrAutoUpdate.Location = New System.Drawing.Point(10, 28)
        Me.ctrAutoUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.ctrAutoUpdate.Name = "ctrAutoUpdate"
        Me.ctrAutoUpdate.Size = New System.Drawing.Size(86, 18)
        Me.ctrAutoUpdate.TabIndex = 4
        Me.ctrAutoUpdate.Text = "Auto Update"
        Me.ctrAutoUpdate.UseVisualStyleBackColor = True
        '
        'ctrAutoUpdateInterval
        '
        Me.ctrAutoUpdateInterval.DecimalPlaces = 1
        Me.ctrAutoUpdateInterval.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ctrAutoUpdateInterval.Location = New System.Drawing.Point(325, 26)
        Me.ctrAutoUpdateInterval.Margin = New System.Windows.Forms.Padding(4)
        Me.ctrAutoUpdateInterval.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.ctrAutoUpdateInterval.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.ctrAutoUpdateInterval.Name = "ctrAutoUpdateInterval"
        Me.ctrAutoUpdateInterval.Size = New System.Drawing.Size(64, 20)
        Me.ctrAutoUpdateInterval.TabIndex = 5
        Me.ctrAutoUpdateInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctrAutoUpdateInterval.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(388, 29)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(13, 14)
        Me.Label57.TabIndex = 34
        Me.Label57.Text = "s"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(272, 29)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(42, 14)
        Me.Label58.TabIndex = 36
        Me.Label58.Text = "Interval"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Panel1.Controls.Add(Me.nebTotPowerFactor)
        Me.Panel1.Controls.Add(Me.nebFrequency)
        Me.Panel1.Controls.Add(Me.lblTotPowerFactor)
        Me.Panel1.Controls.Add(Me.lblFrequency)
        Me.Panel1.Controls.Add(Me.UiGroupBox3)
        Me.Panel1.Controls.Add(Me.UiGroupBox4)
        Me.Panel1.Controls.Add(Me.UiGroupBox2)
        Me.Panel1.Controls.Add(Me.UiGroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(899, 632)
        Me.Panel1.TabIndex = 0
        '
        'nebTotPowerFactor
        '
        Me.nebTotPowerFactor.BackColor = System.Drawing.Color.White
        Me.nebTotPowerFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebTotPowerFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nebTotPowerFactor.Location = New System.Drawing.Point(438, 102)
        Me.nebTotPowerFactor.Name = "nebTotPowerFactor"
        Me.nebTotPowerFactor.ReadOnly = True
        Me.nebTotPowerFactor.Size = New System.Drawing.Size(144, 19)
        Me.nebTotPowerFactor.TabIndex = 44
        Me.nebTotPowerFactor.Text = "0.000"
        Me.nebTotPowerFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebFrequency
        '
        Me.nebFrequency.BackColor = System.Drawing.Color.White
        Me.nebFrequency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nebFrequency.Location = New System.Drawing.Point(142, 102)
        Me.nebFrequency.Name = "nebFrequency"
        Me.nebFrequency.ReadOnly = True
        Me.nebFrequency.Size = New System.Drawing.Size(144, 19)
        Me.nebFrequency.TabIndex = 43
        Me.nebFrequency.Text = "0.00"
        Me.nebFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotPowerFactor
        '
        Me.lblTotPowerFactor.AutoSize = True
        Me.lblTotPowerFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotPowerFactor.Location = New System.Drawing.Point(302, 104)
        Me.lblTotPowerFactor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotPowerFactor.Name = "lblTotPowerFactor"
        Me.lblTotPowerFactor.Size = New System.Drawing.Size(97, 13)
        Me.lblTotPowerFactor.TabIndex = 22
        Me.lblTotPowerFactor.Text = "Total Power Factor"
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrequency.Location = New System.Drawing.Point(31, 104)
        Me.lblFrequency.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(76, 13)
        Me.lblFrequency.TabIndex = 21
        Me.lblFrequency.Text = "Frequency, Hz"
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.nebCurrentDemandC)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrentDemandB)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrentDemandA)
        Me.UiGroupBox3.Controls.Add(Me.Label17)
        Me.UiGroupBox3.Controls.Add(Me.Label18)
        Me.UiGroupBox3.Controls.Add(Me.Label19)
        Me.UiGroupBox3.Controls.Add(Me.nebZeroSeqCurrent)
        Me.UiGroupBox3.Controls.Add(Me.nebNegSeqCurrent)
        Me.UiGroupBox3.Controls.Add(Me.nebPosSeqCurrent)
        Me.UiGroupBox3.Controls.Add(Me.Label14)
        Me.UiGroupBox3.Controls.Add(Me.Label15)
        Me.UiGroupBox3.Controls.Add(Me.Label16)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrent_C)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrent_B)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrent_N)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrentTHD_C)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrent_A)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrentTHD_B)
        Me.UiGroupBox3.Controls.Add(Me.nebCurrentTHD_A)
        Me.UiGroupBox3.Controls.Add(Me.lblCurrentTHD_C)
        Me.UiGroupBox3.Controls.Add(Me.lblCurrentTHD_B)
        Me.UiGroupBox3.Controls.Add(Me.lblCurrentTHD_A)
        Me.UiGroupBox3.Controls.Add(Me.lblCurrentN)
        Me.UiGroupBox3.Controls.Add(Me.lblCurrentC)
        Me.UiGroupBox3.Controls.Add(Me.lblCurrentB)
        Me.UiGroupBox3.Controls.Add(Me.lblCurrentA)
        Me.UiGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox3.Location = New System.Drawing.Point(315, 285)
        Me.UiGroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(282, 335)
        Me.UiGroupBox3.TabIndex = 18
        Me.UiGroupBox3.Text = "Current"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'nebCurrentDemandC
        '
        Me.nebCurrentDemandC.BackColor = System.Drawing.Color.White
        Me.nebCurrentDemandC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrentDemandC.Location = New System.Drawing.Point(146, 298)
        Me.nebCurrentDemandC.Name = "nebCurrentDemandC"
        Me.nebCurrentDemandC.ReadOnly = True
        Me.nebCurrentDemandC.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrentDemandC.TabIndex = 85
        Me.nebCurrentDemandC.Text = "0.0"
        Me.nebCurrentDemandC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebCurrentDemandB
        '
        Me.nebCurrentDemandB.BackColor = System.Drawing.Color.White
        Me.nebCurrentDemandB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrentDemandB.Location = New System.Drawing.Point(146, 278)
        Me.nebCurrentDemandB.Name = "nebCurrentDemandB"
        Me.nebCurrentDemandB.ReadOnly = True
        Me.nebCurrentDemandB.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrentDemandB.TabIndex = 84
        Me.nebCurrentDemandB.Text = "0.0"
        Me.nebCurrentDemandB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebCurrentDemandA
        '
        Me.nebCurrentDemandA.BackColor = System.Drawing.Color.White
        Me.nebCurrentDemandA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrentDemandA.Location = New System.Drawing.Point(146, 258)
        Me.nebCurrentDemandA.Name = "nebCurrentDemandA"
        Me.nebCurrentDemandA.ReadOnly = True
        Me.nebCurrentDemandA.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrentDemandA.TabIndex = 83
        Me.nebCurrentDemandA.Text = "0.0"
        Me.nebCurrentDemandA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 303)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 13)
        Me.Label17.TabIndex = 82
        Me.Label17.Text = "Current Demand C"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(25, 283)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94, 13)
        Me.Label18.TabIndex = 81
        Me.Label18.Text = "Current Demand B"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(25, 262)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(94, 13)
        Me.Label19.TabIndex = 80
        Me.Label19.Text = "Current Demand A"
        '
        'nebZeroSeqCurrent
        '
        Me.nebZeroSeqCurrent.BackColor = System.Drawing.Color.White
        Me.nebZeroSeqCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebZeroSeqCurrent.Location = New System.Drawing.Point(146, 223)
        Me.nebZeroSeqCurrent.Name = "nebZeroSeqCurrent"
        Me.nebZeroSeqCurrent.ReadOnly = True
        Me.nebZeroSeqCurrent.Size = New System.Drawing.Size(105, 19)
        Me.nebZeroSeqCurrent.TabIndex = 79
        Me.nebZeroSeqCurrent.Text = "0.0"
        Me.nebZeroSeqCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebNegSeqCurrent
        '
        Me.nebNegSeqCurrent.BackColor = System.Drawing.Color.White
        Me.nebNegSeqCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebNegSeqCurrent.Location = New System.Drawing.Point(146, 203)
        Me.nebNegSeqCurrent.Name = "nebNegSeqCurrent"
        Me.nebNegSeqCurrent.ReadOnly = True
        Me.nebNegSeqCurrent.Size = New System.Drawing.Size(105, 19)
        Me.nebNegSeqCurrent.TabIndex = 78
        Me.nebNegSeqCurrent.Text = "0.0"
        Me.nebNegSeqCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebPosSeqCurrent
        '
        Me.nebPosSeqCurrent.BackColor = System.Drawing.Color.White
        Me.nebPosSeqCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebPosSeqCurrent.Location = New System.Drawing.Point(146, 183)
        Me.nebPosSeqCurrent.Name = "nebPosSeqCurrent"
        Me.nebPosSeqCurrent.ReadOnly = True
        Me.nebPosSeqCurrent.Size = New System.Drawing.Size(105, 19)
        Me.nebPosSeqCurrent.TabIndex = 77
        Me.nebPosSeqCurrent.Text = "0.0"
        Me.nebPosSeqCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 228)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 13)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "Zero Seq. Current"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(25, 208)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "Seq. Current (-)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(25, 187)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 13)
        Me.Label16.TabIndex = 74
        Me.Label16.Text = "Seq. Current (+)"
        '
        'nebCurrent_C
        '
        Me.nebCurrent_C.BackColor = System.Drawing.Color.White
        Me.nebCurrent_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrent_C.Location = New System.Drawing.Point(146, 59)
        Me.nebCurrent_C.Name = "nebCurrent_C"
        Me.nebCurrent_C.ReadOnly = True
        Me.nebCurrent_C.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrent_C.TabIndex = 70
        Me.nebCurrent_C.Text = "0.000"
        Me.nebCurrent_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebCurrent_B
        '
        Me.nebCurrent_B.BackColor = System.Drawing.Color.White
        Me.nebCurrent_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrent_B.Location = New System.Drawing.Point(146, 39)
        Me.nebCurrent_B.Name = "nebCurrent_B"
        Me.nebCurrent_B.ReadOnly = True
        Me.nebCurrent_B.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrent_B.TabIndex = 69
        Me.nebCurrent_B.Text = "0.000"
        Me.nebCurrent_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebCurrent_N
        '
        Me.nebCurrent_N.BackColor = System.Drawing.Color.White
        Me.nebCurrent_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrent_N.Location = New System.Drawing.Point(146, 79)
        Me.nebCurrent_N.Name = "nebCurrent_N"
        Me.nebCurrent_N.ReadOnly = True
        Me.nebCurrent_N.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrent_N.TabIndex = 41
        Me.nebCurrent_N.Text = "0.000"
        Me.nebCurrent_N.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebCurrentTHD_C
        '
        Me.nebCurrentTHD_C.BackColor = System.Drawing.Color.White
        Me.nebCurrentTHD_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrentTHD_C.Location = New System.Drawing.Point(146, 150)
        Me.nebCurrentTHD_C.Name = "nebCurrentTHD_C"
        Me.nebCurrentTHD_C.ReadOnly = True
        Me.nebCurrentTHD_C.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrentTHD_C.TabIndex = 73
        Me.nebCurrentTHD_C.Text = "0.0"
        Me.nebCurrentTHD_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebCurrent_A
        '
        Me.nebCurrent_A.BackColor = System.Drawing.Color.White
        Me.nebCurrent_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrent_A.Location = New System.Drawing.Point(146, 19)
        Me.nebCurrent_A.Name = "nebCurrent_A"
        Me.nebCurrent_A.ReadOnly = True
        Me.nebCurrent_A.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrent_A.TabIndex = 40
        Me.nebCurrent_A.Text = "0.000"
        Me.nebCurrent_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebCurrentTHD_B
        '
        Me.nebCurrentTHD_B.BackColor = System.Drawing.Color.White
        Me.nebCurrentTHD_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrentTHD_B.Location = New System.Drawing.Point(146, 130)
        Me.nebCurrentTHD_B.Name = "nebCurrentTHD_B"
        Me.nebCurrentTHD_B.ReadOnly = True
        Me.nebCurrentTHD_B.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrentTHD_B.TabIndex = 72
        Me.nebCurrentTHD_B.Text = "0.0"
        Me.nebCurrentTHD_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebCurrentTHD_A
        '
        Me.nebCurrentTHD_A.BackColor = System.Drawing.Color.White
        Me.nebCurrentTHD_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebCurrentTHD_A.Location = New System.Drawing.Point(146, 110)
        Me.nebCurrentTHD_A.Name = "nebCurrentTHD_A"
        Me.nebCurrentTHD_A.ReadOnly = True
        Me.nebCurrentTHD_A.Size = New System.Drawing.Size(105, 19)
        Me.nebCurrentTHD_A.TabIndex = 71
        Me.nebCurrentTHD_A.Text = "0.0"
        Me.nebCurrentTHD_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCurrentTHD_C
        '
        Me.lblCurrentTHD_C.AutoSize = True
        Me.lblCurrentTHD_C.Location = New System.Drawing.Point(25, 155)
        Me.lblCurrentTHD_C.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentTHD_C.Name = "lblCurrentTHD_C"
        Me.lblCurrentTHD_C.Size = New System.Drawing.Size(96, 13)
        Me.lblCurrentTHD_C.TabIndex = 25
        Me.lblCurrentTHD_C.Text = "Current THD L3, %"
        '
        'lblCurrentTHD_B
        '
        Me.lblCurrentTHD_B.AutoSize = True
        Me.lblCurrentTHD_B.Location = New System.Drawing.Point(25, 135)
        Me.lblCurrentTHD_B.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentTHD_B.Name = "lblCurrentTHD_B"
        Me.lblCurrentTHD_B.Size = New System.Drawing.Size(96, 13)
        Me.lblCurrentTHD_B.TabIndex = 24
        Me.lblCurrentTHD_B.Text = "Current THD L2, %"
        '
        'lblCurrentTHD_A
        '
        Me.lblCurrentTHD_A.AutoSize = True
        Me.lblCurrentTHD_A.Location = New System.Drawing.Point(25, 114)
        Me.lblCurrentTHD_A.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentTHD_A.Name = "lblCurrentTHD_A"
        Me.lblCurrentTHD_A.Size = New System.Drawing.Size(96, 13)
        Me.lblCurrentTHD_A.TabIndex = 23
        Me.lblCurrentTHD_A.Text = "Current THD L1, %"
        '
        'lblCurrentN
        '
        Me.lblCurrentN.AutoSize = True
        Me.lblCurrentN.Location = New System.Drawing.Point(25, 82)
        Me.lblCurrentN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentN.Name = "lblCurrentN"
        Me.lblCurrentN.Size = New System.Drawing.Size(69, 13)
        Me.lblCurrentN.TabIndex = 9
        Me.lblCurrentN.Text = "Current Ln, A"
        '
        'lblCurrentC
        '
        Me.lblCurrentC.AutoSize = True
        Me.lblCurrentC.Location = New System.Drawing.Point(25, 62)
        Me.lblCurrentC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentC.Name = "lblCurrentC"
        Me.lblCurrentC.Size = New System.Drawing.Size(69, 13)
        Me.lblCurrentC.TabIndex = 8
        Me.lblCurrentC.Text = "Current L3, A"
        '
        'lblCurrentB
        '
        Me.lblCurrentB.AutoSize = True
        Me.lblCurrentB.Location = New System.Drawing.Point(25, 41)
        Me.lblCurrentB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentB.Name = "lblCurrentB"
        Me.lblCurrentB.Size = New System.Drawing.Size(69, 13)
        Me.lblCurrentB.TabIndex = 7
        Me.lblCurrentB.Text = "Current L2, A"
        '
        'lblCurrentA
        '
        Me.lblCurrentA.AutoSize = True
        Me.lblCurrentA.Location = New System.Drawing.Point(25, 22)
        Me.lblCurrentA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentA.Name = "lblCurrentA"
        Me.lblCurrentA.Size = New System.Drawing.Size(69, 13)
        Me.lblCurrentA.TabIndex = 6
        Me.lblCurrentA.Text = "Current L1, A"
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Controls.Add(Me.nebZeroSeqPhaseVolt)
        Me.UiGroupBox4.Controls.Add(Me.nebNegSeqPhaseVolt)
        Me.UiGroupBox4.Controls.Add(Me.nebPosSeqPhaseVolt)
        Me.UiGroupBox4.Controls.Add(Me.Label10)
        Me.UiGroupBox4.Controls.Add(Me.Label8)
        Me.UiGroupBox4.Controls.Add(Me.Label5)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageTHD_C)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageTHD_B)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageTHD_A)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageCN)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageBN)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageAN)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageAC)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageBC)
        Me.UiGroupBox4.Controls.Add(Me.nebVoltageAB)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageTHD_C)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageTHD_B)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageTHD_A)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageCN)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageBN)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageAN)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageAC)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageBC)
        Me.UiGroupBox4.Controls.Add(Me.lblVoltageAB)
        Me.UiGroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox4.Location = New System.Drawing.Point(21, 285)
        Me.UiGroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(286, 335)
        Me.UiGroupBox4.TabIndex = 19
        Me.UiGroupBox4.Text = "Voltage"
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'nebZeroSeqPhaseVolt
        '
        Me.nebZeroSeqPhaseVolt.BackColor = System.Drawing.Color.White
        Me.nebZeroSeqPhaseVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebZeroSeqPhaseVolt.Location = New System.Drawing.Point(143, 292)
        Me.nebZeroSeqPhaseVolt.Name = "nebZeroSeqPhaseVolt"
        Me.nebZeroSeqPhaseVolt.ReadOnly = True
        Me.nebZeroSeqPhaseVolt.Size = New System.Drawing.Size(105, 19)
        Me.nebZeroSeqPhaseVolt.TabIndex = 77
        Me.nebZeroSeqPhaseVolt.Text = "0.0"
        Me.nebZeroSeqPhaseVolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebNegSeqPhaseVolt
        '
        Me.nebNegSeqPhaseVolt.BackColor = System.Drawing.Color.White
        Me.nebNegSeqPhaseVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebNegSeqPhaseVolt.Location = New System.Drawing.Point(143, 271)
        Me.nebNegSeqPhaseVolt.Name = "nebNegSeqPhaseVolt"
        Me.nebNegSeqPhaseVolt.ReadOnly = True
        Me.nebNegSeqPhaseVolt.Size = New System.Drawing.Size(105, 19)
        Me.nebNegSeqPhaseVolt.TabIndex = 76
        Me.nebNegSeqPhaseVolt.Text = "0.0"
        Me.nebNegSeqPhaseVolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebPosSeqPhaseVolt
        '
        Me.nebPosSeqPhaseVolt.BackColor = System.Drawing.Color.White
        Me.nebPosSeqPhaseVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebPosSeqPhaseVolt.Location = New System.Drawing.Point(143, 250)
        Me.nebPosSeqPhaseVolt.Name = "nebPosSeqPhaseVolt"
        Me.nebPosSeqPhaseVolt.ReadOnly = True
        Me.nebPosSeqPhaseVolt.Size = New System.Drawing.Size(105, 19)
        Me.nebPosSeqPhaseVolt.TabIndex = 75
        Me.nebPosSeqPhaseVolt.Text = "0.0"
        Me.nebPosSeqPhaseVolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 294)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 13)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Zero Seq. Phase Volt"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 273)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "Seq. Phase Volt (-)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 252)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "Seq. Phase Volt (+)"
        '
        'nebVoltageTHD_C
        '
        Me.nebVoltageTHD_C.BackColor = System.Drawing.Color.White
        Me.nebVoltageTHD_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageTHD_C.Location = New System.Drawing.Point(143, 216)
        Me.nebVoltageTHD_C.Name = "nebVoltageTHD_C"
        Me.nebVoltageTHD_C.ReadOnly = True
        Me.nebVoltageTHD_C.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageTHD_C.TabIndex = 71
        Me.nebVoltageTHD_C.Text = "0.0"
        Me.nebVoltageTHD_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebVoltageTHD_B
        '
        Me.nebVoltageTHD_B.BackColor = System.Drawing.Color.White
        Me.nebVoltageTHD_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageTHD_B.Location = New System.Drawing.Point(143, 195)
        Me.nebVoltageTHD_B.Name = "nebVoltageTHD_B"
        Me.nebVoltageTHD_B.ReadOnly = True
        Me.nebVoltageTHD_B.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageTHD_B.TabIndex = 70
        Me.nebVoltageTHD_B.Text = "0.0"
        Me.nebVoltageTHD_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebVoltageTHD_A
        '
        Me.nebVoltageTHD_A.BackColor = System.Drawing.Color.White
        Me.nebVoltageTHD_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageTHD_A.Location = New System.Drawing.Point(143, 174)
        Me.nebVoltageTHD_A.Name = "nebVoltageTHD_A"
        Me.nebVoltageTHD_A.ReadOnly = True
        Me.nebVoltageTHD_A.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageTHD_A.TabIndex = 69
        Me.nebVoltageTHD_A.Text = "0.0"
        Me.nebVoltageTHD_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebVoltageCN
        '
        Me.nebVoltageCN.BackColor = System.Drawing.Color.White
        Me.nebVoltageCN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageCN.Location = New System.Drawing.Point(143, 142)
        Me.nebVoltageCN.Name = "nebVoltageCN"
        Me.nebVoltageCN.ReadOnly = True
        Me.nebVoltageCN.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageCN.TabIndex = 68
        Me.nebVoltageCN.Text = "0.0"
        Me.nebVoltageCN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebVoltageBN
        '
        Me.nebVoltageBN.BackColor = System.Drawing.Color.White
        Me.nebVoltageBN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageBN.Location = New System.Drawing.Point(143, 121)
        Me.nebVoltageBN.Name = "nebVoltageBN"
        Me.nebVoltageBN.ReadOnly = True
        Me.nebVoltageBN.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageBN.TabIndex = 67
        Me.nebVoltageBN.Text = "0.0"
        Me.nebVoltageBN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebVoltageAN
        '
        Me.nebVoltageAN.BackColor = System.Drawing.Color.White
        Me.nebVoltageAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageAN.Location = New System.Drawing.Point(143, 100)
        Me.nebVoltageAN.Name = "nebVoltageAN"
        Me.nebVoltageAN.ReadOnly = True
        Me.nebVoltageAN.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageAN.TabIndex = 66
        Me.nebVoltageAN.Text = "0.0"
        Me.nebVoltageAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebVoltageAC
        '
        Me.nebVoltageAC.BackColor = System.Drawing.Color.White
        Me.nebVoltageAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageAC.Location = New System.Drawing.Point(143, 69)
        Me.nebVoltageAC.Name = "nebVoltageAC"
        Me.nebVoltageAC.ReadOnly = True
        Me.nebVoltageAC.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageAC.TabIndex = 65
        Me.nebVoltageAC.Text = "0.0"
        Me.nebVoltageAC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebVoltageBC
        '
        Me.nebVoltageBC.BackColor = System.Drawing.Color.White
        Me.nebVoltageBC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageBC.Location = New System.Drawing.Point(143, 48)
        Me.nebVoltageBC.Name = "nebVoltageBC"
        Me.nebVoltageBC.ReadOnly = True
        Me.nebVoltageBC.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageBC.TabIndex = 64
        Me.nebVoltageBC.Text = "0.0"
        Me.nebVoltageBC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebVoltageAB
        '
        Me.nebVoltageAB.BackColor = System.Drawing.Color.White
        Me.nebVoltageAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebVoltageAB.Location = New System.Drawing.Point(143, 27)
        Me.nebVoltageAB.Name = "nebVoltageAB"
        Me.nebVoltageAB.ReadOnly = True
        Me.nebVoltageAB.Size = New System.Drawing.Size(105, 19)
        Me.nebVoltageAB.TabIndex = 63
        Me.nebVoltageAB.Text = "0.0"
        Me.nebVoltageAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVoltageTHD_C
        '
        Me.lblVoltageTHD_C.AutoSize = True
        Me.lblVoltageTHD_C.Location = New System.Drawing.Point(12, 217)
        Me.lblVoltageTHD_C.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageTHD_C.Name = "lblVoltageTHD_C"
        Me.lblVoltageTHD_C.Size = New System.Drawing.Size(98, 13)
        Me.lblVoltageTHD_C.TabIndex = 32
        Me.lblVoltageTHD_C.Text = "Voltage THD L3, %"
        '
        'lblVoltageTHD_B
        '
        Me.lblVoltageTHD_B.AutoSize = True
        Me.lblVoltageTHD_B.Location = New System.Drawing.Point(12, 196)
        Me.lblVoltageTHD_B.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageTHD_B.Name = "lblVoltageTHD_B"
        Me.lblVoltageTHD_B.Size = New System.Drawing.Size(98, 13)
        Me.lblVoltageTHD_B.TabIndex = 31
        Me.lblVoltageTHD_B.Text = "Voltage THD L2, %"
        '
        'lblVoltageTHD_A
        '
        Me.lblVoltageTHD_A.AutoSize = True
        Me.lblVoltageTHD_A.Location = New System.Drawing.Point(12, 175)
        Me.lblVoltageTHD_A.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageTHD_A.Name = "lblVoltageTHD_A"
        Me.lblVoltageTHD_A.Size = New System.Drawing.Size(98, 13)
        Me.lblVoltageTHD_A.TabIndex = 30
        Me.lblVoltageTHD_A.Text = "Voltage THD L1, %"
        '
        'lblVoltageCN
        '
        Me.lblVoltageCN.AutoSize = True
        Me.lblVoltageCN.Location = New System.Drawing.Point(12, 144)
        Me.lblVoltageCN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageCN.Name = "lblVoltageCN"
        Me.lblVoltageCN.Size = New System.Drawing.Size(72, 13)
        Me.lblVoltageCN.TabIndex = 28
        Me.lblVoltageCN.Text = "Voltage V3, V"
        '
        'lblVoltageBN
        '
        Me.lblVoltageBN.AutoSize = True
        Me.lblVoltageBN.Location = New System.Drawing.Point(12, 123)
        Me.lblVoltageBN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageBN.Name = "lblVoltageBN"
        Me.lblVoltageBN.Size = New System.Drawing.Size(72, 13)
        Me.lblVoltageBN.TabIndex = 27
        Me.lblVoltageBN.Text = "Voltage V2, V"
        '
        'lblVoltageAN
        '
        Me.lblVoltageAN.AutoSize = True
        Me.lblVoltageAN.Location = New System.Drawing.Point(12, 102)
        Me.lblVoltageAN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageAN.Name = "lblVoltageAN"
        Me.lblVoltageAN.Size = New System.Drawing.Size(72, 13)
        Me.lblVoltageAN.TabIndex = 26
        Me.lblVoltageAN.Text = "Voltage V1, V"
        '
        'lblVoltageAC
        '
        Me.lblVoltageAC.AutoSize = True
        Me.lblVoltageAC.Location = New System.Drawing.Point(13, 71)
        Me.lblVoltageAC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageAC.Name = "lblVoltageAC"
        Me.lblVoltageAC.Size = New System.Drawing.Size(78, 13)
        Me.lblVoltageAC.TabIndex = 24
        Me.lblVoltageAC.Text = "Voltage V31, V"
        '
        'lblVoltageBC
        '
        Me.lblVoltageBC.AutoSize = True
        Me.lblVoltageBC.Location = New System.Drawing.Point(13, 50)
        Me.lblVoltageBC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageBC.Name = "lblVoltageBC"
        Me.lblVoltageBC.Size = New System.Drawing.Size(78, 13)
        Me.lblVoltageBC.TabIndex = 23
        Me.lblVoltageBC.Text = "Voltage V23, V"
        '
        'lblVoltageAB
        '
        Me.lblVoltageAB.AutoSize = True
        Me.lblVoltageAB.Location = New System.Drawing.Point(13, 29)
        Me.lblVoltageAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltageAB.Name = "lblVoltageAB"
        Me.lblVoltageAB.Size = New System.Drawing.Size(78, 13)
        Me.lblVoltageAB.TabIndex = 22
        Me.lblVoltageAB.Text = "Voltage V12, V"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.nebMaxRealPowerDemand)
        Me.UiGroupBox2.Controls.Add(Me.lblMaxRealPowerDemand)
        Me.UiGroupBox2.Controls.Add(Me.nebReactivePowerDemand)
        Me.UiGroupBox2.Controls.Add(Me.lblReactivePowerDemand)
        Me.UiGroupBox2.Controls.Add(Me.nebTotReactivePower)
        Me.UiGroupBox2.Controls.Add(Me.nebReactivePower_C)
        Me.UiGroupBox2.Controls.Add(Me.nebReactivePower_B)
        Me.UiGroupBox2.Controls.Add(Me.nebReactivePower_A)
        Me.UiGroupBox2.Controls.Add(Me.lblTotReativePower)
        Me.UiGroupBox2.Controls.Add(Me.lblReativePowerC)
        Me.UiGroupBox2.Controls.Add(Me.lblReativePowerB)
        Me.UiGroupBox2.Controls.Add(Me.lblReativePowerA)
        Me.UiGroupBox2.Controls.Add(Me.nebApparentPowerDemand)
        Me.UiGroupBox2.Controls.Add(Me.nebRealPowerDemand)
        Me.UiGroupBox2.Controls.Add(Me.lblApparentPowerDemand)
        Me.UiGroupBox2.Controls.Add(Me.lblRealPowerDemand)
        Me.UiGroupBox2.Controls.Add(Me.nebTotApparentPower)
        Me.UiGroupBox2.Controls.Add(Me.nebApparentPower_C)
        Me.UiGroupBox2.Controls.Add(Me.nebApparentPower_B)
        Me.UiGroupBox2.Controls.Add(Me.nebApparentPower_A)
        Me.UiGroupBox2.Controls.Add(Me.nebTotRealPower)
        Me.UiGroupBox2.Controls.Add(Me.nebRealPower_C)
        Me.UiGroupBox2.Controls.Add(Me.nebRealPower_B)
        Me.UiGroupBox2.Controls.Add(Me.nebRealPower_A)
        Me.UiGroupBox2.Controls.Add(Me.Label13)
        Me.UiGroupBox2.Controls.Add(Me.Label12)
        Me.UiGroupBox2.Controls.Add(Me.Label11)
        Me.UiGroupBox2.Controls.Add(Me.Label2)
        Me.UiGroupBox2.Controls.Add(Me.lblTotRealPower)
        Me.UiGroupBox2.Controls.Add(Me.lblRealPowerC)
        Me.UiGroupBox2.Controls.Add(Me.lblRealPowerB)
        Me.UiGroupBox2.Controls.Add(Me.lblRealPowerA)
        Me.UiGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox2.Location = New System.Drawing.Point(21, 128)
        Me.UiGroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(860, 152)
        Me.UiGroupBox2.TabIndex = 20
        Me.UiGroupBox2.Text = "Power"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'nebApparentPowerDemand
        '
        Me.nebApparentPowerDemand.BackColor = System.Drawing.Color.White
        Me.nebApparentPowerDemand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebApparentPowerDemand.Location = New System.Drawing.Point(737, 76)
        Me.nebApparentPowerDemand.Name = "nebApparentPowerDemand"
        Me.nebApparentPowerDemand.ReadOnly = True
        Me.nebApparentPowerDemand.Size = New System.Drawing.Size(105, 19)
        Me.nebApparentPowerDemand.TabIndex = 67
        Me.nebApparentPowerDemand.Text = "0.000"
        Me.nebApparentPowerDemand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebRealPowerDemand
        '
        Me.nebRealPowerDemand.BackColor = System.Drawing.Color.White
        Me.nebRealPowerDemand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebRealPowerDemand.Location = New System.Drawing.Point(143, 77)
        Me.nebRealPowerDemand.Name = "nebRealPowerDemand"
        Me.nebRealPowerDemand.ReadOnly = True
        Me.nebRealPowerDemand.Size = New System.Drawing.Size(105, 19)
        Me.nebRealPowerDemand.TabIndex = 66
        Me.nebRealPowerDemand.Text = "0.000"
        Me.nebRealPowerDemand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblApparentPowerDemand
        '
        Me.lblApparentPowerDemand.AutoSize = True
        Me.lblApparentPowerDemand.Location = New System.Drawing.Point(583, 79)
        Me.lblApparentPowerDemand.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblApparentPowerDemand.Name = "lblApparentPowerDemand"
        Me.lblApparentPowerDemand.Size = New System.Drawing.Size(126, 13)
        Me.lblApparentPowerDemand.TabIndex = 64
        Me.lblApparentPowerDemand.Text = "Apparent Power Demand"
        '
        'lblRealPowerDemand
        '
        Me.lblRealPowerDemand.AutoSize = True
        Me.lblRealPowerDemand.Location = New System.Drawing.Point(10, 80)
        Me.lblRealPowerDemand.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRealPowerDemand.Name = "lblRealPowerDemand"
        Me.lblRealPowerDemand.Size = New System.Drawing.Size(105, 13)
        Me.lblRealPowerDemand.TabIndex = 63
        Me.lblRealPowerDemand.Text = "Real Power Demand"
        '
        'nebTotApparentPower
        '
        Me.nebTotApparentPower.BackColor = System.Drawing.Color.White
        Me.nebTotApparentPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebTotApparentPower.Location = New System.Drawing.Point(737, 122)
        Me.nebTotApparentPower.Name = "nebTotApparentPower"
        Me.nebTotApparentPower.ReadOnly = True
        Me.nebTotApparentPower.Size = New System.Drawing.Size(105, 19)
        Me.nebTotApparentPower.TabIndex = 58
        Me.nebTotApparentPower.Text = "0.000"
        Me.nebTotApparentPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebApparentPower_C
        '
        Me.nebApparentPower_C.BackColor = System.Drawing.Color.White
        Me.nebApparentPower_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebApparentPower_C.Location = New System.Drawing.Point(737, 56)
        Me.nebApparentPower_C.Name = "nebApparentPower_C"
        Me.nebApparentPower_C.ReadOnly = True
        Me.nebApparentPower_C.Size = New System.Drawing.Size(105, 19)
        Me.nebApparentPower_C.TabIndex = 57
        Me.nebApparentPower_C.Text = "0.000"
        Me.nebApparentPower_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebApparentPower_B
        '
        Me.nebApparentPower_B.BackColor = System.Drawing.Color.White
        Me.nebApparentPower_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebApparentPower_B.Location = New System.Drawing.Point(737, 36)
        Me.nebApparentPower_B.Name = "nebApparentPower_B"
        Me.nebApparentPower_B.ReadOnly = True
        Me.nebApparentPower_B.Size = New System.Drawing.Size(105, 19)
        Me.nebApparentPower_B.TabIndex = 56
        Me.nebApparentPower_B.Text = "0.000"
        Me.nebApparentPower_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebApparentPower_A
        '
        Me.nebApparentPower_A.BackColor = System.Drawing.Color.White
        Me.nebApparentPower_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebApparentPower_A.Location = New System.Drawing.Point(737, 16)
        Me.nebApparentPower_A.Name = "nebApparentPower_A"
        Me.nebApparentPower_A.ReadOnly = True
        Me.nebApparentPower_A.Size = New System.Drawing.Size(105, 19)
        Me.nebApparentPower_A.TabIndex = 55
        Me.nebApparentPower_A.Text = "0.000"
        Me.nebApparentPower_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebTotRealPower
        '
        Me.nebTotRealPower.BackColor = System.Drawing.Color.White
        Me.nebTotRealPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebTotRealPower.Location = New System.Drawing.Point(143, 123)
        Me.nebTotRealPower.Name = "nebTotRealPower"
        Me.nebTotRealPower.ReadOnly = True
        Me.nebTotRealPower.Size = New System.Drawing.Size(105, 19)
        Me.nebTotRealPower.TabIndex = 54
        Me.nebTotRealPower.Text = "0.000"
        Me.nebTotRealPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebRealPower_C
        '
        Me.nebRealPower_C.BackColor = System.Drawing.Color.White
        Me.nebRealPower_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebRealPower_C.Location = New System.Drawing.Point(143, 57)
        Me.nebRealPower_C.Name = "nebRealPower_C"
        Me.nebRealPower_C.ReadOnly = True
        Me.nebRealPower_C.Size = New System.Drawing.Size(105, 19)
        Me.nebRealPower_C.TabIndex = 53
        Me.nebRealPower_C.Text = "0.000"
        Me.nebRealPower_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebRealPower_B
        '
        Me.nebRealPower_B.BackColor = System.Drawing.Color.White
        Me.nebRealPower_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebRealPower_B.Location = New System.Drawing.Point(143, 37)
        Me.nebRealPower_B.Name = "nebRealPower_B"
        Me.nebRealPower_B.ReadOnly = True
        Me.nebRealPower_B.Size = New System.Drawing.Size(105, 19)
        Me.nebRealPower_B.TabIndex = 52
        Me.nebRealPower_B.Text = "0.000"
        Me.nebRealPower_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebRealPower_A
        '
        Me.nebRealPower_A.BackColor = System.Drawing.Color.White
        Me.nebRealPower_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebRealPower_A.Location = New System.Drawing.Point(143, 17)
        Me.nebRealPower_A.Name = "nebRealPower_A"
        Me.nebRealPower_A.ReadOnly = True
        Me.nebRealPower_A.Size = New System.Drawing.Size(105, 19)
        Me.nebRealPower_A.TabIndex = 42
        Me.nebRealPower_A.Text = "0.000"
        Me.nebRealPower_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(583, 125)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Total Apparent Power, VA"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(583, 59)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Apparent Power L3, VA"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(583, 40)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(118, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Apparent Power L2, VA"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(583, 19)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Apparent Power L1, VA"
        '
        'lblTotRealPower
        '
        Me.lblTotRealPower.AutoSize = True
        Me.lblTotRealPower.Location = New System.Drawing.Point(7, 126)
        Me.lblTotRealPower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotRealPower.Name = "lblTotRealPower"
        Me.lblTotRealPower.Size = New System.Drawing.Size(106, 13)
        Me.lblTotRealPower.TabIndex = 13
        Me.lblTotRealPower.Text = "Total Real Power, W"
        '
        'lblRealPowerC
        '
        Me.lblRealPowerC.AutoSize = True
        Me.lblRealPowerC.Location = New System.Drawing.Point(10, 60)
        Me.lblRealPowerC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRealPowerC.Name = "lblRealPowerC"
        Me.lblRealPowerC.Size = New System.Drawing.Size(94, 13)
        Me.lblRealPowerC.TabIndex = 12
        Me.lblRealPowerC.Text = "Real Power L3, W"
        '
        'lblRealPowerB
        '
        Me.lblRealPowerB.AutoSize = True
        Me.lblRealPowerB.Location = New System.Drawing.Point(10, 40)
        Me.lblRealPowerB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRealPowerB.Name = "lblRealPowerB"
        Me.lblRealPowerB.Size = New System.Drawing.Size(94, 13)
        Me.lblRealPowerB.TabIndex = 11
        Me.lblRealPowerB.Text = "Real Power L2, W"
        '
        'lblRealPowerA
        '
        Me.lblRealPowerA.AutoSize = True
        Me.lblRealPowerA.Location = New System.Drawing.Point(10, 19)
        Me.lblRealPowerA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRealPowerA.Name = "lblRealPowerA"
        Me.lblRealPowerA.Size = New System.Drawing.Size(94, 13)
        Me.lblRealPowerA.TabIndex = 10
        Me.lblRealPowerA.Text = "Real Power L1, W"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.nebRealEnergyN)
        Me.UiGroupBox1.Controls.Add(Me.Label4)
        Me.UiGroupBox1.Controls.Add(Me.nebReactiveEnergyN)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.nebReactiveEnergyP)
        Me.UiGroupBox1.Controls.Add(Me.nebApparentEnergy)
        Me.UiGroupBox1.Controls.Add(Me.nebRealEnergyP)
        Me.UiGroupBox1.Controls.Add(Me.lblReactiveEnergy)
        Me.UiGroupBox1.Controls.Add(Me.lblApparentEnergy)
        Me.UiGroupBox1.Controls.Add(Me.lblRealEnergy)
        Me.UiGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox1.Location = New System.Drawing.Point(605, 285)
        Me.UiGroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(276, 155)
        Me.UiGroupBox1.TabIndex = 17
        Me.UiGroupBox1.Text = "Energy"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'nebRealEnergyN
        '
        Me.nebRealEnergyN.BackColor = System.Drawing.Color.White
        Me.nebRealEnergyN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebRealEnergyN.Location = New System.Drawing.Point(153, 43)
        Me.nebRealEnergyN.Name = "nebRealEnergyN"
        Me.nebRealEnergyN.ReadOnly = True
        Me.nebRealEnergyN.Size = New System.Drawing.Size(105, 19)
        Me.nebRealEnergyN.TabIndex = 80
        Me.nebRealEnergyN.Text = "0"
        Me.nebRealEnergyN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 49)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "Real Energy, - kWh"
        '
        'nebReactiveEnergyN
        '
        Me.nebReactiveEnergyN.BackColor = System.Drawing.Color.White
        Me.nebReactiveEnergyN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebReactiveEnergyN.Location = New System.Drawing.Point(153, 83)
        Me.nebReactiveEnergyN.Name = "nebReactiveEnergyN"
        Me.nebReactiveEnergyN.ReadOnly = True
        Me.nebReactiveEnergyN.Size = New System.Drawing.Size(105, 19)
        Me.nebReactiveEnergyN.TabIndex = 78
        Me.nebReactiveEnergyN.Text = "0"
        Me.nebReactiveEnergyN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 87)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 13)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "Reactive Energy, - kVArh"
        '
        'nebReactiveEnergyP
        '
        Me.nebReactiveEnergyP.BackColor = System.Drawing.Color.White
        Me.nebReactiveEnergyP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebReactiveEnergyP.Location = New System.Drawing.Point(153, 63)
        Me.nebReactiveEnergyP.Name = "nebReactiveEnergyP"
        Me.nebReactiveEnergyP.ReadOnly = True
        Me.nebReactiveEnergyP.Size = New System.Drawing.Size(105, 19)
        Me.nebReactiveEnergyP.TabIndex = 76
        Me.nebReactiveEnergyP.Text = "0"
        Me.nebReactiveEnergyP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebApparentEnergy
        '
        Me.nebApparentEnergy.BackColor = System.Drawing.Color.White
        Me.nebApparentEnergy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebApparentEnergy.Location = New System.Drawing.Point(153, 103)
        Me.nebApparentEnergy.Name = "nebApparentEnergy"
        Me.nebApparentEnergy.ReadOnly = True
        Me.nebApparentEnergy.Size = New System.Drawing.Size(105, 19)
        Me.nebApparentEnergy.TabIndex = 75
        Me.nebApparentEnergy.Text = "0"
        Me.nebApparentEnergy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebRealEnergyP
        '
        Me.nebRealEnergyP.BackColor = System.Drawing.Color.White
        Me.nebRealEnergyP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebRealEnergyP.Location = New System.Drawing.Point(153, 23)
        Me.nebRealEnergyP.Name = "nebRealEnergyP"
        Me.nebRealEnergyP.ReadOnly = True
        Me.nebRealEnergyP.Size = New System.Drawing.Size(105, 19)
        Me.nebRealEnergyP.TabIndex = 74
        Me.nebRealEnergyP.Text = "0"
        Me.nebRealEnergyP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReactiveEnergy
        '
        Me.lblReactiveEnergy.AutoSize = True
        Me.lblReactiveEnergy.Location = New System.Drawing.Point(15, 67)
        Me.lblReactiveEnergy.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReactiveEnergy.Name = "lblReactiveEnergy"
        Me.lblReactiveEnergy.Size = New System.Drawing.Size(130, 13)
        Me.lblReactiveEnergy.TabIndex = 9
        Me.lblReactiveEnergy.Text = "Reactive Energy, + kVArh"
        '
        'lblApparentEnergy
        '
        Me.lblApparentEnergy.AutoSize = True
        Me.lblApparentEnergy.Location = New System.Drawing.Point(15, 106)
        Me.lblApparentEnergy.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblApparentEnergy.Name = "lblApparentEnergy"
        Me.lblApparentEnergy.Size = New System.Drawing.Size(118, 13)
        Me.lblApparentEnergy.TabIndex = 8
        Me.lblApparentEnergy.Text = "Apparent Energy, kVAh"
        '
        'lblRealEnergy
        '
        Me.lblRealEnergy.AutoSize = True
        Me.lblRealEnergy.Location = New System.Drawing.Point(15, 29)
        Me.lblRealEnergy.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRealEnergy.Name = "lblRealEnergy"
        Me.lblRealEnergy.Size = New System.Drawing.Size(103, 13)
        Me.lblRealEnergy.TabIndex = 7
        Me.lblRealEnergy.Text = "Real Energy, + kWh"
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.Panel2)
        Me.UiTabPage2.Icon = CType(resources.GetObject("UiTabPage2.Icon"), System.Drawing.Icon)
        Me.UiTabPage2.Location = New System.Drawing.Point(1, 27)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(899, 632)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Meter Settings"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Panel2.Controls.Add(Me.GridEX1)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(899, 632)
        Me.Panel2.TabIndex = 1
        '
        'GridEX1
        '
        Me.GridEX1.AllowCardSizing = False
        Me.GridEX1.AllowColumnDrag = False
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer))
        GridEX1_DesignTimeLayout.LayoutString = resources.GetString("GridEX1_DesignTimeLayout.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEX1_DesignTimeLayout
        Me.GridEX1.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.TabToNextCell
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GridLineColor = System.Drawing.Color.LightSteelBlue
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.HeaderFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.GridEX1.HeaderFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.GridEX1.Location = New System.Drawing.Point(20, 110)
        Me.GridEX1.Margin = New System.Windows.Forms.Padding(4)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.ScrollBarWidth = 17
        Me.GridEX1.Size = New System.Drawing.Size(862, 488)
        Me.GridEX1.TabIndex = 55
        Me.GridEX1.VisualStyle = Janus.Windows.GridEX.VisualStyle.VS2005
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.StatusLabel4)
        Me.GroupBox1.Controls.Add(Me.StatusLabel5)
        Me.GroupBox1.Controls.Add(Me.StatusLabel6)
        Me.GroupBox1.Controls.Add(Me.btnReadSetting)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(20, 13)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(862, 75)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Read Status"
        '
        'StatusLabel4
        '
        Me.StatusLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusLabel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusLabel4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel4.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel4.Location = New System.Drawing.Point(10, 29)
        Me.StatusLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel4.Name = "StatusLabel4"
        Me.StatusLabel4.Size = New System.Drawing.Size(250, 21)
        Me.StatusLabel4.TabIndex = 50
        Me.StatusLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabel5
        '
        Me.StatusLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusLabel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusLabel5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusLabel5.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel5.Location = New System.Drawing.Point(268, 28)
        Me.StatusLabel5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel5.Name = "StatusLabel5"
        Me.StatusLabel5.Size = New System.Drawing.Size(229, 22)
        Me.StatusLabel5.TabIndex = 49
        Me.StatusLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabel6
        '
        Me.StatusLabel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusLabel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusLabel6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusLabel6.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel6.Location = New System.Drawing.Point(505, 28)
        Me.StatusLabel6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel6.Name = "StatusLabel6"
        Me.StatusLabel6.Size = New System.Drawing.Size(88, 21)
        Me.StatusLabel6.TabIndex = 48
        Me.StatusLabel6.Text = "Port: Close"
        Me.StatusLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnReadSetting
        '
        Me.btnReadSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnReadSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadSetting.Location = New System.Drawing.Point(715, 17)
        Me.btnReadSetting.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReadSetting.Name = "btnReadSetting"
        Me.btnReadSetting.Size = New System.Drawing.Size(139, 32)
        Me.btnReadSetting.TabIndex = 3
        Me.btnReadSetting.Text = "Read Setting"
        Me.btnReadSetting.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'Timer4
        '
        Me.Timer4.Enabled = True
        Me.Timer4.Interval = 5000
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1000
        '
        'nebReactivePowerDemand
        '
        Me.nebReactivePowerDemand.BackColor = System.Drawing.Color.White
        Me.nebReactivePowerDemand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebReactivePowerDemand.Location = New System.Drawing.Point(440, 75)
        Me.nebReactivePowerDemand.Name = "nebReactivePowerDemand"
        Me.nebReactivePowerDemand.ReadOnly = True
        Me.nebReactivePowerDemand.Size = New System.Drawing.Size(105, 19)
        Me.nebReactivePowerDemand.TabIndex = 78
        Me.nebReactivePowerDemand.Text = "0.000"
        Me.nebReactivePowerDemand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReactivePowerDemand
        '
        Me.lblReactivePowerDemand.AutoSize = True
        Me.lblReactivePowerDemand.Location = New System.Drawing.Point(286, 79)
        Me.lblReactivePowerDemand.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReactivePowerDemand.Name = "lblReactivePowerDemand"
        Me.lblReactivePowerDemand.Size = New System.Drawing.Size(126, 13)
        Me.lblReactivePowerDemand.TabIndex = 77
        Me.lblReactivePowerDemand.Text = "Reactive Power Demand"
        '
        'nebTotReactivePower
        '
        Me.nebTotReactivePower.BackColor = System.Drawing.Color.White
        Me.nebTotReactivePower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebTotReactivePower.Location = New System.Drawing.Point(440, 121)
        Me.nebTotReactivePower.Name = "nebTotReactivePower"
        Me.nebTotReactivePower.ReadOnly = True
        Me.nebTotReactivePower.Size = New System.Drawing.Size(105, 19)
        Me.nebTotReactivePower.TabIndex = 76
        Me.nebTotReactivePower.Text = "0.000"
        Me.nebTotReactivePower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebReactivePower_C
        '
        Me.nebReactivePower_C.BackColor = System.Drawing.Color.White
        Me.nebReactivePower_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebReactivePower_C.Location = New System.Drawing.Point(440, 55)
        Me.nebReactivePower_C.Name = "nebReactivePower_C"
        Me.nebReactivePower_C.ReadOnly = True
        Me.nebReactivePower_C.Size = New System.Drawing.Size(105, 19)
        Me.nebReactivePower_C.TabIndex = 75
        Me.nebReactivePower_C.Text = "0.000"
        Me.nebReactivePower_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebReactivePower_B
        '
        Me.nebReactivePower_B.BackColor = System.Drawing.Color.White
        Me.nebReactivePower_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebReactivePower_B.Location = New System.Drawing.Point(440, 35)
        Me.nebReactivePower_B.Name = "nebReactivePower_B"
        Me.nebReactivePower_B.ReadOnly = True
        Me.nebReactivePower_B.Size = New System.Drawing.Size(105, 19)
        Me.nebReactivePower_B.TabIndex = 74
        Me.nebReactivePower_B.Text = "0.000"
        Me.nebReactivePower_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nebReactivePower_A
        '
        Me.nebReactivePower_A.BackColor = System.Drawing.Color.White
        Me.nebReactivePower_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebReactivePower_A.Location = New System.Drawing.Point(440, 15)
        Me.nebReactivePower_A.Name = "nebReactivePower_A"
        Me.nebReactivePower_A.ReadOnly = True
        Me.nebReactivePower_A.Size = New System.Drawing.Size(105, 19)
        Me.nebReactivePower_A.TabIndex = 73
        Me.nebReactivePower_A.Text = "0.000"
        Me.nebReactivePower_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotReativePower
        '
        Me.lblTotReativePower.AutoSize = True
        Me.lblTotReativePower.Location = New System.Drawing.Point(286, 124)
        Me.lblTotReativePower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotReativePower.Name = "lblTotReativePower"
        Me.lblTotReativePower.Size = New System.Drawing.Size(133, 13)
        Me.lblTotReativePower.TabIndex = 72
        Me.lblTotReativePower.Text = "Total Reactive Power, VAr"
        '
        'lblReativePowerC
        '
        Me.lblReativePowerC.AutoSize = True
        Me.lblReativePowerC.Location = New System.Drawing.Point(286, 59)
        Me.lblReativePowerC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReativePowerC.Name = "lblReativePowerC"
        Me.lblReativePowerC.Size = New System.Drawing.Size(121, 13)
        Me.lblReativePowerC.TabIndex = 71
        Me.lblReativePowerC.Text = "Reactive Power L3, VAr"
        '
        'lblReativePowerB
        '
        Me.lblReativePowerB.AutoSize = True
        Me.lblReativePowerB.Location = New System.Drawing.Point(286, 39)
        Me.lblReativePowerB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReativePowerB.Name = "lblReativePowerB"
        Me.lblReativePowerB.Size = New System.Drawing.Size(121, 13)
        Me.lblReativePowerB.TabIndex = 70
        Me.lblReativePowerB.Text = "Reactive Power L2, VAr"
        '
        'lblReativePowerA
        '
        Me.lblReativePowerA.AutoSize = True
        Me.lblReativePowerA.Location = New System.Drawing.Point(286, 19)
        Me.lblReativePowerA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReativePowerA.Name = "lblReativePowerA"
        Me.lblReativePowerA.Size = New System.Drawing.Size(121, 13)
        Me.lblReativePowerA.TabIndex = 69
        Me.lblReativePowerA.Text = "Reactive Power L1, VAr"
        '
        'nebMaxRealPowerDemand
        '
        Me.nebMaxRealPowerDemand.BackColor = System.Drawing.Color.White
        Me.nebMaxRealPowerDemand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nebMaxRealPowerDemand.Location = New System.Drawing.Point(143, 97)
        Me.nebMaxRealPowerDemand.Name = "nebMaxRealPowerDemand"
        Me.nebMaxRealPowerDemand.ReadOnly = True
        Me.nebMaxRealPowerDemand.Size = New System.Drawing.Size(105, 19)
        Me.nebMaxRealPowerDemand.TabIndex = 80
        Me.nebMaxRealPowerDemand.Text = "0.000"
        Me.nebMaxRealPowerDemand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMaxRealPowerDemand
        '
        Me.lblMaxRealPowerDemand.AutoSize = True
        Me.lblMaxRealPowerDemand.Location = New System.Drawing.Point(10, 100)
        Me.lblMaxRealPowerDemand.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMaxRealPowerDemand.Name = "lblMaxRealPowerDemand"
        Me.lblMaxRealPowerDemand.Size = New System.Drawing.Size(128, 13)
        Me.lblMaxRealPowerDemand.TabIndex = 79
        Me.lblMaxRealPowerDemand.Text = "Max Real Power Demand"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 32.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1090, 687)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.explorerBarHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.ctrNoOfMeter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrAutoUpdateInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.UiGroupBox3.PerformLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        Me.UiGroupBox4.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        Me.UiTabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
