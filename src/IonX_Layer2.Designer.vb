<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<ToolboxBitmap(GetType(IonX_Layer2), "IonX_Layer2.ToolboxBitmap")>
<System.Runtime.InteropServices.ProgId("VALDETOR380.IonX_Layer2")>
Partial Class IonX_Layer2
    Inherits VALDETOR.UserControlBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            UserControl_Terminate()
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents _cmdButtons_6 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_5 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_4 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_3 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_2 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_0 As System.Windows.Forms.Button
    Public cdgMainOpen As System.Windows.Forms.OpenFileDialog
    Public cdgMainSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
    Friend WithEvents _txtOptions_1 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOptions_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lstNExch As System.Windows.Forms.ListBox
    Friend WithEvents lstExch As System.Windows.Forms.ListBox
    Friend WithEvents _cmdIon_0 As System.Windows.Forms.Button
    Friend WithEvents _cmdIon_1 As System.Windows.Forms.Button
    Friend WithEvents _cmdIon_2 As System.Windows.Forms.Button
    Friend WithEvents _cmdIon_3 As System.Windows.Forms.Button
    Friend WithEvents _lblOptions_2 As System.Windows.Forms.Label
    Friend WithEvents lblNExch As System.Windows.Forms.Label
    Friend WithEvents lblExch As System.Windows.Forms.Label
    Friend WithEvents fraIons As System.Windows.Forms.GroupBox
    Friend WithEvents lblSolid As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_1 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_0 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents _fraTab_0 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents _chkOpt_12 As System.Windows.Forms.CheckBox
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
    Friend WithEvents stbOption As System.Windows.Forms.TabControl
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents cboOptions As Compatibility.VB6.ComboBoxArray
    Friend WithEvents chkOpt As Compatibility.VB6.CheckBoxArray
    Friend WithEvents cmdButtons As Compatibility.VB6.ButtonArray
    Friend WithEvents cmdIon As Compatibility.VB6.ButtonArray
    Friend WithEvents fraTab As Compatibility.VB6.GroupBoxArray
    Friend WithEvents lblOptions As Compatibility.VB6.LabelArray
    Friend WithEvents txtOptions As Compatibility.VB6.TextBoxArray
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.fraIons = New System.Windows.Forms.GroupBox()
        Me._cboOptions_2 = New System.Windows.Forms.ComboBox()
        Me.lstNExch = New System.Windows.Forms.ListBox()
        Me.lstExch = New System.Windows.Forms.ListBox()
        Me._cmdIon_0 = New System.Windows.Forms.Button()
        Me._cmdIon_1 = New System.Windows.Forms.Button()
        Me._cmdIon_2 = New System.Windows.Forms.Button()
        Me._cmdIon_3 = New System.Windows.Forms.Button()
        Me._lblOptions_2 = New System.Windows.Forms.Label()
        Me.lblNExch = New System.Windows.Forms.Label()
        Me.lblExch = New System.Windows.Forms.Label()
        Me.lblSolid = New System.Windows.Forms.Label()
        Me._lblOptions_1 = New System.Windows.Forms.Label()
        Me._lblOptions_0 = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me._stbOption_TabPage1 = New System.Windows.Forms.TabPage()
        Me._fraTab_1 = New System.Windows.Forms.GroupBox()
        Me._chkOpt_12 = New System.Windows.Forms.CheckBox()
        Me._cboOptions_4 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_3 = New System.Windows.Forms.ComboBox()
        Me._lblOptions_4 = New System.Windows.Forms.Label()
        Me._lblOptions_3 = New System.Windows.Forms.Label()
        Me._stbOption_TabPage2 = New System.Windows.Forms.TabPage()
        Me._fraTab_2 = New System.Windows.Forms.GroupBox()
        Me._cboOptions_5 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_6 = New System.Windows.Forms.ComboBox()
        Me._cboOptions_7 = New System.Windows.Forms.ComboBox()
        Me.fraKinetic = New System.Windows.Forms.GroupBox()
        Me._cboOptions_10 = New System.Windows.Forms.ComboBox()
        Me._txtOptions_11 = New System.Windows.Forms.TextBox()
        Me._lblOptions_10 = New System.Windows.Forms.Label()
        Me._lblOptions_11 = New System.Windows.Forms.Label()
        Me._lblOptions_5 = New System.Windows.Forms.Label()
        Me._lblOptions_6 = New System.Windows.Forms.Label()
        Me._lblOptions_7 = New System.Windows.Forms.Label()
        Me._stbOption_TabPage3 = New System.Windows.Forms.TabPage()
        Me._fraTab_3 = New System.Windows.Forms.GroupBox()
        Me._cboOptions_8 = New System.Windows.Forms.ComboBox()
        Me._lblOptions_8 = New System.Windows.Forms.Label()
        Me.cdgMainOpen = New System.Windows.Forms.OpenFileDialog()
        Me.cdgMainSave = New System.Windows.Forms.SaveFileDialog()
        Me.cboOptions = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.chkOpt = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdIon = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraTab = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblOptions = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtOptions = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.fraMain.SuspendLayout()
        Me.stbOption.SuspendLayout()
        Me._stbOption_TabPage0.SuspendLayout()
        Me._fraTab_0.SuspendLayout()
        Me.fraIons.SuspendLayout()
        Me._stbOption_TabPage1.SuspendLayout()
        Me._fraTab_1.SuspendLayout()
        Me._stbOption_TabPage2.SuspendLayout()
        Me._fraTab_2.SuspendLayout()
        Me.fraKinetic.SuspendLayout()
        Me._stbOption_TabPage3.SuspendLayout()
        Me._fraTab_3.SuspendLayout()
        CType(Me.cboOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdIon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraTab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.fraMain.Size = New System.Drawing.Size(581, 289)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        '_cmdButtons_6
        '
        Me._cmdButtons_6.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_6, CType(6, Short))
        Me._cmdButtons_6.Location = New System.Drawing.Point(476, 184)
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
        Me._cmdButtons_5.Location = New System.Drawing.Point(476, 156)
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
        Me._cmdButtons_4.Location = New System.Drawing.Point(476, 128)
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
        Me._cmdButtons_3.Location = New System.Drawing.Point(476, 100)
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
        Me._cmdButtons_2.Location = New System.Drawing.Point(476, 72)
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
        Me._cmdButtons_0.Location = New System.Drawing.Point(476, 16)
        Me._cmdButtons_0.Name = "_cmdButtons_0"
        Me._cmdButtons_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_0.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_0.TabIndex = 3
        Me._cmdButtons_0.Text = "Specify"
        Me._cmdButtons_0.UseVisualStyleBackColor = False
        '
        '_cmdButtons_1
        '
        Me._cmdButtons_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_1, CType(1, Short))
        Me._cmdButtons_1.Location = New System.Drawing.Point(476, 44)
        Me._cmdButtons_1.Name = "_cmdButtons_1"
        Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_1.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_1.TabIndex = 2
        Me._cmdButtons_1.Text = "Presets/Initials"
        Me._cmdButtons_1.UseVisualStyleBackColor = False
        '
        'stbOption
        '
        Me.stbOption.Controls.Add(Me._stbOption_TabPage0)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage1)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage2)
        Me.stbOption.Controls.Add(Me._stbOption_TabPage3)
        Me.stbOption.ItemSize = New System.Drawing.Size(42, 21)
        Me.stbOption.Location = New System.Drawing.Point(8, 16)
        Me.stbOption.Name = "stbOption"
        Me.stbOption.SelectedIndex = 0
        Me.stbOption.Size = New System.Drawing.Size(461, 265)
        Me.stbOption.TabIndex = 1
        '
        '_stbOption_TabPage0
        '
        Me._stbOption_TabPage0.Controls.Add(Me._fraTab_0)
        Me._stbOption_TabPage0.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage0.Name = "_stbOption_TabPage0"
        Me._stbOption_TabPage0.Size = New System.Drawing.Size(453, 236)
        Me._stbOption_TabPage0.TabIndex = 0
        Me._stbOption_TabPage0.Text = "General"
        '
        '_fraTab_0
        '
        Me._fraTab_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_0.Controls.Add(Me._txtOptions_1)
        Me._fraTab_0.Controls.Add(Me._cboOptions_0)
        Me._fraTab_0.Controls.Add(Me.fraIons)
        Me._fraTab_0.Controls.Add(Me.lblSolid)
        Me._fraTab_0.Controls.Add(Me._lblOptions_1)
        Me._fraTab_0.Controls.Add(Me._lblOptions_0)
        Me._fraTab_0.Controls.Add(Me.lblType)
        Me._fraTab_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab.SetIndex(Me._fraTab_0, CType(0, Short))
        Me._fraTab_0.Location = New System.Drawing.Point(4, 0)
        Me._fraTab_0.Name = "_fraTab_0"
        Me._fraTab_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fraTab_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraTab_0.Size = New System.Drawing.Size(445, 233)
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
        Me._txtOptions_1.Location = New System.Drawing.Point(376, 50)
        Me._txtOptions_1.MaxLength = 0
        Me._txtOptions_1.Name = "_txtOptions_1"
        Me._txtOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptions_1.Size = New System.Drawing.Size(49, 20)
        Me._txtOptions_1.TabIndex = 22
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
        Me._cboOptions_0.Location = New System.Drawing.Point(152, 49)
        Me._cboOptions_0.Name = "_cboOptions_0"
        Me._cboOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_0.Size = New System.Drawing.Size(125, 21)
        Me._cboOptions_0.TabIndex = 21
        Me._cboOptions_0.Tag = "PDE_Method"
        '
        'fraIons
        '
        Me.fraIons.BackColor = System.Drawing.SystemColors.Control
        Me.fraIons.Controls.Add(Me._cboOptions_2)
        Me.fraIons.Controls.Add(Me.lstNExch)
        Me.fraIons.Controls.Add(Me.lstExch)
        Me.fraIons.Controls.Add(Me._cmdIon_0)
        Me.fraIons.Controls.Add(Me._cmdIon_1)
        Me.fraIons.Controls.Add(Me._cmdIon_2)
        Me.fraIons.Controls.Add(Me._cmdIon_3)
        Me.fraIons.Controls.Add(Me._lblOptions_2)
        Me.fraIons.Controls.Add(Me.lblNExch)
        Me.fraIons.Controls.Add(Me.lblExch)
        Me.fraIons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIons.Location = New System.Drawing.Point(8, 76)
        Me.fraIons.Name = "fraIons"
        Me.fraIons.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIons.Size = New System.Drawing.Size(430, 149)
        Me.fraIons.TabIndex = 10
        Me.fraIons.TabStop = False
        Me.fraIons.Text = "Exchanged Ions"
        '
        '_cboOptions_2
        '
        Me._cboOptions_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_2, CType(2, Short))
        Me._cboOptions_2.Location = New System.Drawing.Point(72, 18)
        Me._cboOptions_2.Name = "_cboOptions_2"
        Me._cboOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_2.Size = New System.Drawing.Size(125, 21)
        Me._cboOptions_2.TabIndex = 17
        Me._cboOptions_2.Tag = "Counter_Ion"
        '
        'lstNExch
        '
        Me.lstNExch.BackColor = System.Drawing.SystemColors.Window
        Me.lstNExch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstNExch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstNExch.Location = New System.Drawing.Point(8, 60)
        Me.lstNExch.Name = "lstNExch"
        Me.lstNExch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstNExch.Size = New System.Drawing.Size(181, 82)
        Me.lstNExch.Sorted = True
        Me.lstNExch.TabIndex = 16
        Me.lstNExch.Tag = "Nonexchanged_Ions"
        '
        'lstExch
        '
        Me.lstExch.BackColor = System.Drawing.SystemColors.Window
        Me.lstExch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstExch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstExch.Location = New System.Drawing.Point(248, 60)
        Me.lstExch.Name = "lstExch"
        Me.lstExch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstExch.Size = New System.Drawing.Size(176, 82)
        Me.lstExch.Sorted = True
        Me.lstExch.TabIndex = 15
        Me.lstExch.Tag = "Exchanged_Ions"
        '
        '_cmdIon_0
        '
        Me._cmdIon_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdIon_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdIon_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIon.SetIndex(Me._cmdIon_0, CType(0, Short))
        Me._cmdIon_0.Location = New System.Drawing.Point(192, 60)
        Me._cmdIon_0.Name = "_cmdIon_0"
        Me._cmdIon_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdIon_0.Size = New System.Drawing.Size(53, 17)
        Me._cmdIon_0.TabIndex = 14
        Me._cmdIon_0.Text = ">"
        Me._cmdIon_0.UseVisualStyleBackColor = False
        '
        '_cmdIon_1
        '
        Me._cmdIon_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdIon_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdIon_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIon.SetIndex(Me._cmdIon_1, CType(1, Short))
        Me._cmdIon_1.Location = New System.Drawing.Point(192, 80)
        Me._cmdIon_1.Name = "_cmdIon_1"
        Me._cmdIon_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdIon_1.Size = New System.Drawing.Size(53, 17)
        Me._cmdIon_1.TabIndex = 13
        Me._cmdIon_1.Text = ">>"
        Me._cmdIon_1.UseVisualStyleBackColor = False
        '
        '_cmdIon_2
        '
        Me._cmdIon_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdIon_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdIon_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIon.SetIndex(Me._cmdIon_2, CType(2, Short))
        Me._cmdIon_2.Location = New System.Drawing.Point(192, 104)
        Me._cmdIon_2.Name = "_cmdIon_2"
        Me._cmdIon_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdIon_2.Size = New System.Drawing.Size(53, 17)
        Me._cmdIon_2.TabIndex = 12
        Me._cmdIon_2.Text = "<"
        Me._cmdIon_2.UseVisualStyleBackColor = False
        '
        '_cmdIon_3
        '
        Me._cmdIon_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdIon_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdIon_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIon.SetIndex(Me._cmdIon_3, CType(3, Short))
        Me._cmdIon_3.Location = New System.Drawing.Point(192, 124)
        Me._cmdIon_3.Name = "_cmdIon_3"
        Me._cmdIon_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdIon_3.Size = New System.Drawing.Size(53, 17)
        Me._cmdIon_3.TabIndex = 11
        Me._cmdIon_3.Text = "<<"
        Me._cmdIon_3.UseVisualStyleBackColor = False
        '
        '_lblOptions_2
        '
        Me._lblOptions_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_2, CType(2, Short))
        Me._lblOptions_2.Location = New System.Drawing.Point(8, 22)
        Me._lblOptions_2.Name = "_lblOptions_2"
        Me._lblOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_2.Size = New System.Drawing.Size(73, 13)
        Me._lblOptions_2.TabIndex = 20
        Me._lblOptions_2.Text = "Counter Ion"
        '
        'lblNExch
        '
        Me.lblNExch.BackColor = System.Drawing.SystemColors.Control
        Me.lblNExch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNExch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNExch.Location = New System.Drawing.Point(8, 44)
        Me.lblNExch.Name = "lblNExch"
        Me.lblNExch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNExch.Size = New System.Drawing.Size(181, 13)
        Me.lblNExch.TabIndex = 19
        Me.lblNExch.Text = "Non-Exchanged Ions"
        '
        'lblExch
        '
        Me.lblExch.BackColor = System.Drawing.SystemColors.Control
        Me.lblExch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExch.Location = New System.Drawing.Point(248, 44)
        Me.lblExch.Name = "lblExch"
        Me.lblExch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExch.Size = New System.Drawing.Size(169, 13)
        Me.lblExch.TabIndex = 18
        Me.lblExch.Text = "Exchanged Ions"
        '
        'lblSolid
        '
        Me.lblSolid.BackColor = System.Drawing.SystemColors.Control
        Me.lblSolid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSolid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSolid.Location = New System.Drawing.Point(8, 28)
        Me.lblSolid.Name = "lblSolid"
        Me.lblSolid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSolid.Size = New System.Drawing.Size(417, 16)
        Me.lblSolid.TabIndex = 49
        Me.lblSolid.Text = "The column has counter-current moving adsorbent"
        '
        '_lblOptions_1
        '
        Me._lblOptions_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_1, CType(1, Short))
        Me._lblOptions_1.Location = New System.Drawing.Point(284, 53)
        Me._lblOptions_1.Name = "_lblOptions_1"
        Me._lblOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_1.Size = New System.Drawing.Size(108, 12)
        Me._lblOptions_1.TabIndex = 25
        Me._lblOptions_1.Text = "Number Of Nodes"
        '
        '_lblOptions_0
        '
        Me._lblOptions_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_0, CType(0, Short))
        Me._lblOptions_0.Location = New System.Drawing.Point(8, 53)
        Me._lblOptions_0.Name = "_lblOptions_0"
        Me._lblOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_0.Size = New System.Drawing.Size(137, 12)
        Me._lblOptions_0.TabIndex = 24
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
        Me.lblType.Size = New System.Drawing.Size(429, 16)
        Me.lblType.TabIndex = 23
        Me.lblType.Text = "The column is currently configured for unidirectional operation"
        '
        '_stbOption_TabPage1
        '
        Me._stbOption_TabPage1.Controls.Add(Me._fraTab_1)
        Me._stbOption_TabPage1.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage1.Name = "_stbOption_TabPage1"
        Me._stbOption_TabPage1.Size = New System.Drawing.Size(453, 236)
        Me._stbOption_TabPage1.TabIndex = 1
        Me._stbOption_TabPage1.Text = "Material Balance"
        '
        '_fraTab_1
        '
        Me._fraTab_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraTab_1.Controls.Add(Me._chkOpt_12)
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
        Me._fraTab_1.Size = New System.Drawing.Size(445, 233)
        Me._fraTab_1.TabIndex = 26
        Me._fraTab_1.TabStop = False
        '
        '_chkOpt_12
        '
        Me._chkOpt_12.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkOpt_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_12, CType(12, Short))
        Me._chkOpt_12.Location = New System.Drawing.Point(10, 40)
        Me._chkOpt_12.Name = "_chkOpt_12"
        Me._chkOpt_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_12.Size = New System.Drawing.Size(159, 17)
        Me._chkOpt_12.TabIndex = 50
        Me._chkOpt_12.Tag = "HaveReaction"
        Me._chkOpt_12.Text = "Include Reaction Terms"
        Me._chkOpt_12.UseVisualStyleBackColor = False
        '
        '_cboOptions_4
        '
        Me._cboOptions_4.BackColor = System.Drawing.SystemColors.Window
        Me._cboOptions_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOptions_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOptions_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOptions.SetIndex(Me._cboOptions_4, CType(4, Short))
        Me._cboOptions_4.Location = New System.Drawing.Point(156, 60)
        Me._cboOptions_4.Name = "_cboOptions_4"
        Me._cboOptions_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_4.Size = New System.Drawing.Size(225, 21)
        Me._cboOptions_4.TabIndex = 28
        Me._cboOptions_4.Tag = "Momentum_Balance_Type"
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
        Me._cboOptions_3.Size = New System.Drawing.Size(277, 21)
        Me._cboOptions_3.TabIndex = 27
        Me._cboOptions_3.Tag = "Material_Balance_Assumption"
        '
        '_lblOptions_4
        '
        Me._lblOptions_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_4, CType(4, Short))
        Me._lblOptions_4.Location = New System.Drawing.Point(12, 64)
        Me._lblOptions_4.Name = "_lblOptions_4"
        Me._lblOptions_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_4.Size = New System.Drawing.Size(129, 12)
        Me._lblOptions_4.TabIndex = 30
        Me._lblOptions_4.Text = "Pressure Assumption"
        '
        '_lblOptions_3
        '
        Me._lblOptions_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_3, CType(3, Short))
        Me._lblOptions_3.Location = New System.Drawing.Point(12, 20)
        Me._lblOptions_3.Name = "_lblOptions_3"
        Me._lblOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_3.Size = New System.Drawing.Size(182, 12)
        Me._lblOptions_3.TabIndex = 29
        Me._lblOptions_3.Text = "Material Balance Assumption"
        '
        '_stbOption_TabPage2
        '
        Me._stbOption_TabPage2.Controls.Add(Me._fraTab_2)
        Me._stbOption_TabPage2.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage2.Name = "_stbOption_TabPage2"
        Me._stbOption_TabPage2.Size = New System.Drawing.Size(453, 236)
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
        Me._fraTab_2.Size = New System.Drawing.Size(445, 233)
        Me._fraTab_2.TabIndex = 31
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
        Me._cboOptions_5.TabIndex = 39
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
        Me._cboOptions_6.TabIndex = 38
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
        Me._cboOptions_7.TabIndex = 37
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
        Me.fraKinetic.Size = New System.Drawing.Size(287, 69)
        Me.fraKinetic.TabIndex = 32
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
        Me._cboOptions_10.Location = New System.Drawing.Point(158, 40)
        Me._cboOptions_10.Name = "_cboOptions_10"
        Me._cboOptions_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOptions_10.Size = New System.Drawing.Size(121, 21)
        Me._cboOptions_10.TabIndex = 34
        Me._cboOptions_10.Tag = "DiffType"
        '
        '_txtOptions_11
        '
        Me._txtOptions_11.AcceptsReturn = True
        Me._txtOptions_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptions_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptions_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptions.SetIndex(Me._txtOptions_11, CType(11, Short))
        Me._txtOptions_11.Location = New System.Drawing.Point(158, 16)
        Me._txtOptions_11.MaxLength = 0
        Me._txtOptions_11.Name = "_txtOptions_11"
        Me._txtOptions_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptions_11.Size = New System.Drawing.Size(49, 20)
        Me._txtOptions_11.TabIndex = 33
        Me._txtOptions_11.Tag = "PNodes"
        Me._txtOptions_11.Text = "20"
        Me._txtOptions_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblOptions_10
        '
        Me._lblOptions_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_10, CType(10, Short))
        Me._lblOptions_10.Location = New System.Drawing.Point(8, 45)
        Me._lblOptions_10.Name = "_lblOptions_10"
        Me._lblOptions_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_10.Size = New System.Drawing.Size(180, 12)
        Me._lblOptions_10.TabIndex = 36
        Me._lblOptions_10.Text = "Effective Diffusion Coefficient"
        '
        '_lblOptions_11
        '
        Me._lblOptions_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_11, CType(11, Short))
        Me._lblOptions_11.Location = New System.Drawing.Point(8, 20)
        Me._lblOptions_11.Name = "_lblOptions_11"
        Me._lblOptions_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_11.Size = New System.Drawing.Size(145, 12)
        Me._lblOptions_11.TabIndex = 35
        Me._lblOptions_11.Text = "Number Of Nodes"
        '
        '_lblOptions_5
        '
        Me._lblOptions_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_5, CType(5, Short))
        Me._lblOptions_5.Location = New System.Drawing.Point(12, 20)
        Me._lblOptions_5.Name = "_lblOptions_5"
        Me._lblOptions_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_5.Size = New System.Drawing.Size(219, 12)
        Me._lblOptions_5.TabIndex = 42
        Me._lblOptions_5.Text = "Film Model Assumption"
        '
        '_lblOptions_6
        '
        Me._lblOptions_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_6, CType(6, Short))
        Me._lblOptions_6.Location = New System.Drawing.Point(12, 44)
        Me._lblOptions_6.Name = "_lblOptions_6"
        Me._lblOptions_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_6.Size = New System.Drawing.Size(163, 12)
        Me._lblOptions_6.TabIndex = 41
        Me._lblOptions_6.Text = "Kinetic Model Assumption"
        '
        '_lblOptions_7
        '
        Me._lblOptions_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_7, CType(7, Short))
        Me._lblOptions_7.Location = New System.Drawing.Point(12, 68)
        Me._lblOptions_7.Name = "_lblOptions_7"
        Me._lblOptions_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_7.Size = New System.Drawing.Size(171, 12)
        Me._lblOptions_7.TabIndex = 40
        Me._lblOptions_7.Text = "Mass Transfer Coefficient"
        '
        '_stbOption_TabPage3
        '
        Me._stbOption_TabPage3.Controls.Add(Me._fraTab_3)
        Me._stbOption_TabPage3.Location = New System.Drawing.Point(4, 25)
        Me._stbOption_TabPage3.Name = "_stbOption_TabPage3"
        Me._stbOption_TabPage3.Size = New System.Drawing.Size(453, 236)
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
        Me._fraTab_3.Size = New System.Drawing.Size(445, 233)
        Me._fraTab_3.TabIndex = 43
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
        Me._cboOptions_8.TabIndex = 44
        Me._cboOptions_8.Tag = "Isotherm_Form"
        '
        '_lblOptions_8
        '
        Me._lblOptions_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptions_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions.SetIndex(Me._lblOptions_8, CType(8, Short))
        Me._lblOptions_8.Location = New System.Drawing.Point(12, 20)
        Me._lblOptions_8.Name = "_lblOptions_8"
        Me._lblOptions_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_8.Size = New System.Drawing.Size(195, 12)
        Me._lblOptions_8.TabIndex = 45
        Me._lblOptions_8.Text = "Isotherm Form Assumed"
        '
        'IonX_Layer2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "IonX_Layer2"
        Me.Size = New System.Drawing.Size(593, 295)
        Me.fraMain.ResumeLayout(False)
        Me.stbOption.ResumeLayout(False)
        Me._stbOption_TabPage0.ResumeLayout(False)
        Me._fraTab_0.ResumeLayout(False)
        Me._fraTab_0.PerformLayout()
        Me.fraIons.ResumeLayout(False)
        Me._stbOption_TabPage1.ResumeLayout(False)
        Me._fraTab_1.ResumeLayout(False)
        Me._stbOption_TabPage2.ResumeLayout(False)
        Me._fraTab_2.ResumeLayout(False)
        Me.fraKinetic.ResumeLayout(False)
        Me.fraKinetic.PerformLayout()
        Me._stbOption_TabPage3.ResumeLayout(False)
        Me._fraTab_3.ResumeLayout(False)
        CType(Me.cboOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdIon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraTab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
