<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Chrom_Connect
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>Public Sub New()
		MyBase.New()
		IsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		IsInitializing = False
	End Sub
	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Friend WithEvents cboMain As System.Windows.Forms.ComboBox
	Friend WithEvents _cmdButtons_0 As System.Windows.Forms.Button
	Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
	Friend WithEvents _cmdButtons_2 As System.Windows.Forms.Button
	Friend WithEvents lblMain As System.Windows.Forms.Label
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents cmdButtons As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraMain = New System.Windows.Forms.GroupBox()
		Me.cboMain = New System.Windows.Forms.ComboBox()
		Me._cmdButtons_0 = New System.Windows.Forms.Button()
		Me._cmdButtons_1 = New System.Windows.Forms.Button()
		Me._cmdButtons_2 = New System.Windows.Forms.Button()
		Me.lblMain = New System.Windows.Forms.Label()
		Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.fraMain.SuspendLayout()
		CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		' 
		' fraMain
		' 
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(Me.cboMain)
		Me.fraMain.Controls.Add(Me._cmdButtons_0)
		Me.fraMain.Controls.Add(Me._cmdButtons_1)
		Me.fraMain.Controls.Add(Me._cmdButtons_2)
		Me.fraMain.Controls.Add(Me.lblMain)
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(6, 0)
		Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(281, 109)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		' 
		' cboMain
		' 
		Me.cboMain.BackColor = System.Drawing.SystemColors.Window
		Me.cboMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMain.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMain.Items.AddRange(New Object(){"Yes", "No"})
		Me.cboMain.Location = New System.Drawing.Point(108, 18)
		Me.cboMain.Name = "cboMain"
		Me.cboMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMain.Size = New System.Drawing.Size(53, 21)
		Me.cboMain.TabIndex = 5
		Me.cboMain.TabStop = False
		' 
		' _cmdButtons_0
		' 
		Me._cmdButtons_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdButtons_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdButtons_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdButtons.SetIndex(Me._cmdButtons_0, CType(0, Short))
		Me._cmdButtons_0.Location = New System.Drawing.Point(172, 16)
		Me._cmdButtons_0.Name = "_cmdButtons_0"
		Me._cmdButtons_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdButtons_0.Size = New System.Drawing.Size(97, 25)
		Me._cmdButtons_0.TabIndex = 4
		Me._cmdButtons_0.Text = "Specify"
		Me._cmdButtons_0.UseVisualStyleBackColor = False
		' 
		' _cmdButtons_1
		' 
		Me._cmdButtons_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdButtons_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdButtons_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdButtons.SetIndex(Me._cmdButtons_1, CType(1, Short))
		Me._cmdButtons_1.Location = New System.Drawing.Point(172, 44)
		Me._cmdButtons_1.Name = "_cmdButtons_1"
		Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdButtons_1.Size = New System.Drawing.Size(97, 25)
		Me._cmdButtons_1.TabIndex = 2
		Me._cmdButtons_1.Text = "Results"
		Me._cmdButtons_1.UseVisualStyleBackColor = False
		' 
		' _cmdButtons_2
		' 
		Me._cmdButtons_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdButtons_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdButtons_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdButtons.SetIndex(Me._cmdButtons_2, CType(2, Short))
		Me._cmdButtons_2.Location = New System.Drawing.Point(172, 72)
		Me._cmdButtons_2.Name = "_cmdButtons_2"
		Me._cmdButtons_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdButtons_2.Size = New System.Drawing.Size(97, 25)
		Me._cmdButtons_2.TabIndex = 1
		Me._cmdButtons_2.Text = "Help"
		Me._cmdButtons_2.UseVisualStyleBackColor = False
		' 
		' lblMain
		' 
		Me.lblMain.BackColor = System.Drawing.SystemColors.Control
		Me.lblMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMain.Location = New System.Drawing.Point(8, 21)
		Me.lblMain.Name = "lblMain"
		Me.lblMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMain.Size = New System.Drawing.Size(101, 17)
		Me.lblMain.TabIndex = 3
		Me.lblMain.Text = "Consider Pipe Lag:"
		' 
		' Chrom_Connect
		' 
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
		Me.Controls.Add(Me.fraMain)
		Me.Name = "Chrom_Connect"
		Me.Size = New System.Drawing.Size(293, 115)
		Me.fraMain.ResumeLayout(False)
		CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
