Partial Class Chrom_Layer2
    Inherits UserControlBase
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.picMeasure = New System.Windows.Forms.PictureBox()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me._cmdButtons_6 = New System.Windows.Forms.Button()
        Me._cmdButtons_5 = New System.Windows.Forms.Button()
        Me._cmdButtons_4 = New System.Windows.Forms.Button()
        Me._cmdButtons_3 = New System.Windows.Forms.Button()
        Me._cmdButtons_2 = New System.Windows.Forms.Button()
        Me._cmdButtons_0 = New System.Windows.Forms.Button()
        Me._cmdButtons_1 = New System.Windows.Forms.Button()
        Me.stbOption = New System.Windows.Forms.TabControl()
        Me._stbOption_TabPage0 = New System.Windows.Forms.TabPage()
        Me._fraTab_0 = New System.Windows.Forms.GroupBox()
        Me._txtOptions_1 = New System.Windows.Forms.TextBox()
        Me._cboOptions_0 = New System.Windows.Forms.ComboBox()
        Me.fraAds = New System.Windows.Forms.GroupBox()
        Me.lstNAds = New System.Windows.Forms.ListBox()
        Me.lstAds = New System.Windows.Forms.ListBox()
        Me._cmdAds_0 = New System.Windows.Forms.Button()
        Me._cmdAds_1 = New System.Windows.Forms.Button()
        Me._cmdAds_2 = New System.Windows.Forms.Button()
        Me._cmdAds_3 = New System.Windows.Forms.Button()
        Me.lblNAds = New System.Windows.Forms.Label()
        Me.lblAds = New System.Windows.Forms.Label()
        Me._lblOptions_1 = New System.Windows.Forms.Label()
        Me._lblOptions_0 = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblSolid = New System.Windows.Forms.Label()
        Me._stbOption_TabPage1 = New System.Windows.Forms.TabPage()
        Me._fraTab_1 = New System.Windows.Forms.GroupBox()
        Me._chkOpt_28 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_27 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_26 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_25 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_24 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_23 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_22 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_13 = New System.Windows.Forms.CheckBox()
        Me._cboOptions_3 = New System.Windows.Forms.ComboBox()
        Me._lblOptions_3 = New System.Windows.Forms.Label()
        Me._stbOption_TabPage2 = New System.Windows.Forms.TabPage()
        Me._fraTab_2 = New System.Windows.Forms.GroupBox()
        Me._cboOptions_5 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_6 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_7 = New System.Windows.Forms.ComboBox()
        Me.fraKinetic = New System.Windows.Forms.GroupBox()
        Me._cboOptions_21 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_20 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_18 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_10 = New System.Windows.Forms.ComboBox()
        Me._txtOptions_11 = New System.Windows.Forms.TextBox()
        Me._lblOptions_21 = New System.Windows.Forms.Label()
        Me._lblOptions_20 = New System.Windows.Forms.Label()
        Me._lblOptions_18 = New System.Windows.Forms.Label()
        Me._lblOptions_10 = New System.Windows.Forms.Label()
        Me._lblOptions_11 = New System.Windows.Forms.Label()
        Me._lblOptions_5 = New System.Windows.Forms.Label()
        Me._lblOptions_6 = New System.Windows.Forms.Label()
        Me._lblOptions_7 = New System.Windows.Forms.Label()
        Me._stbOption_TabPage3 = New System.Windows.Forms.TabPage()
        Me._fraTab_3 = New System.Windows.Forms.GroupBox()
        Me._cboOptions_19 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_12 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_8 = New System.Windows.Forms.ComboBox()
        Me._lblOptions_19 = New System.Windows.Forms.Label()
        Me._lblOptions_12 = New System.Windows.Forms.Label()
        Me._lblOptions_8 = New System.Windows.Forms.Label()
        Me._stbOption_TabPage4 = New System.Windows.Forms.TabPage()
        Me._fraTab_4 = New System.Windows.Forms.GroupBox()
        Me.cboGlobalTemp = New System.Windows.Forms.ComboBox()
        Me.txtGlobalTemp = New System.Windows.Forms.TextBox()
        Me._chkOpt_18 = New System.Windows.Forms.CheckBox()
        Me._cboOptions_17 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_16 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_15 = New System.Windows.Forms.ComboBox()
        Me._chkOpt_14 = New System.Windows.Forms.CheckBox()
        Me.lblGlobalTemp = New System.Windows.Forms.Label()
        Me._lblOptions_17 = New System.Windows.Forms.Label()
        Me._lblOptions_16 = New System.Windows.Forms.Label()
        Me._lblOptions_15 = New System.Windows.Forms.Label()
        Me._stbOption_TabPage5 = New System.Windows.Forms.TabPage()
        Me._fraTab_5 = New System.Windows.Forms.GroupBox()
        Me._cmdButtons_7 = New System.Windows.Forms.Button()
        Me.lstvProfiles = New System.Windows.Forms.ListView()
        Me._lstvProfiles_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._lstvProfiles_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me.cdgMainOpen = New System.Windows.Forms.OpenFileDialog()
        Me.cdgMainSave = New System.Windows.Forms.SaveFileDialog()
        Me.cboOptions = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.chkOpt = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cmdAds = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraTab = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblOptions = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtOptions = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        CType(Me.picMeasure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraMain.SuspendLayout()
        Me.stbOption.SuspendLayout()
        Me._stbOption_TabPage0.SuspendLayout()
        Me._fraTab_0.SuspendLayout()
        Me.fraAds.SuspendLayout()
        Me._stbOption_TabPage1.SuspendLayout()
        Me._fraTab_1.SuspendLayout()
        Me._stbOption_TabPage2.SuspendLayout()
        Me._fraTab_2.SuspendLayout()
        Me.fraKinetic.SuspendLayout()
        Me._stbOption_TabPage3.SuspendLayout()
        Me._fraTab_3.SuspendLayout()
        Me._stbOption_TabPage4.SuspendLayout()
        Me._fraTab_4.SuspendLayout()
        Me._stbOption_TabPage5.SuspendLayout()
        Me._fraTab_5.SuspendLayout()
        CType(Me.cboOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraTab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picMeasure
        '
        Me.picMeasure.BackColor = System.Drawing.SystemColors.Control
        Me.picMeasure.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMeasure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMeasure.Location = New System.Drawing.Point(496, 256)
        Me.picMeasure.Name = "picMeasure"
        Me.picMeasure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMeasure.Size = New System.Drawing.Size(81, 33)
        Me.picMeasure.TabIndex = 76
        Me.picMeasure.TabStop = False
        Me.picMeasure.Visible = False
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me._cmdButtons_6)
        Me.fraMain.Controls.Add(Me._cmdButtons_5)
        Me.fraMain.Controls.Add(Me._cmdButtons_4)
        Me.fraMain.Controls.Add(Me._cmdButtons_3)
        Me.fraMain.Controls.Add(Me._cmdButtons_2)
        Me.fraMain.Controls.Add(Me._cmdButtons_0)
        Me.fraMain.Controls.Add(Me._cmdButtons_1)
        Me.fraMain.Controls.Add(Me.stbOption)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(589, 297)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        '_cmdButtons_6
        '
        Me._cmdButtons_6.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_6, CType(6, Short))
        Me._cmdButtons_6.Location = New System.Drawing.Point(484, 184)
        Me._cmdButtons_6.Name = "_cmdButtons_6"
        Me._cmdButtons_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_6.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_6.TabIndex = 8
        Me._cmdButtons_6.Text = "Help"
        Me._cmdButtons_6.UseVisualStyleBackColor = False
        '
        '_cmdButtons_5
        '
        Me._cmdButtons_5.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_5, CType(5, Short))
        Me._cmdButtons_5.Location = New System.Drawing.Point(484, 156)
        Me._cmdButtons_5.Name = "_cmdButtons_5"
        Me._cmdButtons_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_5.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_5.TabIndex = 7
        Me._cmdButtons_5.Text = "Save"
        Me._cmdButtons_5.UseVisualStyleBackColor = False
        '
        '_cmdButtons_4
        '
        Me._cmdButtons_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_4, CType(4, Short))
        Me._cmdButtons_4.Location = New System.Drawing.Point(484, 128)
        Me._cmdButtons_4.Name = "_cmdButtons_4"
        Me._cmdButtons_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_4.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_4.TabIndex = 6
        Me._cmdButtons_4.Text = "Open"
        Me._cmdButtons_4.UseVisualStyleBackColor = False
        '
        '_cmdButtons_3
        '
        Me._cmdButtons_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_3, CType(3, Short))
        Me._cmdButtons_3.Location = New System.Drawing.Point(484, 100)
        Me._cmdButtons_3.Name = "_cmdButtons_3"
        Me._cmdButtons_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_3.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_3.TabIndex = 5
        Me._cmdButtons_3.Text = "Results"
        Me._cmdButtons_3.UseVisualStyleBackColor = False
        '
        '_cmdButtons_2
        '
        Me._cmdButtons_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_2, CType(2, Short))
        Me._cmdButtons_2.Location = New System.Drawing.Point(484, 72)
        Me._cmdButtons_2.Name = "_cmdButtons_2"
        Me._cmdButtons_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_2.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_2.TabIndex = 4
        Me._cmdButtons_2.Text = "Initialize"
        Me._cmdButtons_2.UseVisualStyleBackColor = False
        '
        '_cmdButtons_0
        '
        Me._cmdButtons_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_0, CType(0, Short))
        Me._cmdButtons_0.Location = New System.Drawing.Point(484, 16)
        Me._cmdButtons_0.Name = "_cmdButtons_0"
        Me._cmdButtons_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_0.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_0.TabIndex = 2
        Me._cmdButtons_0.Text = "Specify"
        Me._cmdButtons_0.UseVisualStyleBackColor = False
        '
        '_cmdButtons_1
        '
        Me._cmdButtons_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_1, CType(1, Short))
        Me._cmdButtons_1.Location = New System.Drawing.Point(484, 44)
        Me._cmdButtons_1.Name = "_cmdButtons_1"
        Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_1.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_1.TabIndex = 3
        Me._cmdButtons_1.Text = "Presets/Initials"
        Me._cmdButtons_1.UseVisualStyleBackColor = False
        '
        'stbOption
        '
        Me.stbOption.Controls.Add(Me._stbOption_TabPage0)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage1)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage2)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage3)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage4)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage5)
        Me.stbOption.ItemSize = New System.Drawing.Size(42, 21)
        Me.stbOption.Location = New System.Drawing.Point(8, 15)
        Me.stbOption.Name = "stbOption"
        Me.stbOption.SelectedIndex = 4
        Me.stbOption.Size = New System.Drawing.Size(469, 275)
        Me.stbOption.TabIndex = 1
        '
        '_stbOption_TabPage0
        '
        Me._stbOption_TabPage0.Controls.Add(Me._fraTab_0)
        Me._stbOption_TabPage0.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage0.Name = "_stbOption_TabPage0"
        Me._stbOption_TabPage0.Size = New System.Drawing.Size(461, 246)
        Me._stbOption_TabPage0.TabIndex = 0
        Me._stbOption_TabPage0.Text = "General"
        '
        '_fraTab_0
        '
        Me._fraTab_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_0.Controls.Add(Me._txtOptions_1)
        Me._fraTab_0.Controls.Add(Me._cboOptions_0)
        Me._fraTab_0.Controls.Add(Me.fraAds)
        Me._fraTab_0.Controls.Add(Me._lblOptions_1)
        Me._fraTab_0.Controls.Add(Me._lblOptions_0)
        Me._fraTab_0.Controls.Add(Me.lblType)
        Me._fraTab_0.Controls.Add(Me.lblSolid)
        Me._fraTab_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_0, CType(0, Short))
        Me._fraTab_0.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_0.Name = "_fraTab_0"
        Me._fraTab_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_0.Size = New System.Drawing.Size(454, 241)
        Me._fraTab_0.TabIndex = 9
        Me._fraTab_0.TabStop = False
        '
        '_txtOptions_1
        '
        Me._txtOptions_1.AcceptsReturn = True
        Me._txtOptions_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptions_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptions_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptions.SetIndex(Me._txtOptions_1, CType(1, Short))
        Me._txtOptions_1.Location = New System.Drawing.Point(394, 58)
        Me._txtOptions_1.MaxLength = 0
        Me._txtOptions_1.Name = "_txtOptions_1"
        Me._txtOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptions_1.Size = New System.Drawing.Size(44, 20)
        Me._txtOptions_1.TabIndex = 20
        Me._txtOptions_1.Tag = "Nodes"
        Me._txtOptions_1.Text = "20"
        Me._txtOptions_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_cboOptions_0
        '
        Me._cboOptions_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_0, CType(0, Short))
        Me._cboOptions_0.Location = New System.Drawing.Point(152, 57)
        Me._cboOptions_0.Name = "_cboOptions_0"
        Me._cboOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_0.Size = New System.Drawing.Size(125, 21)
        Me._cboOptions_0.TabIndex = 19
        Me._cboOptions_0.Tag = "PDE_Method"
        '
        'fraAds
        '
        Me.fraAds.BackColor = System.Drawing.SystemColors.Control
        Me.fraAds.Controls.Add(Me.lstNAds)
        Me.fraAds.Controls.Add(Me.lstAds)
        Me.fraAds.Controls.Add(Me._cmdAds_0)
        Me.fraAds.Controls.Add(Me._cmdAds_1)
        Me.fraAds.Controls.Add(Me._cmdAds_2)
        Me.fraAds.Controls.Add(Me._cmdAds_3)
        Me.fraAds.Controls.Add(Me.lblNAds)
        Me.fraAds.Controls.Add(Me.lblAds)
        Me.fraAds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAds.Location = New System.Drawing.Point(8, 88)
        Me.fraAds.Name = "fraAds"
        Me.fraAds.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAds.Size = New System.Drawing.Size(437, 145)
        Me.fraAds.TabIndex = 10
        Me.fraAds.TabStop = False
        Me.fraAds.Text = "Adsorbed Components"
        '
        'lstNAds
        '
        Me.lstNAds.BackColor = System.Drawing.SystemColors.Window
        Me.lstNAds.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstNAds.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstNAds.Location = New System.Drawing.Point(4, 32)
        Me.lstNAds.Name = "lstNAds"
        Me.lstNAds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstNAds.Size = New System.Drawing.Size(181, 108)
        Me.lstNAds.Sorted = True
        Me.lstNAds.TabIndex = 16
        Me.lstNAds.Tag = "NonAdsComps"
        '
        'lstAds
        '
        Me.lstAds.BackColor = System.Drawing.SystemColors.Window
        Me.lstAds.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstAds.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstAds.Location = New System.Drawing.Point(248, 32)
        Me.lstAds.Name = "lstAds"
        Me.lstAds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstAds.Size = New System.Drawing.Size(181, 108)
        Me.lstAds.Sorted = True
        Me.lstAds.TabIndex = 15
        Me.lstAds.Tag = "AdsorbedComps"
        '
        '_cmdAds_0
        '
        Me._cmdAds_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAds_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAds_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAds.SetIndex(Me._cmdAds_0, CType(0, Short))
        Me._cmdAds_0.Location = New System.Drawing.Point(192, 44)
        Me._cmdAds_0.Name = "_cmdAds_0"
        Me._cmdAds_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAds_0.Size = New System.Drawing.Size(53, 17)
        Me._cmdAds_0.TabIndex = 14
        Me._cmdAds_0.Text = ">"
        Me._cmdAds_0.UseVisualStyleBackColor = False
        '
        '_cmdAds_1
        '
        Me._cmdAds_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAds_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAds_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAds.SetIndex(Me._cmdAds_1, CType(1, Short))
        Me._cmdAds_1.Location = New System.Drawing.Point(192, 64)
        Me._cmdAds_1.Name = "_cmdAds_1"
        Me._cmdAds_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAds_1.Size = New System.Drawing.Size(53, 17)
        Me._cmdAds_1.TabIndex = 13
        Me._cmdAds_1.Text = ">>"
        Me._cmdAds_1.UseVisualStyleBackColor = False
        '
        '_cmdAds_2
        '
        Me._cmdAds_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAds_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAds_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAds.SetIndex(Me._cmdAds_2, CType(2, Short))
        Me._cmdAds_2.Location = New System.Drawing.Point(192, 92)
        Me._cmdAds_2.Name = "_cmdAds_2"
        Me._cmdAds_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAds_2.Size = New System.Drawing.Size(53, 17)
        Me._cmdAds_2.TabIndex = 12
        Me._cmdAds_2.Text = "<"
        Me._cmdAds_2.UseVisualStyleBackColor = False
        '
        '_cmdAds_3
        '
        Me._cmdAds_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAds_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAds_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAds.SetIndex(Me._cmdAds_3, CType(3, Short))
        Me._cmdAds_3.Location = New System.Drawing.Point(192, 112)
        Me._cmdAds_3.Name = "_cmdAds_3"
        Me._cmdAds_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAds_3.Size = New System.Drawing.Size(53, 17)
        Me._cmdAds_3.TabIndex = 11
        Me._cmdAds_3.Text = "<<"
        Me._cmdAds_3.UseVisualStyleBackColor = False
        '
        'lblNAds
        '
        Me.lblNAds.BackColor = System.Drawing.SystemColors.Control
        Me.lblNAds.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNAds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNAds.Location = New System.Drawing.Point(8, 16)
        Me.lblNAds.Name = "lblNAds"
        Me.lblNAds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNAds.Size = New System.Drawing.Size(181, 13)
        Me.lblNAds.TabIndex = 18
        Me.lblNAds.Text = "Non-Adsorbed Components"
        '
        'lblAds
        '
        Me.lblAds.BackColor = System.Drawing.SystemColors.Control
        Me.lblAds.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAds.Location = New System.Drawing.Point(248, 16)
        Me.lblAds.Name = "lblAds"
        Me.lblAds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAds.Size = New System.Drawing.Size(181, 13)
        Me.lblAds.TabIndex = 17
        Me.lblAds.Text = "Adsorbed Components"
        '
        '_lblOptions_1
        '
        Me._lblOptions_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_1, CType(1, Short))
        Me._lblOptions_1.Location = New System.Drawing.Point(284, 61)
        Me._lblOptions_1.Name = "_lblOptions_1"
        Me._lblOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_1.Size = New System.Drawing.Size(139, 12)
        Me._lblOptions_1.TabIndex = 24
        Me._lblOptions_1.Text = "Number Of Elements"
        '
        '_lblOptions_0
        '
        Me._lblOptions_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_0, CType(0, Short))
        Me._lblOptions_0.Location = New System.Drawing.Point(8, 61)
        Me._lblOptions_0.Name = "_lblOptions_0"
        Me._lblOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_0.Size = New System.Drawing.Size(137, 12)
        Me._lblOptions_0.TabIndex = 23
        Me._lblOptions_0.Text = "PDE Discretization Method"
        '
        'lblType
        '
        Me.lblType.BackColor = System.Drawing.SystemColors.Control
        Me.lblType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblType.Location = New System.Drawing.Point(8, 12)
        Me.lblType.Name = "lblType"
        Me.lblType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblType.Size = New System.Drawing.Size(437, 16)
        Me.lblType.TabIndex = 22
        Me.lblType.Text = "The column is currently configured for unidirectional operation"
        '
        'lblSolid
        '
        Me.lblSolid.BackColor = System.Drawing.SystemColors.Control
        Me.lblSolid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSolid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSolid.Location = New System.Drawing.Point(8, 32)
        Me.lblSolid.Name = "lblSolid"
        Me.lblSolid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSolid.Size = New System.Drawing.Size(437, 16)
        Me.lblSolid.TabIndex = 21
        Me.lblSolid.Text = "The column has counter-current moving adsorbent"
        '
        '_stbOption_TabPage1
        '
        Me._stbOption_TabPage1.Controls.Add(Me._fraTab_1)
        Me._stbOption_TabPage1.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage1.Name = "_stbOption_TabPage1"
        Me._stbOption_TabPage1.Size = New System.Drawing.Size(461, 246)
        Me._stbOption_TabPage1.TabIndex = 1
        Me._stbOption_TabPage1.Text = "Material Balance"
        '
        '_fraTab_1
        '
        Me._fraTab_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_1.Controls.Add(Me._chkOpt_28)
        Me._fraTab_1.Controls.Add(Me._chkOpt_27)
        Me._fraTab_1.Controls.Add(Me._chkOpt_26)
        Me._fraTab_1.Controls.Add(Me._chkOpt_25)
        Me._fraTab_1.Controls.Add(Me._chkOpt_24)
        Me._fraTab_1.Controls.Add(Me._chkOpt_23)
        Me._fraTab_1.Controls.Add(Me._chkOpt_22)
        Me._fraTab_1.Controls.Add(Me._chkOpt_13)
        Me._fraTab_1.Controls.Add(Me._cboOptions_3)
        Me._fraTab_1.Controls.Add(Me._lblOptions_3)
        Me._fraTab_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_1, CType(1, Short))
        Me._fraTab_1.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_1.Name = "_fraTab_1"
        Me._fraTab_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_1.Size = New System.Drawing.Size(454, 241)
        Me._fraTab_1.TabIndex = 25
        Me._fraTab_1.TabStop = False
        '
        '_chkOpt_28
        '
        Me._chkOpt_28.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_28.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_28, CType(28, Short))
        Me._chkOpt_28.Location = New System.Drawing.Point(180, 168)
        Me._chkOpt_28.Name = "_chkOpt_28"
        Me._chkOpt_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_28.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_28.TabIndex = 72
        Me._chkOpt_28.Tag = "DelayChannel"
        Me._chkOpt_28.Text = "Use Simple Delay Channel"
        Me._chkOpt_28.UseVisualStyleBackColor = False
        '
        '_chkOpt_27
        '
        Me._chkOpt_27.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_27.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_27, CType(27, Short))
        Me._chkOpt_27.Location = New System.Drawing.Point(6, 168)
        Me._chkOpt_27.Name = "_chkOpt_27"
        Me._chkOpt_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_27.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_27.TabIndex = 71
        Me._chkOpt_27.Tag = "Channelled"
        Me._chkOpt_27.Text = "Include Channelling Effect"
        Me._chkOpt_27.UseVisualStyleBackColor = False
        '
        '_chkOpt_26
        '
        Me._chkOpt_26.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_26.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_26, CType(26, Short))
        Me._chkOpt_26.Location = New System.Drawing.Point(6, 148)
        Me._chkOpt_26.Name = "_chkOpt_26"
        Me._chkOpt_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_26.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_26.TabIndex = 70
        Me._chkOpt_26.Tag = "HaveBedDeadVolume"
        Me._chkOpt_26.Text = "Simple Bed Dead Volume"
        Me._chkOpt_26.UseVisualStyleBackColor = False
        '
        '_chkOpt_25
        '
        Me._chkOpt_25.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_25.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_25, CType(25, Short))
        Me._chkOpt_25.Location = New System.Drawing.Point(6, 128)
        Me._chkOpt_25.Name = "_chkOpt_25"
        Me._chkOpt_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_25.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_25.TabIndex = 66
        Me._chkOpt_25.Tag = "IsVarBedDens"
        Me._chkOpt_25.Text = "Variable Bed Density"
        Me._chkOpt_25.UseVisualStyleBackColor = False
        '
        '_chkOpt_24
        '
        Me._chkOpt_24.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_24.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_24, CType(24, Short))
        Me._chkOpt_24.Location = New System.Drawing.Point(6, 43)
        Me._chkOpt_24.Name = "_chkOpt_24"
        Me._chkOpt_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_24.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_24.TabIndex = 65
        Me._chkOpt_24.Tag = "Global|IsTrace"
        Me._chkOpt_24.Text = "Trace Liquid Assumption"
        Me._chkOpt_24.UseVisualStyleBackColor = False
        '
        '_chkOpt_23
        '
        Me._chkOpt_23.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_23.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_23, CType(23, Short))
        Me._chkOpt_23.Location = New System.Drawing.Point(6, 86)
        Me._chkOpt_23.Name = "_chkOpt_23"
        Me._chkOpt_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_23.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_23.TabIndex = 64
        Me._chkOpt_23.Tag = "HavePDrop"
        Me._chkOpt_23.Text = "Packing Pressure Drop"
        Me._chkOpt_23.UseVisualStyleBackColor = False
        '
        '_chkOpt_22
        '
        Me._chkOpt_22.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_22.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_22, CType(22, Short))
        Me._chkOpt_22.Location = New System.Drawing.Point(6, 107)
        Me._chkOpt_22.Name = "_chkOpt_22"
        Me._chkOpt_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_22.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_22.TabIndex = 63
        Me._chkOpt_22.Tag = "Global|HydrostaticHead"
        Me._chkOpt_22.Text = "Include Hydrostatic Head"
        Me._chkOpt_22.UseVisualStyleBackColor = False
        '
        '_chkOpt_13
        '
        Me._chkOpt_13.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_13.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_13, CType(13, Short))
        Me._chkOpt_13.Location = New System.Drawing.Point(6, 64)
        Me._chkOpt_13.Name = "_chkOpt_13"
        Me._chkOpt_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_13.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_13.TabIndex = 45
        Me._chkOpt_13.Tag = "IncludeReaction"
        Me._chkOpt_13.Text = "Include Reaction Terms"
        Me._chkOpt_13.UseVisualStyleBackColor = False
        '
        '_cboOptions_3
        '
        Me._cboOptions_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_3, CType(3, Short))
        Me._cboOptions_3.Location = New System.Drawing.Point(156, 16)
        Me._cboOptions_3.Name = "_cboOptions_3"
        Me._cboOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_3.Size = New System.Drawing.Size(287, 21)
        Me._cboOptions_3.TabIndex = 26
        Me._cboOptions_3.Tag = "Material_Balance_Assumption"
        '
        '_lblOptions_3
        '
        Me._lblOptions_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_3, CType(3, Short))
        Me._lblOptions_3.Location = New System.Drawing.Point(8, 19)
        Me._lblOptions_3.Name = "_lblOptions_3"
        Me._lblOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_3.Size = New System.Drawing.Size(188, 16)
        Me._lblOptions_3.TabIndex = 27
        Me._lblOptions_3.Text = "Material Balance Assumption"
        '
        '_stbOption_TabPage2
        '
        Me._stbOption_TabPage2.Controls.Add(Me._fraTab_2)
        Me._stbOption_TabPage2.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage2.Name = "_stbOption_TabPage2"
        Me._stbOption_TabPage2.Size = New System.Drawing.Size(461, 246)
        Me._stbOption_TabPage2.TabIndex = 2
        Me._stbOption_TabPage2.Text = "Kinetic Model"
        '
        '_fraTab_2
        '
        Me._fraTab_2.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_2.Controls.Add(Me._cboOptions_5)
        Me._fraTab_2.Controls.Add(Me._cboOptions_6)
        Me._fraTab_2.Controls.Add(Me._cboOptions_7)
        Me._fraTab_2.Controls.Add(Me.fraKinetic)
        Me._fraTab_2.Controls.Add(Me._lblOptions_5)
        Me._fraTab_2.Controls.Add(Me._lblOptions_6)
        Me._fraTab_2.Controls.Add(Me._lblOptions_7)
        Me._fraTab_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_2, CType(2, Short))
        Me._fraTab_2.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_2.Name = "_fraTab_2"
        Me._fraTab_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_2.Size = New System.Drawing.Size(454, 241)
        Me._fraTab_2.TabIndex = 28
        Me._fraTab_2.TabStop = False
        '
        '_cboOptions_5
        '
        Me._cboOptions_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_5, CType(5, Short))
        Me._cboOptions_5.Location = New System.Drawing.Point(164, 40)
        Me._cboOptions_5.Name = "_cboOptions_5"
        Me._cboOptions_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_5.Size = New System.Drawing.Size(65, 21)
        Me._cboOptions_5.TabIndex = 36
        Me._cboOptions_5.Tag = "Film_Model"
        '
        '_cboOptions_6
        '
        Me._cboOptions_6.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_6, CType(6, Short))
        Me._cboOptions_6.Location = New System.Drawing.Point(164, 16)
        Me._cboOptions_6.Name = "_cboOptions_6"
        Me._cboOptions_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_6.Size = New System.Drawing.Size(176, 21)
        Me._cboOptions_6.TabIndex = 35
        Me._cboOptions_6.Tag = "Kinetic_Model"
        '
        '_cboOptions_7
        '
        Me._cboOptions_7.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_7, CType(7, Short))
        Me._cboOptions_7.Location = New System.Drawing.Point(164, 64)
        Me._cboOptions_7.Name = "_cboOptions_7"
        Me._cboOptions_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_7.Size = New System.Drawing.Size(109, 21)
        Me._cboOptions_7.TabIndex = 34
        Me._cboOptions_7.Tag = "MTC_Type"
        '
        'fraKinetic
        '
        Me.fraKinetic.BackColor = System.Drawing.SystemColors.Control
        Me.fraKinetic.Controls.Add(Me._cboOptions_21)
        Me.fraKinetic.Controls.Add(Me._cboOptions_20)
        Me.fraKinetic.Controls.Add(Me._cboOptions_18)
        Me.fraKinetic.Controls.Add(Me._cboOptions_10)
        Me.fraKinetic.Controls.Add(Me._txtOptions_11)
        Me.fraKinetic.Controls.Add(Me._lblOptions_21)
        Me.fraKinetic.Controls.Add(Me._lblOptions_20)
        Me.fraKinetic.Controls.Add(Me._lblOptions_18)
        Me.fraKinetic.Controls.Add(Me._lblOptions_10)
        Me.fraKinetic.Controls.Add(Me._lblOptions_11)
        Me.fraKinetic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraKinetic.Location = New System.Drawing.Point(4, 91)
        Me.fraKinetic.Name = "fraKinetic"
        Me.fraKinetic.Padding = New System.Windows.Forms.Padding(0)
        Me.fraKinetic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraKinetic.Size = New System.Drawing.Size(338, 143)
        Me.fraKinetic.TabIndex = 29
        Me.fraKinetic.TabStop = False
        Me.fraKinetic.Text = "Particle Material Balance"
        '
        '_cboOptions_21
        '
        Me._cboOptions_21.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_21, CType(21, Short))
        Me._cboOptions_21.Location = New System.Drawing.Point(160, 16)
        Me._cboOptions_21.Name = "_cboOptions_21"
        Me._cboOptions_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_21.Size = New System.Drawing.Size(85, 21)
        Me._cboOptions_21.TabIndex = 61
        Me._cboOptions_21.Tag = "DiffMode"
        '
        '_cboOptions_20
        '
        Me._cboOptions_20.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_20, CType(20, Short))
        Me._cboOptions_20.Location = New System.Drawing.Point(160, 113)
        Me._cboOptions_20.Name = "_cboOptions_20"
        Me._cboOptions_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_20.Size = New System.Drawing.Size(103, 21)
        Me._cboOptions_20.TabIndex = 59
        Me._cboOptions_20.Tag = "DiffTypeS"
        '
        '_cboOptions_18
        '
        Me._cboOptions_18.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_18, CType(18, Short))
        Me._cboOptions_18.Location = New System.Drawing.Point(160, 41)
        Me._cboOptions_18.Name = "_cboOptions_18"
        Me._cboOptions_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_18.Size = New System.Drawing.Size(69, 21)
        Me._cboOptions_18.TabIndex = 55
        Me._cboOptions_18.Tag = "PPDE_Method"
        '
        '_cboOptions_10
        '
        Me._cboOptions_10.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_10, CType(10, Short))
        Me._cboOptions_10.Location = New System.Drawing.Point(160, 88)
        Me._cboOptions_10.Name = "_cboOptions_10"
        Me._cboOptions_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_10.Size = New System.Drawing.Size(157, 21)
        Me._cboOptions_10.TabIndex = 31
        Me._cboOptions_10.Tag = "DiffType"
        '
        '_txtOptions_11
        '
        Me._txtOptions_11.AcceptsReturn = True
        Me._txtOptions_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptions_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptions_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptions.SetIndex(Me._txtOptions_11, CType(11, Short))
        Me._txtOptions_11.Location = New System.Drawing.Point(160, 65)
        Me._txtOptions_11.MaxLength = 0
        Me._txtOptions_11.Name = "_txtOptions_11"
        Me._txtOptions_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptions_11.Size = New System.Drawing.Size(49, 20)
        Me._txtOptions_11.TabIndex = 30
        Me._txtOptions_11.Tag = "PNodes"
        Me._txtOptions_11.Text = "20"
        Me._txtOptions_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblOptions_21
        '
        Me._lblOptions_21.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_21, CType(21, Short))
        Me._lblOptions_21.Location = New System.Drawing.Point(8, 20)
        Me._lblOptions_21.Name = "_lblOptions_21"
        Me._lblOptions_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_21.Size = New System.Drawing.Size(145, 12)
        Me._lblOptions_21.TabIndex = 62
        Me._lblOptions_21.Text = "Diffusion Mode"
        '
        '_lblOptions_20
        '
        Me._lblOptions_20.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_20, CType(20, Short))
        Me._lblOptions_20.Location = New System.Drawing.Point(8, 116)
        Me._lblOptions_20.Name = "_lblOptions_20"
        Me._lblOptions_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_20.Size = New System.Drawing.Size(188, 12)
        Me._lblOptions_20.TabIndex = 60
        Me._lblOptions_20.Text = "Surface Diffusion Coefficient"
        '
        '_lblOptions_18
        '
        Me._lblOptions_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_18, CType(18, Short))
        Me._lblOptions_18.Location = New System.Drawing.Point(8, 44)
        Me._lblOptions_18.Name = "_lblOptions_18"
        Me._lblOptions_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_18.Size = New System.Drawing.Size(145, 12)
        Me._lblOptions_18.TabIndex = 56
        Me._lblOptions_18.Text = "PDE Discretization Method"
        '
        '_lblOptions_10
        '
        Me._lblOptions_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_10, CType(10, Short))
        Me._lblOptions_10.Location = New System.Drawing.Point(8, 91)
        Me._lblOptions_10.Name = "_lblOptions_10"
        Me._lblOptions_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_10.Size = New System.Drawing.Size(188, 12)
        Me._lblOptions_10.TabIndex = 33
        Me._lblOptions_10.Text = "Molecular Diffusion Coefficient"
        '
        '_lblOptions_11
        '
        Me._lblOptions_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_11, CType(11, Short))
        Me._lblOptions_11.Location = New System.Drawing.Point(8, 68)
        Me._lblOptions_11.Name = "_lblOptions_11"
        Me._lblOptions_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_11.Size = New System.Drawing.Size(145, 12)
        Me._lblOptions_11.TabIndex = 32
        Me._lblOptions_11.Text = "Number Of Nodes"
        '
        '_lblOptions_5
        '
        Me._lblOptions_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_5, CType(5, Short))
        Me._lblOptions_5.Location = New System.Drawing.Point(8, 42)
        Me._lblOptions_5.Name = "_lblOptions_5"
        Me._lblOptions_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_5.Size = New System.Drawing.Size(192, 16)
        Me._lblOptions_5.TabIndex = 39
        Me._lblOptions_5.Text = "Lumped Resistance Film Model"
        '
        '_lblOptions_6
        '
        Me._lblOptions_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_6, CType(6, Short))
        Me._lblOptions_6.Location = New System.Drawing.Point(8, 18)
        Me._lblOptions_6.Name = "_lblOptions_6"
        Me._lblOptions_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_6.Size = New System.Drawing.Size(153, 16)
        Me._lblOptions_6.TabIndex = 38
        Me._lblOptions_6.Text = "Kinetic Model Assumption"
        '
        '_lblOptions_7
        '
        Me._lblOptions_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_7, CType(7, Short))
        Me._lblOptions_7.Location = New System.Drawing.Point(8, 68)
        Me._lblOptions_7.Name = "_lblOptions_7"
        Me._lblOptions_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_7.Size = New System.Drawing.Size(153, 12)
        Me._lblOptions_7.TabIndex = 37
        Me._lblOptions_7.Text = "Mass Transfer/Film Coefficient"
        '
        '_stbOption_TabPage3
        '
        Me._stbOption_TabPage3.Controls.Add(Me._fraTab_3)
        Me._stbOption_TabPage3.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage3.Name = "_stbOption_TabPage3"
        Me._stbOption_TabPage3.Size = New System.Drawing.Size(461, 246)
        Me._stbOption_TabPage3.TabIndex = 3
        Me._stbOption_TabPage3.Text = "Isotherm"
        '
        '_fraTab_3
        '
        Me._fraTab_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_3.Controls.Add(Me._cboOptions_19)
        Me._fraTab_3.Controls.Add(Me._cboOptions_12)
        Me._fraTab_3.Controls.Add(Me._cboOptions_8)
        Me._fraTab_3.Controls.Add(Me._lblOptions_19)
        Me._fraTab_3.Controls.Add(Me._lblOptions_12)
        Me._fraTab_3.Controls.Add(Me._lblOptions_8)
        Me._fraTab_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_3, CType(3, Short))
        Me._fraTab_3.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_3.Name = "_fraTab_3"
        Me._fraTab_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_3.Size = New System.Drawing.Size(454, 241)
        Me._fraTab_3.TabIndex = 40
        Me._fraTab_3.TabStop = False
        '
        '_cboOptions_19
        '
        Me._cboOptions_19.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_19, CType(19, Short))
        Me._cboOptions_19.Location = New System.Drawing.Point(178, 63)
        Me._cboOptions_19.Name = "_cboOptions_19"
        Me._cboOptions_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_19.Size = New System.Drawing.Size(117, 21)
        Me._cboOptions_19.TabIndex = 57
        Me._cboOptions_19.Tag = "ModRefComp"
        '
        '_cboOptions_12
        '
        Me._cboOptions_12.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_12, CType(12, Short))
        Me._cboOptions_12.Location = New System.Drawing.Point(178, 40)
        Me._cboOptions_12.Name = "_cboOptions_12"
        Me._cboOptions_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_12.Size = New System.Drawing.Size(117, 21)
        Me._cboOptions_12.TabIndex = 43
        Me._cboOptions_12.Tag = "IsothermLoadingBase"
        '
        '_cboOptions_8
        '
        Me._cboOptions_8.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_8, CType(8, Short))
        Me._cboOptions_8.Location = New System.Drawing.Point(178, 16)
        Me._cboOptions_8.Name = "_cboOptions_8"
        Me._cboOptions_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_8.Size = New System.Drawing.Size(232, 21)
        Me._cboOptions_8.TabIndex = 41
        Me._cboOptions_8.Tag = "Isotherm_Form"
        '
        '_lblOptions_19
        '
        Me._lblOptions_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_19, CType(19, Short))
        Me._lblOptions_19.Location = New System.Drawing.Point(8, 68)
        Me._lblOptions_19.Name = "_lblOptions_19"
        Me._lblOptions_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_19.Size = New System.Drawing.Size(204, 12)
        Me._lblOptions_19.TabIndex = 58
        Me._lblOptions_19.Text = "Modulator/Reference Component"
        '
        '_lblOptions_12
        '
        Me._lblOptions_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_12, CType(12, Short))
        Me._lblOptions_12.Location = New System.Drawing.Point(8, 43)
        Me._lblOptions_12.Name = "_lblOptions_12"
        Me._lblOptions_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_12.Size = New System.Drawing.Size(163, 16)
        Me._lblOptions_12.TabIndex = 44
        Me._lblOptions_12.Text = "Loading Basis"
        '
        '_lblOptions_8
        '
        Me._lblOptions_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_8, CType(8, Short))
        Me._lblOptions_8.Location = New System.Drawing.Point(8, 21)
        Me._lblOptions_8.Name = "_lblOptions_8"
        Me._lblOptions_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_8.Size = New System.Drawing.Size(163, 12)
        Me._lblOptions_8.TabIndex = 42
        Me._lblOptions_8.Text = "Isotherm Form Assumed"
        '
        '_stbOption_TabPage4
        '
        Me._stbOption_TabPage4.Controls.Add(Me._fraTab_4)
        Me._stbOption_TabPage4.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage4.Name = "_stbOption_TabPage4"
        Me._stbOption_TabPage4.Size = New System.Drawing.Size(461, 246)
        Me._stbOption_TabPage4.TabIndex = 4
        Me._stbOption_TabPage4.Text = "Energy Balance"
        '
        '_fraTab_4
        '
        Me._fraTab_4.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_4.Controls.Add(Me.cboGlobalTemp)
        Me._fraTab_4.Controls.Add(Me.txtGlobalTemp)
        Me._fraTab_4.Controls.Add(Me._chkOpt_18)
        Me._fraTab_4.Controls.Add(Me._cboOptions_17)
        Me._fraTab_4.Controls.Add(Me._cboOptions_16)
        Me._fraTab_4.Controls.Add(Me._cboOptions_15)
        Me._fraTab_4.Controls.Add(Me._chkOpt_14)
        Me._fraTab_4.Controls.Add(Me.lblGlobalTemp)
        Me._fraTab_4.Controls.Add(Me._lblOptions_17)
        Me._fraTab_4.Controls.Add(Me._lblOptions_16)
        Me._fraTab_4.Controls.Add(Me._lblOptions_15)
        Me._fraTab_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_4, CType(4, Short))
        Me._fraTab_4.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_4.Name = "_fraTab_4"
        Me._fraTab_4.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_4.Size = New System.Drawing.Size(454, 241)
        Me._fraTab_4.TabIndex = 46
        Me._fraTab_4.TabStop = False
        '
        'cboGlobalTemp
        '
        Me.cboGlobalTemp.BackColor = System.Drawing.SystemColors.Window
        Me.cboGlobalTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGlobalTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGlobalTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGlobalTemp.Location = New System.Drawing.Point(404, 17)
        Me.cboGlobalTemp.Name = "cboGlobalTemp"
        Me.cboGlobalTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGlobalTemp.Size = New System.Drawing.Size(41, 21)
        Me.cboGlobalTemp.TabIndex = 69
        '
        'txtGlobalTemp
        '
        Me.txtGlobalTemp.AcceptsReturn = True
        Me.txtGlobalTemp.BackColor = System.Drawing.SystemColors.Window
        Me.txtGlobalTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGlobalTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGlobalTemp.Location = New System.Drawing.Point(316, 17)
        Me.txtGlobalTemp.MaxLength = 0
        Me.txtGlobalTemp.Name = "txtGlobalTemp"
        Me.txtGlobalTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGlobalTemp.Size = New System.Drawing.Size(85, 20)
        Me.txtGlobalTemp.TabIndex = 68
        Me.txtGlobalTemp.Text = "146.6"
        Me.txtGlobalTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_chkOpt_18
        '
        Me._chkOpt_18.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_18.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_18, CType(18, Short))
        Me._chkOpt_18.Location = New System.Drawing.Point(6, 36)
        Me._chkOpt_18.Name = "_chkOpt_18"
        Me._chkOpt_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_18.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_18.TabIndex = 54
        Me._chkOpt_18.Tag = "IncludeConduction"
        Me._chkOpt_18.Text = "Include Conduction"
        Me._chkOpt_18.UseVisualStyleBackColor = False
        '
        '_cboOptions_17
        '
        Me._cboOptions_17.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_17, CType(17, Short))
        Me._cboOptions_17.Location = New System.Drawing.Point(156, 104)
        Me._cboOptions_17.Name = "_cboOptions_17"
        Me._cboOptions_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_17.Size = New System.Drawing.Size(74, 21)
        Me._cboOptions_17.TabIndex = 52
        Me._cboOptions_17.Tag = "Wall_EB_Type"
        '
        '_cboOptions_16
        '
        Me._cboOptions_16.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_16, CType(16, Short))
        Me._cboOptions_16.Location = New System.Drawing.Point(156, 80)
        Me._cboOptions_16.Name = "_cboOptions_16"
        Me._cboOptions_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_16.Size = New System.Drawing.Size(47, 21)
        Me._cboOptions_16.TabIndex = 50
        Me._cboOptions_16.Tag = "Heat_AdsPhase_Type"
        '
        '_cboOptions_15
        '
        Me._cboOptions_15.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_15, CType(15, Short))
        Me._cboOptions_15.Location = New System.Drawing.Point(156, 56)
        Me._cboOptions_15.Name = "_cboOptions_15"
        Me._cboOptions_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_15.Size = New System.Drawing.Size(113, 21)
        Me._cboOptions_15.TabIndex = 48
        Me._cboOptions_15.Tag = "DH_Type"
        '
        '_chkOpt_14
        '
        Me._chkOpt_14.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_14.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_14, CType(14, Short))
        Me._chkOpt_14.Location = New System.Drawing.Point(6, 19)
        Me._chkOpt_14.Name = "_chkOpt_14"
        Me._chkOpt_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_14.Size = New System.Drawing.Size(163, 17)
        Me._chkOpt_14.TabIndex = 47
        Me._chkOpt_14.Tag = "Global|IsIsothermal"
        Me._chkOpt_14.Text = "Isothermal Operation"
        Me._chkOpt_14.UseVisualStyleBackColor = False
        '
        'lblGlobalTemp
        '
        Me.lblGlobalTemp.BackColor = System.Drawing.SystemColors.Control
        Me.lblGlobalTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGlobalTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGlobalTemp.Location = New System.Drawing.Point(175, 20)
        Me.lblGlobalTemp.Name = "lblGlobalTemp"
        Me.lblGlobalTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGlobalTemp.Size = New System.Drawing.Size(194, 13)
        Me.lblGlobalTemp.TabIndex = 67
        Me.lblGlobalTemp.Text = "Global Process Temperature"
        '
        '_lblOptions_17
        '
        Me._lblOptions_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_17, CType(17, Short))
        Me._lblOptions_17.Location = New System.Drawing.Point(8, 106)
        Me._lblOptions_17.Name = "_lblOptions_17"
        Me._lblOptions_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_17.Size = New System.Drawing.Size(145, 16)
        Me._lblOptions_17.TabIndex = 53
        Me._lblOptions_17.Text = "External Heat Transfer"
        '
        '_lblOptions_16
        '
        Me._lblOptions_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_16, CType(16, Short))
        Me._lblOptions_16.Location = New System.Drawing.Point(8, 82)
        Me._lblOptions_16.Name = "_lblOptions_16"
        Me._lblOptions_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_16.Size = New System.Drawing.Size(145, 16)
        Me._lblOptions_16.TabIndex = 51
        Me._lblOptions_16.Text = "Heat of Adsorbed Phase"
        '
        '_lblOptions_15
        '
        Me._lblOptions_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_15, CType(15, Short))
        Me._lblOptions_15.Location = New System.Drawing.Point(8, 58)
        Me._lblOptions_15.Name = "_lblOptions_15"
        Me._lblOptions_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_15.Size = New System.Drawing.Size(145, 16)
        Me._lblOptions_15.TabIndex = 49
        Me._lblOptions_15.Text = "Heat of Adsorption"
        '
        '_stbOption_TabPage5
        '
        Me._stbOption_TabPage5.Controls.Add(Me._fraTab_5)
        Me._stbOption_TabPage5.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage5.Name = "_stbOption_TabPage5"
        Me._stbOption_TabPage5.Size = New System.Drawing.Size(461, 246)
        Me._stbOption_TabPage5.TabIndex = 5
        Me._stbOption_TabPage5.Text = "Plot Profiles"
        '
        '_fraTab_5
        '
        Me._fraTab_5.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_5.Controls.Add(Me._cmdButtons_7)
        Me._fraTab_5.Controls.Add(Me.lstvProfiles)
        Me._fraTab_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_5, CType(5, Short))
        Me._fraTab_5.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_5.Name = "_fraTab_5"
        Me._fraTab_5.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_5.Size = New System.Drawing.Size(454, 241)
        Me._fraTab_5.TabIndex = 73
        Me._fraTab_5.TabStop = False
        '
        '_cmdButtons_7
        '
        Me._cmdButtons_7.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_7, CType(7, Short))
        Me._cmdButtons_7.Location = New System.Drawing.Point(360, 16)
        Me._cmdButtons_7.Name = "_cmdButtons_7"
        Me._cmdButtons_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_7.Size = New System.Drawing.Size(90, 25)
        Me._cmdButtons_7.TabIndex = 75
        Me._cmdButtons_7.Text = "Copy Profile"
        Me._cmdButtons_7.UseVisualStyleBackColor = False
        '
        'lstvProfiles
        '
        Me.lstvProfiles.BackColor = System.Drawing.SystemColors.Window
        Me.lstvProfiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lstvProfiles_ColumnHeader_1, Me._lstvProfiles_ColumnHeader_2})
        Me.lstvProfiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstvProfiles.LabelEdit = True
        Me.lstvProfiles.Location = New System.Drawing.Point(8, 16)
        Me.lstvProfiles.Name = "lstvProfiles"
        Me.lstvProfiles.Size = New System.Drawing.Size(345, 217)
        Me.lstvProfiles.TabIndex = 74
        Me.lstvProfiles.UseCompatibleStateImageBehavior = False
        Me.lstvProfiles.View = System.Windows.Forms.View.Details
        '
        '_lstvProfiles_ColumnHeader_1
        '
        Me._lstvProfiles_ColumnHeader_1.Text = "Variable"
        Me._lstvProfiles_ColumnHeader_1.Width = 170
        '
        '_lstvProfiles_ColumnHeader_2
        '
        Me._lstvProfiles_ColumnHeader_2.Text = "Profile"
        Me._lstvProfiles_ColumnHeader_2.Width = 170
        '
        'Chrom_Layer2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.picMeasure)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "Chrom_Layer2"
        Me.Size = New System.Drawing.Size(601, 303)
        Me.Tag = "IncludeReaction" 'The top level tag for these options.
        CType(Me.picMeasure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraMain.ResumeLayout(False)
        Me.stbOption.ResumeLayout(False)
        Me._stbOption_TabPage0.ResumeLayout(False)
        Me._fraTab_0.ResumeLayout(False)
        Me._fraTab_0.PerformLayout()
        Me.fraAds.ResumeLayout(False)
        Me._stbOption_TabPage1.ResumeLayout(False)
        Me._fraTab_1.ResumeLayout(False)
        Me._stbOption_TabPage2.ResumeLayout(False)
        Me._fraTab_2.ResumeLayout(False)
        Me.fraKinetic.ResumeLayout(False)
        Me.fraKinetic.PerformLayout()
        Me._stbOption_TabPage3.ResumeLayout(False)
        Me._fraTab_3.ResumeLayout(False)
        Me._stbOption_TabPage4.ResumeLayout(False)
        Me._fraTab_4.ResumeLayout(False)
        Me._fraTab_4.PerformLayout()
        Me._stbOption_TabPage5.ResumeLayout(False)
        Me._fraTab_5.ResumeLayout(False)
        CType(Me.cboOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraTab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
