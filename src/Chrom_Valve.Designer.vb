<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chrom_Valve
    Inherits VALDETOR.UserControlBase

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
    Private components As System.ComponentModel.IContainer
    Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_2 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_0 As System.Windows.Forms.Button
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents cmdButtons As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me._cmdButtons_1 = New System.Windows.Forms.Button()
        Me._cmdButtons_2 = New System.Windows.Forms.Button()
        Me._cmdButtons_0 = New System.Windows.Forms.Button()
        Me.lblMain = New System.Windows.Forms.Label()
        Me.cmdButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraMain.SuspendLayout()
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me._cmdButtons_1)
        Me.fraMain.Controls.Add(Me._cmdButtons_2)
        Me.fraMain.Controls.Add(Me._cmdButtons_0)
        Me.fraMain.Controls.Add(Me.lblMain)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(413, 109)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        '_cmdButtons_1
        '
        Me._cmdButtons_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_1, CType(1, Short))
        Me._cmdButtons_1.Location = New System.Drawing.Point(304, 44)
        Me._cmdButtons_1.Name = "_cmdButtons_1"
        Me._cmdButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_1.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_1.TabIndex = 3
        Me._cmdButtons_1.Text = "Results"
        Me._cmdButtons_1.UseVisualStyleBackColor = False
        '
        '_cmdButtons_2
        '
        Me._cmdButtons_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_2, CType(2, Short))
        Me._cmdButtons_2.Location = New System.Drawing.Point(304, 72)
        Me._cmdButtons_2.Name = "_cmdButtons_2"
        Me._cmdButtons_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_2.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_2.TabIndex = 2
        Me._cmdButtons_2.Text = "Help"
        Me._cmdButtons_2.UseVisualStyleBackColor = False
        '
        '_cmdButtons_0
        '
        Me._cmdButtons_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdButtons_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdButtons_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdButtons.SetIndex(Me._cmdButtons_0, CType(0, Short))
        Me._cmdButtons_0.Location = New System.Drawing.Point(304, 16)
        Me._cmdButtons_0.Name = "_cmdButtons_0"
        Me._cmdButtons_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdButtons_0.Size = New System.Drawing.Size(97, 25)
        Me._cmdButtons_0.TabIndex = 1
        Me._cmdButtons_0.Text = "Specify"
        Me._cmdButtons_0.UseVisualStyleBackColor = False
        '
        'lblMain
        '
        Me.lblMain.BackColor = System.Drawing.SystemColors.Control
        Me.lblMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMain.Location = New System.Drawing.Point(8, 20)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMain.Size = New System.Drawing.Size(332, 17)
        Me.lblMain.TabIndex = 4
        Me.lblMain.Text = "There are no assumptions to modify. Refer to Specifications"
        '
        'Chrom_Valve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "Chrom_Valve"
        Me.Size = New System.Drawing.Size(425, 115)
        Me.fraMain.ResumeLayout(False)
        CType(Me.cmdButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
End Class
