<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmap(GetType(Chrom_Carousel), "Chrom_Carousel.ToolboxBitmap"), Global.System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Carousel")> _
Partial Class Chrom_Carousel
	Inherits UserControlBase
    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Friend WithEvents _cboOpt_8 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmdMain_2 As System.Windows.Forms.Button
    Friend WithEvents _txtOpt_7 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOptUOM_7 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmdMain_1 As System.Windows.Forms.Button
    Friend WithEvents _cmdMain_0 As System.Windows.Forms.Button
    Friend WithEvents _cboOptUOM_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOpt_6 As System.Windows.Forms.TextBox
    Friend WithEvents _txtOpt_5 As System.Windows.Forms.TextBox
    Friend WithEvents _chkOpt_4 As System.Windows.Forms.CheckBox
    Friend WithEvents _txtOpt_3 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOpt_2 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOpt_1 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOpt_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOpt_8 As System.Windows.Forms.Label
    Friend WithEvents _lblOpt_7 As System.Windows.Forms.Label
    Friend WithEvents _lblOpt_6 As System.Windows.Forms.Label
    Friend WithEvents _lblOpt_5 As System.Windows.Forms.Label
    Friend WithEvents _lblOpt_3 As System.Windows.Forms.Label
    Friend WithEvents _lblOpt_2 As System.Windows.Forms.Label
    Friend WithEvents _lblOpt_1 As System.Windows.Forms.Label
    Friend WithEvents _lblOpt_0 As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents cboOpt As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Friend WithEvents cboOptUOM As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Friend WithEvents chkOpt As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Friend WithEvents cmdMain As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Friend WithEvents lblOpt As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents txtOpt As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me._cboOpt_8 = New System.Windows.Forms.ComboBox()
        Me._cmdMain_2 = New System.Windows.Forms.Button()
        Me._txtOpt_7 = New System.Windows.Forms.TextBox()
        Me._cboOptUOM_7 = New System.Windows.Forms.ComboBox()
        Me._cmdMain_1 = New System.Windows.Forms.Button()
        Me._cmdMain_0 = New System.Windows.Forms.Button()
        Me._cboOptUOM_6 = New System.Windows.Forms.ComboBox()
        Me._txtOpt_6 = New System.Windows.Forms.TextBox()
        Me._txtOpt_5 = New System.Windows.Forms.TextBox()
        Me._chkOpt_4 = New System.Windows.Forms.CheckBox()
        Me._txtOpt_3 = New System.Windows.Forms.TextBox()
        Me._cboOpt_2 = New System.Windows.Forms.ComboBox()
        Me._cboOpt_1 = New System.Windows.Forms.ComboBox()
        Me._cboOpt_0 = New System.Windows.Forms.ComboBox()
        Me._lblOpt_8 = New System.Windows.Forms.Label()
        Me._lblOpt_7 = New System.Windows.Forms.Label()
        Me._lblOpt_6 = New System.Windows.Forms.Label()
        Me._lblOpt_5 = New System.Windows.Forms.Label()
        Me._lblOpt_3 = New System.Windows.Forms.Label()
        Me._lblOpt_2 = New System.Windows.Forms.Label()
        Me._lblOpt_1 = New System.Windows.Forms.Label()
        Me._lblOpt_0 = New System.Windows.Forms.Label()
        Me.cboOpt = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboOptUOM = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.chkOpt = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cmdMain = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblOpt = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtOpt = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.fraMain.SuspendLayout()
        CType(Me.cboOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOptUOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me._cboOpt_8)
        Me.fraMain.Controls.Add(Me._cmdMain_2)
        Me.fraMain.Controls.Add(Me._txtOpt_7)
        Me.fraMain.Controls.Add(Me._cboOptUOM_7)
        Me.fraMain.Controls.Add(Me._cmdMain_1)
        Me.fraMain.Controls.Add(Me._cmdMain_0)
        Me.fraMain.Controls.Add(Me._cboOptUOM_6)
        Me.fraMain.Controls.Add(Me._txtOpt_6)
        Me.fraMain.Controls.Add(Me._txtOpt_5)
        Me.fraMain.Controls.Add(Me._chkOpt_4)
        Me.fraMain.Controls.Add(Me._txtOpt_3)
        Me.fraMain.Controls.Add(Me._cboOpt_2)
        Me.fraMain.Controls.Add(Me._cboOpt_1)
        Me.fraMain.Controls.Add(Me._cboOpt_0)
        Me.fraMain.Controls.Add(Me._lblOpt_8)
        Me.fraMain.Controls.Add(Me._lblOpt_7)
        Me.fraMain.Controls.Add(Me._lblOpt_6)
        Me.fraMain.Controls.Add(Me._lblOpt_5)
        Me.fraMain.Controls.Add(Me._lblOpt_3)
        Me.fraMain.Controls.Add(Me._lblOpt_2)
        Me.fraMain.Controls.Add(Me._lblOpt_1)
        Me.fraMain.Controls.Add(Me._lblOpt_0)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(365, 237)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        '_cboOpt_8
        '
        Me._cboOpt_8.BackColor = System.Drawing.SystemColors.Window
        Me._cboOpt_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpt_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpt_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOpt.SetIndex(Me._cboOpt_8, CType(8, Short))
        Me._cboOpt_8.Location = New System.Drawing.Point(142, 63)
        Me._cboOpt_8.Name = "_cboOpt_8"
        Me._cboOpt_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpt_8.Size = New System.Drawing.Size(101, 21)
        Me._cboOpt_8.TabIndex = 21
        Me._cboOpt_8.TabStop = False
        Me._cboOpt_8.Tag = "Column_Assumption"
        '
        '_cmdMain_2
        '
        Me._cmdMain_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMain_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMain_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMain.SetIndex(Me._cmdMain_2, CType(2, Short))
        Me._cmdMain_2.Location = New System.Drawing.Point(268, 42)
        Me._cmdMain_2.Name = "_cmdMain_2"
        Me._cmdMain_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMain_2.Size = New System.Drawing.Size(81, 21)
        Me._cmdMain_2.TabIndex = 12
        Me._cmdMain_2.Text = "Reset"
        Me._cmdMain_2.UseVisualStyleBackColor = False
        '
        '_txtOpt_7
        '
        Me._txtOpt_7.AcceptsReturn = True
        Me._txtOpt_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtOpt_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOpt_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOpt.SetIndex(Me._txtOpt_7, CType(7, Short))
        Me._txtOpt_7.Location = New System.Drawing.Point(142, 206)
        Me._txtOpt_7.MaxLength = 0
        Me._txtOpt_7.Name = "_txtOpt_7"
        Me._txtOpt_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOpt_7.Size = New System.Drawing.Size(73, 20)
        Me._txtOpt_7.TabIndex = 10
        Me._txtOpt_7.TabStop = False
        Me._txtOpt_7.Tag = "Qrfsmb"
        Me._txtOpt_7.Text = "999.999999"
        Me._txtOpt_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_cboOptUOM_7
        '
        Me._cboOptUOM_7.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptUOM_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptUOM_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptUOM_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptUOM.SetIndex(Me._cboOptUOM_7, CType(7, Short))
        Me._cboOptUOM_7.Location = New System.Drawing.Point(220, 205)
        Me._cboOptUOM_7.Name = "_cboOptUOM_7"
        Me._cboOptUOM_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptUOM_7.Size = New System.Drawing.Size(81, 21)
        Me._cboOptUOM_7.TabIndex = 9
        Me._cboOptUOM_7.TabStop = False
        Me._cboOptUOM_7.Tag = "Qrfsmb"
        '
        '_cmdMain_1
        '
        Me._cmdMain_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMain_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMain_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMain.SetIndex(Me._cmdMain_1, CType(1, Short))
        Me._cmdMain_1.Location = New System.Drawing.Point(268, 67)
        Me._cmdMain_1.Name = "_cmdMain_1"
        Me._cmdMain_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMain_1.Size = New System.Drawing.Size(81, 21)
        Me._cmdMain_1.TabIndex = 13
        Me._cmdMain_1.Text = "Help"
        Me._cmdMain_1.UseVisualStyleBackColor = False
        '
        '_cmdMain_0
        '
        Me._cmdMain_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMain_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMain_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMain.SetIndex(Me._cmdMain_0, CType(0, Short))
        Me._cmdMain_0.Location = New System.Drawing.Point(268, 16)
        Me._cmdMain_0.Name = "_cmdMain_0"
        Me._cmdMain_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMain_0.Size = New System.Drawing.Size(81, 21)
        Me._cmdMain_0.TabIndex = 11
        Me._cmdMain_0.Text = "Specify"
        Me._cmdMain_0.UseVisualStyleBackColor = False
        '
        '_cboOptUOM_6
        '
        Me._cboOptUOM_6.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptUOM_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptUOM_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptUOM_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptUOM.SetIndex(Me._cboOptUOM_6, CType(6, Short))
        Me._cboOptUOM_6.Location = New System.Drawing.Point(220, 163)
        Me._cboOptUOM_6.Name = "_cboOptUOM_6"
        Me._cboOptUOM_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptUOM_6.Size = New System.Drawing.Size(41, 21)
        Me._cboOptUOM_6.TabIndex = 6
        Me._cboOptUOM_6.TabStop = False
        Me._cboOptUOM_6.Tag = "Index_Time"
        '
        '_txtOpt_6
        '
        Me._txtOpt_6.AcceptsReturn = True
        Me._txtOpt_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtOpt_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOpt_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOpt.SetIndex(Me._txtOpt_6, CType(6, Short))
        Me._txtOpt_6.Location = New System.Drawing.Point(142, 164)
        Me._txtOpt_6.MaxLength = 0
        Me._txtOpt_6.Name = "_txtOpt_6"
        Me._txtOpt_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOpt_6.Size = New System.Drawing.Size(73, 20)
        Me._txtOpt_6.TabIndex = 7
        Me._txtOpt_6.TabStop = False
        Me._txtOpt_6.Tag = "Index_Time"
        Me._txtOpt_6.Text = "999.999999"
        Me._txtOpt_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtOpt_5
        '
        Me._txtOpt_5.AcceptsReturn = True
        Me._txtOpt_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtOpt_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOpt_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOpt.SetIndex(Me._txtOpt_5, CType(5, Short))
        Me._txtOpt_5.Location = New System.Drawing.Point(142, 139)
        Me._txtOpt_5.MaxLength = 0
        Me._txtOpt_5.Name = "_txtOpt_5"
        Me._txtOpt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOpt_5.Size = New System.Drawing.Size(29, 20)
        Me._txtOpt_5.TabIndex = 5
        Me._txtOpt_5.TabStop = False
        Me._txtOpt_5.Tag = "Index"
        Me._txtOpt_5.Text = "999"
        Me._txtOpt_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_chkOpt_4
        '
        Me._chkOpt_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_4, CType(4, Short))
        Me._chkOpt_4.Location = New System.Drawing.Point(8, 188)
        Me._chkOpt_4.Name = "_chkOpt_4"
        Me._chkOpt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_4.Size = New System.Drawing.Size(148, 17)
        Me._chkOpt_4.TabIndex = 8
        Me._chkOpt_4.Tag = "Provide_Recycle_Flowrate"
        Me._chkOpt_4.Text = "Provide Recycle Flowrate"
        Me._chkOpt_4.UseVisualStyleBackColor = False
        '
        '_txtOpt_3
        '
        Me._txtOpt_3.AcceptsReturn = True
        Me._txtOpt_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtOpt_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOpt_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOpt.SetIndex(Me._txtOpt_3, CType(3, Short))
        Me._txtOpt_3.Location = New System.Drawing.Point(142, 40)
        Me._txtOpt_3.MaxLength = 0
        Me._txtOpt_3.Name = "_txtOpt_3"
        Me._txtOpt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOpt_3.Size = New System.Drawing.Size(33, 20)
        Me._txtOpt_3.TabIndex = 2
        Me._txtOpt_3.TabStop = False
        Me._txtOpt_3.Tag = "Number_Columns"
        Me._txtOpt_3.Text = "999"
        Me._txtOpt_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_cboOpt_2
        '
        Me._cboOpt_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpt_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpt_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOpt.SetIndex(Me._cboOpt_2, CType(2, Short))
        Me._cboOpt_2.Location = New System.Drawing.Point(142, 111)
        Me._cboOpt_2.Name = "_cboOpt_2"
        Me._cboOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpt_2.Size = New System.Drawing.Size(77, 21)
        Me._cboOpt_2.TabIndex = 4
        Me._cboOpt_2.TabStop = False
        Me._cboOpt_2.Tag = "Index_Control"
        '
        '_cboOpt_1
        '
        Me._cboOpt_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpt_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpt_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOpt.SetIndex(Me._cboOpt_1, CType(1, Short))
        Me._cboOpt_1.Location = New System.Drawing.Point(142, 87)
        Me._cboOpt_1.Name = "_cboOpt_1"
        Me._cboOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpt_1.Size = New System.Drawing.Size(117, 21)
        Me._cboOpt_1.TabIndex = 3
        Me._cboOpt_1.TabStop = False
        Me._cboOpt_1.Tag = "Rotation_Direction"
        '
        '_cboOpt_0
        '
        Me._cboOpt_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpt_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpt_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOpt.SetIndex(Me._cboOpt_0, CType(0, Short))
        Me._cboOpt_0.Location = New System.Drawing.Point(142, 16)
        Me._cboOpt_0.Name = "_cboOpt_0"
        Me._cboOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpt_0.Size = New System.Drawing.Size(101, 21)
        Me._cboOpt_0.TabIndex = 1
        Me._cboOpt_0.TabStop = False
        Me._cboOpt_0.Tag = "Bed_Type"
        '
        '_lblOpt_8
        '
        Me._lblOpt_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_8, CType(8, Short))
        Me._lblOpt_8.Location = New System.Drawing.Point(10, 67)
        Me._lblOpt_8.Name = "_lblOpt_8"
        Me._lblOpt_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_8.Size = New System.Drawing.Size(143, 17)
        Me._lblOpt_8.TabIndex = 22
        Me._lblOpt_8.Text = "Column Uniformity"
        '
        '_lblOpt_7
        '
        Me._lblOpt_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_7, CType(7, Short))
        Me._lblOpt_7.Location = New System.Drawing.Point(26, 209)
        Me._lblOpt_7.Name = "_lblOpt_7"
        Me._lblOpt_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_7.Size = New System.Drawing.Size(158, 13)
        Me._lblOpt_7.TabIndex = 20
        Me._lblOpt_7.Text = "SMB Recycle Flowrate"
        '
        '_lblOpt_6
        '
        Me._lblOpt_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_6, CType(6, Short))
        Me._lblOpt_6.Location = New System.Drawing.Point(62, 167)
        Me._lblOpt_6.Name = "_lblOpt_6"
        Me._lblOpt_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_6.Size = New System.Drawing.Size(122, 13)
        Me._lblOpt_6.TabIndex = 19
        Me._lblOpt_6.Text = "Indexing Time"
        '
        '_lblOpt_5
        '
        Me._lblOpt_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_5, CType(5, Short))
        Me._lblOpt_5.Location = New System.Drawing.Point(62, 142)
        Me._lblOpt_5.Name = "_lblOpt_5"
        Me._lblOpt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_5.Size = New System.Drawing.Size(107, 13)
        Me._lblOpt_5.TabIndex = 18
        Me._lblOpt_5.Text = "Current Index"
        '
        '_lblOpt_3
        '
        Me._lblOpt_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_3, CType(3, Short))
        Me._lblOpt_3.Location = New System.Drawing.Point(10, 44)
        Me._lblOpt_3.Name = "_lblOpt_3"
        Me._lblOpt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_3.Size = New System.Drawing.Size(143, 13)
        Me._lblOpt_3.TabIndex = 17
        Me._lblOpt_3.Text = "Number Of Columns"
        '
        '_lblOpt_2
        '
        Me._lblOpt_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_2, CType(2, Short))
        Me._lblOpt_2.Location = New System.Drawing.Point(10, 116)
        Me._lblOpt_2.Name = "_lblOpt_2"
        Me._lblOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_2.Size = New System.Drawing.Size(163, 13)
        Me._lblOpt_2.TabIndex = 16
        Me._lblOpt_2.Text = "Port Indexing Control"
        '
        '_lblOpt_1
        '
        Me._lblOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_1, CType(1, Short))
        Me._lblOpt_1.Location = New System.Drawing.Point(10, 92)
        Me._lblOpt_1.Name = "_lblOpt_1"
        Me._lblOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_1.Size = New System.Drawing.Size(143, 13)
        Me._lblOpt_1.TabIndex = 15
        Me._lblOpt_1.Text = "Rotation Direction"
        '
        '_lblOpt_0
        '
        Me._lblOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_0, CType(0, Short))
        Me._lblOpt_0.Location = New System.Drawing.Point(10, 19)
        Me._lblOpt_0.Name = "_lblOpt_0"
        Me._lblOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_0.Size = New System.Drawing.Size(143, 17)
        Me._lblOpt_0.TabIndex = 14
        Me._lblOpt_0.Text = "Adsorbent Assumption"
        '
        'Chrom_Carousel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "Chrom_Carousel"
        Me.Size = New System.Drawing.Size(377, 243)
        Me.fraMain.ResumeLayout(false)
        Me.fraMain.PerformLayout
        CType(Me.cboOpt,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cboOptUOM,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.chkOpt,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmdMain,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lblOpt,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtOpt,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
End Class
