Namespace TriangleTheory
Partial Class DisplayModifiedLangmuir
    Inherits VALDETOR.TriangleTheory.DisplayIsotherm

    'UserControl overrides dispose to clean up the component list.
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
    Friend WithEvents txtqmA As System.Windows.Forms.TextBox
    Friend WithEvents txtqmB As System.Windows.Forms.TextBox
    Friend WithEvents lblCompB As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtbB As System.Windows.Forms.TextBox
    Friend WithEvents txtbA As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLambda As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCompA = New System.Windows.Forms.Label()
        Me.txtqmA = New System.Windows.Forms.TextBox()
        Me.txtqmB = New System.Windows.Forms.TextBox()
        Me.lblCompB = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtbB = New System.Windows.Forms.TextBox()
        Me.txtbA = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLambda = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Capacity qm"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompA
        '
        Me.lblCompA.Location = New System.Drawing.Point(128, 40)
        Me.lblCompA.Name = "lblCompA"
        Me.lblCompA.Size = New System.Drawing.Size(124, 20)
        Me.lblCompA.TabIndex = 13
        Me.lblCompA.Text = "A:"
        Me.lblCompA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtqmA
        '
        Me.txtqmA.AcceptsReturn = True
        Me.txtqmA.AcceptsTab = True
        Me.txtqmA.Location = New System.Drawing.Point(128, 64)
        Me.txtqmA.Name = "txtqmA"
        Me.txtqmA.Size = New System.Drawing.Size(124, 20)
        Me.txtqmA.TabIndex = 2
        Me.txtqmA.Text = "1.2345678"
        '
        'txtqmB
        '
        Me.txtqmB.AcceptsReturn = True
        Me.txtqmB.AcceptsTab = True
        Me.txtqmB.Location = New System.Drawing.Point(256, 64)
        Me.txtqmB.Name = "txtqmB"
        Me.txtqmB.Size = New System.Drawing.Size(124, 20)
        Me.txtqmB.TabIndex = 4
        Me.txtqmB.Text = "1.2345678"
        '
        'lblCompB
        '
        Me.lblCompB.Location = New System.Drawing.Point(256, 40)
        Me.lblCompB.Name = "lblCompB"
        Me.lblCompB.Size = New System.Drawing.Size(124, 20)
        Me.lblCompB.TabIndex = 12
        Me.lblCompB.Text = "B:"
        Me.lblCompB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Kinetic Factor b (l/g)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtbB
        '
        Me.txtbB.AcceptsReturn = True
        Me.txtbB.AcceptsTab = True
        Me.txtbB.Location = New System.Drawing.Point(256, 88)
        Me.txtbB.Name = "txtbB"
        Me.txtbB.Size = New System.Drawing.Size(124, 20)
        Me.txtbB.TabIndex = 5
        Me.txtbB.Text = "1.2345678"
        '
        'txtbA
        '
        Me.txtbA.AcceptsReturn = True
        Me.txtbA.AcceptsTab = True
        Me.txtbA.Location = New System.Drawing.Point(128, 88)
        Me.txtbA.Name = "txtbA"
        Me.txtbA.Size = New System.Drawing.Size(124, 20)
        Me.txtbA.TabIndex = 3
        Me.txtbA.Text = "1.2345678"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Linear lambda"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLambda
        '
        Me.txtLambda.AcceptsReturn = True
        Me.txtLambda.AcceptsTab = True
        Me.txtLambda.Location = New System.Drawing.Point(128, 8)
        Me.txtLambda.Name = "txtLambda"
        Me.txtLambda.Size = New System.Drawing.Size(124, 20)
        Me.txtLambda.TabIndex = 1
        Me.txtLambda.Text = "1.2345678"
        '
        'DisplayModifiedLangmuir
        '
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCompA)
        Me.Controls.Add(Me.txtqmA)
        Me.Controls.Add(Me.txtqmB)
        Me.Controls.Add(Me.lblCompB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtbB)
        Me.Controls.Add(Me.txtbA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLambda)
        Me.Name = "DisplayModifiedLangmuir"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
