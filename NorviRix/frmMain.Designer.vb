Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cboTempUnits = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.scrInputData = New System.Windows.Forms.SplitContainer
        Me.txtTotalWidthOfKeepers = New System.Windows.Forms.TextBox
        Me.txtBondAgentFilmThk = New System.Windows.Forms.TextBox
        Me.txtNumberOfKeepers = New System.Windows.Forms.TextBox
        Me.cboTypeOfStaxl = New System.Windows.Forms.ComboBox
        Me.cboBondingAgent = New System.Windows.Forms.ComboBox
        Me.cboGroovedBearingStyle = New System.Windows.Forms.ComboBox
        Me.cboTypeOfInstallation = New System.Windows.Forms.ComboBox
        Me.txtMaximumOperatingTemperature = New System.Windows.Forms.TextBox
        Me.cboTypeOfLubrication = New System.Windows.Forms.ComboBox
        Me.cboGradeOfElreria = New System.Windows.Forms.ComboBox
        Me.txtMinimumOperatingTemperature = New System.Windows.Forms.TextBox
        Me.cboTypeOfService = New System.Windows.Forms.ComboBox
        Me.txtMachineShopAmbientTemperature = New System.Windows.Forms.TextBox
        Me.chkAutomaticTemperature = New System.Windows.Forms.CheckBox
        Me.lblUnit10 = New System.Windows.Forms.Label
        Me.lblUnit09 = New System.Windows.Forms.Label
        Me.lblTempUnit01 = New System.Windows.Forms.Label
        Me.lblUnit02 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblUnit01 = New System.Windows.Forms.Label
        Me.lblBondingAgentFilmThickness = New System.Windows.Forms.Label
        Me.lblBondingAgent = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.grpPumpClearance = New System.Windows.Forms.GroupBox
        Me.txtAllowanceForStackUpTolerance = New System.Windows.Forms.TextBox
        Me.lblUnit08 = New System.Windows.Forms.Label
        Me.rbPumpUserDefindedClearance = New System.Windows.Forms.RadioButton
        Me.rbPumpElreriaMiniumClearance = New System.Windows.Forms.RadioButton
        Me.txtLoadOnBearing = New System.Windows.Forms.TextBox
        Me.txtShaftSpeed = New System.Windows.Forms.TextBox
        Me.txtRequiredDryStartTime = New System.Windows.Forms.TextBox
        Me.txtHousingLength = New System.Windows.Forms.TextBox
        Me.txtMinHousingDia = New System.Windows.Forms.TextBox
        Me.txtMaxHousingDia = New System.Windows.Forms.TextBox
        Me.txtMaxShaftDia = New System.Windows.Forms.TextBox
        Me.cboLinearUnits = New System.Windows.Forms.ComboBox
        Me.grpRudderBearingDefaultTemperature = New System.Windows.Forms.GroupBox
        Me.rbRudderPintleBearing = New System.Windows.Forms.RadioButton
        Me.rbRudderStockBearing = New System.Windows.Forms.RadioButton
        Me.grpGM2401ThicknessOfComposite = New System.Windows.Forms.GroupBox
        Me.txtGM2401Thk = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblUnit07 = New System.Windows.Forms.Label
        Me.rbCompositeCustom = New System.Windows.Forms.RadioButton
        Me.rbCompositeStandard = New System.Windows.Forms.RadioButton
        Me.chkMinHousingDiameter = New System.Windows.Forms.CheckBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblMassUnit01 = New System.Windows.Forms.Label
        Me.lblUnit06 = New System.Windows.Forms.Label
        Me.lblUnit05 = New System.Windows.Forms.Label
        Me.lblUnit04 = New System.Windows.Forms.Label
        Me.lblUnit03 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblRequiredDryStartTime = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmGeneralInformation = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmInputData = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmResults = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmTemperatureChart = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomizeTemperatureChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsiASizePaper = New System.Windows.Forms.ToolStripMenuItem
        Me.tsiA4SizePaper = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmDataFile = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.STAXLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DovetailStaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TemperatureDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchForHelpOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbNew = New System.Windows.Forms.ToolStripButton
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbG = New System.Windows.Forms.ToolStripButton
        Me.tsbI = New System.Windows.Forms.ToolStripButton
        Me.tsbR = New System.Windows.Forms.ToolStripButton
        Me.tsbT = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssDate = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblHeader = New System.Windows.Forms.Label
        Me.rtbResults = New System.Windows.Forms.RichTextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.dgvTemperatureChart = New System.Windows.Forms.DataGridView
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ofdDataFile = New System.Windows.Forms.OpenFileDialog
        CType(Me.scrInputData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scrInputData.Panel1.SuspendLayout()
        Me.scrInputData.Panel2.SuspendLayout()
        Me.scrInputData.SuspendLayout()
        Me.grpPumpClearance.SuspendLayout()
        Me.grpRudderBearingDefaultTemperature.SuspendLayout()
        Me.grpGM2401ThicknessOfComposite.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvTemperatureChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboTempUnits
        '
        Me.cboTempUnits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTempUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTempUnits.FormattingEnabled = True
        Me.cboTempUnits.Location = New System.Drawing.Point(150, 330)
        Me.cboTempUnits.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.cboTempUnits.Name = "cboTempUnits"
        Me.cboTempUnits.Size = New System.Drawing.Size(159, 21)
        Me.cboTempUnits.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(2, 335)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Temperature Scale"
        '
        'scrInputData
        '
        Me.scrInputData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scrInputData.Location = New System.Drawing.Point(9, 87)
        Me.scrInputData.Margin = New System.Windows.Forms.Padding(2)
        Me.scrInputData.Name = "scrInputData"
        '
        'scrInputData.Panel1
        '
        Me.scrInputData.Panel1.Controls.Add(Me.txtTotalWidthOfKeepers)
        Me.scrInputData.Panel1.Controls.Add(Me.txtBondAgentFilmThk)
        Me.scrInputData.Panel1.Controls.Add(Me.txtNumberOfKeepers)
        Me.scrInputData.Panel1.Controls.Add(Me.cboTypeOfStaxl)
        Me.scrInputData.Panel1.Controls.Add(Me.cboBondingAgent)
        Me.scrInputData.Panel1.Controls.Add(Me.cboGroovedBearingStyle)
        Me.scrInputData.Panel1.Controls.Add(Me.cboTempUnits)
        Me.scrInputData.Panel1.Controls.Add(Me.cboTypeOfInstallation)
        Me.scrInputData.Panel1.Controls.Add(Me.txtMaximumOperatingTemperature)
        Me.scrInputData.Panel1.Controls.Add(Me.cboTypeOfLubrication)
        Me.scrInputData.Panel1.Controls.Add(Me.cboGradeOfElreria)
        Me.scrInputData.Panel1.Controls.Add(Me.txtMinimumOperatingTemperature)
        Me.scrInputData.Panel1.Controls.Add(Me.cboTypeOfService)
        Me.scrInputData.Panel1.Controls.Add(Me.txtMachineShopAmbientTemperature)
        Me.scrInputData.Panel1.Controls.Add(Me.chkAutomaticTemperature)
        Me.scrInputData.Panel1.Controls.Add(Me.lblUnit10)
        Me.scrInputData.Panel1.Controls.Add(Me.lblUnit09)
        Me.scrInputData.Panel1.Controls.Add(Me.lblTempUnit01)
        Me.scrInputData.Panel1.Controls.Add(Me.lblUnit02)
        Me.scrInputData.Panel1.Controls.Add(Me.Label20)
        Me.scrInputData.Panel1.Controls.Add(Me.Label19)
        Me.scrInputData.Panel1.Controls.Add(Me.Label23)
        Me.scrInputData.Panel1.Controls.Add(Me.lblUnit01)
        Me.scrInputData.Panel1.Controls.Add(Me.lblBondingAgentFilmThickness)
        Me.scrInputData.Panel1.Controls.Add(Me.lblBondingAgent)
        Me.scrInputData.Panel1.Controls.Add(Me.Label6)
        Me.scrInputData.Panel1.Controls.Add(Me.Label12)
        Me.scrInputData.Panel1.Controls.Add(Me.Label5)
        Me.scrInputData.Panel1.Controls.Add(Me.label4)
        Me.scrInputData.Panel1.Controls.Add(Me.Label11)
        Me.scrInputData.Panel1.Controls.Add(Me.label3)
        Me.scrInputData.Panel1.Controls.Add(Me.Label2)
        Me.scrInputData.Panel1.Controls.Add(Me.Label13)
        Me.scrInputData.Panel1.Controls.Add(Me.Label14)
        '
        'scrInputData.Panel2
        '
        Me.scrInputData.Panel2.Controls.Add(Me.grpPumpClearance)
        Me.scrInputData.Panel2.Controls.Add(Me.txtLoadOnBearing)
        Me.scrInputData.Panel2.Controls.Add(Me.txtShaftSpeed)
        Me.scrInputData.Panel2.Controls.Add(Me.txtRequiredDryStartTime)
        Me.scrInputData.Panel2.Controls.Add(Me.txtHousingLength)
        Me.scrInputData.Panel2.Controls.Add(Me.txtMinHousingDia)
        Me.scrInputData.Panel2.Controls.Add(Me.txtMaxHousingDia)
        Me.scrInputData.Panel2.Controls.Add(Me.txtMaxShaftDia)
        Me.scrInputData.Panel2.Controls.Add(Me.cboLinearUnits)
        Me.scrInputData.Panel2.Controls.Add(Me.grpRudderBearingDefaultTemperature)
        Me.scrInputData.Panel2.Controls.Add(Me.grpGM2401ThicknessOfComposite)
        Me.scrInputData.Panel2.Controls.Add(Me.chkMinHousingDiameter)
        Me.scrInputData.Panel2.Controls.Add(Me.Label35)
        Me.scrInputData.Panel2.Controls.Add(Me.lblMassUnit01)
        Me.scrInputData.Panel2.Controls.Add(Me.lblUnit06)
        Me.scrInputData.Panel2.Controls.Add(Me.lblUnit05)
        Me.scrInputData.Panel2.Controls.Add(Me.lblUnit04)
        Me.scrInputData.Panel2.Controls.Add(Me.lblUnit03)
        Me.scrInputData.Panel2.Controls.Add(Me.Label17)
        Me.scrInputData.Panel2.Controls.Add(Me.Label16)
        Me.scrInputData.Panel2.Controls.Add(Me.lblRequiredDryStartTime)
        Me.scrInputData.Panel2.Controls.Add(Me.Label10)
        Me.scrInputData.Panel2.Controls.Add(Me.Label9)
        Me.scrInputData.Panel2.Controls.Add(Me.Label8)
        Me.scrInputData.Panel2.Controls.Add(Me.Label7)
        Me.scrInputData.Panel2.Controls.Add(Me.Label1)
        Me.scrInputData.Size = New System.Drawing.Size(691, 581)
        Me.scrInputData.SplitterDistance = 338
        Me.scrInputData.SplitterWidth = 12
        Me.scrInputData.TabIndex = 4
        Me.scrInputData.TabStop = False
        '
        'txtTotalWidthOfKeepers
        '
        Me.txtTotalWidthOfKeepers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalWidthOfKeepers.Enabled = False
        Me.txtTotalWidthOfKeepers.Location = New System.Drawing.Point(150, 298)
        Me.txtTotalWidthOfKeepers.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.txtTotalWidthOfKeepers.Name = "txtTotalWidthOfKeepers"
        Me.txtTotalWidthOfKeepers.Size = New System.Drawing.Size(159, 20)
        Me.txtTotalWidthOfKeepers.TabIndex = 9
        Me.txtTotalWidthOfKeepers.Text = "0.00"
        Me.txtTotalWidthOfKeepers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBondAgentFilmThk
        '
        Me.txtBondAgentFilmThk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBondAgentFilmThk.Enabled = False
        Me.txtBondAgentFilmThk.Location = New System.Drawing.Point(150, 202)
        Me.txtBondAgentFilmThk.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBondAgentFilmThk.Name = "txtBondAgentFilmThk"
        Me.txtBondAgentFilmThk.Size = New System.Drawing.Size(159, 20)
        Me.txtBondAgentFilmThk.TabIndex = 6
        Me.txtBondAgentFilmThk.Text = "0.381"
        Me.txtBondAgentFilmThk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumberOfKeepers
        '
        Me.txtNumberOfKeepers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumberOfKeepers.Enabled = False
        Me.txtNumberOfKeepers.Location = New System.Drawing.Point(150, 266)
        Me.txtNumberOfKeepers.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.txtNumberOfKeepers.Name = "txtNumberOfKeepers"
        Me.txtNumberOfKeepers.Size = New System.Drawing.Size(159, 20)
        Me.txtNumberOfKeepers.TabIndex = 8
        Me.txtNumberOfKeepers.Text = "0"
        Me.txtNumberOfKeepers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboTypeOfStaxl
        '
        Me.cboTypeOfStaxl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTypeOfStaxl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeOfStaxl.Enabled = False
        Me.cboTypeOfStaxl.FormattingEnabled = True
        Me.cboTypeOfStaxl.Location = New System.Drawing.Point(150, 234)
        Me.cboTypeOfStaxl.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.cboTypeOfStaxl.Name = "cboTypeOfStaxl"
        Me.cboTypeOfStaxl.Size = New System.Drawing.Size(159, 21)
        Me.cboTypeOfStaxl.TabIndex = 7
        '
        'cboBondingAgent
        '
        Me.cboBondingAgent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBondingAgent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBondingAgent.Enabled = False
        Me.cboBondingAgent.FormattingEnabled = True
        Me.cboBondingAgent.Location = New System.Drawing.Point(150, 170)
        Me.cboBondingAgent.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.cboBondingAgent.Name = "cboBondingAgent"
        Me.cboBondingAgent.Size = New System.Drawing.Size(159, 21)
        Me.cboBondingAgent.TabIndex = 5
        '
        'cboGroovedBearingStyle
        '
        Me.cboGroovedBearingStyle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGroovedBearingStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroovedBearingStyle.FormattingEnabled = True
        Me.cboGroovedBearingStyle.Location = New System.Drawing.Point(150, 138)
        Me.cboGroovedBearingStyle.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.cboGroovedBearingStyle.Name = "cboGroovedBearingStyle"
        Me.cboGroovedBearingStyle.Size = New System.Drawing.Size(180, 21)
        Me.cboGroovedBearingStyle.TabIndex = 4
        '
        'cboTypeOfInstallation
        '
        Me.cboTypeOfInstallation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTypeOfInstallation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeOfInstallation.FormattingEnabled = True
        Me.cboTypeOfInstallation.Location = New System.Drawing.Point(150, 106)
        Me.cboTypeOfInstallation.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.cboTypeOfInstallation.Name = "cboTypeOfInstallation"
        Me.cboTypeOfInstallation.Size = New System.Drawing.Size(180, 21)
        Me.cboTypeOfInstallation.TabIndex = 3
        '
        'txtMaximumOperatingTemperature
        '
        Me.txtMaximumOperatingTemperature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaximumOperatingTemperature.Location = New System.Drawing.Point(150, 362)
        Me.txtMaximumOperatingTemperature.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.txtMaximumOperatingTemperature.Name = "txtMaximumOperatingTemperature"
        Me.txtMaximumOperatingTemperature.Size = New System.Drawing.Size(159, 20)
        Me.txtMaximumOperatingTemperature.TabIndex = 11
        Me.txtMaximumOperatingTemperature.Text = "45"
        Me.txtMaximumOperatingTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboTypeOfLubrication
        '
        Me.cboTypeOfLubrication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTypeOfLubrication.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeOfLubrication.FormattingEnabled = True
        Me.cboTypeOfLubrication.Location = New System.Drawing.Point(150, 74)
        Me.cboTypeOfLubrication.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.cboTypeOfLubrication.Name = "cboTypeOfLubrication"
        Me.cboTypeOfLubrication.Size = New System.Drawing.Size(180, 21)
        Me.cboTypeOfLubrication.TabIndex = 2
        '
        'cboGradeOfElreria
        '
        Me.cboGradeOfElreria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGradeOfElreria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGradeOfElreria.FormattingEnabled = True
        Me.cboGradeOfElreria.Location = New System.Drawing.Point(150, 42)
        Me.cboGradeOfElreria.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.cboGradeOfElreria.Name = "cboGradeOfElreria"
        Me.cboGradeOfElreria.Size = New System.Drawing.Size(180, 21)
        Me.cboGradeOfElreria.TabIndex = 1
        '
        'txtMinimumOperatingTemperature
        '
        Me.txtMinimumOperatingTemperature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMinimumOperatingTemperature.Location = New System.Drawing.Point(150, 394)
        Me.txtMinimumOperatingTemperature.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.txtMinimumOperatingTemperature.Name = "txtMinimumOperatingTemperature"
        Me.txtMinimumOperatingTemperature.Size = New System.Drawing.Size(159, 20)
        Me.txtMinimumOperatingTemperature.TabIndex = 12
        Me.txtMinimumOperatingTemperature.Text = "-2"
        Me.txtMinimumOperatingTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboTypeOfService
        '
        Me.cboTypeOfService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTypeOfService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeOfService.FormattingEnabled = True
        Me.cboTypeOfService.Location = New System.Drawing.Point(150, 10)
        Me.cboTypeOfService.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.cboTypeOfService.Name = "cboTypeOfService"
        Me.cboTypeOfService.Size = New System.Drawing.Size(180, 21)
        Me.cboTypeOfService.TabIndex = 0
        '
        'txtMachineShopAmbientTemperature
        '
        Me.txtMachineShopAmbientTemperature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMachineShopAmbientTemperature.Location = New System.Drawing.Point(150, 426)
        Me.txtMachineShopAmbientTemperature.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.txtMachineShopAmbientTemperature.Name = "txtMachineShopAmbientTemperature"
        Me.txtMachineShopAmbientTemperature.Size = New System.Drawing.Size(159, 20)
        Me.txtMachineShopAmbientTemperature.TabIndex = 13
        Me.txtMachineShopAmbientTemperature.Text = "21"
        Me.txtMachineShopAmbientTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAutomaticTemperature
        '
        Me.chkAutomaticTemperature.AutoSize = True
        Me.chkAutomaticTemperature.BackColor = System.Drawing.Color.Transparent
        Me.chkAutomaticTemperature.Location = New System.Drawing.Point(5, 480)
        Me.chkAutomaticTemperature.Margin = New System.Windows.Forms.Padding(2)
        Me.chkAutomaticTemperature.Name = "chkAutomaticTemperature"
        Me.chkAutomaticTemperature.Size = New System.Drawing.Size(162, 17)
        Me.chkAutomaticTemperature.TabIndex = 62
        Me.chkAutomaticTemperature.TabStop = False
        Me.chkAutomaticTemperature.Text = "Provide Default Temperature"
        Me.chkAutomaticTemperature.UseVisualStyleBackColor = False
        '
        'lblUnit10
        '
        Me.lblUnit10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit10.AutoSize = True
        Me.lblUnit10.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit10.Location = New System.Drawing.Point(312, 429)
        Me.lblUnit10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit10.Name = "lblUnit10"
        Me.lblUnit10.Size = New System.Drawing.Size(18, 13)
        Me.lblUnit10.TabIndex = 61
        Me.lblUnit10.Text = "°C"
        '
        'lblUnit09
        '
        Me.lblUnit09.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit09.AutoSize = True
        Me.lblUnit09.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit09.Location = New System.Drawing.Point(312, 397)
        Me.lblUnit09.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit09.Name = "lblUnit09"
        Me.lblUnit09.Size = New System.Drawing.Size(18, 13)
        Me.lblUnit09.TabIndex = 60
        Me.lblUnit09.Text = "°C"
        '
        'lblTempUnit01
        '
        Me.lblTempUnit01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTempUnit01.AutoSize = True
        Me.lblTempUnit01.BackColor = System.Drawing.Color.Transparent
        Me.lblTempUnit01.Location = New System.Drawing.Point(312, 365)
        Me.lblTempUnit01.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTempUnit01.Name = "lblTempUnit01"
        Me.lblTempUnit01.Size = New System.Drawing.Size(18, 13)
        Me.lblTempUnit01.TabIndex = 59
        Me.lblTempUnit01.Text = "°C"
        '
        'lblUnit02
        '
        Me.lblUnit02.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit02.AutoSize = True
        Me.lblUnit02.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit02.Enabled = False
        Me.lblUnit02.Location = New System.Drawing.Point(312, 301)
        Me.lblUnit02.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit02.Name = "lblUnit02"
        Me.lblUnit02.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit02.TabIndex = 58
        Me.lblUnit02.Text = "mm"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Enabled = False
        Me.Label20.Location = New System.Drawing.Point(2, 301)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(116, 13)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "Total Width of Keepers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Enabled = False
        Me.Label19.Location = New System.Drawing.Point(2, 269)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 13)
        Me.Label19.TabIndex = 55
        Me.Label19.Text = "Number of Keepers"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Enabled = False
        Me.Label23.Location = New System.Drawing.Point(2, 237)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 13)
        Me.Label23.TabIndex = 53
        Me.Label23.Text = "Type of STAXL"
        '
        'lblUnit01
        '
        Me.lblUnit01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit01.AutoSize = True
        Me.lblUnit01.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit01.Enabled = False
        Me.lblUnit01.Location = New System.Drawing.Point(312, 205)
        Me.lblUnit01.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit01.Name = "lblUnit01"
        Me.lblUnit01.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit01.TabIndex = 51
        Me.lblUnit01.Text = "mm"
        '
        'lblBondingAgentFilmThickness
        '
        Me.lblBondingAgentFilmThickness.AutoSize = True
        Me.lblBondingAgentFilmThickness.BackColor = System.Drawing.Color.Transparent
        Me.lblBondingAgentFilmThickness.Enabled = False
        Me.lblBondingAgentFilmThickness.Location = New System.Drawing.Point(2, 200)
        Me.lblBondingAgentFilmThickness.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBondingAgentFilmThickness.Name = "lblBondingAgentFilmThickness"
        Me.lblBondingAgentFilmThickness.Size = New System.Drawing.Size(98, 26)
        Me.lblBondingAgentFilmThickness.TabIndex = 49
        Me.lblBondingAgentFilmThickness.Text = "Bonding Agent Film" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Thickness"
        '
        'lblBondingAgent
        '
        Me.lblBondingAgent.AutoSize = True
        Me.lblBondingAgent.BackColor = System.Drawing.Color.Transparent
        Me.lblBondingAgent.Enabled = False
        Me.lblBondingAgent.Location = New System.Drawing.Point(1, 173)
        Me.lblBondingAgent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBondingAgent.Name = "lblBondingAgent"
        Me.lblBondingAgent.Size = New System.Drawing.Size(77, 13)
        Me.lblBondingAgent.TabIndex = 48
        Me.lblBondingAgent.Text = "Bonding Agent"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(1, 141)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Grooved Bearing Style"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(2, 109)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Type of Installation"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Location = New System.Drawing.Point(2, 77)
        Me.label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(98, 13)
        Me.label4.TabIndex = 42
        Me.label4.Text = "Type of Lubrication"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(2, 362)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 26)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Maximum Operating" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Temperature"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Location = New System.Drawing.Point(2, 45)
        Me.label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(91, 13)
        Me.label3.TabIndex = 40
        Me.label3.Text = "Grade of Elreria"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(2, 13)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Type of Service"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(1, 394)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 26)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Minimum Operating" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Temperature"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(2, 426)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 26)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Machine Shop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ambient Temperature"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpPumpClearance
        '
        Me.grpPumpClearance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPumpClearance.Controls.Add(Me.txtAllowanceForStackUpTolerance)
        Me.grpPumpClearance.Controls.Add(Me.lblUnit08)
        Me.grpPumpClearance.Controls.Add(Me.rbPumpUserDefindedClearance)
        Me.grpPumpClearance.Controls.Add(Me.rbPumpElreriaMiniumClearance)
        Me.grpPumpClearance.Enabled = False
        Me.grpPumpClearance.Location = New System.Drawing.Point(5, 475)
        Me.grpPumpClearance.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.grpPumpClearance.Name = "grpPumpClearance"
        Me.grpPumpClearance.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPumpClearance.Size = New System.Drawing.Size(310, 102)
        Me.grpPumpClearance.TabIndex = 25
        Me.grpPumpClearance.TabStop = False
        Me.grpPumpClearance.Text = "Pump Adjusted Installed Running Clearance"
        '
        'txtAllowanceForStackUpTolerance
        '
        Me.txtAllowanceForStackUpTolerance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAllowanceForStackUpTolerance.Location = New System.Drawing.Point(106, 71)
        Me.txtAllowanceForStackUpTolerance.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAllowanceForStackUpTolerance.Name = "txtAllowanceForStackUpTolerance"
        Me.txtAllowanceForStackUpTolerance.Size = New System.Drawing.Size(157, 20)
        Me.txtAllowanceForStackUpTolerance.TabIndex = 24
        Me.txtAllowanceForStackUpTolerance.Text = "0.00"
        Me.txtAllowanceForStackUpTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit08
        '
        Me.lblUnit08.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit08.AutoSize = True
        Me.lblUnit08.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit08.Location = New System.Drawing.Point(267, 74)
        Me.lblUnit08.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit08.Name = "lblUnit08"
        Me.lblUnit08.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit08.TabIndex = 3
        Me.lblUnit08.Text = "mm"
        '
        'rbPumpUserDefindedClearance
        '
        Me.rbPumpUserDefindedClearance.AutoSize = True
        Me.rbPumpUserDefindedClearance.BackColor = System.Drawing.Color.Transparent
        Me.rbPumpUserDefindedClearance.Location = New System.Drawing.Point(6, 47)
        Me.rbPumpUserDefindedClearance.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.rbPumpUserDefindedClearance.Name = "rbPumpUserDefindedClearance"
        Me.rbPumpUserDefindedClearance.Size = New System.Drawing.Size(251, 17)
        Me.rbPumpUserDefindedClearance.TabIndex = 23
        Me.rbPumpUserDefindedClearance.TabStop = True
        Me.rbPumpUserDefindedClearance.Text = "Optional user added clearance/stack clearance"
        Me.rbPumpUserDefindedClearance.UseVisualStyleBackColor = False
        '
        'rbPumpElreriaMiniumClearance
        '
        Me.rbPumpElreriaMiniumClearance.AutoSize = True
        Me.rbPumpElreriaMiniumClearance.BackColor = System.Drawing.Color.Transparent
        Me.rbPumpElreriaMiniumClearance.Location = New System.Drawing.Point(6, 20)
        Me.rbPumpElreriaMiniumClearance.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.rbPumpElreriaMiniumClearance.Name = "rbPumpElreriaMiniumClearance"
        Me.rbPumpElreriaMiniumClearance.Size = New System.Drawing.Size(109, 17)
        Me.rbPumpElreriaMiniumClearance.TabIndex = 22
        Me.rbPumpElreriaMiniumClearance.TabStop = True
        Me.rbPumpElreriaMiniumClearance.Text = "Elreria Minimum"
        Me.rbPumpElreriaMiniumClearance.UseVisualStyleBackColor = False
        '
        'txtLoadOnBearing
        '
        Me.txtLoadOnBearing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLoadOnBearing.Location = New System.Drawing.Point(166, 202)
        Me.txtLoadOnBearing.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLoadOnBearing.Name = "txtLoadOnBearing"
        Me.txtLoadOnBearing.Size = New System.Drawing.Size(51, 20)
        Me.txtLoadOnBearing.TabIndex = 19
        Me.txtLoadOnBearing.Text = "0"
        Me.txtLoadOnBearing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtShaftSpeed
        '
        Me.txtShaftSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShaftSpeed.Location = New System.Drawing.Point(166, 234)
        Me.txtShaftSpeed.Margin = New System.Windows.Forms.Padding(2)
        Me.txtShaftSpeed.Name = "txtShaftSpeed"
        Me.txtShaftSpeed.Size = New System.Drawing.Size(51, 20)
        Me.txtShaftSpeed.TabIndex = 20
        Me.txtShaftSpeed.Text = "0"
        Me.txtShaftSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRequiredDryStartTime
        '
        Me.txtRequiredDryStartTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRequiredDryStartTime.Enabled = False
        Me.txtRequiredDryStartTime.Location = New System.Drawing.Point(165, 266)
        Me.txtRequiredDryStartTime.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.txtRequiredDryStartTime.Name = "txtRequiredDryStartTime"
        Me.txtRequiredDryStartTime.Size = New System.Drawing.Size(51, 20)
        Me.txtRequiredDryStartTime.TabIndex = 21
        Me.txtRequiredDryStartTime.Text = "30"
        Me.txtRequiredDryStartTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHousingLength
        '
        Me.txtHousingLength.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHousingLength.Location = New System.Drawing.Point(166, 170)
        Me.txtHousingLength.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHousingLength.Name = "txtHousingLength"
        Me.txtHousingLength.Size = New System.Drawing.Size(51, 20)
        Me.txtHousingLength.TabIndex = 18
        Me.txtHousingLength.Text = "0.00"
        Me.txtHousingLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMinHousingDia
        '
        Me.txtMinHousingDia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMinHousingDia.Location = New System.Drawing.Point(166, 139)
        Me.txtMinHousingDia.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMinHousingDia.Name = "txtMinHousingDia"
        Me.txtMinHousingDia.Size = New System.Drawing.Size(51, 20)
        Me.txtMinHousingDia.TabIndex = 17
        Me.txtMinHousingDia.Text = "0.00"
        Me.txtMinHousingDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxHousingDia
        '
        Me.txtMaxHousingDia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaxHousingDia.Location = New System.Drawing.Point(165, 106)
        Me.txtMaxHousingDia.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMaxHousingDia.Name = "txtMaxHousingDia"
        Me.txtMaxHousingDia.Size = New System.Drawing.Size(51, 20)
        Me.txtMaxHousingDia.TabIndex = 16
        Me.txtMaxHousingDia.Text = "0.00"
        Me.txtMaxHousingDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxShaftDia
        '
        Me.txtMaxShaftDia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaxShaftDia.Location = New System.Drawing.Point(165, 74)
        Me.txtMaxShaftDia.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMaxShaftDia.Name = "txtMaxShaftDia"
        Me.txtMaxShaftDia.Size = New System.Drawing.Size(52, 20)
        Me.txtMaxShaftDia.TabIndex = 15
        Me.txtMaxShaftDia.Text = "0.00"
        Me.txtMaxShaftDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboLinearUnits
        '
        Me.cboLinearUnits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLinearUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLinearUnits.FormattingEnabled = True
        Me.cboLinearUnits.Location = New System.Drawing.Point(92, 10)
        Me.cboLinearUnits.Margin = New System.Windows.Forms.Padding(2)
        Me.cboLinearUnits.Name = "cboLinearUnits"
        Me.cboLinearUnits.Size = New System.Drawing.Size(180, 21)
        Me.cboLinearUnits.TabIndex = 14
        '
        'grpRudderBearingDefaultTemperature
        '
        Me.grpRudderBearingDefaultTemperature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRudderBearingDefaultTemperature.Controls.Add(Me.rbRudderPintleBearing)
        Me.grpRudderBearingDefaultTemperature.Controls.Add(Me.rbRudderStockBearing)
        Me.grpRudderBearingDefaultTemperature.Location = New System.Drawing.Point(4, 388)
        Me.grpRudderBearingDefaultTemperature.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.grpRudderBearingDefaultTemperature.Name = "grpRudderBearingDefaultTemperature"
        Me.grpRudderBearingDefaultTemperature.Padding = New System.Windows.Forms.Padding(2)
        Me.grpRudderBearingDefaultTemperature.Size = New System.Drawing.Size(311, 77)
        Me.grpRudderBearingDefaultTemperature.TabIndex = 23
        Me.grpRudderBearingDefaultTemperature.TabStop = False
        Me.grpRudderBearingDefaultTemperature.Text = "Rudder Bearing Default Temperature"
        '
        'rbRudderPintleBearing
        '
        Me.rbRudderPintleBearing.AutoSize = True
        Me.rbRudderPintleBearing.BackColor = System.Drawing.Color.Transparent
        Me.rbRudderPintleBearing.Location = New System.Drawing.Point(6, 47)
        Me.rbRudderPintleBearing.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.rbRudderPintleBearing.Name = "rbRudderPintleBearing"
        Me.rbRudderPintleBearing.Size = New System.Drawing.Size(128, 17)
        Me.rbRudderPintleBearing.TabIndex = 26
        Me.rbRudderPintleBearing.TabStop = True
        Me.rbRudderPintleBearing.Text = "Rudder Pintle Bearing"
        Me.rbRudderPintleBearing.UseVisualStyleBackColor = False
        '
        'rbRudderStockBearing
        '
        Me.rbRudderStockBearing.AutoSize = True
        Me.rbRudderStockBearing.BackColor = System.Drawing.Color.Transparent
        Me.rbRudderStockBearing.Location = New System.Drawing.Point(6, 20)
        Me.rbRudderStockBearing.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.rbRudderStockBearing.Name = "rbRudderStockBearing"
        Me.rbRudderStockBearing.Size = New System.Drawing.Size(130, 17)
        Me.rbRudderStockBearing.TabIndex = 25
        Me.rbRudderStockBearing.TabStop = True
        Me.rbRudderStockBearing.Text = "Rudder Stock Bearing"
        Me.rbRudderStockBearing.UseVisualStyleBackColor = False
        '
        'grpGM2401ThicknessOfComposite
        '
        Me.grpGM2401ThicknessOfComposite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGM2401ThicknessOfComposite.Controls.Add(Me.txtGM2401Thk)
        Me.grpGM2401ThicknessOfComposite.Controls.Add(Me.Label36)
        Me.grpGM2401ThicknessOfComposite.Controls.Add(Me.lblUnit07)
        Me.grpGM2401ThicknessOfComposite.Controls.Add(Me.rbCompositeCustom)
        Me.grpGM2401ThicknessOfComposite.Controls.Add(Me.rbCompositeStandard)
        Me.grpGM2401ThicknessOfComposite.Enabled = False
        Me.grpGM2401ThicknessOfComposite.Location = New System.Drawing.Point(2, 301)
        Me.grpGM2401ThicknessOfComposite.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.grpGM2401ThicknessOfComposite.Name = "grpGM2401ThicknessOfComposite"
        Me.grpGM2401ThicknessOfComposite.Padding = New System.Windows.Forms.Padding(2)
        Me.grpGM2401ThicknessOfComposite.Size = New System.Drawing.Size(313, 77)
        Me.grpGM2401ThicknessOfComposite.TabIndex = 22
        Me.grpGM2401ThicknessOfComposite.TabStop = False
        Me.grpGM2401ThicknessOfComposite.Text = "GM2401 Thickness of Composite"
        '
        'txtGM2401Thk
        '
        Me.txtGM2401Thk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGM2401Thk.Location = New System.Drawing.Point(110, 47)
        Me.txtGM2401Thk.Margin = New System.Windows.Forms.Padding(2)
        Me.txtGM2401Thk.Name = "txtGM2401Thk"
        Me.txtGM2401Thk.Size = New System.Drawing.Size(160, 20)
        Me.txtGM2401Thk.TabIndex = 24
        Me.txtGM2401Thk.Text = "0.00"
        Me.txtGM2401Thk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(106, 33)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(115, 13)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "Thickness for GM2401"
        '
        'lblUnit07
        '
        Me.lblUnit07.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit07.AutoSize = True
        Me.lblUnit07.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit07.Location = New System.Drawing.Point(274, 49)
        Me.lblUnit07.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit07.Name = "lblUnit07"
        Me.lblUnit07.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit07.TabIndex = 3
        Me.lblUnit07.Text = "mm"
        '
        'rbCompositeCustom
        '
        Me.rbCompositeCustom.AutoSize = True
        Me.rbCompositeCustom.BackColor = System.Drawing.Color.Transparent
        Me.rbCompositeCustom.Location = New System.Drawing.Point(6, 47)
        Me.rbCompositeCustom.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.rbCompositeCustom.Name = "rbCompositeCustom"
        Me.rbCompositeCustom.Size = New System.Drawing.Size(79, 17)
        Me.rbCompositeCustom.TabIndex = 23
        Me.rbCompositeCustom.TabStop = True
        Me.rbCompositeCustom.Text = "Customized"
        Me.rbCompositeCustom.UseVisualStyleBackColor = False
        '
        'rbCompositeStandard
        '
        Me.rbCompositeStandard.AutoSize = True
        Me.rbCompositeStandard.BackColor = System.Drawing.Color.Transparent
        Me.rbCompositeStandard.Location = New System.Drawing.Point(6, 20)
        Me.rbCompositeStandard.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.rbCompositeStandard.Name = "rbCompositeStandard"
        Me.rbCompositeStandard.Size = New System.Drawing.Size(68, 17)
        Me.rbCompositeStandard.TabIndex = 22
        Me.rbCompositeStandard.TabStop = True
        Me.rbCompositeStandard.Text = "Standard"
        Me.rbCompositeStandard.UseVisualStyleBackColor = False
        '
        'chkMinHousingDiameter
        '
        Me.chkMinHousingDiameter.BackColor = System.Drawing.Color.Transparent
        Me.chkMinHousingDiameter.Location = New System.Drawing.Point(4, 33)
        Me.chkMinHousingDiameter.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMinHousingDiameter.Name = "chkMinHousingDiameter"
        Me.chkMinHousingDiameter.Size = New System.Drawing.Size(305, 30)
        Me.chkMinHousingDiameter.TabIndex = 58
        Me.chkMinHousingDiameter.TabStop = False
        Me.chkMinHousingDiameter.Text = "Suggested Minimum Required Housing Diameter"
        Me.chkMinHousingDiameter.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Enabled = False
        Me.Label35.Location = New System.Drawing.Point(221, 269)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 57
        Me.Label35.Text = "Second"
        '
        'lblMassUnit01
        '
        Me.lblMassUnit01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMassUnit01.AutoSize = True
        Me.lblMassUnit01.BackColor = System.Drawing.Color.Transparent
        Me.lblMassUnit01.Location = New System.Drawing.Point(221, 205)
        Me.lblMassUnit01.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMassUnit01.Name = "lblMassUnit01"
        Me.lblMassUnit01.Size = New System.Drawing.Size(19, 13)
        Me.lblMassUnit01.TabIndex = 56
        Me.lblMassUnit01.Text = "kg"
        '
        'lblUnit06
        '
        Me.lblUnit06.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit06.AutoSize = True
        Me.lblUnit06.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit06.Location = New System.Drawing.Point(221, 173)
        Me.lblUnit06.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit06.Name = "lblUnit06"
        Me.lblUnit06.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit06.TabIndex = 55
        Me.lblUnit06.Text = "mm"
        '
        'lblUnit05
        '
        Me.lblUnit05.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit05.AutoSize = True
        Me.lblUnit05.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit05.Location = New System.Drawing.Point(221, 142)
        Me.lblUnit05.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit05.Name = "lblUnit05"
        Me.lblUnit05.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit05.TabIndex = 54
        Me.lblUnit05.Text = "mm"
        '
        'lblUnit04
        '
        Me.lblUnit04.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit04.AutoSize = True
        Me.lblUnit04.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit04.Location = New System.Drawing.Point(221, 109)
        Me.lblUnit04.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit04.Name = "lblUnit04"
        Me.lblUnit04.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit04.TabIndex = 53
        Me.lblUnit04.Text = "mm"
        '
        'lblUnit03
        '
        Me.lblUnit03.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit03.AutoSize = True
        Me.lblUnit03.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit03.Location = New System.Drawing.Point(221, 77)
        Me.lblUnit03.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit03.Name = "lblUnit03"
        Me.lblUnit03.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit03.TabIndex = 52
        Me.lblUnit03.Text = "mm"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(2, 205)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 13)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Load on Bearing"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(1, 237)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Shaft Speed (RPM)"
        '
        'lblRequiredDryStartTime
        '
        Me.lblRequiredDryStartTime.AutoSize = True
        Me.lblRequiredDryStartTime.BackColor = System.Drawing.Color.Transparent
        Me.lblRequiredDryStartTime.Enabled = False
        Me.lblRequiredDryStartTime.Location = New System.Drawing.Point(1, 269)
        Me.lblRequiredDryStartTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRequiredDryStartTime.Name = "lblRequiredDryStartTime"
        Me.lblRequiredDryStartTime.Size = New System.Drawing.Size(120, 13)
        Me.lblRequiredDryStartTime.TabIndex = 44
        Me.lblRequiredDryStartTime.Text = "Required Dry Start Time"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(2, 173)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Housing Length"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(2, 142)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(135, 13)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Minimum Housing Diameter"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(2, 109)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Maximum Housing Diameter"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(2, 77)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Maximum Shaft Diameter"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(2, 13)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Dimension Scale"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.WindowToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(709, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem2, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(138, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(138, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(138, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGeneralInformation, Me.tsmInputData, Me.tsmResults, Me.tsmTemperatureChart})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.WindowToolStripMenuItem.Text = "Window"
        '
        'tsmGeneralInformation
        '
        Me.tsmGeneralInformation.Name = "tsmGeneralInformation"
        Me.tsmGeneralInformation.Size = New System.Drawing.Size(180, 22)
        Me.tsmGeneralInformation.Text = "General Information"
        '
        'tsmInputData
        '
        Me.tsmInputData.Name = "tsmInputData"
        Me.tsmInputData.Size = New System.Drawing.Size(180, 22)
        Me.tsmInputData.Text = "Input Data"
        '
        'tsmResults
        '
        Me.tsmResults.Name = "tsmResults"
        Me.tsmResults.Size = New System.Drawing.Size(180, 22)
        Me.tsmResults.Text = "Results"
        '
        'tsmTemperatureChart
        '
        Me.tsmTemperatureChart.Name = "tsmTemperatureChart"
        Me.tsmTemperatureChart.Size = New System.Drawing.Size(180, 22)
        Me.tsmTemperatureChart.Text = "Temperature Chart"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizeTemperatureChartToolStripMenuItem, Me.ToolStripMenuItem5, Me.tsiASizePaper, Me.tsiA4SizePaper, Me.ToolStripMenuItem6, Me.tsmDataFile})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'CustomizeTemperatureChartToolStripMenuItem
        '
        Me.CustomizeTemperatureChartToolStripMenuItem.Name = "CustomizeTemperatureChartToolStripMenuItem"
        Me.CustomizeTemperatureChartToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.CustomizeTemperatureChartToolStripMenuItem.Text = "Customize Temperature Chart"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(228, 6)
        '
        'tsiASizePaper
        '
        Me.tsiASizePaper.Checked = True
        Me.tsiASizePaper.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsiASizePaper.Name = "tsiASizePaper"
        Me.tsiASizePaper.Size = New System.Drawing.Size(231, 22)
        Me.tsiASizePaper.Text = "A (8.5"" x 11"")"
        '
        'tsiA4SizePaper
        '
        Me.tsiA4SizePaper.Name = "tsiA4SizePaper"
        Me.tsiA4SizePaper.Size = New System.Drawing.Size(231, 22)
        Me.tsiA4SizePaper.Text = "A4 (210 x 297 mm)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(228, 6)
        '
        'tsmDataFile
        '
        Me.tsmDataFile.Name = "tsmDataFile"
        Me.tsmDataFile.Size = New System.Drawing.Size(231, 22)
        Me.tsmDataFile.Text = "Data File"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.ReferenceToolStripMenuItem, Me.SearchForHelpOnToolStripMenuItem, Me.ToolStripMenuItem4, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ContentsToolStripMenuItem.Text = "Contents"
        '
        'ReferenceToolStripMenuItem
        '
        Me.ReferenceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STAXLToolStripMenuItem, Me.DovetailStaveToolStripMenuItem, Me.TemperatureDefaultToolStripMenuItem})
        Me.ReferenceToolStripMenuItem.Name = "ReferenceToolStripMenuItem"
        Me.ReferenceToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ReferenceToolStripMenuItem.Text = "Reference"
        '
        'STAXLToolStripMenuItem
        '
        Me.STAXLToolStripMenuItem.Name = "STAXLToolStripMenuItem"
        Me.STAXLToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.STAXLToolStripMenuItem.Text = "STAXL"
        '
        'DovetailStaveToolStripMenuItem
        '
        Me.DovetailStaveToolStripMenuItem.Name = "DovetailStaveToolStripMenuItem"
        Me.DovetailStaveToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.DovetailStaveToolStripMenuItem.Text = "Dovetail Stave"
        '
        'TemperatureDefaultToolStripMenuItem
        '
        Me.TemperatureDefaultToolStripMenuItem.Name = "TemperatureDefaultToolStripMenuItem"
        Me.TemperatureDefaultToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.TemperatureDefaultToolStripMenuItem.Text = "Temperature Default"
        '
        'SearchForHelpOnToolStripMenuItem
        '
        Me.SearchForHelpOnToolStripMenuItem.Enabled = False
        Me.SearchForHelpOnToolStripMenuItem.Name = "SearchForHelpOnToolStripMenuItem"
        Me.SearchForHelpOnToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SearchForHelpOnToolStripMenuItem.Text = "Search For Help On"
        Me.SearchForHelpOnToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(173, 6)
        Me.ToolStripMenuItem4.Visible = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Enabled = False
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        Me.AboutToolStripMenuItem.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbOpen, Me.tsbSave, Me.ToolStripSeparator1, Me.tsbPrint, Me.ToolStripSeparator2, Me.tsbG, Me.tsbI, Me.tsbR, Me.tsbT})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(709, 27)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNew
        '
        Me.tsbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNew.Image = CType(resources.GetObject("tsbNew.Image"), System.Drawing.Image)
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(24, 24)
        Me.tsbNew.Text = "New"
        '
        'tsbOpen
        '
        Me.tsbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(24, 24)
        Me.tsbOpen.Text = "Open"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(24, 24)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(24, 24)
        Me.tsbPrint.Text = "Print"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'tsbG
        '
        Me.tsbG.CheckOnClick = True
        Me.tsbG.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbG.Image = CType(resources.GetObject("tsbG.Image"), System.Drawing.Image)
        Me.tsbG.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsbG.Name = "tsbG"
        Me.tsbG.Size = New System.Drawing.Size(24, 24)
        Me.tsbG.Text = "General Information"
        '
        'tsbI
        '
        Me.tsbI.CheckOnClick = True
        Me.tsbI.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbI.Image = CType(resources.GetObject("tsbI.Image"), System.Drawing.Image)
        Me.tsbI.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsbI.Name = "tsbI"
        Me.tsbI.Size = New System.Drawing.Size(24, 24)
        Me.tsbI.Text = "Input Data"
        Me.tsbI.ToolTipText = "Input Assumptions"
        '
        'tsbR
        '
        Me.tsbR.CheckOnClick = True
        Me.tsbR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbR.Image = CType(resources.GetObject("tsbR.Image"), System.Drawing.Image)
        Me.tsbR.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsbR.Name = "tsbR"
        Me.tsbR.Size = New System.Drawing.Size(24, 24)
        Me.tsbR.Text = "Results"
        '
        'tsbT
        '
        Me.tsbT.CheckOnClick = True
        Me.tsbT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbT.Image = CType(resources.GetObject("tsbT.Image"), System.Drawing.Image)
        Me.tsbT.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsbT.Name = "tsbT"
        Me.tsbT.Size = New System.Drawing.Size(24, 24)
        Me.tsbT.Text = "Temperature Chart"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tssDate, Me.tssTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 677)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(709, 24)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(470, 19)
        Me.ToolStripStatusLabel1.Text = "All rights reserved; for authorized use only."
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssDate
        '
        Me.tssDate.AutoSize = False
        Me.tssDate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssDate.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tssDate.Name = "tssDate"
        Me.tssDate.Size = New System.Drawing.Size(80, 19)
        Me.tssDate.Text = "10/03/2014"
        '
        'tssTime
        '
        Me.tssTime.AutoSize = False
        Me.tssTime.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssTime.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tssTime.Name = "tssTime"
        Me.tssTime.Size = New System.Drawing.Size(80, 19)
        Me.tssTime.Text = "9:25 AM"
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.Blue
        Me.lblHeader.Location = New System.Drawing.Point(4, 60)
        Me.lblHeader.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(120, 25)
        Me.lblHeader.TabIndex = 10
        Me.lblHeader.Text = "Input Data"
        '
        'rtbResults
        '
        Me.rtbResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbResults.Location = New System.Drawing.Point(9, 87)
        Me.rtbResults.Margin = New System.Windows.Forms.Padding(2)
        Me.rtbResults.Name = "rtbResults"
        Me.rtbResults.Size = New System.Drawing.Size(692, 573)
        Me.rtbResults.TabIndex = 11
        Me.rtbResults.Text = ""
        Me.rtbResults.Visible = False
        '
        'dgvTemperatureChart
        '
        Me.dgvTemperatureChart.AllowUserToAddRows = False
        Me.dgvTemperatureChart.AllowUserToDeleteRows = False
        Me.dgvTemperatureChart.AllowUserToResizeColumns = False
        Me.dgvTemperatureChart.AllowUserToResizeRows = False
        Me.dgvTemperatureChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTemperatureChart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTemperatureChart.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTemperatureChart.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTemperatureChart.Location = New System.Drawing.Point(9, 87)
        Me.dgvTemperatureChart.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvTemperatureChart.Name = "dgvTemperatureChart"
        Me.dgvTemperatureChart.ReadOnly = True
        Me.dgvTemperatureChart.RowHeadersVisible = False
        Me.dgvTemperatureChart.Size = New System.Drawing.Size(691, 581)
        Me.dgvTemperatureChart.TabIndex = 12
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(709, 701)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.scrInputData)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.rtbResults)
        Me.Controls.Add(Me.dgvTemperatureChart)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(725, 740)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NorviRix, V2024 SP0.0"
        Me.scrInputData.Panel1.ResumeLayout(False)
        Me.scrInputData.Panel1.PerformLayout()
        Me.scrInputData.Panel2.ResumeLayout(False)
        Me.scrInputData.Panel2.PerformLayout()
        CType(Me.scrInputData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scrInputData.ResumeLayout(False)
        Me.grpPumpClearance.ResumeLayout(False)
        Me.grpPumpClearance.PerformLayout()
        Me.grpRudderBearingDefaultTemperature.ResumeLayout(False)
        Me.grpRudderBearingDefaultTemperature.PerformLayout()
        Me.grpGM2401ThicknessOfComposite.ResumeLayout(False)
        Me.grpGM2401ThicknessOfComposite.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvTemperatureChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
