<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmap(GetType(Chrom_Layer), "Chrom_Layer.ToolboxBitmap"), Global.System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Layer")> Partial Class Chrom_Layer
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		IsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        IsInitializing = False
    End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			UserControl_Terminate()
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public cdgMainOpen As System.Windows.Forms.OpenFileDialog
	Public cdgMainSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
    Friend WithEvents _txtOptions_1 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOptions_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOptions_2 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOptions_9 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOptions_1 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_0 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_2 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_9 As System.Windows.Forms.Label
    Friend WithEvents _fraTab_0 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents _cboOptions_4 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_3 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOptions_4 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_3 As System.Windows.Forms.Label
    Friend WithEvents _fraTab_1 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents _cboOptions_5 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_7 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_10 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOptions_11 As System.Windows.Forms.TextBox
    Friend WithEvents _lblOptions_10 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_11 As System.Windows.Forms.Label
    Friend WithEvents fraKinetic As System.Windows.Forms.GroupBox
    Friend WithEvents _lblOptions_5 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_6 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_7 As System.Windows.Forms.Label
    Friend WithEvents _fraTab_2 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents _cboOptions_8 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOptions_8 As System.Windows.Forms.Label
    Friend WithEvents _fraTab_3 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents _fraTab_5 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents stbOption As System.Windows.Forms.TabControl
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents cboOptions As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Friend WithEvents cmdButtons As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Friend WithEvents fraTab As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Friend WithEvents lblOptions As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents txtOptions As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me._cmdButtons_1 = New System.Windows.Forms.Button
        Me.stbOption = New System.Windows.Forms.TabControl
        Me._stbOption_TabPage0 = New System.Windows.Forms.TabPage
        Me._fraTab_0 = New System.Windows.Forms.GroupBox
        Me._txtOptions_1 = New System.Windows.Forms.TextBox
        Me._cboOptions_0 = New System.Windows.Forms.ComboBox
        Me._txtOptions_2 = New System.Windows.Forms.TextBox
        Me._cboOptions_9 = New System.Windows.Forms.ComboBox
        Me._lblOptions_1 = New System.Windows.Forms.Label
        Me._lblOptions_0 = New System.Windows.Forms.Label
        Me._lblOptions_2 = New System.Windows.Forms.Label
        Me._lblOptions_9 = New System.Windows.Forms.Label
        Me._stbOption_TabPage1 = New System.Windows.Forms.TabPage
        Me._fraTab_1 = New System.Windows.Forms.GroupBox
        Me._cboOptions_4 = New System.Windows.Forms.ComboBox
        Me._cboOptions_3 = New System.Windows.Forms.ComboBox
        Me._lblOptions_4 = New System.Windows.Forms.Label
        Me._lblOptions_3 = New System.Windows.Forms.Label
        Me._stbOption_TabPage2 = New System.Windows.Forms.TabPage
        Me._fraTab_2 = New System.Windows.Forms.GroupBox
        Me._cboOptions_5 = New System.Windows.Forms.ComboBox
        Me._cboOptions_6 = New System.Windows.Forms.ComboBox
        Me._cboOptions_7 = New System.Windows.Forms.ComboBox
        Me.fraKinetic = New System.Windows.Forms.GroupBox
        Me._cboOptions_10 = New System.Windows.Forms.ComboBox
        Me._txtOptions_11 = New System.Windows.Forms.TextBox
        Me._lblOptions_10 = New System.Windows.Forms.Label
        Me._lblOptions_11 = New System.Windows.Forms.Label
        Me._lblOptions_5 = New System.Windows.Forms.Label
        Me._lblOptions_6 = New System.Windows.Forms.Label
        Me._lblOptions_7 = New System.Windows.Forms.Label
        Me._stbOption_TabPage3 = New System.Windows.Forms.TabPage
        Me._fraTab_3 = New System.Windows.Forms.GroupBox
        Me._cboOptions_8 = New System.Windows.Forms.ComboBox
        Me._lblOptions_8 = New System.Windows.Forms.Label
        Me._stbOption_TabPage4 = New System.Windows.Forms.TabPage
        Me._fraTab_5 = New System.Windows.Forms.GroupBox
        Me.cdgMainOpen = New System.Windows.Forms.OpenFileDialog
        Me.cdgMainSave = New System.Windows.Forms.SaveFileDialog
        Me.cboOptions = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraTab = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblOptions = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtOptions = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.fraMain.SuspendLayout()
        Me.stbOption.SuspendLayout()
        Me._stbOption_TabPage0.SuspendLayout()
        Me._fraTab_0.SuspendLayout()
        Me._stbOption_TabPage1.SuspendLayout()
        Me._fraTab_1.SuspendLayout()
        Me._stbOption_TabPage2.SuspendLayout()
        Me._fraTab_2.SuspendLayout()
        Me.fraKinetic.SuspendLayout()
        Me._stbOption_TabPage3.SuspendLayout()
        Me._fraTab_3.SuspendLayout()
        Me._stbOption_TabPage4.SuspendLayout()
        CType(Me.cboOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraTab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me._cmdButtons_1)
        Me.fraMain.Controls.Add(Me.stbOption)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(581, 253)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        '_cmdButtons_1
        '
        Me._cmdButtons_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_1, CType(1, Short))
        Me._cmdButtons_1.Location = New System.Drawing.Point(476, 24)
        Me._cmdButtons_1.Name = "_cmdButtons_1"
        Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_1.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_1.TabIndex = 2
        Me._cmdButtons_1.Text = "Specify"
        Me._cmdButtons_1.UseVisualStyleBackColor = False
        Me._cmdButtons_1.Visible = False
        '
        'stbOption
        '
        Me.stbOption.Controls.Add(Me._stbOption_TabPage0)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage1)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage2)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage3)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage4)
        Me.stbOption.ItemSize = New System.Drawing.Size(42, 21)
        Me.stbOption.Location = New System.Drawing.Point(8, 16)
        Me.stbOption.Name = "stbOption"
        Me.stbOption.SelectedIndex = 4
        Me.stbOption.Size = New System.Drawing.Size(461, 229)
        Me.stbOption.TabIndex = 1
        '
        '_stbOption_TabPage0
        '
        Me._stbOption_TabPage0.Controls.Add(Me._fraTab_0)
        Me._stbOption_TabPage0.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage0.Name = "_stbOption_TabPage0"
        Me._stbOption_TabPage0.Size = New System.Drawing.Size(453, 200)
        Me._stbOption_TabPage0.TabIndex = 0
        Me._stbOption_TabPage0.Text = "General"
        '
        '_fraTab_0
        '
        Me._fraTab_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_0.Controls.Add(Me._txtOptions_1)
        Me._fraTab_0.Controls.Add(Me._cboOptions_0)
        Me._fraTab_0.Controls.Add(Me._txtOptions_2)
        Me._fraTab_0.Controls.Add(Me._cboOptions_9)
        Me._fraTab_0.Controls.Add(Me._lblOptions_1)
        Me._fraTab_0.Controls.Add(Me._lblOptions_0)
        Me._fraTab_0.Controls.Add(Me._lblOptions_2)
        Me._fraTab_0.Controls.Add(Me._lblOptions_9)
        Me._fraTab_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_0, CType(0, Short))
        Me._fraTab_0.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_0.Name = "_fraTab_0"
        Me._fraTab_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_0.Size = New System.Drawing.Size(445, 196)
        Me._fraTab_0.TabIndex = 3
        Me._fraTab_0.TabStop = False
        '
        '_txtOptions_1
        '
        Me._txtOptions_1.AcceptsReturn = True
        Me._txtOptions_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptions_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptions_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptions.SetIndex(Me._txtOptions_1, CType(1, Short))
        Me._txtOptions_1.Location = New System.Drawing.Point(384, 17)
        Me._txtOptions_1.MaxLength = 0
        Me._txtOptions_1.Name = "_txtOptions_1"
        Me._txtOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptions_1.Size = New System.Drawing.Size(49, 20)
        Me._txtOptions_1.TabIndex = 7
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
        Me._cboOptions_0.Location = New System.Drawing.Point(160, 16)
        Me._cboOptions_0.Name = "_cboOptions_0"
        Me._cboOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_0.Size = New System.Drawing.Size(81, 21)
        Me._cboOptions_0.TabIndex = 6
        Me._cboOptions_0.Tag = "PDE_Method"
        '
        '_txtOptions_2
        '
        Me._txtOptions_2.AcceptsReturn = True
        Me._txtOptions_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptions_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptions_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptions.SetIndex(Me._txtOptions_2, CType(2, Short))
        Me._txtOptions_2.Location = New System.Drawing.Point(384, 39)
        Me._txtOptions_2.MaxLength = 0
        Me._txtOptions_2.Name = "_txtOptions_2"
        Me._txtOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptions_2.Size = New System.Drawing.Size(49, 20)
        Me._txtOptions_2.TabIndex = 5
        Me._txtOptions_2.Tag = "NumOCFE"
        Me._txtOptions_2.Text = "20"
        Me._txtOptions_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_cboOptions_9
        '
        Me._cboOptions_9.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_9, CType(9, Short))
        Me._cboOptions_9.Location = New System.Drawing.Point(160, 63)
        Me._cboOptions_9.Name = "_cboOptions_9"
        Me._cboOptions_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_9.Size = New System.Drawing.Size(57, 21)
        Me._cboOptions_9.TabIndex = 4
        Me._cboOptions_9.Tag = "Inlet_Deadspace"
        Me._cboOptions_9.Visible = False
        '
        '_lblOptions_1
        '
        Me._lblOptions_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_1, CType(1, Short))
        Me._lblOptions_1.Location = New System.Drawing.Point(248, 18)
        Me._lblOptions_1.Name = "_lblOptions_1"
        Me._lblOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_1.Size = New System.Drawing.Size(144, 17)
        Me._lblOptions_1.TabIndex = 11
        Me._lblOptions_1.Text = "Number Of Nodes"
        '
        '_lblOptions_0
        '
        Me._lblOptions_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_0, CType(0, Short))
        Me._lblOptions_0.Location = New System.Drawing.Point(16, 18)
        Me._lblOptions_0.Name = "_lblOptions_0"
        Me._lblOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_0.Size = New System.Drawing.Size(186, 17)
        Me._lblOptions_0.TabIndex = 10
        Me._lblOptions_0.Text = "PDE Discretization Method"
        '
        '_lblOptions_2
        '
        Me._lblOptions_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_2, CType(2, Short))
        Me._lblOptions_2.Location = New System.Drawing.Point(248, 40)
        Me._lblOptions_2.Name = "_lblOptions_2"
        Me._lblOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_2.Size = New System.Drawing.Size(162, 17)
        Me._lblOptions_2.TabIndex = 9
        Me._lblOptions_2.Text = "Number Collocation Points"
        '
        '_lblOptions_9
        '
        Me._lblOptions_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_9, CType(9, Short))
        Me._lblOptions_9.Location = New System.Drawing.Point(16, 65)
        Me._lblOptions_9.Name = "_lblOptions_9"
        Me._lblOptions_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_9.Size = New System.Drawing.Size(201, 17)
        Me._lblOptions_9.TabIndex = 8
        Me._lblOptions_9.Text = "Inlet Deadspace Present"
        Me._lblOptions_9.Visible = False
        '
        '_stbOption_TabPage1
        '
        Me._stbOption_TabPage1.Controls.Add(Me._fraTab_1)
        Me._stbOption_TabPage1.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage1.Name = "_stbOption_TabPage1"
        Me._stbOption_TabPage1.Size = New System.Drawing.Size(453, 200)
        Me._stbOption_TabPage1.TabIndex = 1
        Me._stbOption_TabPage1.Text = "Material Balance"
        '
        '_fraTab_1
        '
        Me._fraTab_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_1.Controls.Add(Me._cboOptions_4)
        Me._fraTab_1.Controls.Add(Me._cboOptions_3)
        Me._fraTab_1.Controls.Add(Me._lblOptions_4)
        Me._fraTab_1.Controls.Add(Me._lblOptions_3)
        Me._fraTab_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_1, CType(1, Short))
        Me._fraTab_1.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_1.Name = "_fraTab_1"
        Me._fraTab_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_1.Size = New System.Drawing.Size(445, 196)
        Me._fraTab_1.TabIndex = 12
        Me._fraTab_1.TabStop = False
        '
        '_cboOptions_4
        '
        Me._cboOptions_4.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_4, CType(4, Short))
        Me._cboOptions_4.Location = New System.Drawing.Point(155, 40)
        Me._cboOptions_4.Name = "_cboOptions_4"
        Me._cboOptions_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_4.Size = New System.Drawing.Size(225, 21)
        Me._cboOptions_4.TabIndex = 14
        Me._cboOptions_4.Tag = "Momentum_Balance_Type"
        '
        '_cboOptions_3
        '
        Me._cboOptions_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_3, CType(3, Short))
        Me._cboOptions_3.Location = New System.Drawing.Point(155, 16)
        Me._cboOptions_3.Name = "_cboOptions_3"
        Me._cboOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_3.Size = New System.Drawing.Size(286, 21)
        Me._cboOptions_3.TabIndex = 13
        Me._cboOptions_3.Tag = "Material_Balance_Assumption"
        '
        '_lblOptions_4
        '
        Me._lblOptions_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_4, CType(4, Short))
        Me._lblOptions_4.Location = New System.Drawing.Point(12, 42)
        Me._lblOptions_4.Name = "_lblOptions_4"
        Me._lblOptions_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_4.Size = New System.Drawing.Size(167, 17)
        Me._lblOptions_4.TabIndex = 16
        Me._lblOptions_4.Text = "Pressure Assumption"
        '
        '_lblOptions_3
        '
        Me._lblOptions_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_3, CType(3, Short))
        Me._lblOptions_3.Location = New System.Drawing.Point(12, 18)
        Me._lblOptions_3.Name = "_lblOptions_3"
        Me._lblOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_3.Size = New System.Drawing.Size(212, 17)
        Me._lblOptions_3.TabIndex = 15
        Me._lblOptions_3.Text = "Material Balance Assumption"
        '
        '_stbOption_TabPage2
        '
        Me._stbOption_TabPage2.Controls.Add(Me._fraTab_2)
        Me._stbOption_TabPage2.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage2.Name = "_stbOption_TabPage2"
        Me._stbOption_TabPage2.Size = New System.Drawing.Size(453, 200)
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
        Me._fraTab_2.Size = New System.Drawing.Size(445, 196)
        Me._fraTab_2.TabIndex = 17
        Me._fraTab_2.TabStop = False
        '
        '_cboOptions_5
        '
        Me._cboOptions_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_5, CType(5, Short))
        Me._cboOptions_5.Location = New System.Drawing.Point(156, 16)
        Me._cboOptions_5.Name = "_cboOptions_5"
        Me._cboOptions_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_5.Size = New System.Drawing.Size(65, 21)
        Me._cboOptions_5.TabIndex = 25
        Me._cboOptions_5.Tag = "Film_Model"
        '
        '_cboOptions_6
        '
        Me._cboOptions_6.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_6, CType(6, Short))
        Me._cboOptions_6.Location = New System.Drawing.Point(156, 40)
        Me._cboOptions_6.Name = "_cboOptions_6"
        Me._cboOptions_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_6.Size = New System.Drawing.Size(185, 21)
        Me._cboOptions_6.TabIndex = 24
        Me._cboOptions_6.Tag = "Kinetic_Model"
        '
        '_cboOptions_7
        '
        Me._cboOptions_7.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_7, CType(7, Short))
        Me._cboOptions_7.Location = New System.Drawing.Point(156, 64)
        Me._cboOptions_7.Name = "_cboOptions_7"
        Me._cboOptions_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_7.Size = New System.Drawing.Size(121, 21)
        Me._cboOptions_7.TabIndex = 23
        Me._cboOptions_7.Tag = "MTC_Type"
        '
        'fraKinetic
        '
        Me.fraKinetic.BackColor = System.Drawing.SystemColors.Control
        Me.fraKinetic.Controls.Add(Me._cboOptions_10)
        Me.fraKinetic.Controls.Add(Me._txtOptions_11)
        Me.fraKinetic.Controls.Add(Me._lblOptions_10)
        Me.fraKinetic.Controls.Add(Me._lblOptions_11)
        Me.fraKinetic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraKinetic.Location = New System.Drawing.Point(8, 91)
        Me.fraKinetic.Name = "fraKinetic"
        Me.fraKinetic.Padding = New System.Windows.Forms.Padding(0)
        Me.fraKinetic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraKinetic.Size = New System.Drawing.Size(285, 69)
        Me.fraKinetic.TabIndex = 18
        Me.fraKinetic.TabStop = False
        Me.fraKinetic.Text = "Particle Material Balance"
        '
        '_cboOptions_10
        '
        Me._cboOptions_10.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_10, CType(10, Short))
        Me._cboOptions_10.Location = New System.Drawing.Point(156, 39)
        Me._cboOptions_10.Name = "_cboOptions_10"
        Me._cboOptions_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_10.Size = New System.Drawing.Size(121, 21)
        Me._cboOptions_10.TabIndex = 20
        Me._cboOptions_10.Tag = "DiffType"
        '
        '_txtOptions_11
        '
        Me._txtOptions_11.AcceptsReturn = True
        Me._txtOptions_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptions_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptions_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptions.SetIndex(Me._txtOptions_11, CType(11, Short))
        Me._txtOptions_11.Location = New System.Drawing.Point(156, 16)
        Me._txtOptions_11.MaxLength = 0
        Me._txtOptions_11.Name = "_txtOptions_11"
        Me._txtOptions_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptions_11.Size = New System.Drawing.Size(49, 20)
        Me._txtOptions_11.TabIndex = 19
        Me._txtOptions_11.Tag = "Npart"
        Me._txtOptions_11.Text = "20"
        Me._txtOptions_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblOptions_10
        '
        Me._lblOptions_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_10, CType(10, Short))
        Me._lblOptions_10.Location = New System.Drawing.Point(8, 42)
        Me._lblOptions_10.Name = "_lblOptions_10"
        Me._lblOptions_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_10.Size = New System.Drawing.Size(176, 17)
        Me._lblOptions_10.TabIndex = 22
        Me._lblOptions_10.Text = "Effective Diffusion Coefficient"
        '
        '_lblOptions_11
        '
        Me._lblOptions_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_11, CType(11, Short))
        Me._lblOptions_11.Location = New System.Drawing.Point(8, 18)
        Me._lblOptions_11.Name = "_lblOptions_11"
        Me._lblOptions_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_11.Size = New System.Drawing.Size(145, 17)
        Me._lblOptions_11.TabIndex = 21
        Me._lblOptions_11.Text = "Number Of Nodes"
        '
        '_lblOptions_5
        '
        Me._lblOptions_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_5, CType(5, Short))
        Me._lblOptions_5.Location = New System.Drawing.Point(12, 18)
        Me._lblOptions_5.Name = "_lblOptions_5"
        Me._lblOptions_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_5.Size = New System.Drawing.Size(180, 17)
        Me._lblOptions_5.TabIndex = 28
        Me._lblOptions_5.Text = "Film Model Assumption"
        '
        '_lblOptions_6
        '
        Me._lblOptions_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_6, CType(6, Short))
        Me._lblOptions_6.Location = New System.Drawing.Point(12, 42)
        Me._lblOptions_6.Name = "_lblOptions_6"
        Me._lblOptions_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_6.Size = New System.Drawing.Size(180, 17)
        Me._lblOptions_6.TabIndex = 27
        Me._lblOptions_6.Text = "Kinetic Model Assumption"
        '
        '_lblOptions_7
        '
        Me._lblOptions_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_7, CType(7, Short))
        Me._lblOptions_7.Location = New System.Drawing.Point(12, 66)
        Me._lblOptions_7.Name = "_lblOptions_7"
        Me._lblOptions_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_7.Size = New System.Drawing.Size(180, 17)
        Me._lblOptions_7.TabIndex = 26
        Me._lblOptions_7.Text = "Mass Transfer Coefficient"
        '
        '_stbOption_TabPage3
        '
        Me._stbOption_TabPage3.Controls.Add(Me._fraTab_3)
        Me._stbOption_TabPage3.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage3.Name = "_stbOption_TabPage3"
        Me._stbOption_TabPage3.Size = New System.Drawing.Size(453, 200)
        Me._stbOption_TabPage3.TabIndex = 3
        Me._stbOption_TabPage3.Text = "Isotherm"
        '
        '_fraTab_3
        '
        Me._fraTab_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_3.Controls.Add(Me._cboOptions_8)
        Me._fraTab_3.Controls.Add(Me._lblOptions_8)
        Me._fraTab_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_3, CType(3, Short))
        Me._fraTab_3.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_3.Name = "_fraTab_3"
        Me._fraTab_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_3.Size = New System.Drawing.Size(445, 196)
        Me._fraTab_3.TabIndex = 29
        Me._fraTab_3.TabStop = False
        '
        '_cboOptions_8
        '
        Me._cboOptions_8.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_8, CType(8, Short))
        Me._cboOptions_8.Location = New System.Drawing.Point(140, 16)
        Me._cboOptions_8.Name = "_cboOptions_8"
        Me._cboOptions_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_8.Size = New System.Drawing.Size(241, 21)
        Me._cboOptions_8.TabIndex = 30
        Me._cboOptions_8.Tag = "Isotherm_Form"
        '
        '_lblOptions_8
        '
        Me._lblOptions_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_8, CType(8, Short))
        Me._lblOptions_8.Location = New System.Drawing.Point(12, 18)
        Me._lblOptions_8.Name = "_lblOptions_8"
        Me._lblOptions_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_8.Size = New System.Drawing.Size(165, 17)
        Me._lblOptions_8.TabIndex = 31
        Me._lblOptions_8.Text = "Isotherm Form Assumed"
        '
        '_stbOption_TabPage4
        '
        Me._stbOption_TabPage4.Controls.Add(Me._fraTab_5)
        Me._stbOption_TabPage4.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage4.Name = "_stbOption_TabPage4"
        Me._stbOption_TabPage4.Size = New System.Drawing.Size(453, 200)
        Me._stbOption_TabPage4.TabIndex = 4
        Me._stbOption_TabPage4.Text = "Energy Balance"
        '
        '_fraTab_5
        '
        Me._fraTab_5.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_5, CType(5, Short))
        Me._fraTab_5.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_5.Name = "_fraTab_5"
        Me._fraTab_5.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_5.Size = New System.Drawing.Size(445, 196)
        Me._fraTab_5.TabIndex = 35
        Me._fraTab_5.TabStop = False
        '
        'Chrom_Layer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "Chrom_Layer"
        Me.Size = New System.Drawing.Size(593, 259)
        Me.fraMain.ResumeLayout(False)
        Me.stbOption.ResumeLayout(False)
        Me._stbOption_TabPage0.ResumeLayout(False)
        Me._fraTab_0.ResumeLayout(False)
        Me._fraTab_0.PerformLayout()
        Me._stbOption_TabPage1.ResumeLayout(False)
        Me._fraTab_1.ResumeLayout(False)
        Me._stbOption_TabPage2.ResumeLayout(False)
        Me._fraTab_2.ResumeLayout(False)
        Me.fraKinetic.ResumeLayout(False)
        Me.fraKinetic.PerformLayout()
        Me._stbOption_TabPage3.ResumeLayout(False)
        Me._fraTab_3.ResumeLayout(False)
        Me._stbOption_TabPage4.ResumeLayout(False)
        CType(Me.cboOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraTab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
