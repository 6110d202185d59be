<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class AdInConn
    Inherits UserControlBase

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        IsInitializing = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        IsInitializing = False
    End Sub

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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _cmdMain_0 As System.Windows.Forms.Button
    Friend WithEvents _cboOpt_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _chkOpt_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_0 As System.Windows.Forms.CheckBox
    Friend WithEvents _cmdMain_1 As System.Windows.Forms.Button
    Friend WithEvents _lblOpt_0 As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents cboOpt As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Friend WithEvents chkOpt As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Friend WithEvents cmdMain As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Friend WithEvents lblOpt As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me._cmdMain_0 = New System.Windows.Forms.Button
        Me._cboOpt_0 = New System.Windows.Forms.ComboBox
        Me._chkOpt_2 = New System.Windows.Forms.CheckBox
        Me._chkOpt_1 = New System.Windows.Forms.CheckBox
        Me._chkOpt_0 = New System.Windows.Forms.CheckBox
        Me._cmdMain_1 = New System.Windows.Forms.Button
        Me._lblOpt_0 = New System.Windows.Forms.Label
        Me.cboOpt = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.chkOpt = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cmdMain = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblOpt = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.fraMain.SuspendLayout()
        CType(Me.cboOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me._cmdMain_0)
        Me.fraMain.Controls.Add(Me._cboOpt_0)
        Me.fraMain.Controls.Add(Me._chkOpt_2)
        Me.fraMain.Controls.Add(Me._chkOpt_1)
        Me.fraMain.Controls.Add(Me._chkOpt_0)
        Me.fraMain.Controls.Add(Me._cmdMain_1)
        Me.fraMain.Controls.Add(Me._lblOpt_0)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(329, 97)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        '_cmdMain_0
        '
        Me._cmdMain_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMain_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMain_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMain.SetIndex(Me._cmdMain_0, CType(0, Short))
        Me._cmdMain_0.Location = New System.Drawing.Point(220, 16)
        Me._cmdMain_0.Name = "_cmdMain_0"
        Me._cmdMain_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMain_0.Size = New System.Drawing.Size(97, 25)
        Me._cmdMain_0.TabIndex = 7
        Me._cmdMain_0.Text = "Specify"
        Me._cmdMain_0.UseVisualStyleBackColor = False
        '
        '_cboOpt_0
        '
        Me._cboOpt_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpt_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpt_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOpt.SetIndex(Me._cboOpt_0, CType(0, Short))
        Me._cboOpt_0.Location = New System.Drawing.Point(140, 16)
        Me._cboOpt_0.Name = "_cboOpt_0"
        Me._cboOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpt_0.Size = New System.Drawing.Size(73, 21)
        Me._cboOpt_0.TabIndex = 6
        '
        '_chkOpt_2
        '
        Me._chkOpt_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_2, CType(2, Short))
        Me._chkOpt_2.Location = New System.Drawing.Point(12, 72)
        Me._chkOpt_2.Name = "_chkOpt_2"
        Me._chkOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_2.Size = New System.Drawing.Size(260, 16)
        Me._chkOpt_2.TabIndex = 5
        Me._chkOpt_2.Text = "Isothermal Chromatography Operation"
        Me._chkOpt_2.UseVisualStyleBackColor = False
        '
        '_chkOpt_1
        '
        Me._chkOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_1, CType(1, Short))
        Me._chkOpt_1.Location = New System.Drawing.Point(12, 56)
        Me._chkOpt_1.Name = "_chkOpt_1"
        Me._chkOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_1.Size = New System.Drawing.Size(187, 16)
        Me._chkOpt_1.TabIndex = 3
        Me._chkOpt_1.Text = "Is Dynamics Reverse Flow"
        Me._chkOpt_1.UseVisualStyleBackColor = False
        '
        '_chkOpt_0
        '
        Me._chkOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpt.SetIndex(Me._chkOpt_0, CType(0, Short))
        Me._chkOpt_0.Location = New System.Drawing.Point(12, 40)
        Me._chkOpt_0.Name = "_chkOpt_0"
        Me._chkOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_0.Size = New System.Drawing.Size(187, 16)
        Me._chkOpt_0.TabIndex = 2
        Me._chkOpt_0.Text = "Is Dynamics Pressure Driven"
        Me._chkOpt_0.UseVisualStyleBackColor = False
        '
        '_cmdMain_1
        '
        Me._cmdMain_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdMain_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdMain_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMain.SetIndex(Me._cmdMain_1, CType(1, Short))
        Me._cmdMain_1.Location = New System.Drawing.Point(220, 44)
        Me._cmdMain_1.Name = "_cmdMain_1"
        Me._cmdMain_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdMain_1.Size = New System.Drawing.Size(97, 25)
        Me._cmdMain_1.TabIndex = 1
        Me._cmdMain_1.Text = "Help"
        Me._cmdMain_1.UseVisualStyleBackColor = False
        '
        '_lblOpt_0
        '
        Me._lblOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.SetIndex(Me._lblOpt_0, CType(0, Short))
        Me._lblOpt_0.Location = New System.Drawing.Point(12, 20)
        Me._lblOpt_0.Name = "_lblOpt_0"
        Me._lblOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOpt_0.Size = New System.Drawing.Size(157, 13)
        Me._lblOpt_0.TabIndex = 4
        Me._lblOpt_0.Text = "Dynamics Property Mode:"
        '
        'AdInConn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "AdInConn"
        Me.Size = New System.Drawing.Size(341, 103)
        Me.fraMain.ResumeLayout(False)
        CType(Me.cboOpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
