Namespace TriangleTheory
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisplayBiLangmuir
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCompA As System.Windows.Forms.Label
    Friend WithEvents lblCompB As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtqm1A As System.Windows.Forms.TextBox
    Friend WithEvents txtqm1B As System.Windows.Forms.TextBox
    Friend WithEvents txtb1B As System.Windows.Forms.TextBox
    Friend WithEvents txtb1A As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtqm2A As System.Windows.Forms.TextBox
    Friend WithEvents txtqm2B As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtb2B As System.Windows.Forms.TextBox
    Friend WithEvents txtb2A As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCompA = New System.Windows.Forms.Label()
        Me.txtqm1A = New System.Windows.Forms.TextBox()
        Me.txtqm1B = New System.Windows.Forms.TextBox()
        Me.lblCompB = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtb1B = New System.Windows.Forms.TextBox()
        Me.txtb1A = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtqm2A = New System.Windows.Forms.TextBox()
        Me.txtqm2B = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtb2B = New System.Windows.Forms.TextBox()
        Me.txtb2A = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Capacity qm"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompA
        '
        Me.lblCompA.Location = New System.Drawing.Point(128, 4)
        Me.lblCompA.Name = "lblCompA"
        Me.lblCompA.Size = New System.Drawing.Size(124, 20)
        Me.lblCompA.TabIndex = 13
        Me.lblCompA.Text = "A:"
        Me.lblCompA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtqm1A
        '
        Me.txtqm1A.AcceptsReturn = True
        Me.txtqm1A.AcceptsTab = True
        Me.txtqm1A.Location = New System.Drawing.Point(128, 28)
        Me.txtqm1A.Name = "txtqm1A"
        Me.txtqm1A.Size = New System.Drawing.Size(124, 20)
        Me.txtqm1A.TabIndex = 1
        Me.txtqm1A.Text = "1.2345678"
        '
        'txtqm1B
        '
        Me.txtqm1B.AcceptsReturn = True
        Me.txtqm1B.AcceptsTab = True
        Me.txtqm1B.Location = New System.Drawing.Point(256, 28)
        Me.txtqm1B.Name = "txtqm1B"
        Me.txtqm1B.Size = New System.Drawing.Size(124, 20)
        Me.txtqm1B.TabIndex = 5
        Me.txtqm1B.Text = "1.2345678"
        '
        'lblCompB
        '
        Me.lblCompB.Location = New System.Drawing.Point(256, 4)
        Me.lblCompB.Name = "lblCompB"
        Me.lblCompB.Size = New System.Drawing.Size(124, 20)
        Me.lblCompB.TabIndex = 12
        Me.lblCompB.Text = "B:"
        Me.lblCompB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Kinetic Factor b (l/g)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtb1B
        '
        Me.txtb1B.AcceptsReturn = True
        Me.txtb1B.AcceptsTab = True
        Me.txtb1B.Location = New System.Drawing.Point(256, 52)
        Me.txtb1B.Name = "txtb1B"
        Me.txtb1B.Size = New System.Drawing.Size(124, 20)
        Me.txtb1B.TabIndex = 6
        Me.txtb1B.Text = "1.2345678"
        '
        'txtb1A
        '
        Me.txtb1A.AcceptsReturn = True
        Me.txtb1A.AcceptsTab = True
        Me.txtb1A.Location = New System.Drawing.Point(128, 52)
        Me.txtb1A.Name = "txtb1A"
        Me.txtb1A.Size = New System.Drawing.Size(124, 20)
        Me.txtb1A.TabIndex = 2
        Me.txtb1A.Text = "1.2345678"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Capacity qm"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtqm2A
        '
        Me.txtqm2A.AcceptsReturn = True
        Me.txtqm2A.AcceptsTab = True
        Me.txtqm2A.Location = New System.Drawing.Point(128, 100)
        Me.txtqm2A.Name = "txtqm2A"
        Me.txtqm2A.Size = New System.Drawing.Size(124, 20)
        Me.txtqm2A.TabIndex = 3
        Me.txtqm2A.Text = "1.2345678"
        '
        'txtqm2B
        '
        Me.txtqm2B.AcceptsReturn = True
        Me.txtqm2B.AcceptsTab = True
        Me.txtqm2B.Location = New System.Drawing.Point(256, 100)
        Me.txtqm2B.Name = "txtqm2B"
        Me.txtqm2B.Size = New System.Drawing.Size(124, 20)
        Me.txtqm2B.TabIndex = 7
        Me.txtqm2B.Text = "1.2345678"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Kinetic Factor b (l/g)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtb2B
        '
        Me.txtb2B.AcceptsReturn = True
        Me.txtb2B.AcceptsTab = True
        Me.txtb2B.Location = New System.Drawing.Point(256, 124)
        Me.txtb2B.Name = "txtb2B"
        Me.txtb2B.Size = New System.Drawing.Size(124, 20)
        Me.txtb2B.TabIndex = 8
        Me.txtb2B.Text = "1.2345678"
        '
        'txtb2A
        '
        Me.txtb2A.AcceptsReturn = True
        Me.txtb2A.AcceptsTab = True
        Me.txtb2A.Location = New System.Drawing.Point(128, 124)
        Me.txtb2A.Name = "txtb2A"
        Me.txtb2A.Size = New System.Drawing.Size(124, 20)
        Me.txtb2A.TabIndex = 4
        Me.txtb2A.Text = "1.2345678"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Site 1"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Site 2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DisplayBiLangmuir
        '
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtqm2A)
        Me.Controls.Add(Me.txtqm2B)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtb2B)
        Me.Controls.Add(Me.txtb2A)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCompA)
        Me.Controls.Add(Me.txtqm1A)
        Me.Controls.Add(Me.txtqm1B)
        Me.Controls.Add(Me.lblCompB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtb1B)
        Me.Controls.Add(Me.txtb1A)
        Me.Controls.Add(Me.Label6)
        Me.Name = "DisplayBiLangmuir"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
