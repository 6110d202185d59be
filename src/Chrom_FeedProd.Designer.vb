<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chrom_FeedProd
    Inherits UserControlBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents cboSpec As System.Windows.Forms.ComboBox
    Friend WithEvents lblSpec As System.Windows.Forms.Label
    Friend WithEvents fraSpec As System.Windows.Forms.GroupBox
    Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents cmdButtons As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraMain = New System.Windows.Forms.GroupBox()
		Me.fraSpec = New System.Windows.Forms.GroupBox()
		Me.cboSpec = New System.Windows.Forms.ComboBox()
		Me.lblSpec = New System.Windows.Forms.Label()
		Me._cmdButtons_1 = New System.Windows.Forms.Button()
		Me.lblInformation = New System.Windows.Forms.Label()
		Me.tmrUpdate = New System.Windows.Forms.Timer(components)
		Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.fraMain.SuspendLayout
		Me.fraSpec.SuspendLayout
		CType(Me.cmdButtons,System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'fraMain
		'
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(Me.fraSpec)
		Me.fraMain.Controls.Add(Me._cmdButtons_1)
		Me.fraMain.Controls.Add(Me.lblInformation)
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(6, 0)
		Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(481, 177)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = false
		'
		'fraSpec
		'
		Me.fraSpec.BackColor = System.Drawing.SystemColors.Control
		Me.fraSpec.Controls.Add(Me.cboSpec)
		Me.fraSpec.Controls.Add(Me.lblSpec)
		Me.fraSpec.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSpec.Location = New System.Drawing.Point(8, 16)
		Me.fraSpec.Name = "fraSpec"
		Me.fraSpec.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSpec.Size = New System.Drawing.Size(345, 57)
		Me.fraSpec.TabIndex = 2
		Me.fraSpec.TabStop = false
		Me.fraSpec.Text = "Feed Specification"
		'
		'cboSpec
		'
		Me.cboSpec.BackColor = System.Drawing.SystemColors.Window
		Me.cboSpec.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSpec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSpec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSpec.Location = New System.Drawing.Point(144, 24)
		Me.cboSpec.Name = "cboSpec"
		Me.cboSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSpec.Size = New System.Drawing.Size(185, 21)
		Me.cboSpec.TabIndex = 3
		Me.cboSpec.TabStop = false
		'
		'lblSpec
		'
		Me.lblSpec.BackColor = System.Drawing.SystemColors.Control
		Me.lblSpec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSpec.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSpec.Location = New System.Drawing.Point(8, 26)
		Me.lblSpec.Name = "lblSpec"
		Me.lblSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSpec.Size = New System.Drawing.Size(168, 17)
		Me.lblSpec.TabIndex = 4
		Me.lblSpec.Text = "Feed material specification"
		'
		'_cmdButtons_1
		'
		Me._cmdButtons_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdButtons_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdButtons_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdButtons.SetIndex(Me._cmdButtons_1, CType(1,Short))
		Me._cmdButtons_1.Location = New System.Drawing.Point(360, 20)
		Me._cmdButtons_1.Name = "_cmdButtons_1"
		Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdButtons_1.Size = New System.Drawing.Size(113, 25)
		Me._cmdButtons_1.TabIndex = 1
		Me._cmdButtons_1.Text = "Specify"
		Me._cmdButtons_1.UseVisualStyleBackColor = false
		Me._cmdButtons_1.Visible = false
		'
		'lblInformation
		'
		Me.lblInformation.BackColor = System.Drawing.SystemColors.Control
		Me.lblInformation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInformation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInformation.Location = New System.Drawing.Point(12, 24)
		Me.lblInformation.Name = "lblInformation"
		Me.lblInformation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInformation.Size = New System.Drawing.Size(337, 13)
		Me.lblInformation.TabIndex = 5
		Me.lblInformation.Text = "There are no parameters to modify"
		Me.lblInformation.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'tmrUpdate
		'
		Me.tmrUpdate.Interval = 1000
		'
		'Chrom_FeedProd
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.Controls.Add(Me.fraMain)
		Me.Name = "Chrom_FeedProd"
		Me.Size = New System.Drawing.Size(493, 183)
		Me.fraMain.ResumeLayout(false)
		Me.fraSpec.ResumeLayout(false)
		CType(Me.cmdButtons,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

	End Sub
End Class
