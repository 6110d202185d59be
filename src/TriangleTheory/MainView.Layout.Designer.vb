Namespace TriangleTheory
Partial Class MainView
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents fraStreams As System.Windows.Forms.GroupBox
    Friend WithEvents cboDesorbStream As System.Windows.Forms.ComboBox
    Friend WithEvents lblDesorbStream As System.Windows.Forms.Label
    Friend WithEvents lblExtractStream As System.Windows.Forms.Label
    Friend WithEvents cboExtractStream As System.Windows.Forms.ComboBox
    Friend WithEvents cboFeedStream As System.Windows.Forms.ComboBox
    Friend WithEvents lblFeedStream As System.Windows.Forms.Label
    Friend WithEvents tpgSepPlane As System.Windows.Forms.TabPage
    Friend WithEvents fraOpPoint As System.Windows.Forms.GroupBox
    Friend WithEvents txtSolPlaneM1LimitL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSolPlaneM1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSolPlaneM1 As System.Windows.Forms.Label
    Friend WithEvents lblSolPlaneM2 As System.Windows.Forms.Label
    Friend WithEvents lblSolPlaneM3 As System.Windows.Forms.Label
    Friend WithEvents lblSolPlaneM4 As System.Windows.Forms.Label
    Friend WithEvents txtSolPlaneM2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSolPlaneM3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSolPlaneM4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSolPlaneM4LimitH As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSolPlaneM4LimitL As System.Windows.Forms.TextBox
    Friend WithEvents fraSepPlane As System.Windows.Forms.GroupBox
    Friend WithEvents lblTrackM2 As System.Windows.Forms.Label
    Friend WithEvents txtTrackM2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlDrawPlane As System.Windows.Forms.Panel
    Friend WithEvents txtTrackM3 As System.Windows.Forms.TextBox
    Friend WithEvents lblTrackM3 As System.Windows.Forms.Label
    Friend WithEvents fraOpCond As System.Windows.Forms.GroupBox
    Friend WithEvents cboZoneFlow1UOM As System.Windows.Forms.ComboBox
    Friend WithEvents txtZoneFlow1 As System.Windows.Forms.TextBox
    Friend WithEvents txtZoneFlow2 As System.Windows.Forms.TextBox
    Friend WithEvents cboZoneFlow2UOM As System.Windows.Forms.ComboBox
    Friend WithEvents cboZoneFlow3UOM As System.Windows.Forms.ComboBox
    Friend WithEvents txtZoneFlow3 As System.Windows.Forms.TextBox
    Friend WithEvents txtZoneFlow4 As System.Windows.Forms.TextBox
    Friend WithEvents cboZoneFlow4UOM As System.Windows.Forms.ComboBox
    Friend WithEvents cboSwitchTimeUOM As System.Windows.Forms.ComboBox
    Friend WithEvents txtSwitchTime As System.Windows.Forms.TextBox
    Friend WithEvents optSwitchTime As System.Windows.Forms.RadioButton
    Friend WithEvents optDRate As System.Windows.Forms.RadioButton
    Friend WithEvents optERate As System.Windows.Forms.RadioButton
    Friend WithEvents optFRate As System.Windows.Forms.RadioButton
    Friend WithEvents optRRate As System.Windows.Forms.RadioButton
    Friend WithEvents txtDRate As System.Windows.Forms.TextBox
    Friend WithEvents txtERate As System.Windows.Forms.TextBox
    Friend WithEvents txtFRate As System.Windows.Forms.TextBox
    Friend WithEvents txtRRate As System.Windows.Forms.TextBox
    Friend WithEvents txtRecRate As System.Windows.Forms.TextBox
    Friend WithEvents cboDRateUOM As System.Windows.Forms.ComboBox
    Friend WithEvents cboERateUOM As System.Windows.Forms.ComboBox
    Friend WithEvents cboFRateUOM As System.Windows.Forms.ComboBox
    Friend WithEvents cboRRateUOM As System.Windows.Forms.ComboBox
    Friend WithEvents cboRecRateUOM As System.Windows.Forms.ComboBox
    Friend WithEvents optRecRate As System.Windows.Forms.RadioButton
    Friend WithEvents optZoneFlow1 As System.Windows.Forms.RadioButton
    Friend WithEvents optZoneFlow2 As System.Windows.Forms.RadioButton
    Friend WithEvents optZoneFlow3 As System.Windows.Forms.RadioButton
    Friend WithEvents optZoneFlow4 As System.Windows.Forms.RadioButton
    Private WithEvents imgList As System.Windows.Forms.ImageList
    Private WithEvents errDisp As System.Windows.Forms.ErrorProvider
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainView))
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tpgExternal = New System.Windows.Forms.TabPage
        Me.fraFeedConditions = New System.Windows.Forms.GroupBox
        Me.txtLowKeyCompConc = New System.Windows.Forms.TextBox
        Me.cboLowKeyComp = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboLowKeyCompConcUOM = New System.Windows.Forms.ComboBox
        Me.cboHighKeyComp = New System.Windows.Forms.ComboBox
        Me.cboHighKeyCompConcUOM = New System.Windows.Forms.ComboBox
        Me.txtHighKeyCompConc = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.fraStreams = New System.Windows.Forms.GroupBox
        Me.cboDesorbStream = New System.Windows.Forms.ComboBox
        Me.lblDesorbStream = New System.Windows.Forms.Label
        Me.lblExtractStream = New System.Windows.Forms.Label
        Me.cboExtractStream = New System.Windows.Forms.ComboBox
        Me.lblFeedStream = New System.Windows.Forms.Label
        Me.cboFeedStream = New System.Windows.Forms.ComboBox
        Me.cboRaffinateStream = New System.Windows.Forms.ComboBox
        Me.lblRaffinateStream = New System.Windows.Forms.Label
        Me.tpgColumnConfig = New System.Windows.Forms.TabPage
        Me.btnUpdatePlane2 = New System.Windows.Forms.Button
        Me.fraColumn = New System.Windows.Forms.GroupBox
        Me.cmdCommitData = New System.Windows.Forms.Button
        Me.cmdLoadData = New System.Windows.Forms.Button
        Me.cboColumnLUOM = New System.Windows.Forms.ComboBox
        Me.txtColumnL = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtColumnDia = New System.Windows.Forms.TextBox
        Me.cboColumnDiaUOM = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtColumnEi = New System.Windows.Forms.TextBox
        Me.txtColumnEp = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblColumnRHOp = New System.Windows.Forms.Label
        Me.txtColumnRHOp = New System.Windows.Forms.TextBox
        Me.cboColumnRHOpUOM = New System.Windows.Forms.ComboBox
        Me.fraIsotherm = New System.Windows.Forms.GroupBox
        Me.chkMassBased = New System.Windows.Forms.CheckBox
        Me.pnlIsotherm = New System.Windows.Forms.Panel
        Me.cboIsothermType = New System.Windows.Forms.ComboBox
        Me.lblIsothermType = New System.Windows.Forms.Label
        Me.tpgSepPlane = New System.Windows.Forms.TabPage
        Me.fraOpPoint = New System.Windows.Forms.GroupBox
        Me.txtSolPlaneM1LimitL = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSolPlaneM1LimitH = New System.Windows.Forms.Label
        Me.txtSolPlaneM1 = New System.Windows.Forms.TextBox
        Me.lblSolPlaneM1 = New System.Windows.Forms.Label
        Me.lblSolPlaneM2 = New System.Windows.Forms.Label
        Me.lblSolPlaneM3 = New System.Windows.Forms.Label
        Me.lblSolPlaneM4 = New System.Windows.Forms.Label
        Me.txtSolPlaneM2 = New System.Windows.Forms.TextBox
        Me.txtSolPlaneM3 = New System.Windows.Forms.TextBox
        Me.txtSolPlaneM4 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSolPlaneM4LimitH = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSolPlaneM4LimitL = New System.Windows.Forms.TextBox
        Me.fraSepPlane = New System.Windows.Forms.GroupBox
        Me.btnUpdatePlane = New System.Windows.Forms.Button
        Me.lblTrackM2 = New System.Windows.Forms.Label
        Me.txtTrackM2 = New System.Windows.Forms.TextBox
        Me.pnlDrawPlane = New System.Windows.Forms.Panel
        Me.txtTrackM3 = New System.Windows.Forms.TextBox
        Me.lblTrackM3 = New System.Windows.Forms.Label
        Me.tpgOpCond = New System.Windows.Forms.TabPage
        Me.fraOpCond = New System.Windows.Forms.GroupBox
        Me.BtnCalcOpPoint = New System.Windows.Forms.Button
        Me.btnTransfer = New System.Windows.Forms.Button
        Me.lblSwitchTime = New System.Windows.Forms.Label
        Me.pnlOpCond = New System.Windows.Forms.Panel
        Me.optOPCondPoint = New System.Windows.Forms.RadioButton
        Me.optOPCondCond = New System.Windows.Forms.RadioButton
        Me.cboZoneFlow1UOM = New System.Windows.Forms.ComboBox
        Me.txtZoneFlow1 = New System.Windows.Forms.TextBox
        Me.txtZoneFlow2 = New System.Windows.Forms.TextBox
        Me.cboZoneFlow2UOM = New System.Windows.Forms.ComboBox
        Me.cboZoneFlow3UOM = New System.Windows.Forms.ComboBox
        Me.txtZoneFlow3 = New System.Windows.Forms.TextBox
        Me.txtZoneFlow4 = New System.Windows.Forms.TextBox
        Me.cboZoneFlow4UOM = New System.Windows.Forms.ComboBox
        Me.cboSwitchTimeUOM = New System.Windows.Forms.ComboBox
        Me.txtSwitchTime = New System.Windows.Forms.TextBox
        Me.optSwitchTime = New System.Windows.Forms.RadioButton
        Me.optDRate = New System.Windows.Forms.RadioButton
        Me.optERate = New System.Windows.Forms.RadioButton
        Me.optFRate = New System.Windows.Forms.RadioButton
        Me.optRRate = New System.Windows.Forms.RadioButton
        Me.txtDRate = New System.Windows.Forms.TextBox
        Me.txtERate = New System.Windows.Forms.TextBox
        Me.txtFRate = New System.Windows.Forms.TextBox
        Me.txtRRate = New System.Windows.Forms.TextBox
        Me.txtRecRate = New System.Windows.Forms.TextBox
        Me.cboDRateUOM = New System.Windows.Forms.ComboBox
        Me.cboERateUOM = New System.Windows.Forms.ComboBox
        Me.cboFRateUOM = New System.Windows.Forms.ComboBox
        Me.cboRRateUOM = New System.Windows.Forms.ComboBox
        Me.cboRecRateUOM = New System.Windows.Forms.ComboBox
        Me.optRecRate = New System.Windows.Forms.RadioButton
        Me.optZoneFlow1 = New System.Windows.Forms.RadioButton
        Me.optZoneFlow2 = New System.Windows.Forms.RadioButton
        Me.optZoneFlow3 = New System.Windows.Forms.RadioButton
        Me.optZoneFlow4 = New System.Windows.Forms.RadioButton
        Me.lblRecRate = New System.Windows.Forms.Label
        Me.lblZoneFlow1 = New System.Windows.Forms.Label
        Me.lblZoneFlow2 = New System.Windows.Forms.Label
        Me.lblZoneFlow3 = New System.Windows.Forms.Label
        Me.lblZoneFlow4 = New System.Windows.Forms.Label
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.errDisp = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tabMain.SuspendLayout()
        Me.tpgExternal.SuspendLayout()
        Me.fraFeedConditions.SuspendLayout()
        Me.fraStreams.SuspendLayout()
        Me.tpgColumnConfig.SuspendLayout()
        Me.fraColumn.SuspendLayout()
        Me.fraIsotherm.SuspendLayout()
        Me.tpgSepPlane.SuspendLayout()
        Me.fraOpPoint.SuspendLayout()
        Me.fraSepPlane.SuspendLayout()
        Me.tpgOpCond.SuspendLayout()
        Me.fraOpCond.SuspendLayout()
        Me.pnlOpCond.SuspendLayout()
        CType(Me.errDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpgExternal)
        Me.tabMain.Controls.Add(Me.tpgColumnConfig)
        Me.tabMain.Controls.Add(Me.tpgSepPlane)
        Me.tabMain.Controls.Add(Me.tpgOpCond)
        Me.tabMain.ImageList = Me.imgList
        Me.tabMain.Location = New System.Drawing.Point(8, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(496, 464)
        Me.tabMain.TabIndex = 1
        '
        'tpgExternal
        '
        Me.tpgExternal.Controls.Add(Me.fraFeedConditions)
        Me.tpgExternal.Controls.Add(Me.fraStreams)
        Me.tpgExternal.Location = New System.Drawing.Point(4, 23)
        Me.tpgExternal.Name = "tpgExternal"
        Me.tpgExternal.Size = New System.Drawing.Size(488, 437)
        Me.tpgExternal.TabIndex = 3
        Me.tpgExternal.Text = "External Streams"
        '
        'fraFeedConditions
        '
        Me.fraFeedConditions.Controls.Add(Me.txtLowKeyCompConc)
        Me.fraFeedConditions.Controls.Add(Me.cboLowKeyComp)
        Me.fraFeedConditions.Controls.Add(Me.Label11)
        Me.fraFeedConditions.Controls.Add(Me.cboLowKeyCompConcUOM)
        Me.fraFeedConditions.Controls.Add(Me.cboHighKeyComp)
        Me.fraFeedConditions.Controls.Add(Me.cboHighKeyCompConcUOM)
        Me.fraFeedConditions.Controls.Add(Me.txtHighKeyCompConc)
        Me.fraFeedConditions.Controls.Add(Me.Label12)
        Me.fraFeedConditions.Location = New System.Drawing.Point(8, 136)
        Me.fraFeedConditions.Name = "fraFeedConditions"
        Me.fraFeedConditions.Size = New System.Drawing.Size(456, 72)
        Me.fraFeedConditions.TabIndex = 1
        Me.fraFeedConditions.TabStop = False
        Me.fraFeedConditions.Text = "Main Feed Conditions"
        '
        'txtLowKeyCompConc
        '
        Me.txtLowKeyCompConc.AcceptsReturn = True
        Me.txtLowKeyCompConc.AcceptsTab = True
        Me.txtLowKeyCompConc.Location = New System.Drawing.Point(276, 40)
        Me.txtLowKeyCompConc.Name = "txtLowKeyCompConc"
        Me.txtLowKeyCompConc.Size = New System.Drawing.Size(72, 20)
        Me.txtLowKeyCompConc.TabIndex = 8
        Me.txtLowKeyCompConc.Tag = "Concentration"
        Me.txtLowKeyCompConc.Text = "5"
        '
        'cboLowKeyComp
        '
        Me.cboLowKeyComp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLowKeyComp.Location = New System.Drawing.Point(160, 40)
        Me.cboLowKeyComp.Name = "cboLowKeyComp"
        Me.cboLowKeyComp.Size = New System.Drawing.Size(112, 21)
        Me.cboLowKeyComp.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 20)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Least Adsorbed Component:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLowKeyCompConcUOM
        '
        Me.cboLowKeyCompConcUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLowKeyCompConcUOM.Location = New System.Drawing.Point(352, 40)
        Me.cboLowKeyCompConcUOM.Name = "cboLowKeyCompConcUOM"
        Me.cboLowKeyCompConcUOM.Size = New System.Drawing.Size(76, 21)
        Me.cboLowKeyCompConcUOM.TabIndex = 10
        Me.cboLowKeyCompConcUOM.Tag = "Concentration"
        '
        'cboHighKeyComp
        '
        Me.cboHighKeyComp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHighKeyComp.Location = New System.Drawing.Point(160, 16)
        Me.cboHighKeyComp.Name = "cboHighKeyComp"
        Me.cboHighKeyComp.Size = New System.Drawing.Size(112, 21)
        Me.cboHighKeyComp.TabIndex = 5
        '
        'cboHighKeyCompConcUOM
        '
        Me.cboHighKeyCompConcUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHighKeyCompConcUOM.Location = New System.Drawing.Point(352, 16)
        Me.cboHighKeyCompConcUOM.Name = "cboHighKeyCompConcUOM"
        Me.cboHighKeyCompConcUOM.Size = New System.Drawing.Size(76, 21)
        Me.cboHighKeyCompConcUOM.TabIndex = 9
        Me.cboHighKeyCompConcUOM.Tag = "Concentration"
        '
        'txtHighKeyCompConc
        '
        Me.txtHighKeyCompConc.AcceptsReturn = True
        Me.txtHighKeyCompConc.AcceptsTab = True
        Me.txtHighKeyCompConc.Location = New System.Drawing.Point(276, 16)
        Me.txtHighKeyCompConc.Name = "txtHighKeyCompConc"
        Me.txtHighKeyCompConc.Size = New System.Drawing.Size(72, 20)
        Me.txtHighKeyCompConc.TabIndex = 7
        Me.txtHighKeyCompConc.Tag = "Concentration"
        Me.txtHighKeyCompConc.Text = "5"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(148, 20)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Most Adsorbed Component:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraStreams
        '
        Me.fraStreams.Controls.Add(Me.cboDesorbStream)
        Me.fraStreams.Controls.Add(Me.lblDesorbStream)
        Me.fraStreams.Controls.Add(Me.lblExtractStream)
        Me.fraStreams.Controls.Add(Me.cboExtractStream)
        Me.fraStreams.Controls.Add(Me.lblFeedStream)
        Me.fraStreams.Controls.Add(Me.cboFeedStream)
        Me.fraStreams.Controls.Add(Me.cboRaffinateStream)
        Me.fraStreams.Controls.Add(Me.lblRaffinateStream)
        Me.fraStreams.Location = New System.Drawing.Point(8, 4)
        Me.fraStreams.Name = "fraStreams"
        Me.fraStreams.Size = New System.Drawing.Size(456, 124)
        Me.fraStreams.TabIndex = 0
        Me.fraStreams.TabStop = False
        Me.fraStreams.Text = "External Streams"
        '
        'cboDesorbStream
        '
        Me.cboDesorbStream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesorbStream.Location = New System.Drawing.Point(172, 20)
        Me.cboDesorbStream.Name = "cboDesorbStream"
        Me.cboDesorbStream.Size = New System.Drawing.Size(132, 21)
        Me.cboDesorbStream.TabIndex = 1
        '
        'lblDesorbStream
        '
        Me.lblDesorbStream.Location = New System.Drawing.Point(8, 20)
        Me.lblDesorbStream.Name = "lblDesorbStream"
        Me.lblDesorbStream.Size = New System.Drawing.Size(160, 20)
        Me.lblDesorbStream.TabIndex = 0
        Me.lblDesorbStream.Text = "Desorbent Stream/Feed Unit:"
        '
        'lblExtractStream
        '
        Me.lblExtractStream.Location = New System.Drawing.Point(8, 44)
        Me.lblExtractStream.Name = "lblExtractStream"
        Me.lblExtractStream.Size = New System.Drawing.Size(160, 20)
        Me.lblExtractStream.TabIndex = 0
        Me.lblExtractStream.Text = "Extract Stream/Product Unit:"
        '
        'cboExtractStream
        '
        Me.cboExtractStream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExtractStream.Location = New System.Drawing.Point(172, 44)
        Me.cboExtractStream.Name = "cboExtractStream"
        Me.cboExtractStream.Size = New System.Drawing.Size(132, 21)
        Me.cboExtractStream.TabIndex = 2
        '
        'lblFeedStream
        '
        Me.lblFeedStream.Location = New System.Drawing.Point(8, 68)
        Me.lblFeedStream.Name = "lblFeedStream"
        Me.lblFeedStream.Size = New System.Drawing.Size(160, 20)
        Me.lblFeedStream.TabIndex = 0
        Me.lblFeedStream.Text = "Main Stream/Feed Unit:"
        '
        'cboFeedStream
        '
        Me.cboFeedStream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeedStream.Location = New System.Drawing.Point(172, 68)
        Me.cboFeedStream.Name = "cboFeedStream"
        Me.cboFeedStream.Size = New System.Drawing.Size(132, 21)
        Me.cboFeedStream.TabIndex = 3
        '
        'cboRaffinateStream
        '
        Me.cboRaffinateStream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRaffinateStream.Location = New System.Drawing.Point(172, 92)
        Me.cboRaffinateStream.Name = "cboRaffinateStream"
        Me.cboRaffinateStream.Size = New System.Drawing.Size(132, 21)
        Me.cboRaffinateStream.TabIndex = 4
        '
        'lblRaffinateStream
        '
        Me.lblRaffinateStream.Location = New System.Drawing.Point(8, 92)
        Me.lblRaffinateStream.Name = "lblRaffinateStream"
        Me.lblRaffinateStream.Size = New System.Drawing.Size(160, 20)
        Me.lblRaffinateStream.TabIndex = 0
        Me.lblRaffinateStream.Text = "Raffinate Stream/Product Unit:"
        '
        'tpgColumnConfig
        '
        Me.tpgColumnConfig.Controls.Add(Me.btnUpdatePlane2)
        Me.tpgColumnConfig.Controls.Add(Me.fraColumn)
        Me.tpgColumnConfig.Controls.Add(Me.fraIsotherm)
        Me.tpgColumnConfig.Location = New System.Drawing.Point(4, 23)
        Me.tpgColumnConfig.Name = "tpgColumnConfig"
        Me.tpgColumnConfig.Size = New System.Drawing.Size(488, 437)
        Me.tpgColumnConfig.TabIndex = 4
        Me.tpgColumnConfig.Text = "Column Configuration"
        '
        'btnUpdatePlane2
        '
        Me.btnUpdatePlane2.Location = New System.Drawing.Point(136, 372)
        Me.btnUpdatePlane2.Name = "btnUpdatePlane2"
        Me.btnUpdatePlane2.Size = New System.Drawing.Size(148, 28)
        Me.btnUpdatePlane2.TabIndex = 10
        Me.btnUpdatePlane2.Text = "Update Separation Plane"
        '
        'fraColumn
        '
        Me.fraColumn.Controls.Add(Me.cmdCommitData)
        Me.fraColumn.Controls.Add(Me.cmdLoadData)
        Me.fraColumn.Controls.Add(Me.cboColumnLUOM)
        Me.fraColumn.Controls.Add(Me.txtColumnL)
        Me.fraColumn.Controls.Add(Me.Label6)
        Me.fraColumn.Controls.Add(Me.Label7)
        Me.fraColumn.Controls.Add(Me.txtColumnDia)
        Me.fraColumn.Controls.Add(Me.cboColumnDiaUOM)
        Me.fraColumn.Controls.Add(Me.Label8)
        Me.fraColumn.Controls.Add(Me.txtColumnEi)
        Me.fraColumn.Controls.Add(Me.txtColumnEp)
        Me.fraColumn.Controls.Add(Me.Label9)
        Me.fraColumn.Controls.Add(Me.lblColumnRHOp)
        Me.fraColumn.Controls.Add(Me.txtColumnRHOp)
        Me.fraColumn.Controls.Add(Me.cboColumnRHOpUOM)
        Me.fraColumn.Location = New System.Drawing.Point(8, 4)
        Me.fraColumn.Name = "fraColumn"
        Me.fraColumn.Size = New System.Drawing.Size(436, 148)
        Me.fraColumn.TabIndex = 4
        Me.fraColumn.TabStop = False
        Me.fraColumn.Text = "Column Information"
        '
        'cmdCommitData
        '
        Me.cmdCommitData.Location = New System.Drawing.Point(300, 114)
        Me.cmdCommitData.Name = "cmdCommitData"
        Me.cmdCommitData.Size = New System.Drawing.Size(128, 24)
        Me.cmdCommitData.TabIndex = 10
        Me.cmdCommitData.Text = "Commit data to Unit"
        '
        'cmdLoadData
        '
        Me.cmdLoadData.Location = New System.Drawing.Point(300, 87)
        Me.cmdLoadData.Name = "cmdLoadData"
        Me.cmdLoadData.Size = New System.Drawing.Size(128, 24)
        Me.cmdLoadData.TabIndex = 9
        Me.cmdLoadData.Text = "Load data from Unit"
        '
        'cboColumnLUOM
        '
        Me.cboColumnLUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumnLUOM.Location = New System.Drawing.Point(188, 20)
        Me.cboColumnLUOM.Name = "cboColumnLUOM"
        Me.cboColumnLUOM.Size = New System.Drawing.Size(80, 21)
        Me.cboColumnLUOM.TabIndex = 2
        Me.cboColumnLUOM.Tag = "Length"
        '
        'txtColumnL
        '
        Me.txtColumnL.AcceptsReturn = True
        Me.txtColumnL.AcceptsTab = True
        Me.txtColumnL.Location = New System.Drawing.Point(108, 20)
        Me.txtColumnL.Name = "txtColumnL"
        Me.txtColumnL.Size = New System.Drawing.Size(76, 20)
        Me.txtColumnL.TabIndex = 1
        Me.txtColumnL.Tag = "Length"
        Me.txtColumnL.Text = "50"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Column Length:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 20)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Column Diameter:"
        '
        'txtColumnDia
        '
        Me.txtColumnDia.AcceptsReturn = True
        Me.txtColumnDia.AcceptsTab = True
        Me.txtColumnDia.Location = New System.Drawing.Point(108, 44)
        Me.txtColumnDia.Name = "txtColumnDia"
        Me.txtColumnDia.Size = New System.Drawing.Size(76, 20)
        Me.txtColumnDia.TabIndex = 3
        Me.txtColumnDia.Tag = "Length"
        Me.txtColumnDia.Text = "2.546"
        '
        'cboColumnDiaUOM
        '
        Me.cboColumnDiaUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumnDiaUOM.Location = New System.Drawing.Point(188, 44)
        Me.cboColumnDiaUOM.Name = "cboColumnDiaUOM"
        Me.cboColumnDiaUOM.Size = New System.Drawing.Size(80, 21)
        Me.cboColumnDiaUOM.TabIndex = 4
        Me.cboColumnDiaUOM.Tag = "Length"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "External Voidage:"
        '
        'txtColumnEi
        '
        Me.txtColumnEi.AcceptsReturn = True
        Me.txtColumnEi.AcceptsTab = True
        Me.txtColumnEi.Location = New System.Drawing.Point(108, 68)
        Me.txtColumnEi.Name = "txtColumnEi"
        Me.txtColumnEi.Size = New System.Drawing.Size(76, 20)
        Me.txtColumnEi.TabIndex = 5
        Me.txtColumnEi.Text = "0.42"
        '
        'txtColumnEp
        '
        Me.txtColumnEp.AcceptsReturn = True
        Me.txtColumnEp.AcceptsTab = True
        Me.txtColumnEp.Location = New System.Drawing.Point(108, 92)
        Me.txtColumnEp.Name = "txtColumnEp"
        Me.txtColumnEp.Size = New System.Drawing.Size(76, 20)
        Me.txtColumnEp.TabIndex = 6
        Me.txtColumnEp.Text = "0.21"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 20)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Internal Voidage:"
        '
        'lblColumnRHOp
        '
        Me.lblColumnRHOp.Enabled = False
        Me.lblColumnRHOp.Location = New System.Drawing.Point(8, 116)
        Me.lblColumnRHOp.Name = "lblColumnRHOp"
        Me.lblColumnRHOp.Size = New System.Drawing.Size(96, 20)
        Me.lblColumnRHOp.TabIndex = 0
        Me.lblColumnRHOp.Text = "Solid Density:"
        '
        'txtColumnRHOp
        '
        Me.txtColumnRHOp.AcceptsReturn = True
        Me.txtColumnRHOp.AcceptsTab = True
        Me.txtColumnRHOp.Enabled = False
        Me.txtColumnRHOp.Location = New System.Drawing.Point(108, 116)
        Me.txtColumnRHOp.Name = "txtColumnRHOp"
        Me.txtColumnRHOp.Size = New System.Drawing.Size(76, 20)
        Me.txtColumnRHOp.TabIndex = 7
        Me.txtColumnRHOp.Tag = "SolidDensity"
        Me.txtColumnRHOp.Text = "1490"
        '
        'cboColumnRHOpUOM
        '
        Me.cboColumnRHOpUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumnRHOpUOM.Enabled = False
        Me.cboColumnRHOpUOM.Location = New System.Drawing.Point(188, 116)
        Me.cboColumnRHOpUOM.Name = "cboColumnRHOpUOM"
        Me.cboColumnRHOpUOM.Size = New System.Drawing.Size(80, 21)
        Me.cboColumnRHOpUOM.TabIndex = 8
        Me.cboColumnRHOpUOM.Tag = "SolidDensity"
        '
        'fraIsotherm
        '
        Me.fraIsotherm.Controls.Add(Me.chkMassBased)
        Me.fraIsotherm.Controls.Add(Me.pnlIsotherm)
        Me.fraIsotherm.Controls.Add(Me.cboIsothermType)
        Me.fraIsotherm.Controls.Add(Me.lblIsothermType)
        Me.fraIsotherm.Location = New System.Drawing.Point(8, 160)
        Me.fraIsotherm.Name = "fraIsotherm"
        Me.fraIsotherm.Size = New System.Drawing.Size(436, 196)
        Me.fraIsotherm.TabIndex = 9
        Me.fraIsotherm.TabStop = False
        Me.fraIsotherm.Text = "Isotherm/Equilibirum Type"
        '
        'chkMassBased
        '
        Me.chkMassBased.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMassBased.Location = New System.Drawing.Point(332, 20)
        Me.chkMassBased.Name = "chkMassBased"
        Me.chkMassBased.Size = New System.Drawing.Size(96, 20)
        Me.chkMassBased.TabIndex = 10
        Me.chkMassBased.Text = "Mass Based:"
        '
        'pnlIsotherm
        '
        Me.pnlIsotherm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlIsotherm.Location = New System.Drawing.Point(3, 45)
        Me.pnlIsotherm.Name = "pnlIsotherm"
        Me.pnlIsotherm.Size = New System.Drawing.Size(430, 148)
        Me.pnlIsotherm.TabIndex = 2
        Me.pnlIsotherm.TabStop = True
        '
        'cboIsothermType
        '
        Me.cboIsothermType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIsothermType.Items.AddRange(New Object() {"Linear", "Extended Langmuir", "Linear with Extended Langmuir", "Dual-Site Langmuir", "Stoichiometric Equilibrium"})
        Me.cboIsothermType.Location = New System.Drawing.Point(152, 20)
        Me.cboIsothermType.Name = "cboIsothermType"
        Me.cboIsothermType.Size = New System.Drawing.Size(152, 21)
        Me.cboIsothermType.TabIndex = 9
        '
        'lblIsothermType
        '
        Me.lblIsothermType.Location = New System.Drawing.Point(8, 20)
        Me.lblIsothermType.Name = "lblIsothermType"
        Me.lblIsothermType.Size = New System.Drawing.Size(140, 20)
        Me.lblIsothermType.TabIndex = 0
        Me.lblIsothermType.Text = "Isotherm/Equilibrium Type:"
        '
        'tpgSepPlane
        '
        Me.tpgSepPlane.Controls.Add(Me.fraOpPoint)
        Me.tpgSepPlane.Controls.Add(Me.fraSepPlane)
        Me.tpgSepPlane.Location = New System.Drawing.Point(4, 23)
        Me.tpgSepPlane.Name = "tpgSepPlane"
        Me.tpgSepPlane.Size = New System.Drawing.Size(488, 437)
        Me.tpgSepPlane.TabIndex = 0
        Me.tpgSepPlane.Text = "Separation Plane"
        '
        'fraOpPoint
        '
        Me.fraOpPoint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraOpPoint.Controls.Add(Me.txtSolPlaneM1LimitL)
        Me.fraOpPoint.Controls.Add(Me.Label2)
        Me.fraOpPoint.Controls.Add(Me.lblSolPlaneM1LimitH)
        Me.fraOpPoint.Controls.Add(Me.txtSolPlaneM1)
        Me.fraOpPoint.Controls.Add(Me.lblSolPlaneM1)
        Me.fraOpPoint.Controls.Add(Me.lblSolPlaneM2)
        Me.fraOpPoint.Controls.Add(Me.lblSolPlaneM3)
        Me.fraOpPoint.Controls.Add(Me.lblSolPlaneM4)
        Me.fraOpPoint.Controls.Add(Me.txtSolPlaneM2)
        Me.fraOpPoint.Controls.Add(Me.txtSolPlaneM3)
        Me.fraOpPoint.Controls.Add(Me.txtSolPlaneM4)
        Me.fraOpPoint.Controls.Add(Me.Label3)
        Me.fraOpPoint.Controls.Add(Me.txtSolPlaneM4LimitH)
        Me.fraOpPoint.Controls.Add(Me.Label4)
        Me.fraOpPoint.Controls.Add(Me.Label5)
        Me.fraOpPoint.Controls.Add(Me.txtSolPlaneM4LimitL)
        Me.fraOpPoint.Location = New System.Drawing.Point(8, 335)
        Me.fraOpPoint.Name = "fraOpPoint"
        Me.fraOpPoint.Size = New System.Drawing.Size(476, 96)
        Me.fraOpPoint.TabIndex = 10
        Me.fraOpPoint.TabStop = False
        Me.fraOpPoint.Text = "Operating Point"
        '
        'txtSolPlaneM1LimitL
        '
        Me.txtSolPlaneM1LimitL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSolPlaneM1LimitL.Location = New System.Drawing.Point(78, 20)
        Me.txtSolPlaneM1LimitL.Name = "txtSolPlaneM1LimitL"
        Me.txtSolPlaneM1LimitL.ReadOnly = True
        Me.txtSolPlaneM1LimitL.Size = New System.Drawing.Size(76, 20)
        Me.txtSolPlaneM1LimitL.TabIndex = 22
        Me.txtSolPlaneM1LimitL.TabStop = False
        Me.txtSolPlaneM1LimitL.Text = "1"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(226, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "<="
        '
        'lblSolPlaneM1LimitH
        '
        Me.lblSolPlaneM1LimitH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSolPlaneM1LimitH.Location = New System.Drawing.Point(298, 22)
        Me.lblSolPlaneM1LimitH.Name = "lblSolPlaneM1LimitH"
        Me.lblSolPlaneM1LimitH.Size = New System.Drawing.Size(68, 16)
        Me.lblSolPlaneM1LimitH.TabIndex = 16
        Me.lblSolPlaneM1LimitH.Text = "< Infinity"
        '
        'txtSolPlaneM1
        '
        Me.txtSolPlaneM1.AcceptsReturn = True
        Me.txtSolPlaneM1.AcceptsTab = True
        Me.txtSolPlaneM1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSolPlaneM1.Location = New System.Drawing.Point(218, 20)
        Me.txtSolPlaneM1.Name = "txtSolPlaneM1"
        Me.txtSolPlaneM1.Size = New System.Drawing.Size(76, 20)
        Me.txtSolPlaneM1.TabIndex = 1
        Me.txtSolPlaneM1.Text = "0.1"
        '
        'lblSolPlaneM1
        '
        Me.lblSolPlaneM1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSolPlaneM1.Location = New System.Drawing.Point(186, 22)
        Me.lblSolPlaneM1.Name = "lblSolPlaneM1"
        Me.lblSolPlaneM1.Size = New System.Drawing.Size(28, 16)
        Me.lblSolPlaneM1.TabIndex = 9
        Me.lblSolPlaneM1.Text = "m1"
        '
        'lblSolPlaneM2
        '
        Me.lblSolPlaneM2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSolPlaneM2.Location = New System.Drawing.Point(114, 46)
        Me.lblSolPlaneM2.Name = "lblSolPlaneM2"
        Me.lblSolPlaneM2.Size = New System.Drawing.Size(28, 16)
        Me.lblSolPlaneM2.TabIndex = 8
        Me.lblSolPlaneM2.Text = "m2"
        '
        'lblSolPlaneM3
        '
        Me.lblSolPlaneM3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSolPlaneM3.Location = New System.Drawing.Point(254, 46)
        Me.lblSolPlaneM3.Name = "lblSolPlaneM3"
        Me.lblSolPlaneM3.Size = New System.Drawing.Size(28, 16)
        Me.lblSolPlaneM3.TabIndex = 11
        Me.lblSolPlaneM3.Text = "m3"
        '
        'lblSolPlaneM4
        '
        Me.lblSolPlaneM4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSolPlaneM4.Location = New System.Drawing.Point(186, 70)
        Me.lblSolPlaneM4.Name = "lblSolPlaneM4"
        Me.lblSolPlaneM4.Size = New System.Drawing.Size(28, 16)
        Me.lblSolPlaneM4.TabIndex = 10
        Me.lblSolPlaneM4.Text = "m4"
        '
        'txtSolPlaneM2
        '
        Me.txtSolPlaneM2.AcceptsReturn = True
        Me.txtSolPlaneM2.AcceptsTab = True
        Me.txtSolPlaneM2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSolPlaneM2.Location = New System.Drawing.Point(146, 44)
        Me.txtSolPlaneM2.Name = "txtSolPlaneM2"
        Me.txtSolPlaneM2.Size = New System.Drawing.Size(76, 20)
        Me.txtSolPlaneM2.TabIndex = 2
        Me.txtSolPlaneM2.Text = "1"
        '
        'txtSolPlaneM3
        '
        Me.txtSolPlaneM3.AcceptsReturn = True
        Me.txtSolPlaneM3.AcceptsTab = True
        Me.txtSolPlaneM3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSolPlaneM3.Location = New System.Drawing.Point(286, 44)
        Me.txtSolPlaneM3.Name = "txtSolPlaneM3"
        Me.txtSolPlaneM3.Size = New System.Drawing.Size(76, 20)
        Me.txtSolPlaneM3.TabIndex = 3
        Me.txtSolPlaneM3.Text = "0.1"
        '
        'txtSolPlaneM4
        '
        Me.txtSolPlaneM4.AcceptsReturn = True
        Me.txtSolPlaneM4.AcceptsTab = True
        Me.txtSolPlaneM4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSolPlaneM4.Location = New System.Drawing.Point(218, 68)
        Me.txtSolPlaneM4.Name = "txtSolPlaneM4"
        Me.txtSolPlaneM4.Size = New System.Drawing.Size(76, 20)
        Me.txtSolPlaneM4.TabIndex = 4
        Me.txtSolPlaneM4.Text = "1"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(158, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "<="
        '
        'txtSolPlaneM4LimitH
        '
        Me.txtSolPlaneM4LimitH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSolPlaneM4LimitH.Location = New System.Drawing.Point(326, 68)
        Me.txtSolPlaneM4LimitH.Name = "txtSolPlaneM4LimitH"
        Me.txtSolPlaneM4LimitH.ReadOnly = True
        Me.txtSolPlaneM4LimitH.Size = New System.Drawing.Size(76, 20)
        Me.txtSolPlaneM4LimitH.TabIndex = 23
        Me.txtSolPlaneM4LimitH.TabStop = False
        Me.txtSolPlaneM4LimitH.Text = "0.1"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(298, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "<="
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(158, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "<="
        '
        'txtSolPlaneM4LimitL
        '
        Me.txtSolPlaneM4LimitL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSolPlaneM4LimitL.Location = New System.Drawing.Point(78, 68)
        Me.txtSolPlaneM4LimitL.Name = "txtSolPlaneM4LimitL"
        Me.txtSolPlaneM4LimitL.ReadOnly = True
        Me.txtSolPlaneM4LimitL.Size = New System.Drawing.Size(76, 20)
        Me.txtSolPlaneM4LimitL.TabIndex = 21
        Me.txtSolPlaneM4LimitL.TabStop = False
        Me.txtSolPlaneM4LimitL.Text = "1"
        '
        'fraSepPlane
        '
        Me.fraSepPlane.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraSepPlane.Controls.Add(Me.btnUpdatePlane)
        Me.fraSepPlane.Controls.Add(Me.lblTrackM2)
        Me.fraSepPlane.Controls.Add(Me.txtTrackM2)
        Me.fraSepPlane.Controls.Add(Me.pnlDrawPlane)
        Me.fraSepPlane.Controls.Add(Me.txtTrackM3)
        Me.fraSepPlane.Controls.Add(Me.lblTrackM3)
        Me.fraSepPlane.Location = New System.Drawing.Point(4, 4)
        Me.fraSepPlane.Name = "fraSepPlane"
        Me.fraSepPlane.Size = New System.Drawing.Size(480, 319)
        Me.fraSepPlane.TabIndex = 8
        Me.fraSepPlane.TabStop = False
        Me.fraSepPlane.Text = "Separation Plane"
        '
        'btnUpdatePlane
        '
        Me.btnUpdatePlane.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdatePlane.Location = New System.Drawing.Point(176, 291)
        Me.btnUpdatePlane.Name = "btnUpdatePlane"
        Me.btnUpdatePlane.Size = New System.Drawing.Size(128, 20)
        Me.btnUpdatePlane.TabIndex = 10
        Me.btnUpdatePlane.Text = "Update"
        '
        'lblTrackM2
        '
        Me.lblTrackM2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTrackM2.Location = New System.Drawing.Point(8, 293)
        Me.lblTrackM2.Name = "lblTrackM2"
        Me.lblTrackM2.Size = New System.Drawing.Size(36, 16)
        Me.lblTrackM2.TabIndex = 9
        Me.lblTrackM2.Text = "m2:"
        '
        'txtTrackM2
        '
        Me.txtTrackM2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTrackM2.Location = New System.Drawing.Point(48, 291)
        Me.txtTrackM2.Name = "txtTrackM2"
        Me.txtTrackM2.ReadOnly = True
        Me.txtTrackM2.Size = New System.Drawing.Size(116, 20)
        Me.txtTrackM2.TabIndex = 7
        Me.txtTrackM2.TabStop = False
        Me.txtTrackM2.Text = "1"
        '
        'pnlDrawPlane
        '
        Me.pnlDrawPlane.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDrawPlane.BackColor = System.Drawing.Color.White
        Me.pnlDrawPlane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDrawPlane.Location = New System.Drawing.Point(8, 16)
        Me.pnlDrawPlane.Name = "pnlDrawPlane"
        Me.pnlDrawPlane.Size = New System.Drawing.Size(464, 271)
        Me.pnlDrawPlane.TabIndex = 5
        '
        'txtTrackM3
        '
        Me.txtTrackM3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTrackM3.Location = New System.Drawing.Point(356, 291)
        Me.txtTrackM3.Name = "txtTrackM3"
        Me.txtTrackM3.ReadOnly = True
        Me.txtTrackM3.Size = New System.Drawing.Size(116, 20)
        Me.txtTrackM3.TabIndex = 6
        Me.txtTrackM3.TabStop = False
        Me.txtTrackM3.Text = "0.1"
        '
        'lblTrackM3
        '
        Me.lblTrackM3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTrackM3.Location = New System.Drawing.Point(316, 293)
        Me.lblTrackM3.Name = "lblTrackM3"
        Me.lblTrackM3.Size = New System.Drawing.Size(36, 16)
        Me.lblTrackM3.TabIndex = 8
        Me.lblTrackM3.Text = "m3:"
        '
        'tpgOpCond
        '
        Me.tpgOpCond.Controls.Add(Me.fraOpCond)
        Me.tpgOpCond.Location = New System.Drawing.Point(4, 23)
        Me.tpgOpCond.Name = "tpgOpCond"
        Me.tpgOpCond.Size = New System.Drawing.Size(488, 437)
        Me.tpgOpCond.TabIndex = 1
        Me.tpgOpCond.Text = "Operating Condition"
        '
        'fraOpCond
        '
        Me.fraOpCond.Controls.Add(Me.BtnCalcOpPoint)
        Me.fraOpCond.Controls.Add(Me.btnTransfer)
        Me.fraOpCond.Controls.Add(Me.lblSwitchTime)
        Me.fraOpCond.Controls.Add(Me.pnlOpCond)
        Me.fraOpCond.Controls.Add(Me.cboZoneFlow1UOM)
        Me.fraOpCond.Controls.Add(Me.txtZoneFlow1)
        Me.fraOpCond.Controls.Add(Me.txtZoneFlow2)
        Me.fraOpCond.Controls.Add(Me.cboZoneFlow2UOM)
        Me.fraOpCond.Controls.Add(Me.cboZoneFlow3UOM)
        Me.fraOpCond.Controls.Add(Me.txtZoneFlow3)
        Me.fraOpCond.Controls.Add(Me.txtZoneFlow4)
        Me.fraOpCond.Controls.Add(Me.cboZoneFlow4UOM)
        Me.fraOpCond.Controls.Add(Me.cboSwitchTimeUOM)
        Me.fraOpCond.Controls.Add(Me.txtSwitchTime)
        Me.fraOpCond.Controls.Add(Me.optSwitchTime)
        Me.fraOpCond.Controls.Add(Me.optDRate)
        Me.fraOpCond.Controls.Add(Me.optERate)
        Me.fraOpCond.Controls.Add(Me.optFRate)
        Me.fraOpCond.Controls.Add(Me.optRRate)
        Me.fraOpCond.Controls.Add(Me.txtDRate)
        Me.fraOpCond.Controls.Add(Me.txtERate)
        Me.fraOpCond.Controls.Add(Me.txtFRate)
        Me.fraOpCond.Controls.Add(Me.txtRRate)
        Me.fraOpCond.Controls.Add(Me.txtRecRate)
        Me.fraOpCond.Controls.Add(Me.cboDRateUOM)
        Me.fraOpCond.Controls.Add(Me.cboERateUOM)
        Me.fraOpCond.Controls.Add(Me.cboFRateUOM)
        Me.fraOpCond.Controls.Add(Me.cboRRateUOM)
        Me.fraOpCond.Controls.Add(Me.cboRecRateUOM)
        Me.fraOpCond.Controls.Add(Me.optRecRate)
        Me.fraOpCond.Controls.Add(Me.optZoneFlow1)
        Me.fraOpCond.Controls.Add(Me.optZoneFlow2)
        Me.fraOpCond.Controls.Add(Me.optZoneFlow3)
        Me.fraOpCond.Controls.Add(Me.optZoneFlow4)
        Me.fraOpCond.Controls.Add(Me.lblRecRate)
        Me.fraOpCond.Controls.Add(Me.lblZoneFlow1)
        Me.fraOpCond.Controls.Add(Me.lblZoneFlow2)
        Me.fraOpCond.Controls.Add(Me.lblZoneFlow3)
        Me.fraOpCond.Controls.Add(Me.lblZoneFlow4)
        Me.fraOpCond.Location = New System.Drawing.Point(8, 4)
        Me.fraOpCond.Name = "fraOpCond"
        Me.fraOpCond.Size = New System.Drawing.Size(472, 320)
        Me.fraOpCond.TabIndex = 0
        Me.fraOpCond.TabStop = False
        Me.fraOpCond.Text = "Operating Condition"
        '
        'BtnCalcOpPoint
        '
        Me.BtnCalcOpPoint.Location = New System.Drawing.Point(320, 80)
        Me.BtnCalcOpPoint.Name = "BtnCalcOpPoint"
        Me.BtnCalcOpPoint.Size = New System.Drawing.Size(128, 32)
        Me.BtnCalcOpPoint.TabIndex = 24
        Me.BtnCalcOpPoint.Text = "Calculate Operating Point"
        '
        'btnTransfer
        '
        Me.btnTransfer.Location = New System.Drawing.Point(320, 120)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(128, 32)
        Me.btnTransfer.TabIndex = 23
        Me.btnTransfer.Text = "Commit to Flowsheet"
        '
        'lblSwitchTime
        '
        Me.lblSwitchTime.Location = New System.Drawing.Point(8, 76)
        Me.lblSwitchTime.Name = "lblSwitchTime"
        Me.lblSwitchTime.Size = New System.Drawing.Size(128, 20)
        Me.lblSwitchTime.TabIndex = 22
        Me.lblSwitchTime.Text = "Switching Interval"
        Me.lblSwitchTime.Visible = False
        '
        'pnlOpCond
        '
        Me.pnlOpCond.Controls.Add(Me.optOPCondPoint)
        Me.pnlOpCond.Controls.Add(Me.optOPCondCond)
        Me.pnlOpCond.Location = New System.Drawing.Point(4, 16)
        Me.pnlOpCond.Name = "pnlOpCond"
        Me.pnlOpCond.Size = New System.Drawing.Size(340, 52)
        Me.pnlOpCond.TabIndex = 21
        '
        'optOPCondPoint
        '
        Me.optOPCondPoint.Checked = True
        Me.optOPCondPoint.Location = New System.Drawing.Point(5, 4)
        Me.optOPCondPoint.Name = "optOPCondPoint"
        Me.optOPCondPoint.Size = New System.Drawing.Size(331, 20)
        Me.optOPCondPoint.TabIndex = 0
        Me.optOPCondPoint.TabStop = True
        Me.optOPCondPoint.Text = "Set Operating Point And One Operating Condition"
        '
        'optOPCondCond
        '
        Me.optOPCondCond.Location = New System.Drawing.Point(5, 28)
        Me.optOPCondCond.Name = "optOPCondCond"
        Me.optOPCondCond.Size = New System.Drawing.Size(331, 20)
        Me.optOPCondCond.TabIndex = 0
        Me.optOPCondCond.Text = "Free One Operating Condition And Calculate Operating Point"
        '
        'cboZoneFlow1UOM
        '
        Me.cboZoneFlow1UOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoneFlow1UOM.Location = New System.Drawing.Point(236, 220)
        Me.cboZoneFlow1UOM.Name = "cboZoneFlow1UOM"
        Me.cboZoneFlow1UOM.Size = New System.Drawing.Size(68, 21)
        Me.cboZoneFlow1UOM.TabIndex = 14
        Me.cboZoneFlow1UOM.Tag = "Flowrate"
        '
        'txtZoneFlow1
        '
        Me.txtZoneFlow1.AcceptsReturn = True
        Me.txtZoneFlow1.AcceptsTab = True
        Me.txtZoneFlow1.Location = New System.Drawing.Point(140, 220)
        Me.txtZoneFlow1.Name = "txtZoneFlow1"
        Me.txtZoneFlow1.Size = New System.Drawing.Size(92, 20)
        Me.txtZoneFlow1.TabIndex = 13
        Me.txtZoneFlow1.Tag = "Flowrate"
        Me.txtZoneFlow1.Text = "1"
        '
        'txtZoneFlow2
        '
        Me.txtZoneFlow2.AcceptsReturn = True
        Me.txtZoneFlow2.AcceptsTab = True
        Me.txtZoneFlow2.Location = New System.Drawing.Point(140, 244)
        Me.txtZoneFlow2.Name = "txtZoneFlow2"
        Me.txtZoneFlow2.Size = New System.Drawing.Size(92, 20)
        Me.txtZoneFlow2.TabIndex = 15
        Me.txtZoneFlow2.Tag = "Flowrate"
        Me.txtZoneFlow2.Text = "1"
        '
        'cboZoneFlow2UOM
        '
        Me.cboZoneFlow2UOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoneFlow2UOM.Location = New System.Drawing.Point(236, 244)
        Me.cboZoneFlow2UOM.Name = "cboZoneFlow2UOM"
        Me.cboZoneFlow2UOM.Size = New System.Drawing.Size(68, 21)
        Me.cboZoneFlow2UOM.TabIndex = 16
        Me.cboZoneFlow2UOM.Tag = "Flowrate"
        '
        'cboZoneFlow3UOM
        '
        Me.cboZoneFlow3UOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoneFlow3UOM.Location = New System.Drawing.Point(236, 268)
        Me.cboZoneFlow3UOM.Name = "cboZoneFlow3UOM"
        Me.cboZoneFlow3UOM.Size = New System.Drawing.Size(68, 21)
        Me.cboZoneFlow3UOM.TabIndex = 18
        Me.cboZoneFlow3UOM.Tag = "Flowrate"
        '
        'txtZoneFlow3
        '
        Me.txtZoneFlow3.AcceptsReturn = True
        Me.txtZoneFlow3.AcceptsTab = True
        Me.txtZoneFlow3.Location = New System.Drawing.Point(140, 268)
        Me.txtZoneFlow3.Name = "txtZoneFlow3"
        Me.txtZoneFlow3.Size = New System.Drawing.Size(92, 20)
        Me.txtZoneFlow3.TabIndex = 17
        Me.txtZoneFlow3.Tag = "Flowrate"
        Me.txtZoneFlow3.Text = "1"
        '
        'txtZoneFlow4
        '
        Me.txtZoneFlow4.AcceptsReturn = True
        Me.txtZoneFlow4.AcceptsTab = True
        Me.txtZoneFlow4.Location = New System.Drawing.Point(140, 292)
        Me.txtZoneFlow4.Name = "txtZoneFlow4"
        Me.txtZoneFlow4.Size = New System.Drawing.Size(92, 20)
        Me.txtZoneFlow4.TabIndex = 19
        Me.txtZoneFlow4.Tag = "Flowrate"
        Me.txtZoneFlow4.Text = "1"
        '
        'cboZoneFlow4UOM
        '
        Me.cboZoneFlow4UOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoneFlow4UOM.Location = New System.Drawing.Point(236, 292)
        Me.cboZoneFlow4UOM.Name = "cboZoneFlow4UOM"
        Me.cboZoneFlow4UOM.Size = New System.Drawing.Size(68, 21)
        Me.cboZoneFlow4UOM.TabIndex = 20
        Me.cboZoneFlow4UOM.Tag = "Flowrate"
        '
        'cboSwitchTimeUOM
        '
        Me.cboSwitchTimeUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSwitchTimeUOM.Location = New System.Drawing.Point(236, 76)
        Me.cboSwitchTimeUOM.Name = "cboSwitchTimeUOM"
        Me.cboSwitchTimeUOM.Size = New System.Drawing.Size(68, 21)
        Me.cboSwitchTimeUOM.TabIndex = 2
        Me.cboSwitchTimeUOM.Tag = "Time"
        '
        'txtSwitchTime
        '
        Me.txtSwitchTime.AcceptsReturn = True
        Me.txtSwitchTime.AcceptsTab = True
        Me.txtSwitchTime.Location = New System.Drawing.Point(140, 76)
        Me.txtSwitchTime.Name = "txtSwitchTime"
        Me.txtSwitchTime.Size = New System.Drawing.Size(92, 20)
        Me.txtSwitchTime.TabIndex = 1
        Me.txtSwitchTime.Tag = "Time"
        Me.txtSwitchTime.Text = "10"
        '
        'optSwitchTime
        '
        Me.optSwitchTime.Checked = True
        Me.optSwitchTime.Location = New System.Drawing.Point(8, 76)
        Me.optSwitchTime.Name = "optSwitchTime"
        Me.optSwitchTime.Size = New System.Drawing.Size(128, 20)
        Me.optSwitchTime.TabIndex = 0
        Me.optSwitchTime.TabStop = True
        Me.optSwitchTime.Text = "Switching Interval"
        '
        'optDRate
        '
        Me.optDRate.Location = New System.Drawing.Point(8, 100)
        Me.optDRate.Name = "optDRate"
        Me.optDRate.Size = New System.Drawing.Size(128, 20)
        Me.optDRate.TabIndex = 0
        Me.optDRate.Text = "Desorbent Flowrate"
        '
        'optERate
        '
        Me.optERate.Location = New System.Drawing.Point(8, 124)
        Me.optERate.Name = "optERate"
        Me.optERate.Size = New System.Drawing.Size(128, 20)
        Me.optERate.TabIndex = 0
        Me.optERate.Text = "Extract Flowrate"
        '
        'optFRate
        '
        Me.optFRate.Location = New System.Drawing.Point(8, 148)
        Me.optFRate.Name = "optFRate"
        Me.optFRate.Size = New System.Drawing.Size(128, 20)
        Me.optFRate.TabIndex = 0
        Me.optFRate.Text = "Feed Flowrate"
        '
        'optRRate
        '
        Me.optRRate.Location = New System.Drawing.Point(8, 172)
        Me.optRRate.Name = "optRRate"
        Me.optRRate.Size = New System.Drawing.Size(128, 20)
        Me.optRRate.TabIndex = 0
        Me.optRRate.Text = "Raffinate Flowrate"
        '
        'txtDRate
        '
        Me.txtDRate.AcceptsReturn = True
        Me.txtDRate.AcceptsTab = True
        Me.txtDRate.Location = New System.Drawing.Point(140, 100)
        Me.txtDRate.Name = "txtDRate"
        Me.txtDRate.Size = New System.Drawing.Size(92, 20)
        Me.txtDRate.TabIndex = 3
        Me.txtDRate.Tag = "Flowrate"
        Me.txtDRate.Text = "1"
        '
        'txtERate
        '
        Me.txtERate.AcceptsReturn = True
        Me.txtERate.AcceptsTab = True
        Me.txtERate.Location = New System.Drawing.Point(140, 124)
        Me.txtERate.Name = "txtERate"
        Me.txtERate.Size = New System.Drawing.Size(92, 20)
        Me.txtERate.TabIndex = 5
        Me.txtERate.Tag = "Flowrate"
        Me.txtERate.Text = "1"
        '
        'txtFRate
        '
        Me.txtFRate.AcceptsReturn = True
        Me.txtFRate.AcceptsTab = True
        Me.txtFRate.Location = New System.Drawing.Point(140, 148)
        Me.txtFRate.Name = "txtFRate"
        Me.txtFRate.Size = New System.Drawing.Size(92, 20)
        Me.txtFRate.TabIndex = 7
        Me.txtFRate.Tag = "Flowrate"
        Me.txtFRate.Text = "1"
        '
        'txtRRate
        '
        Me.txtRRate.AcceptsReturn = True
        Me.txtRRate.AcceptsTab = True
        Me.txtRRate.Location = New System.Drawing.Point(140, 172)
        Me.txtRRate.Name = "txtRRate"
        Me.txtRRate.Size = New System.Drawing.Size(92, 20)
        Me.txtRRate.TabIndex = 9
        Me.txtRRate.Tag = "Flowrate"
        Me.txtRRate.Text = "1"
        '
        'txtRecRate
        '
        Me.txtRecRate.AcceptsReturn = True
        Me.txtRecRate.AcceptsTab = True
        Me.txtRecRate.Location = New System.Drawing.Point(140, 196)
        Me.txtRecRate.Name = "txtRecRate"
        Me.txtRecRate.Size = New System.Drawing.Size(92, 20)
        Me.txtRecRate.TabIndex = 11
        Me.txtRecRate.Tag = "Flowrate"
        Me.txtRecRate.Text = "1"
        '
        'cboDRateUOM
        '
        Me.cboDRateUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRateUOM.Location = New System.Drawing.Point(236, 100)
        Me.cboDRateUOM.Name = "cboDRateUOM"
        Me.cboDRateUOM.Size = New System.Drawing.Size(68, 21)
        Me.cboDRateUOM.TabIndex = 4
        Me.cboDRateUOM.Tag = "Flowrate"
        '
        'cboERateUOM
        '
        Me.cboERateUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboERateUOM.Location = New System.Drawing.Point(236, 124)
        Me.cboERateUOM.Name = "cboERateUOM"
        Me.cboERateUOM.Size = New System.Drawing.Size(68, 21)
        Me.cboERateUOM.TabIndex = 6
        Me.cboERateUOM.Tag = "Flowrate"
        '
        'cboFRateUOM
        '
        Me.cboFRateUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFRateUOM.Location = New System.Drawing.Point(236, 148)
        Me.cboFRateUOM.Name = "cboFRateUOM"
        Me.cboFRateUOM.Size = New System.Drawing.Size(68, 21)
        Me.cboFRateUOM.TabIndex = 8
        Me.cboFRateUOM.Tag = "Flowrate"
        '
        'cboRRateUOM
        '
        Me.cboRRateUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRRateUOM.Location = New System.Drawing.Point(236, 172)
        Me.cboRRateUOM.Name = "cboRRateUOM"
        Me.cboRRateUOM.Size = New System.Drawing.Size(68, 21)
        Me.cboRRateUOM.TabIndex = 10
        Me.cboRRateUOM.Tag = "Flowrate"
        '
        'cboRecRateUOM
        '
        Me.cboRecRateUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecRateUOM.Location = New System.Drawing.Point(236, 196)
        Me.cboRecRateUOM.Name = "cboRecRateUOM"
        Me.cboRecRateUOM.Size = New System.Drawing.Size(68, 21)
        Me.cboRecRateUOM.TabIndex = 12
        Me.cboRecRateUOM.Tag = "Flowrate"
        '
        'optRecRate
        '
        Me.optRecRate.Location = New System.Drawing.Point(8, 196)
        Me.optRecRate.Name = "optRecRate"
        Me.optRecRate.Size = New System.Drawing.Size(128, 20)
        Me.optRecRate.TabIndex = 0
        Me.optRecRate.Text = "Recycle Flowrate"
        '
        'optZoneFlow1
        '
        Me.optZoneFlow1.Location = New System.Drawing.Point(8, 220)
        Me.optZoneFlow1.Name = "optZoneFlow1"
        Me.optZoneFlow1.Size = New System.Drawing.Size(128, 20)
        Me.optZoneFlow1.TabIndex = 0
        Me.optZoneFlow1.Text = "Zone 1 Flowrate"
        '
        'optZoneFlow2
        '
        Me.optZoneFlow2.Location = New System.Drawing.Point(8, 244)
        Me.optZoneFlow2.Name = "optZoneFlow2"
        Me.optZoneFlow2.Size = New System.Drawing.Size(128, 20)
        Me.optZoneFlow2.TabIndex = 0
        Me.optZoneFlow2.Text = "Zone 2 Flowrate"
        '
        'optZoneFlow3
        '
        Me.optZoneFlow3.Location = New System.Drawing.Point(8, 268)
        Me.optZoneFlow3.Name = "optZoneFlow3"
        Me.optZoneFlow3.Size = New System.Drawing.Size(128, 20)
        Me.optZoneFlow3.TabIndex = 0
        Me.optZoneFlow3.Text = "Zone 3 Flowrate"
        '
        'optZoneFlow4
        '
        Me.optZoneFlow4.Location = New System.Drawing.Point(8, 292)
        Me.optZoneFlow4.Name = "optZoneFlow4"
        Me.optZoneFlow4.Size = New System.Drawing.Size(128, 20)
        Me.optZoneFlow4.TabIndex = 0
        Me.optZoneFlow4.Text = "Zone 4 Flowrate"
        '
        'lblRecRate
        '
        Me.lblRecRate.Location = New System.Drawing.Point(8, 196)
        Me.lblRecRate.Name = "lblRecRate"
        Me.lblRecRate.Size = New System.Drawing.Size(128, 20)
        Me.lblRecRate.TabIndex = 22
        Me.lblRecRate.Text = "Recycle Flowrate"
        Me.lblRecRate.Visible = False
        '
        'lblZoneFlow1
        '
        Me.lblZoneFlow1.Location = New System.Drawing.Point(8, 220)
        Me.lblZoneFlow1.Name = "lblZoneFlow1"
        Me.lblZoneFlow1.Size = New System.Drawing.Size(128, 20)
        Me.lblZoneFlow1.TabIndex = 22
        Me.lblZoneFlow1.Text = "Zone 1 Flowrate"
        Me.lblZoneFlow1.Visible = False
        '
        'lblZoneFlow2
        '
        Me.lblZoneFlow2.Location = New System.Drawing.Point(8, 244)
        Me.lblZoneFlow2.Name = "lblZoneFlow2"
        Me.lblZoneFlow2.Size = New System.Drawing.Size(128, 20)
        Me.lblZoneFlow2.TabIndex = 22
        Me.lblZoneFlow2.Text = "Zone 2 Flowrate"
        Me.lblZoneFlow2.Visible = False
        '
        'lblZoneFlow3
        '
        Me.lblZoneFlow3.Location = New System.Drawing.Point(8, 268)
        Me.lblZoneFlow3.Name = "lblZoneFlow3"
        Me.lblZoneFlow3.Size = New System.Drawing.Size(128, 20)
        Me.lblZoneFlow3.TabIndex = 22
        Me.lblZoneFlow3.Text = "Zone 3 Flowrate"
        Me.lblZoneFlow3.Visible = False
        '
        'lblZoneFlow4
        '
        Me.lblZoneFlow4.Location = New System.Drawing.Point(8, 292)
        Me.lblZoneFlow4.Name = "lblZoneFlow4"
        Me.lblZoneFlow4.Size = New System.Drawing.Size(128, 20)
        Me.lblZoneFlow4.TabIndex = 22
        Me.lblZoneFlow4.Text = "Zone 4 Flowrate"
        Me.lblZoneFlow4.Visible = False
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "")
        '
        'errDisp
        '
        Me.errDisp.ContainerControl = Me
        '
        'MainView
        '
        Me.Controls.Add(Me.tabMain)
        Me.Name = "MainView"
        Me.Size = New System.Drawing.Size(516, 480)
        Me.tabMain.ResumeLayout(False)
        Me.tpgExternal.ResumeLayout(False)
        Me.fraFeedConditions.ResumeLayout(False)
        Me.fraFeedConditions.PerformLayout()
        Me.fraStreams.ResumeLayout(False)
        Me.tpgColumnConfig.ResumeLayout(False)
        Me.fraColumn.ResumeLayout(False)
        Me.fraColumn.PerformLayout()
        Me.fraIsotherm.ResumeLayout(False)
        Me.tpgSepPlane.ResumeLayout(False)
        Me.fraOpPoint.ResumeLayout(False)
        Me.fraOpPoint.PerformLayout()
        Me.fraSepPlane.ResumeLayout(False)
        Me.fraSepPlane.PerformLayout()
        Me.tpgOpCond.ResumeLayout(False)
        Me.fraOpCond.ResumeLayout(False)
        Me.fraOpCond.PerformLayout()
        Me.pnlOpCond.ResumeLayout(False)
        CType(Me.errDisp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
