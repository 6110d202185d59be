<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chrom_InjectFeed
    Inherits UserControlBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        IsInitializing = True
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdOpenAcc As System.Windows.Forms.Button
    Friend WithEvents cmdOpenResults As System.Windows.Forms.Button
    Friend WithEvents cmdOpenSpecify As System.Windows.Forms.Button
    Friend WithEvents cboFeedSpec As System.Windows.Forms.ComboBox
    Friend WithEvents lblFeedSpec As System.Windows.Forms.Label
    Friend WithEvents fraOption As System.Windows.Forms.GroupBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.cmdOpenAcc = New System.Windows.Forms.Button()
        Me.cmdOpenResults = New System.Windows.Forms.Button()
        Me.cmdOpenSpecify = New System.Windows.Forms.Button()
        Me.fraOption = New System.Windows.Forms.GroupBox()
        Me.cboFeedSpec = New System.Windows.Forms.ComboBox()
        Me.lblFeedSpec = New System.Windows.Forms.Label()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.fraMain.SuspendLayout()
        Me.fraOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.cmdOpenAcc)
        Me.fraMain.Controls.Add(Me.cmdOpenResults)
        Me.fraMain.Controls.Add(Me.cmdOpenSpecify)
        Me.fraMain.Controls.Add(Me.fraOption)
        Me.fraMain.Controls.Add(Me.cmdHelp)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Margin = New System.Windows.Forms.Padding(0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(477, 144)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'cmdOpenAcc
        '
        Me.cmdOpenAcc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpenAcc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpenAcc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpenAcc.Location = New System.Drawing.Point(372, 78)
        Me.cmdOpenAcc.Name = "cmdOpenAcc"
        Me.cmdOpenAcc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpenAcc.Size = New System.Drawing.Size(97, 25)
        Me.cmdOpenAcc.TabIndex = 7
        Me.cmdOpenAcc.Text = "Accumulation"
        Me.cmdOpenAcc.UseVisualStyleBackColor = False
        '
        'cmdOpenResults
        '
        Me.cmdOpenResults.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpenResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpenResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpenResults.Location = New System.Drawing.Point(372, 48)
        Me.cmdOpenResults.Name = "cmdOpenResults"
        Me.cmdOpenResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpenResults.Size = New System.Drawing.Size(97, 25)
        Me.cmdOpenResults.TabIndex = 6
        Me.cmdOpenResults.Text = "Results"
        Me.cmdOpenResults.UseVisualStyleBackColor = False
        '
        'cmdOpenSpecify
        '
        Me.cmdOpenSpecify.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpenSpecify.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpenSpecify.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpenSpecify.Location = New System.Drawing.Point(372, 18)
        Me.cmdOpenSpecify.Name = "cmdOpenSpecify"
        Me.cmdOpenSpecify.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpenSpecify.Size = New System.Drawing.Size(97, 25)
        Me.cmdOpenSpecify.TabIndex = 5
        Me.cmdOpenSpecify.Text = "Specify"
        Me.cmdOpenSpecify.UseVisualStyleBackColor = False
        '
        'fraOption
        '
        Me.fraOption.BackColor = System.Drawing.SystemColors.Control
        Me.fraOption.Controls.Add(Me.cboFeedSpec)
        Me.fraOption.Controls.Add(Me.lblFeedSpec)
        Me.fraOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOption.Location = New System.Drawing.Point(6, 12)
        Me.fraOption.Name = "fraOption"
        Me.fraOption.Padding = New System.Windows.Forms.Padding(0)
        Me.fraOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOption.Size = New System.Drawing.Size(361, 67)
        Me.fraOption.TabIndex = 2
        Me.fraOption.TabStop = False
        Me.fraOption.Text = "Injected Material"
        '
        'cboFeedSpec
        '
        Me.cboFeedSpec.BackColor = System.Drawing.SystemColors.Window
        Me.cboFeedSpec.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFeedSpec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeedSpec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFeedSpec.Location = New System.Drawing.Point(168, 24)
        Me.cboFeedSpec.Name = "cboFeedSpec"
        Me.cboFeedSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFeedSpec.Size = New System.Drawing.Size(185, 21)
        Me.cboFeedSpec.TabIndex = 3
        Me.cboFeedSpec.TabStop = False
        '
        'lblFeedSpec
        '
        Me.lblFeedSpec.BackColor = System.Drawing.SystemColors.Control
        Me.lblFeedSpec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFeedSpec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFeedSpec.Location = New System.Drawing.Point(8, 26)
        Me.lblFeedSpec.Name = "lblFeedSpec"
        Me.lblFeedSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFeedSpec.Size = New System.Drawing.Size(230, 17)
        Me.lblFeedSpec.TabIndex = 4
        Me.lblFeedSpec.Text = "Injected material specification"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(372, 108)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(97, 25)
        Me.cmdHelp.TabIndex = 1
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'Chrom_InjectFeed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "Chrom_InjectFeed"
        Me.Size = New System.Drawing.Size(489, 150)
        Me.fraMain.ResumeLayout(False)
        Me.fraOption.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
