<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chrom_CarouselStream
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
    Friend WithEvents _cmdColumn_0 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.frmGeneral = New System.Windows.Forms.GroupBox
        Me._cmdColumn_0 = New System.Windows.Forms.Button
        Me._cboColumn_0 = New System.Windows.Forms.ComboBox
        Me._cmdColumn_1 = New System.Windows.Forms.Button
        Me._cboColumn_1 = New System.Windows.Forms.ComboBox
        Me._lblColumn_0 = New System.Windows.Forms.Label
        Me._lblColumn_1 = New System.Windows.Forms.Label
        Me.cboColumn = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cmdColumn = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblColumn = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.fraMain.SuspendLayout()
        Me.frmGeneral.SuspendLayout()
        CType(Me.cboColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.frmGeneral)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(281, 97)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'frmGeneral
        '
        Me.frmGeneral.BackColor = System.Drawing.SystemColors.Control
        Me.frmGeneral.Controls.Add(Me._cmdColumn_0)
        Me.frmGeneral.Controls.Add(Me._cboColumn_0)
        Me.frmGeneral.Controls.Add(Me._cmdColumn_1)
        Me.frmGeneral.Controls.Add(Me._cboColumn_1)
        Me.frmGeneral.Controls.Add(Me._lblColumn_0)
        Me.frmGeneral.Controls.Add(Me._lblColumn_1)
        Me.frmGeneral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmGeneral.Location = New System.Drawing.Point(4, 12)
        Me.frmGeneral.Name = "frmGeneral"
        Me.frmGeneral.Padding = New System.Windows.Forms.Padding(0)
        Me.frmGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmGeneral.Size = New System.Drawing.Size(273, 77)
        Me.frmGeneral.TabIndex = 1
        Me.frmGeneral.TabStop = False
        Me.frmGeneral.Text = "Internal Streams"
        '
        '_cmdColumn_0
        '
        Me._cmdColumn_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdColumn_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdColumn_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColumn.SetIndex(Me._cmdColumn_0, CType(0, Short))
        Me._cmdColumn_0.Location = New System.Drawing.Point(196, 16)
        Me._cmdColumn_0.Name = "_cmdColumn_0"
        Me._cmdColumn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdColumn_0.Size = New System.Drawing.Size(65, 21)
        Me._cmdColumn_0.TabIndex = 7
        Me._cmdColumn_0.Text = "Open"
        Me._cmdColumn_0.UseVisualStyleBackColor = False
        '
        '_cboColumn_0
        '
        Me._cboColumn_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboColumn_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboColumn_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboColumn_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboColumn.SetIndex(Me._cboColumn_0, CType(0, Short))
        Me._cboColumn_0.Location = New System.Drawing.Point(144, 16)
        Me._cboColumn_0.Name = "_cboColumn_0"
        Me._cboColumn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboColumn_0.Size = New System.Drawing.Size(49, 21)
        Me._cboColumn_0.TabIndex = 6
        '
        '_cmdColumn_1
        '
        Me._cmdColumn_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdColumn_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdColumn_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColumn.SetIndex(Me._cmdColumn_1, CType(1, Short))
        Me._cmdColumn_1.Location = New System.Drawing.Point(196, 40)
        Me._cmdColumn_1.Name = "_cmdColumn_1"
        Me._cmdColumn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdColumn_1.Size = New System.Drawing.Size(65, 21)
        Me._cmdColumn_1.TabIndex = 4
        Me._cmdColumn_1.Text = "Open"
        Me._cmdColumn_1.UseVisualStyleBackColor = False
        '
        '_cboColumn_1
        '
        Me._cboColumn_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboColumn_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboColumn_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboColumn_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboColumn.SetIndex(Me._cboColumn_1, CType(1, Short))
        Me._cboColumn_1.Location = New System.Drawing.Point(144, 40)
        Me._cboColumn_1.Name = "_cboColumn_1"
        Me._cboColumn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboColumn_1.Size = New System.Drawing.Size(49, 21)
        Me._cboColumn_1.TabIndex = 3
        '
        '_lblColumn_0
        '
        Me._lblColumn_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblColumn_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColumn_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumn.SetIndex(Me._lblColumn_0, CType(0, Short))
        Me._lblColumn_0.Location = New System.Drawing.Point(8, 20)
        Me._lblColumn_0.Name = "_lblColumn_0"
        Me._lblColumn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColumn_0.Size = New System.Drawing.Size(158, 13)
        Me._lblColumn_0.TabIndex = 5
        Me._lblColumn_0.Text = "Column Inlet Stream/Void"
        '
        '_lblColumn_1
        '
        Me._lblColumn_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblColumn_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblColumn_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumn.SetIndex(Me._lblColumn_1, CType(1, Short))
        Me._lblColumn_1.Location = New System.Drawing.Point(8, 44)
        Me._lblColumn_1.Name = "_lblColumn_1"
        Me._lblColumn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblColumn_1.Size = New System.Drawing.Size(158, 13)
        Me._lblColumn_1.TabIndex = 2
        Me._lblColumn_1.Text = "Column Outlet Stream/Void"
        '
        'Chrom_CarouselStream
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "Chrom_CarouselStream"
        Me.Size = New System.Drawing.Size(293, 103)
        Me.fraMain.ResumeLayout(False)
        Me.frmGeneral.ResumeLayout(False)
        CType(Me.cboColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents frmGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents cboColumn As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Friend WithEvents _cboColumn_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmdColumn_1 As System.Windows.Forms.Button
    Friend WithEvents _cboColumn_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdColumn As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Friend WithEvents lblColumn As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents _lblColumn_0 As System.Windows.Forms.Label
    Friend WithEvents _lblColumn_1 As System.Windows.Forms.Label
End Class
