<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(Chrom_Mixer), "Chrom_Mixer.ToolboxBitmap")> _
<Global.System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Mixer")> _
Partial Class Chrom_Mixer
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

    Friend WithEvents cboOpt As System.Windows.Forms.ComboBox
    Friend WithEvents cboMain As System.Windows.Forms.ComboBox
    Friend WithEvents _cmdButtons_3 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_0 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_2 As System.Windows.Forms.Button
    Friend WithEvents lblOpt As System.Windows.Forms.Label
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdButtons As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.cboOpt = New System.Windows.Forms.ComboBox()
        Me.cboMain = New System.Windows.Forms.ComboBox()
        Me._cmdButtons_3 = New System.Windows.Forms.Button()
        Me._cmdButtons_0 = New System.Windows.Forms.Button()
        Me._cmdButtons_1 = New System.Windows.Forms.Button()
        Me._cmdButtons_2 = New System.Windows.Forms.Button()
        Me.lblOpt = New System.Windows.Forms.Label()
        Me.lblMain = New System.Windows.Forms.Label()
        Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraMain.SuspendLayout()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.cboOpt)
        Me.fraMain.Controls.Add(Me.cboMain)
        Me.fraMain.Controls.Add(Me._cmdButtons_3)
        Me.fraMain.Controls.Add(Me._cmdButtons_0)
        Me.fraMain.Controls.Add(Me._cmdButtons_1)
        Me.fraMain.Controls.Add(Me._cmdButtons_2)
        Me.fraMain.Controls.Add(Me.lblOpt)
        Me.fraMain.Controls.Add(Me.lblMain)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(321, 133)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'cboOpt
        '
        Me.cboOpt.BackColor = System.Drawing.SystemColors.Window
        Me.cboOpt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOpt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOpt.Items.AddRange(New Object() {"All equal", "Average inlet", "Minimum inlet"})
        Me.cboOpt.Location = New System.Drawing.Point(108, 40)
        Me.cboOpt.Name = "cboOpt"
        Me.cboOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOpt.Size = New System.Drawing.Size(97, 21)
        Me.cboOpt.TabIndex = 7
        Me.cboOpt.TabStop = False
        '
        'cboMain
        '
        Me.cboMain.BackColor = System.Drawing.SystemColors.Window
        Me.cboMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMain.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboMain.Location = New System.Drawing.Point(108, 18)
        Me.cboMain.Name = "cboMain"
        Me.cboMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMain.Size = New System.Drawing.Size(53, 21)
        Me.cboMain.TabIndex = 6
        Me.cboMain.TabStop = False
        '
        '_cmdButtons_3
        '
        Me._cmdButtons_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_3, CType(3, Short))
        Me._cmdButtons_3.Location = New System.Drawing.Point(212, 44)
        Me._cmdButtons_3.Name = "_cmdButtons_3"
        Me._cmdButtons_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_3.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_3.TabIndex = 5
        Me._cmdButtons_3.Text = "Initials"
        Me._cmdButtons_3.UseVisualStyleBackColor = False
        '
        '_cmdButtons_0
        '
        Me._cmdButtons_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_0, CType(0, Short))
        Me._cmdButtons_0.Location = New System.Drawing.Point(212, 16)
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
        Me._cmdButtons_1.Location = New System.Drawing.Point(212, 72)
        Me._cmdButtons_1.Name = "_cmdButtons_1"
        Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_1.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_1.TabIndex = 2
        Me._cmdButtons_1.Text = "Results"
        Me._cmdButtons_1.UseVisualStyleBackColor = False
        '
        '_cmdButtons_2
        '
        Me._cmdButtons_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_2, CType(2, Short))
        Me._cmdButtons_2.Location = New System.Drawing.Point(212, 100)
        Me._cmdButtons_2.Name = "_cmdButtons_2"
        Me._cmdButtons_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_2.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_2.TabIndex = 1
        Me._cmdButtons_2.Text = "Help"
        Me._cmdButtons_2.UseVisualStyleBackColor = False
        '
        'lblOpt
        '
        Me.lblOpt.BackColor = System.Drawing.SystemColors.Control
        Me.lblOpt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.Location = New System.Drawing.Point(8, 42)
        Me.lblOpt.Name = "lblOpt"
        Me.lblOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOpt.Size = New System.Drawing.Size(134, 17)
        Me.lblOpt.TabIndex = 8
        Me.lblOpt.Text = "Pressure Constraint"
        '
        'lblMain
        '
        Me.lblMain.BackColor = System.Drawing.SystemColors.Control
        Me.lblMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMain.Location = New System.Drawing.Point(8, 20)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMain.Size = New System.Drawing.Size(134, 17)
        Me.lblMain.TabIndex = 3
        Me.lblMain.Text = "Include Deadspace:"
        '
        'Chrom_Mixer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "Chrom_Mixer"
        Me.Size = New System.Drawing.Size(333, 139)
        Me.fraMain.ResumeLayout(False)
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
