Namespace TriangleTheory
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisplayLinear
    Inherits VALDETOR.TriangleTheory.DisplayIsotherm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtLinearHA As System.Windows.Forms.TextBox
    Friend WithEvents txtLinearHB As System.Windows.Forms.TextBox
    Friend WithEvents lblCompA As System.Windows.Forms.Label
    Friend WithEvents lblCompB As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtLinearHA = New System.Windows.Forms.TextBox()
        Me.txtLinearHB = New System.Windows.Forms.TextBox()
        Me.lblCompA = New System.Windows.Forms.Label()
        Me.lblCompB = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtLinearHA
        '
        Me.txtLinearHA.AcceptsReturn = True
        Me.txtLinearHA.AcceptsTab = True
        Me.txtLinearHA.Location = New System.Drawing.Point(128, 32)
        Me.txtLinearHA.Name = "txtLinearHA"
        Me.txtLinearHA.Size = New System.Drawing.Size(124, 20)
        Me.txtLinearHA.TabIndex = 1
        Me.txtLinearHA.Text = "1.2345678"
        '
        'txtLinearHB
        '
        Me.txtLinearHB.AcceptsReturn = True
        Me.txtLinearHB.AcceptsTab = True
        Me.txtLinearHB.Location = New System.Drawing.Point(256, 32)
        Me.txtLinearHB.Name = "txtLinearHB"
        Me.txtLinearHB.Size = New System.Drawing.Size(124, 20)
        Me.txtLinearHB.TabIndex = 2
        Me.txtLinearHB.Text = "1.2345678"
        '
        'lblCompA
        '
        Me.lblCompA.Location = New System.Drawing.Point(128, 8)
        Me.lblCompA.Name = "lblCompA"
        Me.lblCompA.Size = New System.Drawing.Size(124, 20)
        Me.lblCompA.TabIndex = 1
        Me.lblCompA.Text = "A:"
        Me.lblCompA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompB
        '
        Me.lblCompB.Location = New System.Drawing.Point(256, 8)
        Me.lblCompB.Name = "lblCompB"
        Me.lblCompB.Size = New System.Drawing.Size(124, 20)
        Me.lblCompB.TabIndex = 1
        Me.lblCompB.Text = "B:"
        Me.lblCompB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Henry Constant H"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DisplayLinear
        '
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCompA)
        Me.Controls.Add(Me.txtLinearHA)
        Me.Controls.Add(Me.txtLinearHB)
        Me.Controls.Add(Me.lblCompB)
        Me.Name = "DisplayLinear"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
