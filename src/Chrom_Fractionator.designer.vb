<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chrom_Fractionator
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents _cboMain_0 As System.Windows.Forms.ComboBox
	Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
	Friend WithEvents _cmdButtons_0 As System.Windows.Forms.Button
	Friend WithEvents _cmdButtons_2 As System.Windows.Forms.Button
	Friend WithEvents _cmdButtons_3 As System.Windows.Forms.Button
	Friend WithEvents _lblMain_0 As System.Windows.Forms.Label
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents cboMain As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Friend WithEvents cmdButtons As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Friend WithEvents lblMain As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me._cboMain_0 = New System.Windows.Forms.ComboBox()
        Me._cmdButtons_1 = New System.Windows.Forms.Button()
        Me._cmdButtons_0 = New System.Windows.Forms.Button()
        Me._cmdButtons_2 = New System.Windows.Forms.Button()
        Me._cmdButtons_3 = New System.Windows.Forms.Button()
        Me._lblMain_0 = New System.Windows.Forms.Label()
        Me.cboMain = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblMain = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.fraMain.SuspendLayout()
        CType(Me.cboMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me._cboMain_0)
        Me.fraMain.Controls.Add(Me._cmdButtons_1)
        Me.fraMain.Controls.Add(Me._cmdButtons_0)
        Me.fraMain.Controls.Add(Me._cmdButtons_2)
        Me.fraMain.Controls.Add(Me._cmdButtons_3)
        Me.fraMain.Controls.Add(Me._lblMain_0)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(285, 133)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        '_cboMain_0
        '
        Me._cboMain_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboMain_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboMain_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboMain_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMain.SetIndex(Me._cboMain_0, CType(0, Short))
        Me._cboMain_0.Items.AddRange(New Object() {"Yes", "No"})
        Me._cboMain_0.Location = New System.Drawing.Point(104, 18)
        Me._cboMain_0.Name = "_cboMain_0"
        Me._cboMain_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboMain_0.Size = New System.Drawing.Size(65, 21)
        Me._cboMain_0.TabIndex = 6
        Me._cboMain_0.TabStop = False
        Me._cboMain_0.Tag = "Fraction_Mode"
        '
        '_cmdButtons_1
        '
        Me._cmdButtons_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_1, CType(1, Short))
        Me._cmdButtons_1.Location = New System.Drawing.Point(176, 44)
        Me._cmdButtons_1.Name = "_cmdButtons_1"
        Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_1.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_1.TabIndex = 5
        Me._cmdButtons_1.Text = "Results"
        Me._cmdButtons_1.UseVisualStyleBackColor = False
        '
        '_cmdButtons_0
        '
        Me._cmdButtons_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_0, CType(0, Short))
        Me._cmdButtons_0.Location = New System.Drawing.Point(176, 16)
        Me._cmdButtons_0.Name = "_cmdButtons_0"
        Me._cmdButtons_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_0.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_0.TabIndex = 4
        Me._cmdButtons_0.Text = "Specify"
        Me._cmdButtons_0.UseVisualStyleBackColor = False
        '
        '_cmdButtons_2
        '
        Me._cmdButtons_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_2, CType(2, Short))
        Me._cmdButtons_2.Location = New System.Drawing.Point(176, 72)
        Me._cmdButtons_2.Name = "_cmdButtons_2"
        Me._cmdButtons_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_2.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_2.TabIndex = 2
        Me._cmdButtons_2.Text = "Accumulation"
        Me._cmdButtons_2.UseVisualStyleBackColor = False
        '
        '_cmdButtons_3
        '
        Me._cmdButtons_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_3, CType(3, Short))
        Me._cmdButtons_3.Location = New System.Drawing.Point(176, 100)
        Me._cmdButtons_3.Name = "_cmdButtons_3"
        Me._cmdButtons_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_3.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_3.TabIndex = 1
        Me._cmdButtons_3.Text = "Help"
        Me._cmdButtons_3.UseVisualStyleBackColor = False
        '
        '_lblMain_0
        '
        Me._lblMain_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblMain_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMain_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMain.SetIndex(Me._lblMain_0, CType(0, Short))
        Me._lblMain_0.Location = New System.Drawing.Point(6, 20)
        Me._lblMain_0.Name = "_lblMain_0"
        Me._lblMain_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMain_0.Size = New System.Drawing.Size(129, 17)
        Me._lblMain_0.TabIndex = 3
        Me._lblMain_0.Text = "Fractionation Basis:"
        '
        'Chrom_Fractionator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "Chrom_Fractionator"
        Me.Size = New System.Drawing.Size(297, 139)
        Me.fraMain.ResumeLayout(False)
        CType(Me.cboMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
