Partial Class Chrom_CCCSep
    Inherits UserControlBase
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
		Dim appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		ToolTip1 = New System.Windows.Forms.ToolTip(components)
		lblArrowUp = New System.Windows.Forms.Label()
		txtNumLayers = New System.Windows.Forms.TextBox()
		_txtOption_1 = New System.Windows.Forms.TextBox()
		_cboOption_0 = New System.Windows.Forms.ComboBox()
		_txtOption_0 = New System.Windows.Forms.TextBox()
		_txtOption_2 = New System.Windows.Forms.TextBox()
		cboPort = New System.Windows.Forms.ComboBox()
		_cmdHelp_0 = New System.Windows.Forms.Button()
		cboCompList = New System.Windows.Forms.ComboBox()
		_cmdHelp_1 = New System.Windows.Forms.Button()
		cmdFPSepc = New System.Windows.Forms.Button()
		_cmdHelp_2 = New System.Windows.Forms.Button()
		_optRepType_1 = New System.Windows.Forms.RadioButton()
		_optRepType_0 = New System.Windows.Forms.RadioButton()
		_optRepComp_0 = New System.Windows.Forms.RadioButton()
		_optRepComp_1 = New System.Windows.Forms.RadioButton()
		_optRepTotal_1 = New System.Windows.Forms.RadioButton()
		_optRepTotal_0 = New System.Windows.Forms.RadioButton()
		cmdReset = New System.Windows.Forms.Button()
		chkReport = New System.Windows.Forms.CheckBox()
		cmdAccum = New System.Windows.Forms.Button()
		fraMain = New System.Windows.Forms.GroupBox()
		stbMain = New System.Windows.Forms.TabControl()
		_stbMain_TabPage0 = New System.Windows.Forms.TabPage()
		_lblOut_0 = New System.Windows.Forms.Label()
		_lblPort_0 = New System.Windows.Forms.Label()
		_lblIn_0 = New System.Windows.Forms.Label()
		fraLayer = New System.Windows.Forms.GroupBox()
		_cboOption_4 = New System.Windows.Forms.ComboBox()
		_cboOption_3 = New System.Windows.Forms.ComboBox()
		_lblOption_4 = New System.Windows.Forms.Label()
		_lblOption_3 = New System.Windows.Forms.Label()
		lblNumLayers = New System.Windows.Forms.Label()
		lblLimitLayers = New System.Windows.Forms.Label()
		fraFlow = New System.Windows.Forms.GroupBox()
		UltraGridPort = New Infragistics.Win.UltraWinGrid.UltraGrid()
		_cboOption_5 = New System.Windows.Forms.ComboBox()
		_cboOption_1 = New System.Windows.Forms.ComboBox()
		_cboOption_2 = New System.Windows.Forms.ComboBox()
		_lblOption_1 = New System.Windows.Forms.Label()
		lblPortBal = New System.Windows.Forms.Label()
		_lblOptionUOM_0 = New System.Windows.Forms.Label()
		_lblOption_0 = New System.Windows.Forms.Label()
		_lblOptionUOM_2 = New System.Windows.Forms.Label()
		_lblOption_2 = New System.Windows.Forms.Label()
		_lblOptionUOM_1 = New System.Windows.Forms.Label()
		pbxSMB = New System.Windows.Forms.PictureBox()
		_stbMain_TabPage1 = New System.Windows.Forms.TabPage()
		fraComp = New System.Windows.Forms.GroupBox()
		lblCompList = New System.Windows.Forms.Label()
		fraPSpec = New System.Windows.Forms.GroupBox()
		_chkPSpec_20 = New System.Windows.Forms.CheckBox()
		_chkPSpec_0 = New System.Windows.Forms.CheckBox()
		_chkPSpec_1 = New System.Windows.Forms.CheckBox()
		_chkPSpec_2 = New System.Windows.Forms.CheckBox()
		_chkPSpec_3 = New System.Windows.Forms.CheckBox()
		_chkPSpec_4 = New System.Windows.Forms.CheckBox()
		_chkPSpec_5 = New System.Windows.Forms.CheckBox()
		_chkPSpec_6 = New System.Windows.Forms.CheckBox()
		_chkPSpec_7 = New System.Windows.Forms.CheckBox()
		_chkPSpec_8 = New System.Windows.Forms.CheckBox()
		_chkPSpec_9 = New System.Windows.Forms.CheckBox()
		_chkPSpec_10 = New System.Windows.Forms.CheckBox()
		_chkPSpec_11 = New System.Windows.Forms.CheckBox()
		_chkPSpec_12 = New System.Windows.Forms.CheckBox()
		_chkPSpec_13 = New System.Windows.Forms.CheckBox()
		_chkPSpec_14 = New System.Windows.Forms.CheckBox()
		_chkPSpec_15 = New System.Windows.Forms.CheckBox()
		_chkPSpec_16 = New System.Windows.Forms.CheckBox()
		_chkPSpec_17 = New System.Windows.Forms.CheckBox()
		_chkPSpec_18 = New System.Windows.Forms.CheckBox()
		_chkPSpec_19 = New System.Windows.Forms.CheckBox()
		fraFSpec = New System.Windows.Forms.GroupBox()
		_chkFSpec_19 = New System.Windows.Forms.CheckBox()
		_chkFSpec_18 = New System.Windows.Forms.CheckBox()
		_chkFSpec_17 = New System.Windows.Forms.CheckBox()
		_chkFSpec_16 = New System.Windows.Forms.CheckBox()
		_chkFSpec_15 = New System.Windows.Forms.CheckBox()
		_chkFSpec_14 = New System.Windows.Forms.CheckBox()
		_chkFSpec_13 = New System.Windows.Forms.CheckBox()
		_chkFSpec_12 = New System.Windows.Forms.CheckBox()
		_chkFSpec_11 = New System.Windows.Forms.CheckBox()
		_chkFSpec_10 = New System.Windows.Forms.CheckBox()
		_chkFSpec_9 = New System.Windows.Forms.CheckBox()
		_chkFSpec_8 = New System.Windows.Forms.CheckBox()
		_chkFSpec_7 = New System.Windows.Forms.CheckBox()
		_chkFSpec_6 = New System.Windows.Forms.CheckBox()
		_chkFSpec_5 = New System.Windows.Forms.CheckBox()
		_chkFSpec_4 = New System.Windows.Forms.CheckBox()
		_chkFSpec_3 = New System.Windows.Forms.CheckBox()
		_chkFSpec_2 = New System.Windows.Forms.CheckBox()
		_chkFSpec_1 = New System.Windows.Forms.CheckBox()
		_chkFSpec_0 = New System.Windows.Forms.CheckBox()
		_stbMain_TabPage2 = New System.Windows.Forms.TabPage()
		fraRepComp = New System.Windows.Forms.GroupBox()
		UltraGridRepComp = New Infragistics.Win.UltraWinGrid.UltraGrid()
		fraRepType = New System.Windows.Forms.GroupBox()
		fraRepScope = New System.Windows.Forms.GroupBox()
		fraRepTotal = New System.Windows.Forms.GroupBox()
		UltraGridRepTotal = New Infragistics.Win.UltraWinGrid.UltraGrid()
		fraReport = New System.Windows.Forms.GroupBox()
		tmrRunMode = New System.Windows.Forms.Timer(components)
		cboOption = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(components)
		chkFSpec = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		chkPSpec = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		cmdHelp = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		lblIn = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		lblOption = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		lblOptionUOM = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		lblOut = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		lblPort = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		optRepComp = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		optRepTotal = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		optRepType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		txtOption = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(components)
		UltraDataSourceRepTotal = New Infragistics.Win.UltraWinDataSource.UltraDataSource(components)
		UltraDataSourceRepComp = New Infragistics.Win.UltraWinDataSource.UltraDataSource(components)
		fraMain.SuspendLayout()
		stbMain.SuspendLayout()
		_stbMain_TabPage0.SuspendLayout()
		fraLayer.SuspendLayout()
		fraFlow.SuspendLayout()
		CType(UltraGridPort, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(pbxSMB, System.ComponentModel.ISupportInitialize).BeginInit()
		_stbMain_TabPage1.SuspendLayout()
		fraComp.SuspendLayout()
		fraPSpec.SuspendLayout()
		fraFSpec.SuspendLayout()
		_stbMain_TabPage2.SuspendLayout()
		fraRepComp.SuspendLayout()
		CType(UltraGridRepComp, System.ComponentModel.ISupportInitialize).BeginInit()
		fraRepType.SuspendLayout()
		fraRepScope.SuspendLayout()
		fraRepTotal.SuspendLayout()
		CType(UltraGridRepTotal, System.ComponentModel.ISupportInitialize).BeginInit()
		fraReport.SuspendLayout()
		CType(cboOption, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(chkFSpec, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(chkPSpec, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(cmdHelp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(lblIn, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(lblOption, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(lblOptionUOM, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(lblOut, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(lblPort, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(optRepComp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(optRepTotal, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(optRepType, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(txtOption, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(UltraDataSourceRepTotal, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(UltraDataSourceRepComp, System.ComponentModel.ISupportInitialize).BeginInit()
		SuspendLayout()
		'
		'lblArrowUp
		'
		lblArrowUp.BackColor = System.Drawing.SystemColors.Control
		lblArrowUp.Cursor = System.Windows.Forms.Cursors.Default
		lblArrowUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
		lblArrowUp.ForeColor = System.Drawing.SystemColors.ControlText
		lblArrowUp.Image = My.Resources.Resources.Arrow_Up
		lblArrowUp.Location = New System.Drawing.Point(485, 257)
		lblArrowUp.Name = "lblArrowUp"
		lblArrowUp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		lblArrowUp.Size = New System.Drawing.Size(18, 18)
		lblArrowUp.TabIndex = 13
		lblArrowUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		ToolTip1.SetToolTip(lblArrowUp, "Recycle direction")
		'
		'txtNumLayers
		'
		txtNumLayers.AcceptsReturn = True
		txtNumLayers.BackColor = System.Drawing.SystemColors.Window
		txtNumLayers.Cursor = System.Windows.Forms.Cursors.IBeam
		txtNumLayers.ForeColor = System.Drawing.SystemColors.WindowText
		txtNumLayers.Location = New System.Drawing.Point(148, 73)
		txtNumLayers.MaxLength = 0
		txtNumLayers.Name = "txtNumLayers"
		txtNumLayers.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtNumLayers.Size = New System.Drawing.Size(49, 20)
		txtNumLayers.TabIndex = 3
		txtNumLayers.TabStop = False
		txtNumLayers.Text = "24"
		txtNumLayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		ToolTip1.SetToolTip(txtNumLayers, "Number of layers within unit")
		'
		'_txtOption_1
		'
		_txtOption_1.AcceptsReturn = True
		_txtOption_1.BackColor = System.Drawing.SystemColors.Window
		_txtOption_1.Cursor = System.Windows.Forms.Cursors.IBeam
		_txtOption_1.ForeColor = System.Drawing.SystemColors.WindowText
		txtOption.SetIndex(_txtOption_1, CType(1, Short))
		_txtOption_1.Location = New System.Drawing.Point(128, 297)
		_txtOption_1.MaxLength = 0
		_txtOption_1.Name = "_txtOption_1"
		_txtOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_txtOption_1.Size = New System.Drawing.Size(97, 20)
		_txtOption_1.TabIndex = 94
		_txtOption_1.TabStop = False
		_txtOption_1.Tag = "Switch_Time"
		_txtOption_1.Text = "0"
		_txtOption_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		ToolTip1.SetToolTip(_txtOption_1, "Port switching time")
		'
		'_cboOption_0
		'
		_cboOption_0.BackColor = System.Drawing.SystemColors.Window
		_cboOption_0.Cursor = System.Windows.Forms.Cursors.Default
		_cboOption_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		_cboOption_0.ForeColor = System.Drawing.SystemColors.WindowText
		cboOption.SetIndex(_cboOption_0, CType(0, Short))
		_cboOption_0.Location = New System.Drawing.Point(128, 22)
		_cboOption_0.Name = "_cboOption_0"
		_cboOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cboOption_0.Size = New System.Drawing.Size(97, 21)
		_cboOption_0.TabIndex = 43
		_cboOption_0.TabStop = False
		_cboOption_0.Tag = "Port_Material_Balance"
		ToolTip1.SetToolTip(_cboOption_0, "Port material balance assumption")
		'
		'_txtOption_0
		'
		_txtOption_0.AcceptsReturn = True
		_txtOption_0.BackColor = System.Drawing.SystemColors.Window
		_txtOption_0.Cursor = System.Windows.Forms.Cursors.IBeam
		_txtOption_0.ForeColor = System.Drawing.SystemColors.WindowText
		txtOption.SetIndex(_txtOption_0, CType(0, Short))
		_txtOption_0.Location = New System.Drawing.Point(128, 47)
		_txtOption_0.MaxLength = 0
		_txtOption_0.Name = "_txtOption_0"
		_txtOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_txtOption_0.Size = New System.Drawing.Size(97, 20)
		_txtOption_0.TabIndex = 27
		_txtOption_0.TabStop = False
		_txtOption_0.Tag = "Port_Volume"
		_txtOption_0.Text = "0"
		_txtOption_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		ToolTip1.SetToolTip(_txtOption_0, "Deadspace volume of each port")
		'
		'_txtOption_2
		'
		_txtOption_2.AcceptsReturn = True
		_txtOption_2.BackColor = System.Drawing.SystemColors.Window
		_txtOption_2.Cursor = System.Windows.Forms.Cursors.IBeam
		_txtOption_2.ForeColor = System.Drawing.SystemColors.WindowText
		txtOption.SetIndex(_txtOption_2, CType(2, Short))
		_txtOption_2.Location = New System.Drawing.Point(128, 321)
		_txtOption_2.MaxLength = 0
		_txtOption_2.Name = "_txtOption_2"
		_txtOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_txtOption_2.Size = New System.Drawing.Size(97, 20)
		_txtOption_2.TabIndex = 24
		_txtOption_2.TabStop = False
		_txtOption_2.Tag = "Recycle_Flowrate"
		_txtOption_2.Text = "0"
		_txtOption_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		ToolTip1.SetToolTip(_txtOption_2, "Continuous recyle flowrate at initial port position")
		'
		'cboPort
		'
		cboPort.BackColor = System.Drawing.SystemColors.Window
		cboPort.Cursor = System.Windows.Forms.Cursors.Default
		cboPort.ForeColor = System.Drawing.SystemColors.WindowText
		cboPort.Location = New System.Drawing.Point(344, 146)
		cboPort.Name = "cboPort"
		cboPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		cboPort.Size = New System.Drawing.Size(129, 21)
		cboPort.TabIndex = 8
		cboPort.Text = sUnCon
		ToolTip1.SetToolTip(cboPort, "Select connecting unit")
		cboPort.Visible = False
		'
		'_cmdHelp_0
		'
		_cmdHelp_0.BackColor = System.Drawing.SystemColors.Control
		_cmdHelp_0.Cursor = System.Windows.Forms.Cursors.Default
		_cmdHelp_0.ForeColor = System.Drawing.SystemColors.ControlText
		cmdHelp.SetIndex(_cmdHelp_0, CType(0, Short))
		_cmdHelp_0.Location = New System.Drawing.Point(8, 480)
		_cmdHelp_0.Name = "_cmdHelp_0"
		_cmdHelp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cmdHelp_0.Size = New System.Drawing.Size(105, 25)
		_cmdHelp_0.TabIndex = 21
		_cmdHelp_0.Text = "Help"
		ToolTip1.SetToolTip(_cmdHelp_0, "Display help")
		_cmdHelp_0.UseVisualStyleBackColor = False
		'
		'cboCompList
		'
		cboCompList.BackColor = System.Drawing.SystemColors.Window
		cboCompList.Cursor = System.Windows.Forms.Cursors.Default
		cboCompList.ForeColor = System.Drawing.SystemColors.WindowText
		cboCompList.Location = New System.Drawing.Point(128, 20)
		cboCompList.Name = "cboCompList"
		cboCompList.RightToLeft = System.Windows.Forms.RightToLeft.No
		cboCompList.Size = New System.Drawing.Size(185, 21)
		cboCompList.TabIndex = 19
		ToolTip1.SetToolTip(cboCompList, "Active flowsheet component list")
		'
		'_cmdHelp_1
		'
		_cmdHelp_1.BackColor = System.Drawing.SystemColors.Control
		_cmdHelp_1.Cursor = System.Windows.Forms.Cursors.Default
		_cmdHelp_1.ForeColor = System.Drawing.SystemColors.ControlText
		cmdHelp.SetIndex(_cmdHelp_1, CType(1, Short))
		_cmdHelp_1.Location = New System.Drawing.Point(8, 480)
		_cmdHelp_1.Name = "_cmdHelp_1"
		_cmdHelp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cmdHelp_1.Size = New System.Drawing.Size(105, 25)
		_cmdHelp_1.TabIndex = 41
		_cmdHelp_1.Text = "Help"
		ToolTip1.SetToolTip(_cmdHelp_1, "Display help")
		_cmdHelp_1.UseVisualStyleBackColor = False
		'
		'cmdFPSepc
		'
		cmdFPSepc.BackColor = System.Drawing.SystemColors.Control
		cmdFPSepc.Cursor = System.Windows.Forms.Cursors.Default
		cmdFPSepc.ForeColor = System.Drawing.SystemColors.ControlText
		cmdFPSepc.Location = New System.Drawing.Point(400, 480)
		cmdFPSepc.Name = "cmdFPSepc"
		cmdFPSepc.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdFPSepc.Size = New System.Drawing.Size(105, 25)
		cmdFPSepc.TabIndex = 45
		cmdFPSepc.Text = "Specifications"
		ToolTip1.SetToolTip(cmdFPSepc, "Open specification forms for all external units")
		cmdFPSepc.UseVisualStyleBackColor = False
		'
		'_cmdHelp_2
		'
		_cmdHelp_2.BackColor = System.Drawing.SystemColors.Control
		_cmdHelp_2.Cursor = System.Windows.Forms.Cursors.Default
		_cmdHelp_2.ForeColor = System.Drawing.SystemColors.ControlText
		cmdHelp.SetIndex(_cmdHelp_2, CType(2, Short))
		_cmdHelp_2.Location = New System.Drawing.Point(8, 480)
		_cmdHelp_2.Name = "_cmdHelp_2"
		_cmdHelp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cmdHelp_2.Size = New System.Drawing.Size(105, 25)
		_cmdHelp_2.TabIndex = 88
		_cmdHelp_2.Text = "Help"
		ToolTip1.SetToolTip(_cmdHelp_2, "Display help")
		_cmdHelp_2.UseVisualStyleBackColor = False
		'
		'_optRepType_1
		'
		_optRepType_1.BackColor = System.Drawing.SystemColors.Control
		_optRepType_1.Cursor = System.Windows.Forms.Cursors.Default
		_optRepType_1.ForeColor = System.Drawing.SystemColors.ControlText
		optRepType.SetIndex(_optRepType_1, CType(1, Short))
		_optRepType_1.Location = New System.Drawing.Point(8, 32)
		_optRepType_1.Name = "_optRepType_1"
		_optRepType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optRepType_1.Size = New System.Drawing.Size(97, 16)
		_optRepType_1.TabIndex = 40
		_optRepType_1.TabStop = True
		_optRepType_1.Text = "Material fraction"
		ToolTip1.SetToolTip(_optRepType_1, "Display averaged material fractions")
		_optRepType_1.UseVisualStyleBackColor = False
		'
		'_optRepType_0
		'
		_optRepType_0.BackColor = System.Drawing.SystemColors.Control
		_optRepType_0.Checked = True
		_optRepType_0.Cursor = System.Windows.Forms.Cursors.Default
		_optRepType_0.ForeColor = System.Drawing.SystemColors.ControlText
		optRepType.SetIndex(_optRepType_0, CType(0, Short))
		_optRepType_0.Location = New System.Drawing.Point(8, 16)
		_optRepType_0.Name = "_optRepType_0"
		_optRepType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optRepType_0.Size = New System.Drawing.Size(105, 16)
		_optRepType_0.TabIndex = 39
		_optRepType_0.TabStop = True
		_optRepType_0.Text = "Total component"
		ToolTip1.SetToolTip(_optRepType_0, "Display material on a component basis")
		_optRepType_0.UseVisualStyleBackColor = False
		'
		'_optRepComp_0
		'
		_optRepComp_0.BackColor = System.Drawing.SystemColors.Control
		_optRepComp_0.Checked = True
		_optRepComp_0.Cursor = System.Windows.Forms.Cursors.Default
		_optRepComp_0.ForeColor = System.Drawing.SystemColors.ControlText
		optRepComp.SetIndex(_optRepComp_0, CType(0, Short))
		_optRepComp_0.Location = New System.Drawing.Point(8, 16)
		_optRepComp_0.Name = "_optRepComp_0"
		_optRepComp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optRepComp_0.Size = New System.Drawing.Size(217, 16)
		_optRepComp_0.TabIndex = 37
		_optRepComp_0.TabStop = True
		_optRepComp_0.Text = "Total (from start of simulation or last reset)"
		ToolTip1.SetToolTip(_optRepComp_0, "Display total material")
		_optRepComp_0.UseVisualStyleBackColor = False
		'
		'_optRepComp_1
		'
		_optRepComp_1.BackColor = System.Drawing.SystemColors.Control
		_optRepComp_1.Cursor = System.Windows.Forms.Cursors.Default
		_optRepComp_1.ForeColor = System.Drawing.SystemColors.ControlText
		optRepComp.SetIndex(_optRepComp_1, CType(1, Short))
		_optRepComp_1.Location = New System.Drawing.Point(8, 32)
		_optRepComp_1.Name = "_optRepComp_1"
		_optRepComp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optRepComp_1.Size = New System.Drawing.Size(121, 16)
		_optRepComp_1.TabIndex = 36
		_optRepComp_1.TabStop = True
		_optRepComp_1.Text = "Last cycle"
		ToolTip1.SetToolTip(_optRepComp_1, "Display material over last cycle")
		_optRepComp_1.UseVisualStyleBackColor = False
		'
		'_optRepTotal_1
		'
		_optRepTotal_1.BackColor = System.Drawing.SystemColors.Control
		_optRepTotal_1.Cursor = System.Windows.Forms.Cursors.Default
		_optRepTotal_1.ForeColor = System.Drawing.SystemColors.ControlText
		optRepTotal.SetIndex(_optRepTotal_1, CType(1, Short))
		_optRepTotal_1.Location = New System.Drawing.Point(256, 24)
		_optRepTotal_1.Name = "_optRepTotal_1"
		_optRepTotal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optRepTotal_1.Size = New System.Drawing.Size(121, 16)
		_optRepTotal_1.TabIndex = 34
		_optRepTotal_1.TabStop = True
		_optRepTotal_1.Text = "Last cycle"
		ToolTip1.SetToolTip(_optRepTotal_1, "Display material over last cycle")
		_optRepTotal_1.UseVisualStyleBackColor = False
		'
		'_optRepTotal_0
		'
		_optRepTotal_0.BackColor = System.Drawing.SystemColors.Control
		_optRepTotal_0.Checked = True
		_optRepTotal_0.Cursor = System.Windows.Forms.Cursors.Default
		_optRepTotal_0.ForeColor = System.Drawing.SystemColors.ControlText
		optRepTotal.SetIndex(_optRepTotal_0, CType(0, Short))
		_optRepTotal_0.Location = New System.Drawing.Point(16, 24)
		_optRepTotal_0.Name = "_optRepTotal_0"
		_optRepTotal_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optRepTotal_0.Size = New System.Drawing.Size(217, 16)
		_optRepTotal_0.TabIndex = 33
		_optRepTotal_0.TabStop = True
		_optRepTotal_0.Text = "Total (from start of simulation or last reset)"
		ToolTip1.SetToolTip(_optRepTotal_0, "Display total material")
		_optRepTotal_0.UseVisualStyleBackColor = False
		'
		'cmdReset
		'
		cmdReset.BackColor = System.Drawing.SystemColors.Control
		cmdReset.Cursor = System.Windows.Forms.Cursors.Default
		cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		cmdReset.Location = New System.Drawing.Point(392, 20)
		cmdReset.Name = "cmdReset"
		cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdReset.Size = New System.Drawing.Size(97, 25)
		cmdReset.TabIndex = 17
		cmdReset.Text = "Reset"
		ToolTip1.SetToolTip(cmdReset, "Reset accumulation terms")
		cmdReset.UseVisualStyleBackColor = False
		'
		'chkReport
		'
		chkReport.BackColor = System.Drawing.SystemColors.Control
		chkReport.Cursor = System.Windows.Forms.Cursors.Default
		chkReport.ForeColor = System.Drawing.SystemColors.ControlText
		chkReport.Location = New System.Drawing.Point(16, 24)
		chkReport.Name = "chkReport"
		chkReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkReport.Size = New System.Drawing.Size(113, 17)
		chkReport.TabIndex = 16
		chkReport.Text = "Enable reporting"
		ToolTip1.SetToolTip(chkReport, "Enable/disable reporting")
		chkReport.UseVisualStyleBackColor = False
		'
		'cmdAccum
		'
		cmdAccum.BackColor = System.Drawing.SystemColors.Control
		cmdAccum.Cursor = System.Windows.Forms.Cursors.Default
		cmdAccum.ForeColor = System.Drawing.SystemColors.ControlText
		cmdAccum.Location = New System.Drawing.Point(288, 20)
		cmdAccum.Name = "cmdAccum"
		cmdAccum.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdAccum.Size = New System.Drawing.Size(97, 25)
		cmdAccum.TabIndex = 15
		cmdAccum.Text = "Accumulation"
		ToolTip1.SetToolTip(cmdAccum, "Display accumulation at boundaries")
		cmdAccum.UseVisualStyleBackColor = False
		'
		'fraMain
		'
		fraMain.BackColor = System.Drawing.SystemColors.Control
		fraMain.Controls.Add(stbMain)
		fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		fraMain.Location = New System.Drawing.Point(6, 0)
		fraMain.Margin = New System.Windows.Forms.Padding(0)
		fraMain.Name = "fraMain"
		fraMain.Padding = New System.Windows.Forms.Padding(0)
		fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraMain.Size = New System.Drawing.Size(557, 558)
		fraMain.TabIndex = 0
		fraMain.TabStop = False
		'
		'stbMain
		'
		stbMain.Controls.Add(_stbMain_TabPage0)
		stbMain.Controls.Add(_stbMain_TabPage1)
		stbMain.Controls.Add(_stbMain_TabPage2)
		stbMain.ItemSize = New System.Drawing.Size(42, 18)
		stbMain.Location = New System.Drawing.Point(6, 12)
		stbMain.Name = "stbMain"
		stbMain.SelectedIndex = 0
		stbMain.Size = New System.Drawing.Size(545, 538)
		stbMain.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		stbMain.TabIndex = 1
		'
		'_stbMain_TabPage0
		'
		_stbMain_TabPage0.Controls.Add(_lblOut_0)
		_stbMain_TabPage0.Controls.Add(_lblPort_0)
		_stbMain_TabPage0.Controls.Add(lblArrowUp)
		_stbMain_TabPage0.Controls.Add(_lblIn_0)
		_stbMain_TabPage0.Controls.Add(fraLayer)
		_stbMain_TabPage0.Controls.Add(fraFlow)
		_stbMain_TabPage0.Controls.Add(cboPort)
		_stbMain_TabPage0.Controls.Add(pbxSMB)
		_stbMain_TabPage0.Controls.Add(_cmdHelp_0)
		_stbMain_TabPage0.Location = New System.Drawing.Point(4, 22)
		_stbMain_TabPage0.Name = "_stbMain_TabPage0"
		_stbMain_TabPage0.Size = New System.Drawing.Size(537, 512)
		_stbMain_TabPage0.TabIndex = 0
		_stbMain_TabPage0.Text = "Configure Columns && Ports"
		'
		'_lblOut_0
		'
		_lblOut_0.BackColor = System.Drawing.SystemColors.Control
		_lblOut_0.Cursor = System.Windows.Forms.Cursors.Default
		_lblOut_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
		_lblOut_0.ForeColor = System.Drawing.SystemColors.ControlText
		_lblOut_0.Image = My.Resources.Resources.Arrow_Left_Blue
		lblOut.SetIndex(_lblOut_0, CType(0, Short))
		_lblOut_0.Location = New System.Drawing.Point(350, 64)
		_lblOut_0.Name = "_lblOut_0"
		_lblOut_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOut_0.Size = New System.Drawing.Size(22, 12)
		_lblOut_0.TabIndex = 10
		_lblOut_0.Text = "     "
		_lblOut_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		_lblOut_0.Visible = False
		'
		'_lblPort_0
		'
		_lblPort_0.BackColor = System.Drawing.SystemColors.Control
		_lblPort_0.Cursor = System.Windows.Forms.Cursors.Default
		_lblPort_0.ForeColor = System.Drawing.SystemColors.ControlText
		lblPort.SetIndex(_lblPort_0, CType(0, Short))
		_lblPort_0.Location = New System.Drawing.Point(464, 20)
		_lblPort_0.Name = "_lblPort_0"
		_lblPort_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblPort_0.Size = New System.Drawing.Size(16, 12)
		_lblPort_0.TabIndex = 12
		_lblPort_0.Text = "1"
		_lblPort_0.Visible = False
		'
		'_lblIn_0
		'
		_lblIn_0.BackColor = System.Drawing.SystemColors.Control
		_lblIn_0.Cursor = System.Windows.Forms.Cursors.Default
		_lblIn_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
		_lblIn_0.ForeColor = System.Drawing.SystemColors.ControlText
		_lblIn_0.Image = My.Resources.Resources.Arrow_Left_Blue
		lblIn.SetIndex(_lblIn_0, CType(0, Short))
		_lblIn_0.Location = New System.Drawing.Point(459, 64)
		_lblIn_0.Name = "_lblIn_0"
		_lblIn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblIn_0.Size = New System.Drawing.Size(22, 12)
		_lblIn_0.TabIndex = 11
		_lblIn_0.Text = "     "
		_lblIn_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		_lblIn_0.Visible = False
		'
		'fraLayer
		'
		fraLayer.BackColor = System.Drawing.SystemColors.Control
		fraLayer.Controls.Add(_cboOption_4)
		fraLayer.Controls.Add(_cboOption_3)
		fraLayer.Controls.Add(txtNumLayers)
		fraLayer.Controls.Add(_lblOption_4)
		fraLayer.Controls.Add(_lblOption_3)
		fraLayer.Controls.Add(lblNumLayers)
		fraLayer.Controls.Add(lblLimitLayers)
		fraLayer.ForeColor = System.Drawing.SystemColors.ControlText
		fraLayer.Location = New System.Drawing.Point(8, 6)
		fraLayer.Name = "fraLayer"
		fraLayer.Padding = New System.Windows.Forms.Padding(0)
		fraLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraLayer.Size = New System.Drawing.Size(337, 105)
		fraLayer.TabIndex = 2
		fraLayer.TabStop = False
		fraLayer.Text = "Internal Columns"
		'
		'_cboOption_4
		'
		_cboOption_4.BackColor = System.Drawing.SystemColors.Window
		_cboOption_4.Cursor = System.Windows.Forms.Cursors.Default
		_cboOption_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		_cboOption_4.ForeColor = System.Drawing.SystemColors.WindowText
		cboOption.SetIndex(_cboOption_4, CType(4, Short))
		_cboOption_4.Location = New System.Drawing.Point(148, 48)
		_cboOption_4.Name = "_cboOption_4"
		_cboOption_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cboOption_4.Size = New System.Drawing.Size(105, 21)
		_cboOption_4.TabIndex = 91
		_cboOption_4.TabStop = False
		_cboOption_4.Tag = "Recycle_Type"
		'
		'_cboOption_3
		'
		_cboOption_3.BackColor = System.Drawing.SystemColors.Window
		_cboOption_3.Cursor = System.Windows.Forms.Cursors.Default
		_cboOption_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		_cboOption_3.ForeColor = System.Drawing.SystemColors.WindowText
		cboOption.SetIndex(_cboOption_3, CType(3, Short))
		_cboOption_3.Location = New System.Drawing.Point(148, 22)
		_cboOption_3.Name = "_cboOption_3"
		_cboOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cboOption_3.Size = New System.Drawing.Size(105, 21)
		_cboOption_3.TabIndex = 89
		_cboOption_3.TabStop = False
		_cboOption_3.Tag = "Bed_Type"
		'
		'_lblOption_4
		'
		_lblOption_4.BackColor = System.Drawing.SystemColors.Control
		_lblOption_4.Cursor = System.Windows.Forms.Cursors.Default
		_lblOption_4.ForeColor = System.Drawing.SystemColors.ControlText
		lblOption.SetIndex(_lblOption_4, CType(4, Short))
		_lblOption_4.Location = New System.Drawing.Point(16, 50)
		_lblOption_4.Name = "_lblOption_4"
		_lblOption_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOption_4.Size = New System.Drawing.Size(129, 17)
		_lblOption_4.TabIndex = 92
		_lblOption_4.Text = "Recycle assumption"
		'
		'_lblOption_3
		'
		_lblOption_3.BackColor = System.Drawing.SystemColors.Control
		_lblOption_3.Cursor = System.Windows.Forms.Cursors.Default
		_lblOption_3.ForeColor = System.Drawing.SystemColors.ControlText
		lblOption.SetIndex(_lblOption_3, CType(3, Short))
		_lblOption_3.Location = New System.Drawing.Point(17, 24)
		_lblOption_3.Name = "_lblOption_3"
		_lblOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOption_3.Size = New System.Drawing.Size(193, 17)
		_lblOption_3.TabIndex = 90
		_lblOption_3.Text = "Adsorbent assumption"
		'
		'lblNumLayers
		'
		lblNumLayers.BackColor = System.Drawing.SystemColors.Control
		lblNumLayers.Cursor = System.Windows.Forms.Cursors.Default
		lblNumLayers.ForeColor = System.Drawing.SystemColors.ControlText
		lblNumLayers.Location = New System.Drawing.Point(16, 74)
		lblNumLayers.Name = "lblNumLayers"
		lblNumLayers.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblNumLayers.Size = New System.Drawing.Size(166, 17)
		lblNumLayers.TabIndex = 5
		lblNumLayers.Text = "Number of columns in unit"
		'
		'lblLimitLayers
		'
		lblLimitLayers.BackColor = System.Drawing.SystemColors.Control
		lblLimitLayers.Cursor = System.Windows.Forms.Cursors.Default
		lblLimitLayers.ForeColor = System.Drawing.SystemColors.ControlText
		lblLimitLayers.Location = New System.Drawing.Point(204, 74)
		lblLimitLayers.Name = "lblLimitLayers"
		lblLimitLayers.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblLimitLayers.Size = New System.Drawing.Size(73, 17)
		lblLimitLayers.TabIndex = 4
		lblLimitLayers.Text = "(1 to 30 only)"
		'
		'fraFlow
		'
		fraFlow.BackColor = System.Drawing.SystemColors.Control
		fraFlow.Controls.Add(UltraGridPort)
		fraFlow.Controls.Add(_cboOption_5)
		fraFlow.Controls.Add(_cboOption_1)
		fraFlow.Controls.Add(_txtOption_1)
		fraFlow.Controls.Add(_cboOption_2)
		fraFlow.Controls.Add(_cboOption_0)
		fraFlow.Controls.Add(_txtOption_0)
		fraFlow.Controls.Add(_txtOption_2)
		fraFlow.Controls.Add(_lblOption_1)
		fraFlow.Controls.Add(lblPortBal)
		fraFlow.Controls.Add(_lblOptionUOM_0)
		fraFlow.Controls.Add(_lblOption_0)
		fraFlow.Controls.Add(_lblOptionUOM_2)
		fraFlow.Controls.Add(_lblOption_2)
		fraFlow.Controls.Add(_lblOptionUOM_1)
		fraFlow.ForeColor = System.Drawing.SystemColors.ControlText
		fraFlow.Location = New System.Drawing.Point(8, 122)
		fraFlow.Name = "fraFlow"
		fraFlow.Padding = New System.Windows.Forms.Padding(0)
		fraFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraFlow.Size = New System.Drawing.Size(337, 350)
		fraFlow.TabIndex = 6
		fraFlow.TabStop = False
		fraFlow.Text = "Port Position && Distribution"
		'
		'UltraGridPort
		'
		appearance63.BackColor = System.Drawing.Color.Gray
		appearance63.BorderColor = System.Drawing.SystemColors.InactiveCaption
		UltraGridPort.DisplayLayout.Appearance = appearance63
		UltraGridPort.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		UltraGridPort.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		appearance56.BackColor = System.Drawing.SystemColors.ActiveBorder
		appearance56.BackColor2 = System.Drawing.SystemColors.ControlDark
		appearance56.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		appearance56.BorderColor = System.Drawing.SystemColors.Window
		UltraGridPort.DisplayLayout.GroupByBox.Appearance = appearance56
		appearance1.ForeColor = System.Drawing.SystemColors.GrayText
		UltraGridPort.DisplayLayout.GroupByBox.BandLabelAppearance = appearance1
		UltraGridPort.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		UltraGridPort.DisplayLayout.GroupByBox.Hidden = True
		appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
		appearance4.BackColor2 = System.Drawing.SystemColors.Control
		appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		appearance4.ForeColor = System.Drawing.SystemColors.GrayText
		UltraGridPort.DisplayLayout.GroupByBox.PromptAppearance = appearance4
		UltraGridPort.DisplayLayout.MaxColScrollRegions = 1
		UltraGridPort.DisplayLayout.MaxRowScrollRegions = 1
		appearance19.BackColor = System.Drawing.SystemColors.Window
		appearance19.ForeColor = System.Drawing.SystemColors.ControlText
		UltraGridPort.DisplayLayout.Override.ActiveCellAppearance = appearance19
		appearance2.ForeColor = System.Drawing.Color.Black
		UltraGridPort.DisplayLayout.Override.ActiveRowAppearance = appearance2
		UltraGridPort.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		UltraGridPort.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		appearance5.BackColor = System.Drawing.SystemColors.Window
		UltraGridPort.DisplayLayout.Override.CardAreaAppearance = appearance5
		appearance8.BorderColor = System.Drawing.Color.Silver
		appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		UltraGridPort.DisplayLayout.Override.CellAppearance = appearance8
		UltraGridPort.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		UltraGridPort.DisplayLayout.Override.CellPadding = 0
		appearance9.BackColor = System.Drawing.SystemColors.Control
		appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
		appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		appearance9.BorderColor = System.Drawing.SystemColors.Window
		UltraGridPort.DisplayLayout.Override.GroupByRowAppearance = appearance9
		appearance6.TextHAlignAsString = "Left"
		UltraGridPort.DisplayLayout.Override.HeaderAppearance = appearance6
		UltraGridPort.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		UltraGridPort.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		appearance7.BackColor = System.Drawing.SystemColors.Window
		appearance7.BorderColor = System.Drawing.Color.Silver
		UltraGridPort.DisplayLayout.Override.RowAppearance = appearance7
		UltraGridPort.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		appearance10.BackColor = System.Drawing.SystemColors.HighlightText
		UltraGridPort.DisplayLayout.Override.SelectedRowAppearance = appearance10
		UltraGridPort.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
		UltraGridPort.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
		appearance12.BackColor = System.Drawing.SystemColors.ControlLight
		UltraGridPort.DisplayLayout.Override.TemplateAddRowAppearance = appearance12
		UltraGridPort.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		UltraGridPort.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		UltraGridPort.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		UltraGridPort.Location = New System.Drawing.Point(8, 73)
		UltraGridPort.Name = "UltraGridPort"
		UltraGridPort.Size = New System.Drawing.Size(321, 215)
		UltraGridPort.TabIndex = 34
		UltraGridPort.TabStop = False
		UltraGridPort.Text = "UltraGrid1"
		'
		'_cboOption_5
		'
		_cboOption_5.BackColor = System.Drawing.SystemColors.Window
		_cboOption_5.Cursor = System.Windows.Forms.Cursors.Default
		_cboOption_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		_cboOption_5.ForeColor = System.Drawing.SystemColors.WindowText
		cboOption.SetIndex(_cboOption_5, CType(5, Short))
		_cboOption_5.Location = New System.Drawing.Point(228, 46)
		_cboOption_5.Name = "_cboOption_5"
		_cboOption_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cboOption_5.Size = New System.Drawing.Size(101, 21)
		_cboOption_5.TabIndex = 98
		_cboOption_5.TabStop = False
		_cboOption_5.Tag = "Port_Volume"
		'
		'_cboOption_1
		'
		_cboOption_1.BackColor = System.Drawing.SystemColors.Window
		_cboOption_1.Cursor = System.Windows.Forms.Cursors.Default
		_cboOption_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		_cboOption_1.ForeColor = System.Drawing.SystemColors.WindowText
		cboOption.SetIndex(_cboOption_1, CType(1, Short))
		_cboOption_1.Location = New System.Drawing.Point(228, 296)
		_cboOption_1.Name = "_cboOption_1"
		_cboOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cboOption_1.Size = New System.Drawing.Size(101, 21)
		_cboOption_1.TabIndex = 96
		_cboOption_1.TabStop = False
		_cboOption_1.Tag = "Switch_Time"
		'
		'_cboOption_2
		'
		_cboOption_2.BackColor = System.Drawing.SystemColors.Window
		_cboOption_2.Cursor = System.Windows.Forms.Cursors.Default
		_cboOption_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		_cboOption_2.ForeColor = System.Drawing.SystemColors.WindowText
		cboOption.SetIndex(_cboOption_2, CType(2, Short))
		_cboOption_2.Location = New System.Drawing.Point(228, 320)
		_cboOption_2.Name = "_cboOption_2"
		_cboOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_cboOption_2.Size = New System.Drawing.Size(101, 21)
		_cboOption_2.TabIndex = 93
		_cboOption_2.TabStop = False
		_cboOption_2.Tag = "Recycle_Flowrate"
		'
		'_lblOption_1
		'
		_lblOption_1.BackColor = System.Drawing.SystemColors.Control
		_lblOption_1.Cursor = System.Windows.Forms.Cursors.Default
		_lblOption_1.ForeColor = System.Drawing.SystemColors.ControlText
		lblOption.SetIndex(_lblOption_1, CType(1, Short))
		_lblOption_1.Location = New System.Drawing.Point(8, 298)
		_lblOption_1.Name = "_lblOption_1"
		_lblOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOption_1.Size = New System.Drawing.Size(137, 17)
		_lblOption_1.TabIndex = 95
		_lblOption_1.Text = "Port switching interval"
		'
		'lblPortBal
		'
		lblPortBal.BackColor = System.Drawing.SystemColors.Control
		lblPortBal.Cursor = System.Windows.Forms.Cursors.Default
		lblPortBal.ForeColor = System.Drawing.SystemColors.ControlText
		lblPortBal.Location = New System.Drawing.Point(8, 24)
		lblPortBal.Name = "lblPortBal"
		lblPortBal.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblPortBal.Size = New System.Drawing.Size(113, 17)
		lblPortBal.TabIndex = 42
		lblPortBal.Text = "Port material balance"
		'
		'_lblOptionUOM_0
		'
		_lblOptionUOM_0.BackColor = System.Drawing.SystemColors.Control
		_lblOptionUOM_0.Cursor = System.Windows.Forms.Cursors.Default
		_lblOptionUOM_0.ForeColor = System.Drawing.SystemColors.ControlText
		lblOptionUOM.SetIndex(_lblOptionUOM_0, CType(0, Short))
		_lblOptionUOM_0.Location = New System.Drawing.Point(232, 48)
		_lblOptionUOM_0.Name = "_lblOptionUOM_0"
		_lblOptionUOM_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOptionUOM_0.Size = New System.Drawing.Size(57, 17)
		_lblOptionUOM_0.TabIndex = 28
		_lblOptionUOM_0.Text = "cm3"
		'
		'_lblOption_0
		'
		_lblOption_0.BackColor = System.Drawing.SystemColors.Control
		_lblOption_0.Cursor = System.Windows.Forms.Cursors.Default
		_lblOption_0.ForeColor = System.Drawing.SystemColors.ControlText
		lblOption.SetIndex(_lblOption_0, CType(0, Short))
		_lblOption_0.Location = New System.Drawing.Point(8, 48)
		_lblOption_0.Name = "_lblOption_0"
		_lblOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOption_0.Size = New System.Drawing.Size(113, 17)
		_lblOption_0.TabIndex = 26
		_lblOption_0.Text = "Volume of each port"
		'
		'_lblOptionUOM_2
		'
		_lblOptionUOM_2.BackColor = System.Drawing.SystemColors.Control
		_lblOptionUOM_2.Cursor = System.Windows.Forms.Cursors.Default
		_lblOptionUOM_2.ForeColor = System.Drawing.SystemColors.ControlText
		lblOptionUOM.SetIndex(_lblOptionUOM_2, CType(2, Short))
		_lblOptionUOM_2.Location = New System.Drawing.Point(232, 322)
		_lblOptionUOM_2.Name = "_lblOptionUOM_2"
		_lblOptionUOM_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOptionUOM_2.Size = New System.Drawing.Size(57, 17)
		_lblOptionUOM_2.TabIndex = 25
		_lblOptionUOM_2.Text = "l/min"
		'
		'_lblOption_2
		'
		_lblOption_2.BackColor = System.Drawing.SystemColors.Control
		_lblOption_2.Cursor = System.Windows.Forms.Cursors.Default
		_lblOption_2.ForeColor = System.Drawing.SystemColors.ControlText
		lblOption.SetIndex(_lblOption_2, CType(2, Short))
		_lblOption_2.Location = New System.Drawing.Point(8, 322)
		_lblOption_2.Name = "_lblOption_2"
		_lblOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOption_2.Size = New System.Drawing.Size(127, 17)
		_lblOption_2.TabIndex = 23
		_lblOption_2.Text = "Recycle flowrate"
		'
		'_lblOptionUOM_1
		'
		_lblOptionUOM_1.BackColor = System.Drawing.SystemColors.Control
		_lblOptionUOM_1.Cursor = System.Windows.Forms.Cursors.Default
		_lblOptionUOM_1.ForeColor = System.Drawing.SystemColors.ControlText
		lblOptionUOM.SetIndex(_lblOptionUOM_1, CType(1, Short))
		_lblOptionUOM_1.Location = New System.Drawing.Point(232, 298)
		_lblOptionUOM_1.Name = "_lblOptionUOM_1"
		_lblOptionUOM_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblOptionUOM_1.Size = New System.Drawing.Size(57, 17)
		_lblOptionUOM_1.TabIndex = 22
		_lblOptionUOM_1.Text = "min"
		'
		'pbxSMB
		'
		pbxSMB.BackColor = System.Drawing.SystemColors.Menu
		pbxSMB.Cursor = System.Windows.Forms.Cursors.Default
		pbxSMB.ForeColor = System.Drawing.SystemColors.WindowText
		pbxSMB.Location = New System.Drawing.Point(376, 20)
		pbxSMB.Name = "pbxSMB"
		pbxSMB.RightToLeft = System.Windows.Forms.RightToLeft.No
		pbxSMB.Size = New System.Drawing.Size(81, 457)
		pbxSMB.TabIndex = 9
		pbxSMB.TabStop = False
		'
		'_stbMain_TabPage1
		'
		_stbMain_TabPage1.Controls.Add(fraComp)
		_stbMain_TabPage1.Controls.Add(_cmdHelp_1)
		_stbMain_TabPage1.Controls.Add(cmdFPSepc)
		_stbMain_TabPage1.Controls.Add(fraPSpec)
		_stbMain_TabPage1.Controls.Add(fraFSpec)
		_stbMain_TabPage1.Location = New System.Drawing.Point(4, 22)
		_stbMain_TabPage1.Name = "_stbMain_TabPage1"
		_stbMain_TabPage1.Size = New System.Drawing.Size(537, 512)
		_stbMain_TabPage1.TabIndex = 1
		_stbMain_TabPage1.Text = "External Unit Specifications"
		'
		'fraComp
		'
		fraComp.BackColor = System.Drawing.SystemColors.Control
		fraComp.Controls.Add(cboCompList)
		fraComp.Controls.Add(lblCompList)
		fraComp.ForeColor = System.Drawing.SystemColors.ControlText
		fraComp.Location = New System.Drawing.Point(8, 6)
		fraComp.Name = "fraComp"
		fraComp.Padding = New System.Windows.Forms.Padding(0)
		fraComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraComp.Size = New System.Drawing.Size(497, 49)
		fraComp.TabIndex = 18
		fraComp.TabStop = False
		fraComp.Text = "Component List"
		'
		'lblCompList
		'
		lblCompList.BackColor = System.Drawing.SystemColors.Control
		lblCompList.Cursor = System.Windows.Forms.Cursors.Default
		lblCompList.ForeColor = System.Drawing.SystemColors.ControlText
		lblCompList.Location = New System.Drawing.Point(16, 22)
		lblCompList.Name = "lblCompList"
		lblCompList.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblCompList.Size = New System.Drawing.Size(217, 17)
		lblCompList.TabIndex = 20
		lblCompList.Text = "Active component list"
		'
		'fraPSpec
		'
		fraPSpec.BackColor = System.Drawing.SystemColors.Control
		fraPSpec.Controls.Add(_chkPSpec_20)
		fraPSpec.Controls.Add(_chkPSpec_0)
		fraPSpec.Controls.Add(_chkPSpec_1)
		fraPSpec.Controls.Add(_chkPSpec_2)
		fraPSpec.Controls.Add(_chkPSpec_3)
		fraPSpec.Controls.Add(_chkPSpec_4)
		fraPSpec.Controls.Add(_chkPSpec_5)
		fraPSpec.Controls.Add(_chkPSpec_6)
		fraPSpec.Controls.Add(_chkPSpec_7)
		fraPSpec.Controls.Add(_chkPSpec_8)
		fraPSpec.Controls.Add(_chkPSpec_9)
		fraPSpec.Controls.Add(_chkPSpec_10)
		fraPSpec.Controls.Add(_chkPSpec_11)
		fraPSpec.Controls.Add(_chkPSpec_12)
		fraPSpec.Controls.Add(_chkPSpec_13)
		fraPSpec.Controls.Add(_chkPSpec_14)
		fraPSpec.Controls.Add(_chkPSpec_15)
		fraPSpec.Controls.Add(_chkPSpec_16)
		fraPSpec.Controls.Add(_chkPSpec_17)
		fraPSpec.Controls.Add(_chkPSpec_18)
		fraPSpec.Controls.Add(_chkPSpec_19)
		fraPSpec.ForeColor = System.Drawing.SystemColors.ControlText
		fraPSpec.Location = New System.Drawing.Point(8, 262)
		fraPSpec.Name = "fraPSpec"
		fraPSpec.Padding = New System.Windows.Forms.Padding(0)
		fraPSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraPSpec.Size = New System.Drawing.Size(497, 210)
		fraPSpec.TabIndex = 46
		fraPSpec.TabStop = False
		fraPSpec.Text = "Pressure Specification - Check only one of the following"
		'
		'_chkPSpec_20
		'
		_chkPSpec_20.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_20.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_20.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_20, CType(20, Short))
		_chkPSpec_20.Location = New System.Drawing.Point(32, 20)
		_chkPSpec_20.Name = "_chkPSpec_20"
		_chkPSpec_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_20.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_20.TabIndex = 97
		_chkPSpec_20.Text = "Check1"
		_chkPSpec_20.UseVisualStyleBackColor = False
		_chkPSpec_20.Visible = False
		'
		'_chkPSpec_0
		'
		_chkPSpec_0.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_0.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_0.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_0, CType(0, Short))
		_chkPSpec_0.Location = New System.Drawing.Point(32, 36)
		_chkPSpec_0.Name = "_chkPSpec_0"
		_chkPSpec_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_0.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_0.TabIndex = 66
		_chkPSpec_0.Text = "Check1"
		_chkPSpec_0.UseVisualStyleBackColor = False
		_chkPSpec_0.Visible = False
		'
		'_chkPSpec_1
		'
		_chkPSpec_1.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_1.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_1.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_1, CType(1, Short))
		_chkPSpec_1.Location = New System.Drawing.Point(32, 52)
		_chkPSpec_1.Name = "_chkPSpec_1"
		_chkPSpec_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_1.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_1.TabIndex = 65
		_chkPSpec_1.Text = "Check1"
		_chkPSpec_1.UseVisualStyleBackColor = False
		_chkPSpec_1.Visible = False
		'
		'_chkPSpec_2
		'
		_chkPSpec_2.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_2.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_2.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_2, CType(2, Short))
		_chkPSpec_2.Location = New System.Drawing.Point(32, 68)
		_chkPSpec_2.Name = "_chkPSpec_2"
		_chkPSpec_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_2.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_2.TabIndex = 64
		_chkPSpec_2.Text = "Check1"
		_chkPSpec_2.UseVisualStyleBackColor = False
		_chkPSpec_2.Visible = False
		'
		'_chkPSpec_3
		'
		_chkPSpec_3.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_3.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_3.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_3, CType(3, Short))
		_chkPSpec_3.Location = New System.Drawing.Point(32, 84)
		_chkPSpec_3.Name = "_chkPSpec_3"
		_chkPSpec_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_3.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_3.TabIndex = 63
		_chkPSpec_3.Text = "Check1"
		_chkPSpec_3.UseVisualStyleBackColor = False
		_chkPSpec_3.Visible = False
		'
		'_chkPSpec_4
		'
		_chkPSpec_4.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_4.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_4.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_4, CType(4, Short))
		_chkPSpec_4.Location = New System.Drawing.Point(32, 100)
		_chkPSpec_4.Name = "_chkPSpec_4"
		_chkPSpec_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_4.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_4.TabIndex = 62
		_chkPSpec_4.Text = "Check1"
		_chkPSpec_4.UseVisualStyleBackColor = False
		_chkPSpec_4.Visible = False
		'
		'_chkPSpec_5
		'
		_chkPSpec_5.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_5.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_5.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_5, CType(5, Short))
		_chkPSpec_5.Location = New System.Drawing.Point(32, 116)
		_chkPSpec_5.Name = "_chkPSpec_5"
		_chkPSpec_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_5.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_5.TabIndex = 61
		_chkPSpec_5.Text = "Check1"
		_chkPSpec_5.UseVisualStyleBackColor = False
		_chkPSpec_5.Visible = False
		'
		'_chkPSpec_6
		'
		_chkPSpec_6.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_6.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_6.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_6, CType(6, Short))
		_chkPSpec_6.Location = New System.Drawing.Point(32, 132)
		_chkPSpec_6.Name = "_chkPSpec_6"
		_chkPSpec_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_6.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_6.TabIndex = 60
		_chkPSpec_6.Text = "Check1"
		_chkPSpec_6.UseVisualStyleBackColor = False
		_chkPSpec_6.Visible = False
		'
		'_chkPSpec_7
		'
		_chkPSpec_7.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_7.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_7.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_7, CType(7, Short))
		_chkPSpec_7.Location = New System.Drawing.Point(32, 148)
		_chkPSpec_7.Name = "_chkPSpec_7"
		_chkPSpec_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_7.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_7.TabIndex = 59
		_chkPSpec_7.Text = "Check1"
		_chkPSpec_7.UseVisualStyleBackColor = False
		_chkPSpec_7.Visible = False
		'
		'_chkPSpec_8
		'
		_chkPSpec_8.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_8.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_8.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_8, CType(8, Short))
		_chkPSpec_8.Location = New System.Drawing.Point(32, 164)
		_chkPSpec_8.Name = "_chkPSpec_8"
		_chkPSpec_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_8.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_8.TabIndex = 58
		_chkPSpec_8.Text = "Check1"
		_chkPSpec_8.UseVisualStyleBackColor = False
		_chkPSpec_8.Visible = False
		'
		'_chkPSpec_9
		'
		_chkPSpec_9.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_9.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_9.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_9, CType(9, Short))
		_chkPSpec_9.Location = New System.Drawing.Point(32, 180)
		_chkPSpec_9.Name = "_chkPSpec_9"
		_chkPSpec_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_9.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_9.TabIndex = 57
		_chkPSpec_9.Text = "Check1"
		_chkPSpec_9.UseVisualStyleBackColor = False
		_chkPSpec_9.Visible = False
		'
		'_chkPSpec_10
		'
		_chkPSpec_10.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_10.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_10.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_10, CType(10, Short))
		_chkPSpec_10.Location = New System.Drawing.Point(264, 36)
		_chkPSpec_10.Name = "_chkPSpec_10"
		_chkPSpec_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_10.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_10.TabIndex = 56
		_chkPSpec_10.Text = "Check1"
		_chkPSpec_10.UseVisualStyleBackColor = False
		_chkPSpec_10.Visible = False
		'
		'_chkPSpec_11
		'
		_chkPSpec_11.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_11.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_11.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_11, CType(11, Short))
		_chkPSpec_11.Location = New System.Drawing.Point(264, 52)
		_chkPSpec_11.Name = "_chkPSpec_11"
		_chkPSpec_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_11.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_11.TabIndex = 55
		_chkPSpec_11.Text = "Check1"
		_chkPSpec_11.UseVisualStyleBackColor = False
		_chkPSpec_11.Visible = False
		'
		'_chkPSpec_12
		'
		_chkPSpec_12.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_12.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_12.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_12, CType(12, Short))
		_chkPSpec_12.Location = New System.Drawing.Point(264, 68)
		_chkPSpec_12.Name = "_chkPSpec_12"
		_chkPSpec_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_12.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_12.TabIndex = 54
		_chkPSpec_12.Text = "Check1"
		_chkPSpec_12.UseVisualStyleBackColor = False
		_chkPSpec_12.Visible = False
		'
		'_chkPSpec_13
		'
		_chkPSpec_13.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_13.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_13.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_13, CType(13, Short))
		_chkPSpec_13.Location = New System.Drawing.Point(264, 84)
		_chkPSpec_13.Name = "_chkPSpec_13"
		_chkPSpec_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_13.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_13.TabIndex = 53
		_chkPSpec_13.Text = "Check1"
		_chkPSpec_13.UseVisualStyleBackColor = False
		_chkPSpec_13.Visible = False
		'
		'_chkPSpec_14
		'
		_chkPSpec_14.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_14.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_14.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_14, CType(14, Short))
		_chkPSpec_14.Location = New System.Drawing.Point(264, 100)
		_chkPSpec_14.Name = "_chkPSpec_14"
		_chkPSpec_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_14.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_14.TabIndex = 52
		_chkPSpec_14.Text = "Check1"
		_chkPSpec_14.UseVisualStyleBackColor = False
		_chkPSpec_14.Visible = False
		'
		'_chkPSpec_15
		'
		_chkPSpec_15.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_15.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_15.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_15, CType(15, Short))
		_chkPSpec_15.Location = New System.Drawing.Point(264, 116)
		_chkPSpec_15.Name = "_chkPSpec_15"
		_chkPSpec_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_15.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_15.TabIndex = 51
		_chkPSpec_15.Text = "Check1"
		_chkPSpec_15.UseVisualStyleBackColor = False
		_chkPSpec_15.Visible = False
		'
		'_chkPSpec_16
		'
		_chkPSpec_16.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_16.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_16.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_16, CType(16, Short))
		_chkPSpec_16.Location = New System.Drawing.Point(264, 132)
		_chkPSpec_16.Name = "_chkPSpec_16"
		_chkPSpec_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_16.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_16.TabIndex = 50
		_chkPSpec_16.Text = "Check1"
		_chkPSpec_16.UseVisualStyleBackColor = False
		_chkPSpec_16.Visible = False
		'
		'_chkPSpec_17
		'
		_chkPSpec_17.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_17.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_17.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_17, CType(17, Short))
		_chkPSpec_17.Location = New System.Drawing.Point(264, 148)
		_chkPSpec_17.Name = "_chkPSpec_17"
		_chkPSpec_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_17.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_17.TabIndex = 49
		_chkPSpec_17.Text = "Check1"
		_chkPSpec_17.UseVisualStyleBackColor = False
		_chkPSpec_17.Visible = False
		'
		'_chkPSpec_18
		'
		_chkPSpec_18.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_18.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_18.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_18, CType(18, Short))
		_chkPSpec_18.Location = New System.Drawing.Point(264, 164)
		_chkPSpec_18.Name = "_chkPSpec_18"
		_chkPSpec_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_18.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_18.TabIndex = 48
		_chkPSpec_18.Text = "Check1"
		_chkPSpec_18.UseVisualStyleBackColor = False
		_chkPSpec_18.Visible = False
		'
		'_chkPSpec_19
		'
		_chkPSpec_19.BackColor = System.Drawing.SystemColors.Control
		_chkPSpec_19.Cursor = System.Windows.Forms.Cursors.Default
		_chkPSpec_19.ForeColor = System.Drawing.SystemColors.ControlText
		chkPSpec.SetIndex(_chkPSpec_19, CType(19, Short))
		_chkPSpec_19.Location = New System.Drawing.Point(264, 180)
		_chkPSpec_19.Name = "_chkPSpec_19"
		_chkPSpec_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkPSpec_19.Size = New System.Drawing.Size(201, 17)
		_chkPSpec_19.TabIndex = 47
		_chkPSpec_19.Text = "Check1"
		_chkPSpec_19.UseVisualStyleBackColor = False
		_chkPSpec_19.Visible = False
		'
		'fraFSpec
		'
		fraFSpec.BackColor = System.Drawing.SystemColors.Control
		fraFSpec.Controls.Add(_chkFSpec_19)
		fraFSpec.Controls.Add(_chkFSpec_18)
		fraFSpec.Controls.Add(_chkFSpec_17)
		fraFSpec.Controls.Add(_chkFSpec_16)
		fraFSpec.Controls.Add(_chkFSpec_15)
		fraFSpec.Controls.Add(_chkFSpec_14)
		fraFSpec.Controls.Add(_chkFSpec_13)
		fraFSpec.Controls.Add(_chkFSpec_12)
		fraFSpec.Controls.Add(_chkFSpec_11)
		fraFSpec.Controls.Add(_chkFSpec_10)
		fraFSpec.Controls.Add(_chkFSpec_9)
		fraFSpec.Controls.Add(_chkFSpec_8)
		fraFSpec.Controls.Add(_chkFSpec_7)
		fraFSpec.Controls.Add(_chkFSpec_6)
		fraFSpec.Controls.Add(_chkFSpec_5)
		fraFSpec.Controls.Add(_chkFSpec_4)
		fraFSpec.Controls.Add(_chkFSpec_3)
		fraFSpec.Controls.Add(_chkFSpec_2)
		fraFSpec.Controls.Add(_chkFSpec_1)
		fraFSpec.Controls.Add(_chkFSpec_0)
		fraFSpec.ForeColor = System.Drawing.SystemColors.ControlText
		fraFSpec.Location = New System.Drawing.Point(8, 62)
		fraFSpec.Name = "fraFSpec"
		fraFSpec.Padding = New System.Windows.Forms.Padding(0)
		fraFSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraFSpec.Size = New System.Drawing.Size(497, 189)
		fraFSpec.TabIndex = 67
		fraFSpec.TabStop = False
		fraFSpec.Text = "Flow Specifications - One block must be unchecked"
		'
		'_chkFSpec_19
		'
		_chkFSpec_19.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_19.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_19.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_19, CType(19, Short))
		_chkFSpec_19.Location = New System.Drawing.Point(264, 164)
		_chkFSpec_19.Name = "_chkFSpec_19"
		_chkFSpec_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_19.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_19.TabIndex = 87
		_chkFSpec_19.Text = "Check1"
		_chkFSpec_19.UseVisualStyleBackColor = False
		_chkFSpec_19.Visible = False
		'
		'_chkFSpec_18
		'
		_chkFSpec_18.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_18.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_18.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_18, CType(18, Short))
		_chkFSpec_18.Location = New System.Drawing.Point(264, 148)
		_chkFSpec_18.Name = "_chkFSpec_18"
		_chkFSpec_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_18.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_18.TabIndex = 86
		_chkFSpec_18.Text = "Check1"
		_chkFSpec_18.UseVisualStyleBackColor = False
		_chkFSpec_18.Visible = False
		'
		'_chkFSpec_17
		'
		_chkFSpec_17.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_17.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_17.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_17, CType(17, Short))
		_chkFSpec_17.Location = New System.Drawing.Point(264, 132)
		_chkFSpec_17.Name = "_chkFSpec_17"
		_chkFSpec_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_17.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_17.TabIndex = 85
		_chkFSpec_17.Text = "Check1"
		_chkFSpec_17.UseVisualStyleBackColor = False
		_chkFSpec_17.Visible = False
		'
		'_chkFSpec_16
		'
		_chkFSpec_16.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_16.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_16.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_16, CType(16, Short))
		_chkFSpec_16.Location = New System.Drawing.Point(264, 116)
		_chkFSpec_16.Name = "_chkFSpec_16"
		_chkFSpec_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_16.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_16.TabIndex = 84
		_chkFSpec_16.Text = "Check1"
		_chkFSpec_16.UseVisualStyleBackColor = False
		_chkFSpec_16.Visible = False
		'
		'_chkFSpec_15
		'
		_chkFSpec_15.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_15.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_15.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_15, CType(15, Short))
		_chkFSpec_15.Location = New System.Drawing.Point(264, 100)
		_chkFSpec_15.Name = "_chkFSpec_15"
		_chkFSpec_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_15.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_15.TabIndex = 83
		_chkFSpec_15.Text = "Check1"
		_chkFSpec_15.UseVisualStyleBackColor = False
		_chkFSpec_15.Visible = False
		'
		'_chkFSpec_14
		'
		_chkFSpec_14.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_14.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_14.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_14, CType(14, Short))
		_chkFSpec_14.Location = New System.Drawing.Point(264, 84)
		_chkFSpec_14.Name = "_chkFSpec_14"
		_chkFSpec_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_14.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_14.TabIndex = 82
		_chkFSpec_14.Text = "Check1"
		_chkFSpec_14.UseVisualStyleBackColor = False
		_chkFSpec_14.Visible = False
		'
		'_chkFSpec_13
		'
		_chkFSpec_13.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_13.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_13.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_13, CType(13, Short))
		_chkFSpec_13.Location = New System.Drawing.Point(264, 68)
		_chkFSpec_13.Name = "_chkFSpec_13"
		_chkFSpec_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_13.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_13.TabIndex = 81
		_chkFSpec_13.Text = "Check1"
		_chkFSpec_13.UseVisualStyleBackColor = False
		_chkFSpec_13.Visible = False
		'
		'_chkFSpec_12
		'
		_chkFSpec_12.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_12.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_12.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_12, CType(12, Short))
		_chkFSpec_12.Location = New System.Drawing.Point(264, 52)
		_chkFSpec_12.Name = "_chkFSpec_12"
		_chkFSpec_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_12.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_12.TabIndex = 80
		_chkFSpec_12.Text = "Check1"
		_chkFSpec_12.UseVisualStyleBackColor = False
		_chkFSpec_12.Visible = False
		'
		'_chkFSpec_11
		'
		_chkFSpec_11.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_11.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_11.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_11, CType(11, Short))
		_chkFSpec_11.Location = New System.Drawing.Point(264, 36)
		_chkFSpec_11.Name = "_chkFSpec_11"
		_chkFSpec_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_11.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_11.TabIndex = 79
		_chkFSpec_11.Text = "Check1"
		_chkFSpec_11.UseVisualStyleBackColor = False
		_chkFSpec_11.Visible = False
		'
		'_chkFSpec_10
		'
		_chkFSpec_10.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_10.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_10.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_10, CType(10, Short))
		_chkFSpec_10.Location = New System.Drawing.Point(264, 20)
		_chkFSpec_10.Name = "_chkFSpec_10"
		_chkFSpec_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_10.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_10.TabIndex = 78
		_chkFSpec_10.Text = "Check1"
		_chkFSpec_10.UseVisualStyleBackColor = False
		_chkFSpec_10.Visible = False
		'
		'_chkFSpec_9
		'
		_chkFSpec_9.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_9.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_9.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_9, CType(9, Short))
		_chkFSpec_9.Location = New System.Drawing.Point(32, 164)
		_chkFSpec_9.Name = "_chkFSpec_9"
		_chkFSpec_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_9.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_9.TabIndex = 77
		_chkFSpec_9.Text = "Check1"
		_chkFSpec_9.UseVisualStyleBackColor = False
		_chkFSpec_9.Visible = False
		'
		'_chkFSpec_8
		'
		_chkFSpec_8.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_8.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_8.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_8, CType(8, Short))
		_chkFSpec_8.Location = New System.Drawing.Point(32, 148)
		_chkFSpec_8.Name = "_chkFSpec_8"
		_chkFSpec_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_8.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_8.TabIndex = 76
		_chkFSpec_8.Text = "Check1"
		_chkFSpec_8.UseVisualStyleBackColor = False
		_chkFSpec_8.Visible = False
		'
		'_chkFSpec_7
		'
		_chkFSpec_7.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_7.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_7.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_7, CType(7, Short))
		_chkFSpec_7.Location = New System.Drawing.Point(32, 132)
		_chkFSpec_7.Name = "_chkFSpec_7"
		_chkFSpec_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_7.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_7.TabIndex = 75
		_chkFSpec_7.Text = "Check1"
		_chkFSpec_7.UseVisualStyleBackColor = False
		_chkFSpec_7.Visible = False
		'
		'_chkFSpec_6
		'
		_chkFSpec_6.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_6.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_6.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_6, CType(6, Short))
		_chkFSpec_6.Location = New System.Drawing.Point(32, 116)
		_chkFSpec_6.Name = "_chkFSpec_6"
		_chkFSpec_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_6.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_6.TabIndex = 74
		_chkFSpec_6.Text = "Check1"
		_chkFSpec_6.UseVisualStyleBackColor = False
		_chkFSpec_6.Visible = False
		'
		'_chkFSpec_5
		'
		_chkFSpec_5.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_5.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_5.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_5, CType(5, Short))
		_chkFSpec_5.Location = New System.Drawing.Point(32, 100)
		_chkFSpec_5.Name = "_chkFSpec_5"
		_chkFSpec_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_5.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_5.TabIndex = 73
		_chkFSpec_5.Text = "Check1"
		_chkFSpec_5.UseVisualStyleBackColor = False
		_chkFSpec_5.Visible = False
		'
		'_chkFSpec_4
		'
		_chkFSpec_4.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_4.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_4.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_4, CType(4, Short))
		_chkFSpec_4.Location = New System.Drawing.Point(32, 84)
		_chkFSpec_4.Name = "_chkFSpec_4"
		_chkFSpec_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_4.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_4.TabIndex = 72
		_chkFSpec_4.Text = "Check1"
		_chkFSpec_4.UseVisualStyleBackColor = False
		_chkFSpec_4.Visible = False
		'
		'_chkFSpec_3
		'
		_chkFSpec_3.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_3.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_3.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_3, CType(3, Short))
		_chkFSpec_3.Location = New System.Drawing.Point(32, 68)
		_chkFSpec_3.Name = "_chkFSpec_3"
		_chkFSpec_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_3.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_3.TabIndex = 71
		_chkFSpec_3.Text = "Check1"
		_chkFSpec_3.UseVisualStyleBackColor = False
		_chkFSpec_3.Visible = False
		'
		'_chkFSpec_2
		'
		_chkFSpec_2.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_2.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_2.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_2, CType(2, Short))
		_chkFSpec_2.Location = New System.Drawing.Point(32, 52)
		_chkFSpec_2.Name = "_chkFSpec_2"
		_chkFSpec_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_2.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_2.TabIndex = 70
		_chkFSpec_2.Text = "Check1"
		_chkFSpec_2.UseVisualStyleBackColor = False
		_chkFSpec_2.Visible = False
		'
		'_chkFSpec_1
		'
		_chkFSpec_1.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_1.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_1.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_1, CType(1, Short))
		_chkFSpec_1.Location = New System.Drawing.Point(32, 36)
		_chkFSpec_1.Name = "_chkFSpec_1"
		_chkFSpec_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_1.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_1.TabIndex = 69
		_chkFSpec_1.Text = "Check1"
		_chkFSpec_1.UseVisualStyleBackColor = False
		_chkFSpec_1.Visible = False
		'
		'_chkFSpec_0
		'
		_chkFSpec_0.BackColor = System.Drawing.SystemColors.Control
		_chkFSpec_0.Cursor = System.Windows.Forms.Cursors.Default
		_chkFSpec_0.ForeColor = System.Drawing.SystemColors.ControlText
		chkFSpec.SetIndex(_chkFSpec_0, CType(0, Short))
		_chkFSpec_0.Location = New System.Drawing.Point(32, 20)
		_chkFSpec_0.Name = "_chkFSpec_0"
		_chkFSpec_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkFSpec_0.Size = New System.Drawing.Size(201, 17)
		_chkFSpec_0.TabIndex = 68
		_chkFSpec_0.Text = "Check1"
		_chkFSpec_0.UseVisualStyleBackColor = False
		_chkFSpec_0.Visible = False
		'
		'_stbMain_TabPage2
		'
		_stbMain_TabPage2.Controls.Add(_cmdHelp_2)
		_stbMain_TabPage2.Controls.Add(fraRepComp)
		_stbMain_TabPage2.Controls.Add(fraRepTotal)
		_stbMain_TabPage2.Controls.Add(fraReport)
		_stbMain_TabPage2.Location = New System.Drawing.Point(4, 22)
		_stbMain_TabPage2.Name = "_stbMain_TabPage2"
		_stbMain_TabPage2.Size = New System.Drawing.Size(537, 512)
		_stbMain_TabPage2.TabIndex = 2
		_stbMain_TabPage2.Text = "Results && Reports"
		'
		'fraRepComp
		'
		fraRepComp.BackColor = System.Drawing.SystemColors.Control
		fraRepComp.Controls.Add(UltraGridRepComp)
		fraRepComp.Controls.Add(fraRepType)
		fraRepComp.Controls.Add(fraRepScope)
		fraRepComp.ForeColor = System.Drawing.SystemColors.ControlText
		fraRepComp.Location = New System.Drawing.Point(8, 254)
		fraRepComp.Name = "fraRepComp"
		fraRepComp.Padding = New System.Windows.Forms.Padding(0)
		fraRepComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraRepComp.Size = New System.Drawing.Size(497, 218)
		fraRepComp.TabIndex = 30
		fraRepComp.TabStop = False
		fraRepComp.Text = "Per Component Basis At Boundaries"
		'
		'UltraGridRepComp
		'
		appearance46.BackColor = System.Drawing.Color.Gray
		appearance46.BorderColor = System.Drawing.SystemColors.InactiveCaption
		UltraGridRepComp.DisplayLayout.Appearance = appearance46
		UltraGridRepComp.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		UltraGridRepComp.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		appearance47.BackColor = System.Drawing.SystemColors.ActiveBorder
		appearance47.BackColor2 = System.Drawing.SystemColors.ControlDark
		appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		appearance47.BorderColor = System.Drawing.SystemColors.Window
		UltraGridRepComp.DisplayLayout.GroupByBox.Appearance = appearance47
		appearance48.ForeColor = System.Drawing.SystemColors.GrayText
		UltraGridRepComp.DisplayLayout.GroupByBox.BandLabelAppearance = appearance48
		UltraGridRepComp.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		UltraGridRepComp.DisplayLayout.GroupByBox.Hidden = True
		appearance49.BackColor = System.Drawing.SystemColors.ControlLightLight
		appearance49.BackColor2 = System.Drawing.SystemColors.Control
		appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		appearance49.ForeColor = System.Drawing.SystemColors.GrayText
		UltraGridRepComp.DisplayLayout.GroupByBox.PromptAppearance = appearance49
		UltraGridRepComp.DisplayLayout.MaxColScrollRegions = 1
		UltraGridRepComp.DisplayLayout.MaxRowScrollRegions = 1
		appearance50.BackColor = System.Drawing.SystemColors.Window
		appearance50.ForeColor = System.Drawing.SystemColors.ControlText
		UltraGridRepComp.DisplayLayout.Override.ActiveCellAppearance = appearance50
		appearance52.ForeColor = System.Drawing.Color.Black
		UltraGridRepComp.DisplayLayout.Override.ActiveRowAppearance = appearance52
		UltraGridRepComp.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		UltraGridRepComp.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		appearance51.BackColor = System.Drawing.SystemColors.Window
		UltraGridRepComp.DisplayLayout.Override.CardAreaAppearance = appearance51
		appearance53.BorderColor = System.Drawing.Color.Silver
		appearance53.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		UltraGridRepComp.DisplayLayout.Override.CellAppearance = appearance53
		UltraGridRepComp.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		UltraGridRepComp.DisplayLayout.Override.CellPadding = 0
		appearance54.BackColor = System.Drawing.SystemColors.Control
		appearance54.BackColor2 = System.Drawing.SystemColors.ControlDark
		appearance54.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		appearance54.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		appearance54.BorderColor = System.Drawing.SystemColors.Window
		UltraGridRepComp.DisplayLayout.Override.GroupByRowAppearance = appearance54
		appearance55.TextHAlignAsString = "Left"
		UltraGridRepComp.DisplayLayout.Override.HeaderAppearance = appearance55
		UltraGridRepComp.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		UltraGridRepComp.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		appearance15.BackColor = System.Drawing.SystemColors.Window
		appearance15.BorderColor = System.Drawing.Color.Silver
		UltraGridRepComp.DisplayLayout.Override.RowAppearance = appearance15
		UltraGridRepComp.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		appearance16.BackColor = System.Drawing.SystemColors.HighlightText
		UltraGridRepComp.DisplayLayout.Override.SelectedRowAppearance = appearance16
		UltraGridRepComp.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
		UltraGridRepComp.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
		appearance14.BackColor = System.Drawing.SystemColors.ControlLight
		UltraGridRepComp.DisplayLayout.Override.TemplateAddRowAppearance = appearance14
		UltraGridRepComp.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		UltraGridRepComp.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		UltraGridRepComp.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		UltraGridRepComp.Location = New System.Drawing.Point(8, 85)
		UltraGridRepComp.Name = "UltraGridRepComp"
		UltraGridRepComp.Size = New System.Drawing.Size(481, 124)
		UltraGridRepComp.TabIndex = 39
		UltraGridRepComp.Text = "UltraGrid3"
		'
		'fraRepType
		'
		fraRepType.BackColor = System.Drawing.SystemColors.Control
		fraRepType.Controls.Add(_optRepType_1)
		fraRepType.Controls.Add(_optRepType_0)
		fraRepType.ForeColor = System.Drawing.SystemColors.ControlText
		fraRepType.Location = New System.Drawing.Point(264, 16)
		fraRepType.Name = "fraRepType"
		fraRepType.Padding = New System.Windows.Forms.Padding(0)
		fraRepType.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraRepType.Size = New System.Drawing.Size(129, 57)
		fraRepType.TabIndex = 38
		fraRepType.TabStop = False
		fraRepType.Text = "Information type"
		'
		'fraRepScope
		'
		fraRepScope.BackColor = System.Drawing.SystemColors.Control
		fraRepScope.Controls.Add(_optRepComp_0)
		fraRepScope.Controls.Add(_optRepComp_1)
		fraRepScope.ForeColor = System.Drawing.SystemColors.ControlText
		fraRepScope.Location = New System.Drawing.Point(8, 16)
		fraRepScope.Name = "fraRepScope"
		fraRepScope.Padding = New System.Windows.Forms.Padding(0)
		fraRepScope.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraRepScope.Size = New System.Drawing.Size(241, 57)
		fraRepScope.TabIndex = 35
		fraRepScope.TabStop = False
		fraRepScope.Text = "Information scope"
		'
		'fraRepTotal
		'
		fraRepTotal.BackColor = System.Drawing.SystemColors.Control
		fraRepTotal.Controls.Add(UltraGridRepTotal)
		fraRepTotal.Controls.Add(_optRepTotal_1)
		fraRepTotal.Controls.Add(_optRepTotal_0)
		fraRepTotal.ForeColor = System.Drawing.SystemColors.ControlText
		fraRepTotal.Location = New System.Drawing.Point(8, 70)
		fraRepTotal.Name = "fraRepTotal"
		fraRepTotal.Padding = New System.Windows.Forms.Padding(0)
		fraRepTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraRepTotal.Size = New System.Drawing.Size(497, 177)
		fraRepTotal.TabIndex = 29
		fraRepTotal.TabStop = False
		fraRepTotal.Text = "Overall Material Volume At Boudaries"
		'
		'UltraGridRepTotal
		'
		appearance17.BackColor = System.Drawing.Color.Gray
		appearance17.BorderColor = System.Drawing.SystemColors.InactiveCaption
		UltraGridRepTotal.DisplayLayout.Appearance = appearance17
		UltraGridRepTotal.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		UltraGridRepTotal.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder
		appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
		appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		appearance13.BorderColor = System.Drawing.SystemColors.Window
		UltraGridRepTotal.DisplayLayout.GroupByBox.Appearance = appearance13
		appearance11.ForeColor = System.Drawing.SystemColors.GrayText
		UltraGridRepTotal.DisplayLayout.GroupByBox.BandLabelAppearance = appearance11
		UltraGridRepTotal.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		UltraGridRepTotal.DisplayLayout.GroupByBox.Hidden = True
		appearance18.BackColor = System.Drawing.SystemColors.ControlLightLight
		appearance18.BackColor2 = System.Drawing.SystemColors.Control
		appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		appearance18.ForeColor = System.Drawing.SystemColors.GrayText
		UltraGridRepTotal.DisplayLayout.GroupByBox.PromptAppearance = appearance18
		UltraGridRepTotal.DisplayLayout.MaxColScrollRegions = 1
		UltraGridRepTotal.DisplayLayout.MaxRowScrollRegions = 1
		appearance20.BackColor = System.Drawing.SystemColors.Window
		appearance20.ForeColor = System.Drawing.SystemColors.ControlText
		UltraGridRepTotal.DisplayLayout.Override.ActiveCellAppearance = appearance20
		appearance21.ForeColor = System.Drawing.Color.Black
		UltraGridRepTotal.DisplayLayout.Override.ActiveRowAppearance = appearance21
		UltraGridRepTotal.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		UltraGridRepTotal.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		appearance22.BackColor = System.Drawing.SystemColors.Window
		UltraGridRepTotal.DisplayLayout.Override.CardAreaAppearance = appearance22
		appearance23.BorderColor = System.Drawing.Color.Silver
		appearance23.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		UltraGridRepTotal.DisplayLayout.Override.CellAppearance = appearance23
		UltraGridRepTotal.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		UltraGridRepTotal.DisplayLayout.Override.CellPadding = 0
		appearance24.BackColor = System.Drawing.SystemColors.Control
		appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark
		appearance24.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		appearance24.BorderColor = System.Drawing.SystemColors.Window
		UltraGridRepTotal.DisplayLayout.Override.GroupByRowAppearance = appearance24
		appearance25.TextHAlignAsString = "Left"
		UltraGridRepTotal.DisplayLayout.Override.HeaderAppearance = appearance25
		UltraGridRepTotal.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		UltraGridRepTotal.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		appearance26.BackColor = System.Drawing.SystemColors.Window
		appearance26.BorderColor = System.Drawing.Color.Silver
		UltraGridRepTotal.DisplayLayout.Override.RowAppearance = appearance26
		UltraGridRepTotal.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		appearance27.BackColor = System.Drawing.SystemColors.HighlightText
		UltraGridRepTotal.DisplayLayout.Override.SelectedRowAppearance = appearance27
		UltraGridRepTotal.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
		UltraGridRepTotal.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
		appearance28.BackColor = System.Drawing.SystemColors.ControlLight
		UltraGridRepTotal.DisplayLayout.Override.TemplateAddRowAppearance = appearance28
		UltraGridRepTotal.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		UltraGridRepTotal.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		UltraGridRepTotal.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		UltraGridRepTotal.Location = New System.Drawing.Point(8, 49)
		UltraGridRepTotal.Name = "UltraGridRepTotal"
		UltraGridRepTotal.Size = New System.Drawing.Size(481, 119)
		UltraGridRepTotal.TabIndex = 35
		UltraGridRepTotal.Text = "UltraGrid2"
		'
		'fraReport
		'
		fraReport.BackColor = System.Drawing.SystemColors.Control
		fraReport.Controls.Add(cmdReset)
		fraReport.Controls.Add(chkReport)
		fraReport.Controls.Add(cmdAccum)
		fraReport.ForeColor = System.Drawing.SystemColors.ControlText
		fraReport.Location = New System.Drawing.Point(8, 6)
		fraReport.Name = "fraReport"
		fraReport.Padding = New System.Windows.Forms.Padding(0)
		fraReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraReport.Size = New System.Drawing.Size(497, 57)
		fraReport.TabIndex = 14
		fraReport.TabStop = False
		fraReport.Text = "Reporting"
		'
		'tmrRunMode
		'
		tmrRunMode.Interval = 1000
		'
		'Chrom_CCCSep
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Controls.Add(fraMain)
		Name = "Chrom_CCCSep"
		Size = New System.Drawing.Size(569, 564)
		fraMain.ResumeLayout(False)
		stbMain.ResumeLayout(False)
		_stbMain_TabPage0.ResumeLayout(False)
		fraLayer.ResumeLayout(False)
		fraLayer.PerformLayout()
		fraFlow.ResumeLayout(False)
		fraFlow.PerformLayout()
		CType(UltraGridPort, System.ComponentModel.ISupportInitialize).EndInit()
		CType(pbxSMB, System.ComponentModel.ISupportInitialize).EndInit()
		_stbMain_TabPage1.ResumeLayout(False)
		fraComp.ResumeLayout(False)
		fraPSpec.ResumeLayout(False)
		fraFSpec.ResumeLayout(False)
		_stbMain_TabPage2.ResumeLayout(False)
		fraRepComp.ResumeLayout(False)
		CType(UltraGridRepComp, System.ComponentModel.ISupportInitialize).EndInit()
		fraRepType.ResumeLayout(False)
		fraRepScope.ResumeLayout(False)
		fraRepTotal.ResumeLayout(False)
		CType(UltraGridRepTotal, System.ComponentModel.ISupportInitialize).EndInit()
		fraReport.ResumeLayout(False)
		CType(cboOption, System.ComponentModel.ISupportInitialize).EndInit()
		CType(chkFSpec, System.ComponentModel.ISupportInitialize).EndInit()
		CType(chkPSpec, System.ComponentModel.ISupportInitialize).EndInit()
		CType(cmdHelp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(lblIn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(lblOption, System.ComponentModel.ISupportInitialize).EndInit()
		CType(lblOptionUOM, System.ComponentModel.ISupportInitialize).EndInit()
		CType(lblOut, System.ComponentModel.ISupportInitialize).EndInit()
		CType(lblPort, System.ComponentModel.ISupportInitialize).EndInit()
		CType(optRepComp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(optRepTotal, System.ComponentModel.ISupportInitialize).EndInit()
		CType(optRepType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(txtOption, System.ComponentModel.ISupportInitialize).EndInit()
		CType(UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(UltraDataSourceRepTotal, System.ComponentModel.ISupportInitialize).EndInit()
		CType(UltraDataSourceRepComp, System.ComponentModel.ISupportInitialize).EndInit()
		ResumeLayout(False)

	End Sub

#End Region
End Class
