Imports System.Windows.Forms
Namespace TriangleTheory
Partial Class DisplayLangmuir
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

    'Required by the Windows Form Designer
    Public components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCompA As System.Windows.Forms.Label
    Friend WithEvents lblCompB As System.Windows.Forms.Label
    Friend WithEvents txtqmA As System.Windows.Forms.TextBox
    Friend WithEvents txtqmB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtbB As System.Windows.Forms.TextBox
    Friend WithEvents txtbA As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCompA = New System.Windows.Forms.Label()
        Me.txtqmA = New System.Windows.Forms.TextBox()
        Me.txtqmB = New System.Windows.Forms.TextBox()
        Me.lblCompB = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtbB = New System.Windows.Forms.TextBox()
        Me.txtbA = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Capacity qm"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompA
        '
        Me.lblCompA.Location = New System.Drawing.Point(128, 8)
        Me.lblCompA.Name = "lblCompA"
        Me.lblCompA.Size = New System.Drawing.Size(124, 20)
        Me.lblCompA.TabIndex = 6
        Me.lblCompA.Text = "A:"
        Me.lblCompA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtqmA
        '
        Me.txtqmA.AcceptsReturn = True
        Me.txtqmA.AcceptsTab = True
        Me.txtqmA.Location = New System.Drawing.Point(128, 32)
        Me.txtqmA.Name = "txtqmA"
        Me.txtqmA.Size = New System.Drawing.Size(124, 20)
        Me.txtqmA.TabIndex = 1
        Me.txtqmA.Text = "1.2345678"
        '
        'txtqmB
        '
        Me.txtqmB.AcceptsReturn = True
        Me.txtqmB.AcceptsTab = True
        Me.txtqmB.Location = New System.Drawing.Point(256, 32)
        Me.txtqmB.Name = "txtqmB"
        Me.txtqmB.Size = New System.Drawing.Size(124, 20)
        Me.txtqmB.TabIndex = 3
        Me.txtqmB.Text = "1.2345678"
        '
        'lblCompB
        '
        Me.lblCompB.Location = New System.Drawing.Point(256, 8)
        Me.lblCompB.Name = "lblCompB"
        Me.lblCompB.Size = New System.Drawing.Size(124, 20)
        Me.lblCompB.TabIndex = 5
        Me.lblCompB.Text = "B:"
        Me.lblCompB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Kinetic Factor b (l/g)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtbB
        '
        Me.txtbB.AcceptsReturn = True
        Me.txtbB.AcceptsTab = True
        Me.txtbB.Location = New System.Drawing.Point(256, 56)
        Me.txtbB.Name = "txtbB"
        Me.txtbB.Size = New System.Drawing.Size(124, 20)
        Me.txtbB.TabIndex = 4
        Me.txtbB.Text = "1.2345678"
        '
        'txtbA
        '
        Me.txtbA.AcceptsReturn = True
        Me.txtbA.AcceptsTab = True
        Me.txtbA.Location = New System.Drawing.Point(128, 56)
        Me.txtbA.Name = "txtbA"
        Me.txtbA.Size = New System.Drawing.Size(124, 20)
        Me.txtbA.TabIndex = 2
        Me.txtbA.Text = "1.2345678"
        '
        'DisplayLangmuir
        '
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCompA)
        Me.Controls.Add(Me.txtqmA)
        Me.Controls.Add(Me.txtqmB)
        Me.Controls.Add(Me.lblCompB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtbB)
        Me.Controls.Add(Me.txtbA)
        Me.Name = "DisplayLangmuir"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
