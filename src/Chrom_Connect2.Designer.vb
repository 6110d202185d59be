<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chrom_Connect2
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		IsInitializing = True
		'This call is required by the Windows Form Designer.
        InitializeComponent()
		IsInitializing = False
	End Sub
	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents _chkMain_3 As System.Windows.Forms.CheckBox
	Friend WithEvents _cmdButtons_4 As System.Windows.Forms.Button
	Friend WithEvents _cmdButtons_2 As System.Windows.Forms.Button
	Friend WithEvents _txtMain_2 As System.Windows.Forms.TextBox
	Friend WithEvents _cboMain_1 As System.Windows.Forms.ComboBox
	Friend WithEvents _cboMain_0 As System.Windows.Forms.ComboBox
	Friend WithEvents _cmdButtons_0 As System.Windows.Forms.Button
	Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
	Friend WithEvents _cmdButtons_3 As System.Windows.Forms.Button
	Friend WithEvents _lblMain_2 As System.Windows.Forms.Label
	Friend WithEvents _lblMain_1 As System.Windows.Forms.Label
	Friend WithEvents _lblMain_0 As System.Windows.Forms.Label
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents cboMain As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Friend WithEvents chkMain As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Friend WithEvents cmdButtons As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Friend WithEvents lblMain As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Friend WithEvents txtMain As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.fraMain = New System.Windows.Forms.GroupBox()
Me._chkMain_3 = New System.Windows.Forms.CheckBox()
Me._cmdButtons_4 = New System.Windows.Forms.Button()
Me._cmdButtons_2 = New System.Windows.Forms.Button()
Me._txtMain_2 = New System.Windows.Forms.TextBox()
Me._cboMain_1 = New System.Windows.Forms.ComboBox()
Me._cboMain_0 = New System.Windows.Forms.ComboBox()
Me._cmdButtons_0 = New System.Windows.Forms.Button()
Me._cmdButtons_1 = New System.Windows.Forms.Button()
Me._cmdButtons_3 = New System.Windows.Forms.Button()
Me._lblMain_2 = New System.Windows.Forms.Label()
Me._lblMain_1 = New System.Windows.Forms.Label()
Me._lblMain_0 = New System.Windows.Forms.Label()
Me.cboMain = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
Me.chkMain = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
Me.lblMain = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
Me.txtMain = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
Me.fraMain.SuspendLayout()
CType(Me.cboMain, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.chkMain, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.lblMain, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtMain, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'fraMain
'
Me.fraMain.BackColor = System.Drawing.SystemColors.Control
Me.fraMain.Controls.Add(Me._chkMain_3)
Me.fraMain.Controls.Add(Me._cmdButtons_4)
Me.fraMain.Controls.Add(Me._cmdButtons_2)
Me.fraMain.Controls.Add(Me._txtMain_2)
Me.fraMain.Controls.Add(Me._cboMain_1)
Me.fraMain.Controls.Add(Me._cboMain_0)
Me.fraMain.Controls.Add(Me._cmdButtons_0)
Me.fraMain.Controls.Add(Me._cmdButtons_1)
Me.fraMain.Controls.Add(Me._cmdButtons_3)
Me.fraMain.Controls.Add(Me._lblMain_2)
Me.fraMain.Controls.Add(Me._lblMain_1)
Me.fraMain.Controls.Add(Me._lblMain_0)
Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
Me.fraMain.Location = New System.Drawing.Point(6, 0)
Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
Me.fraMain.Name = "fraMain"
Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.fraMain.Size = New System.Drawing.Size(385, 165)
Me.fraMain.TabIndex = 0
Me.fraMain.TabStop = False
'
'_chkMain_3
'
Me._chkMain_3.BackColor = System.Drawing.SystemColors.Control
Me._chkMain_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me._chkMain_3.Cursor = System.Windows.Forms.Cursors.Default
Me._chkMain_3.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkMain.SetIndex(Me._chkMain_3, CType(3, Short))
Me._chkMain_3.Location = New System.Drawing.Point(7, 66)
Me._chkMain_3.Name = "_chkMain_3"
Me._chkMain_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._chkMain_3.Size = New System.Drawing.Size(151, 16)
Me._chkMain_3.TabIndex = 12
Me._chkMain_3.Tag = "UseDelayLag"
Me._chkMain_3.Text = "Use simple Delay Lag"
Me._chkMain_3.UseVisualStyleBackColor = False
'
'_cmdButtons_4
'
Me._cmdButtons_4.BackColor = System.Drawing.SystemColors.Control
Me._cmdButtons_4.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdButtons_4.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdButtons.SetIndex(Me._cmdButtons_4, CType(4, Short))
Me._cmdButtons_4.Location = New System.Drawing.Point(280, 100)
Me._cmdButtons_4.Name = "_cmdButtons_4"
Me._cmdButtons_4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdButtons_4.Size = New System.Drawing.Size(97, 25)
Me._cmdButtons_4.TabIndex = 11
Me._cmdButtons_4.Text = "Initialize"
Me._cmdButtons_4.UseVisualStyleBackColor = False
'
'_cmdButtons_2
'
Me._cmdButtons_2.BackColor = System.Drawing.SystemColors.Control
Me._cmdButtons_2.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdButtons_2.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdButtons.SetIndex(Me._cmdButtons_2, CType(2, Short))
Me._cmdButtons_2.Location = New System.Drawing.Point(280, 128)
Me._cmdButtons_2.Name = "_cmdButtons_2"
Me._cmdButtons_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdButtons_2.Size = New System.Drawing.Size(97, 25)
Me._cmdButtons_2.TabIndex = 10
Me._cmdButtons_2.Text = "Help"
Me._cmdButtons_2.UseVisualStyleBackColor = False
'
'_txtMain_2
'
Me._txtMain_2.AcceptsReturn = True
Me._txtMain_2.BackColor = System.Drawing.SystemColors.Window
Me._txtMain_2.Cursor = System.Windows.Forms.Cursors.IBeam
Me._txtMain_2.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtMain.SetIndex(Me._txtMain_2, CType(2, Short))
Me._txtMain_2.Location = New System.Drawing.Point(144, 43)
Me._txtMain_2.MaxLength = 0
Me._txtMain_2.Name = "_txtMain_2"
Me._txtMain_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._txtMain_2.Size = New System.Drawing.Size(53, 20)
Me._txtMain_2.TabIndex = 9
Me._txtMain_2.Tag = "Nodes"
Me._txtMain_2.Text = "20"
Me._txtMain_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'_cboMain_1
'
Me._cboMain_1.BackColor = System.Drawing.SystemColors.Window
Me._cboMain_1.Cursor = System.Windows.Forms.Cursors.Default
Me._cboMain_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me._cboMain_1.ForeColor = System.Drawing.SystemColors.WindowText
Me.cboMain.SetIndex(Me._cboMain_1, CType(1, Short))
Me._cboMain_1.Location = New System.Drawing.Point(144, 84)
Me._cboMain_1.Name = "_cboMain_1"
Me._cboMain_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cboMain_1.Size = New System.Drawing.Size(125, 21)
Me._cboMain_1.TabIndex = 6
Me._cboMain_1.TabStop = False
Me._cboMain_1.Tag = "PDE_Method"
Me._cboMain_1.Visible = False
'
'_cboMain_0
'
Me._cboMain_0.BackColor = System.Drawing.SystemColors.Window
Me._cboMain_0.Cursor = System.Windows.Forms.Cursors.Default
Me._cboMain_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me._cboMain_0.ForeColor = System.Drawing.SystemColors.WindowText
Me.cboMain.SetIndex(Me._cboMain_0, CType(0, Short))
Me._cboMain_0.Location = New System.Drawing.Point(144, 18)
Me._cboMain_0.Name = "_cboMain_0"
Me._cboMain_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cboMain_0.Size = New System.Drawing.Size(53, 21)
Me._cboMain_0.TabIndex = 5
Me._cboMain_0.TabStop = False
Me._cboMain_0.Tag = "HoldupForm"
'
'_cmdButtons_0
'
Me._cmdButtons_0.BackColor = System.Drawing.SystemColors.Control
Me._cmdButtons_0.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdButtons_0.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdButtons.SetIndex(Me._cmdButtons_0, CType(0, Short))
Me._cmdButtons_0.Location = New System.Drawing.Point(280, 16)
Me._cmdButtons_0.Name = "_cmdButtons_0"
Me._cmdButtons_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdButtons_0.Size = New System.Drawing.Size(97, 25)
Me._cmdButtons_0.TabIndex = 4
Me._cmdButtons_0.Text = "Specify"
Me._cmdButtons_0.UseVisualStyleBackColor = False
'
'_cmdButtons_1
'
Me._cmdButtons_1.BackColor = System.Drawing.SystemColors.Control
Me._cmdButtons_1.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdButtons_1.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdButtons.SetIndex(Me._cmdButtons_1, CType(1, Short))
Me._cmdButtons_1.Location = New System.Drawing.Point(280, 44)
Me._cmdButtons_1.Name = "_cmdButtons_1"
Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdButtons_1.Size = New System.Drawing.Size(97, 25)
Me._cmdButtons_1.TabIndex = 2
Me._cmdButtons_1.Text = "Results"
Me._cmdButtons_1.UseVisualStyleBackColor = False
'
'_cmdButtons_3
'
Me._cmdButtons_3.BackColor = System.Drawing.SystemColors.Control
Me._cmdButtons_3.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdButtons_3.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdButtons.SetIndex(Me._cmdButtons_3, CType(3, Short))
Me._cmdButtons_3.Location = New System.Drawing.Point(280, 72)
Me._cmdButtons_3.Name = "_cmdButtons_3"
Me._cmdButtons_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdButtons_3.Size = New System.Drawing.Size(97, 25)
Me._cmdButtons_3.TabIndex = 1
Me._cmdButtons_3.Text = "Initials"
Me._cmdButtons_3.UseVisualStyleBackColor = False
'
'_lblMain_2
'
Me._lblMain_2.BackColor = System.Drawing.SystemColors.Control
Me._lblMain_2.Cursor = System.Windows.Forms.Cursors.Default
Me._lblMain_2.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblMain.SetIndex(Me._lblMain_2, CType(2, Short))
Me._lblMain_2.Location = New System.Drawing.Point(8, 46)
Me._lblMain_2.Name = "_lblMain_2"
Me._lblMain_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblMain_2.Size = New System.Drawing.Size(168, 13)
Me._lblMain_2.TabIndex = 8
Me._lblMain_2.Text = "Number of Finite Elements:"
'
'_lblMain_1
'
Me._lblMain_1.BackColor = System.Drawing.SystemColors.Control
Me._lblMain_1.Cursor = System.Windows.Forms.Cursors.Default
Me._lblMain_1.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblMain.SetIndex(Me._lblMain_1, CType(1, Short))
Me._lblMain_1.Location = New System.Drawing.Point(8, 88)
Me._lblMain_1.Name = "_lblMain_1"
Me._lblMain_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblMain_1.Size = New System.Drawing.Size(168, 11)
Me._lblMain_1.TabIndex = 7
Me._lblMain_1.Text = "PDE Discretization Method:"
Me._lblMain_1.Visible = False
'
'_lblMain_0
'
Me._lblMain_0.BackColor = System.Drawing.SystemColors.Control
Me._lblMain_0.Cursor = System.Windows.Forms.Cursors.Default
Me._lblMain_0.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblMain.SetIndex(Me._lblMain_0, CType(0, Short))
Me._lblMain_0.Location = New System.Drawing.Point(8, 22)
Me._lblMain_0.Name = "_lblMain_0"
Me._lblMain_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblMain_0.Size = New System.Drawing.Size(133, 13)
Me._lblMain_0.TabIndex = 3
Me._lblMain_0.Text = "Internal Volume Form:"
'
'Chrom_Connect2
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.Controls.Add(Me.fraMain)
Me.Name = "Chrom_Connect2"
Me.Size = New System.Drawing.Size(397, 171)
Me.fraMain.ResumeLayout(False)
Me.fraMain.PerformLayout()
CType(Me.cboMain, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.chkMain, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.lblMain, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtMain, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
#End Region 
End Class
