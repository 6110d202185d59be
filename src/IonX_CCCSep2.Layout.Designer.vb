Partial Class IonX_CCCSep2
    Inherits UserControlBase

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtOption_2 = New System.Windows.Forms.TextBox()
        Me.cmdSpec = New System.Windows.Forms.Button()
        Me.txtNumLayers = New System.Windows.Forms.TextBox()
        Me._txtOption_1 = New System.Windows.Forms.TextBox()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.lblArrowUp = New System.Windows.Forms.Label()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.fraRecycle = New System.Windows.Forms.GroupBox()
        Me._cboOption_2 = New System.Windows.Forms.ComboBox()
        Me._cboOption_4 = New System.Windows.Forms.ComboBox()
        Me._lblOption_2 = New System.Windows.Forms.Label()
        Me._lblOption_4 = New System.Windows.Forms.Label()
        Me.fraLayer = New System.Windows.Forms.GroupBox()
        Me._cboOption_3 = New System.Windows.Forms.ComboBox()
        Me.lblLimitLayers = New System.Windows.Forms.Label()
        Me.lblNumLayers = New System.Windows.Forms.Label()
        Me._lblOption_3 = New System.Windows.Forms.Label()
        Me.fraFlow = New System.Windows.Forms.GroupBox()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me._cboOption_7 = New System.Windows.Forms.ComboBox()
        Me._cboOption_1 = New System.Windows.Forms.ComboBox()
        Me._lblOption_7 = New System.Windows.Forms.Label()
        Me._lblOption_1 = New System.Windows.Forms.Label()
        Me.pbxSMB = New System.Windows.Forms.PictureBox()
        Me._lblOut_0 = New System.Windows.Forms.Label()
        Me._lblPort_0 = New System.Windows.Forms.Label()
        Me._lblIn_0 = New System.Windows.Forms.Label()
        Me.tmrRunMode = New System.Windows.Forms.Timer(Me.components)
        Me.cboOption = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.lblIn = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblOption = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblOut = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblPort = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtOption = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.fraMain.SuspendLayout()
        Me.fraRecycle.SuspendLayout()
        Me.fraLayer.SuspendLayout()
        Me.fraFlow.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxSMB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtOption_2
        '
        Me._txtOption_2.AcceptsReturn = True
        Me._txtOption_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtOption_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOption_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOption.SetIndex(Me._txtOption_2, CType(2, Short))
        Me._txtOption_2.Location = New System.Drawing.Point(128, 41)
        Me._txtOption_2.MaxLength = 0
        Me._txtOption_2.Name = "_txtOption_2"
        Me._txtOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOption_2.Size = New System.Drawing.Size(105, 20)
        Me._txtOption_2.TabIndex = 24
        Me._txtOption_2.TabStop = False
        Me._txtOption_2.Tag = "Recycle_Flowrate"
        Me._txtOption_2.Text = "0"
        Me._txtOption_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._txtOption_2, "Continuous recyle flowrate at initial port position")
        '
        'cmdSpec
        '
        Me.cmdSpec.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpec.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpec.Location = New System.Drawing.Point(8, 484)
        Me.cmdSpec.Name = "cmdSpec"
        Me.cmdSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpec.Size = New System.Drawing.Size(105, 25)
        Me.cmdSpec.TabIndex = 20
        Me.cmdSpec.Text = "Specify"
        Me.ToolTip1.SetToolTip(Me.cmdSpec, "Open Specification Table")
        Me.cmdSpec.UseVisualStyleBackColor = False
        '
        'txtNumLayers
        '
        Me.txtNumLayers.AcceptsReturn = True
        Me.txtNumLayers.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumLayers.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumLayers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumLayers.Location = New System.Drawing.Point(148, 41)
        Me.txtNumLayers.MaxLength = 0
        Me.txtNumLayers.Name = "txtNumLayers"
        Me.txtNumLayers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumLayers.Size = New System.Drawing.Size(49, 20)
        Me.txtNumLayers.TabIndex = 1
        Me.txtNumLayers.TabStop = False
        Me.txtNumLayers.Text = "24"
        Me.txtNumLayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtNumLayers, "Number of layers within unit")
        '
        '_txtOption_1
        '
        Me._txtOption_1.AcceptsReturn = True
        Me._txtOption_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtOption_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOption_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOption.SetIndex(Me._txtOption_1, CType(1, Short))
        Me._txtOption_1.Location = New System.Drawing.Point(128, 287)
        Me._txtOption_1.MaxLength = 0
        Me._txtOption_1.Name = "_txtOption_1"
        Me._txtOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOption_1.Size = New System.Drawing.Size(105, 20)
        Me._txtOption_1.TabIndex = 3
        Me._txtOption_1.TabStop = False
        Me._txtOption_1.Tag = "Switch_Time"
        Me._txtOption_1.Text = "0"
        Me._txtOption_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._txtOption_1, "Port switching time")
        '
        'cboPort
        '
        Me.cboPort.BackColor = System.Drawing.SystemColors.Window
        Me.cboPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPort.Location = New System.Drawing.Point(344, 152)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPort.Size = New System.Drawing.Size(129, 21)
        Me.cboPort.TabIndex = 9
        Me.cboPort.TabStop = False
        Me.cboPort.Text = sUnConnected
        Me.ToolTip1.SetToolTip(Me.cboPort, "Select connecting unit")
        Me.cboPort.Visible = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(116, 484)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(105, 25)
        Me.cmdHelp.TabIndex = 5
        Me.cmdHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.cmdHelp, "Display help")
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'lblArrowUp
        '
        Me.lblArrowUp.BackColor = System.Drawing.SystemColors.Control
        Me.lblArrowUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblArrowUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblArrowUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArrowUp.Image = My.Resources.Resources.Arrow_Up
        Me.lblArrowUp.Location = New System.Drawing.Point(485, 248)
        Me.lblArrowUp.Name = "lblArrowUp"
        Me.lblArrowUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblArrowUp.Size = New System.Drawing.Size(18, 18)
        Me.lblArrowUp.TabIndex = 19
        Me.lblArrowUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblArrowUp, "Recycle direction")
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.fraRecycle)
        Me.fraMain.Controls.Add(Me.cmdSpec)
        Me.fraMain.Controls.Add(Me.fraLayer)
        Me.fraMain.Controls.Add(Me.fraFlow)
        Me.fraMain.Controls.Add(Me.cboPort)
        Me.fraMain.Controls.Add(Me.pbxSMB)
        Me.fraMain.Controls.Add(Me.cmdHelp)
        Me.fraMain.Controls.Add(Me.lblArrowUp)
        Me.fraMain.Controls.Add(Me._lblOut_0)
        Me.fraMain.Controls.Add(Me._lblPort_0)
        Me.fraMain.Controls.Add(Me._lblIn_0)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(537, 517)
        Me.fraMain.TabIndex = 7
        Me.fraMain.TabStop = False
        '
        'fraRecycle
        '
        Me.fraRecycle.BackColor = System.Drawing.SystemColors.Control
        Me.fraRecycle.Controls.Add(Me._cboOption_2)
        Me.fraRecycle.Controls.Add(Me._txtOption_2)
        Me.fraRecycle.Controls.Add(Me._cboOption_4)
        Me.fraRecycle.Controls.Add(Me._lblOption_2)
        Me.fraRecycle.Controls.Add(Me._lblOption_4)
        Me.fraRecycle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRecycle.Location = New System.Drawing.Point(8, 408)
        Me.fraRecycle.Name = "fraRecycle"
        Me.fraRecycle.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRecycle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRecycle.Size = New System.Drawing.Size(337, 69)
        Me.fraRecycle.TabIndex = 21
        Me.fraRecycle.TabStop = False
        Me.fraRecycle.Text = "Recycle"
        '
        '_cboOption_2
        '
        Me._cboOption_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOption_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOption_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOption.SetIndex(Me._cboOption_2, CType(2, Short))
        Me._cboOption_2.Location = New System.Drawing.Point(236, 40)
        Me._cboOption_2.Name = "_cboOption_2"
        Me._cboOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOption_2.Size = New System.Drawing.Size(93, 21)
        Me._cboOption_2.TabIndex = 25
        Me._cboOption_2.TabStop = False
        Me._cboOption_2.Tag = "Recycle_Flowrate"
        '
        '_cboOption_4
        '
        Me._cboOption_4.BackColor = System.Drawing.SystemColors.Window
        Me._cboOption_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOption_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOption_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOption.SetIndex(Me._cboOption_4, CType(4, Short))
        Me._cboOption_4.Location = New System.Drawing.Point(128, 16)
        Me._cboOption_4.Name = "_cboOption_4"
        Me._cboOption_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOption_4.Size = New System.Drawing.Size(105, 21)
        Me._cboOption_4.TabIndex = 22
        Me._cboOption_4.TabStop = False
        Me._cboOption_4.Tag = "Recycle_Type"
        '
        '_lblOption_2
        '
        Me._lblOption_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOption.SetIndex(Me._lblOption_2, CType(2, Short))
        Me._lblOption_2.Location = New System.Drawing.Point(8, 42)
        Me._lblOption_2.Name = "_lblOption_2"
        Me._lblOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOption_2.Size = New System.Drawing.Size(129, 17)
        Me._lblOption_2.TabIndex = 26
        Me._lblOption_2.Text = "Recycle flowrate"
        '
        '_lblOption_4
        '
        Me._lblOption_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblOption_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOption_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOption.SetIndex(Me._lblOption_4, CType(4, Short))
        Me._lblOption_4.Location = New System.Drawing.Point(8, 18)
        Me._lblOption_4.Name = "_lblOption_4"
        Me._lblOption_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOption_4.Size = New System.Drawing.Size(129, 17)
        Me._lblOption_4.TabIndex = 23
        Me._lblOption_4.Text = "Recycle assumption"
        '
        'fraLayer
        '
        Me.fraLayer.BackColor = System.Drawing.SystemColors.Control
        Me.fraLayer.Controls.Add(Me.txtNumLayers)
        Me.fraLayer.Controls.Add(Me._cboOption_3)
        Me.fraLayer.Controls.Add(Me.lblLimitLayers)
        Me.fraLayer.Controls.Add(Me.lblNumLayers)
        Me.fraLayer.Controls.Add(Me._lblOption_3)
        Me.fraLayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLayer.Location = New System.Drawing.Point(8, 12)
        Me.fraLayer.Name = "fraLayer"
        Me.fraLayer.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLayer.Size = New System.Drawing.Size(337, 69)
        Me.fraLayer.TabIndex = 12
        Me.fraLayer.TabStop = False
        Me.fraLayer.Text = "Internal Columns"
        '
        '_cboOption_3
        '
        Me._cboOption_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOption_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOption_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOption.SetIndex(Me._cboOption_3, CType(3, Short))
        Me._cboOption_3.Location = New System.Drawing.Point(148, 18)
        Me._cboOption_3.Name = "_cboOption_3"
        Me._cboOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOption_3.Size = New System.Drawing.Size(105, 21)
        Me._cboOption_3.TabIndex = 0
        Me._cboOption_3.TabStop = False
        Me._cboOption_3.Tag = "Bed_Type"
        '
        'lblLimitLayers
        '
        Me.lblLimitLayers.BackColor = System.Drawing.SystemColors.Control
        Me.lblLimitLayers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLimitLayers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLimitLayers.Location = New System.Drawing.Point(204, 42)
        Me.lblLimitLayers.Name = "lblLimitLayers"
        Me.lblLimitLayers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLimitLayers.Size = New System.Drawing.Size(73, 17)
        Me.lblLimitLayers.TabIndex = 15
        Me.lblLimitLayers.Text = "(1 to 40 only)"
        '
        'lblNumLayers
        '
        Me.lblNumLayers.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumLayers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumLayers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumLayers.Location = New System.Drawing.Point(16, 42)
        Me.lblNumLayers.Name = "lblNumLayers"
        Me.lblNumLayers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumLayers.Size = New System.Drawing.Size(152, 17)
        Me.lblNumLayers.TabIndex = 14
        Me.lblNumLayers.Text = "Number of columns in unit"
        '
        '_lblOption_3
        '
        Me._lblOption_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOption.SetIndex(Me._lblOption_3, CType(3, Short))
        Me._lblOption_3.Location = New System.Drawing.Point(17, 20)
        Me._lblOption_3.Name = "_lblOption_3"
        Me._lblOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOption_3.Size = New System.Drawing.Size(180, 17)
        Me._lblOption_3.TabIndex = 13
        Me._lblOption_3.Text = "Adsorbent assumption"
        '
        'fraFlow
        '
        Me.fraFlow.BackColor = System.Drawing.SystemColors.Control
        Me.fraFlow.Controls.Add(Me.UltraGrid1)
        Me.fraFlow.Controls.Add(Me._cboOption_7)
        Me.fraFlow.Controls.Add(Me._txtOption_1)
        Me.fraFlow.Controls.Add(Me._cboOption_1)
        Me.fraFlow.Controls.Add(Me._lblOption_7)
        Me.fraFlow.Controls.Add(Me._lblOption_1)
        Me.fraFlow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFlow.Location = New System.Drawing.Point(8, 88)
        Me.fraFlow.Name = "fraFlow"
        Me.fraFlow.Padding = New System.Windows.Forms.Padding(0)
        Me.fraFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFlow.Size = New System.Drawing.Size(337, 313)
        Me.fraFlow.TabIndex = 10
        Me.fraFlow.TabStop = False
        Me.fraFlow.Text = "Port Position && Distribution"
        '
        'UltraGrid1
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance1
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.GroupByBox.Hidden = True
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance8
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance11
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        Appearance12.BackColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.SelectedRowAppearance = Appearance12
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Appearance13.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance13
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid1.Location = New System.Drawing.Point(8, 20)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(321, 241)
        Me.UltraGrid1.TabIndex = 34
        Me.UltraGrid1.TabStop = False
        Me.UltraGrid1.Text = "UltraGrid1"
        '
        '_cboOption_7
        '
        Me._cboOption_7.BackColor = System.Drawing.SystemColors.Window
        Me._cboOption_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOption_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOption_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOption.SetIndex(Me._cboOption_7, CType(7, Short))
        Me._cboOption_7.Location = New System.Drawing.Point(128, 264)
        Me._cboOption_7.Name = "_cboOption_7"
        Me._cboOption_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOption_7.Size = New System.Drawing.Size(105, 21)
        Me._cboOption_7.TabIndex = 27
        Me._cboOption_7.TabStop = False
        Me._cboOption_7.Tag = "SwitchControl"
        '
        '_cboOption_1
        '
        Me._cboOption_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOption_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOption_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOption.SetIndex(Me._cboOption_1, CType(1, Short))
        Me._cboOption_1.Location = New System.Drawing.Point(236, 286)
        Me._cboOption_1.Name = "_cboOption_1"
        Me._cboOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOption_1.Size = New System.Drawing.Size(93, 21)
        Me._cboOption_1.TabIndex = 4
        Me._cboOption_1.TabStop = False
        Me._cboOption_1.Tag = "Switch_Time"
        '
        '_lblOption_7
        '
        Me._lblOption_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblOption_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOption_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOption.SetIndex(Me._lblOption_7, CType(7, Short))
        Me._lblOption_7.Location = New System.Drawing.Point(8, 268)
        Me._lblOption_7.Name = "_lblOption_7"
        Me._lblOption_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOption_7.Size = New System.Drawing.Size(129, 13)
        Me._lblOption_7.TabIndex = 28
        Me._lblOption_7.Text = "Port Switch Control"
        '
        '_lblOption_1
        '
        Me._lblOption_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOption.SetIndex(Me._lblOption_1, CType(1, Short))
        Me._lblOption_1.Location = New System.Drawing.Point(8, 288)
        Me._lblOption_1.Name = "_lblOption_1"
        Me._lblOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOption_1.Size = New System.Drawing.Size(129, 17)
        Me._lblOption_1.TabIndex = 11
        Me._lblOption_1.Text = "Port switching interval"
        '
        'pbxSMB
        '
        Me.pbxSMB.BackColor = System.Drawing.SystemColors.Menu
        Me.pbxSMB.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbxSMB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pbxSMB.Location = New System.Drawing.Point(376, 24)
        Me.pbxSMB.Name = "pbxSMB"
        Me.pbxSMB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pbxSMB.Size = New System.Drawing.Size(81, 457)
        Me.pbxSMB.TabIndex = 8
        Me.pbxSMB.TabStop = False
        '
        '_lblOut_0
        '
        Me._lblOut_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOut_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOut_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me._lblOut_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblOut_0.Image = My.Resources.Resources.Arrow_Left_Blue
        Me.lblOut.SetIndex(Me._lblOut_0, CType(0, Short))
        Me._lblOut_0.Location = New System.Drawing.Point(350, 48)
        Me._lblOut_0.Name = "_lblOut_0"
        Me._lblOut_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOut_0.Size = New System.Drawing.Size(22, 12)
        Me._lblOut_0.TabIndex = 18
        Me._lblOut_0.Text = "     "
        Me._lblOut_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._lblOut_0.Visible = False
        '
        '_lblPort_0
        '
        Me._lblPort_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblPort_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPort_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPort.SetIndex(Me._lblPort_0, CType(0, Short))
        Me._lblPort_0.Location = New System.Drawing.Point(464, 24)
        Me._lblPort_0.Name = "_lblPort_0"
        Me._lblPort_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPort_0.Size = New System.Drawing.Size(16, 12)
        Me._lblPort_0.TabIndex = 17
        Me._lblPort_0.Text = "1"
        Me._lblPort_0.Visible = False
        '
        '_lblIn_0
        '
        Me._lblIn_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblIn_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIn_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me._lblIn_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblIn_0.Image = My.Resources.Resources.Arrow_Left_Blue
        Me.lblIn.SetIndex(Me._lblIn_0, CType(0, Short))
        Me._lblIn_0.Location = New System.Drawing.Point(459, 48)
        Me._lblIn_0.Name = "_lblIn_0"
        Me._lblIn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIn_0.Size = New System.Drawing.Size(22, 12)
        Me._lblIn_0.TabIndex = 16
        Me._lblIn_0.Text = "     "
        Me._lblIn_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._lblIn_0.Visible = False
        '
        'tmrRunMode
        '
        Me.tmrRunMode.Interval = 750
        '
        'IonX_CCCSep2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "IonX_CCCSep2"
        Me.Size = New System.Drawing.Size(549, 523)
        Me.fraMain.ResumeLayout(False)
        Me.fraRecycle.ResumeLayout(False)
        Me.fraRecycle.PerformLayout()
        Me.fraLayer.ResumeLayout(False)
        Me.fraLayer.PerformLayout()
        Me.fraFlow.ResumeLayout(False)
        Me.fraFlow.PerformLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxSMB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
