Namespace TriangleTheory
Partial Class DisplayStiochiometric
    Inherits DisplayIsotherm

#Region "Windows Form Designer generated code"
    'Dispose Overrides
    'Clean up any resources being used.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'This method is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCompA As System.Windows.Forms.Label
    Friend WithEvents lblCompB As System.Windows.Forms.Label
    Friend WithEvents txtKA As System.Windows.Forms.TextBox
    Friend WithEvents txtKB As System.Windows.Forms.TextBox
    Friend WithEvents txtKD As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtqm As System.Windows.Forms.TextBox
    Friend WithEvents cboDesorbComp As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCompA = New System.Windows.Forms.Label()
        Me.txtKA = New System.Windows.Forms.TextBox()
        Me.txtKB = New System.Windows.Forms.TextBox()
        Me.lblCompB = New System.Windows.Forms.Label()
        Me.txtKD = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtqm = New System.Windows.Forms.TextBox()
        Me.cboDesorbComp = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Equilibrium Constant K"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompA
        '
        Me.lblCompA.Location = New System.Drawing.Point(136, 36)
        Me.lblCompA.Name = "lblCompA"
        Me.lblCompA.Size = New System.Drawing.Size(92, 20)
        Me.lblCompA.TabIndex = 13
        Me.lblCompA.Text = "A:"
        Me.lblCompA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKA
        '
        Me.txtKA.AcceptsReturn = True
        Me.txtKA.AcceptsTab = True
        Me.txtKA.Location = New System.Drawing.Point(136, 60)
        Me.txtKA.Name = "txtKA"
        Me.txtKA.Size = New System.Drawing.Size(92, 20)
        Me.txtKA.TabIndex = 2
        Me.txtKA.Text = "1.2345678"
        '
        'txtKB
        '
        Me.txtKB.AcceptsReturn = True
        Me.txtKB.AcceptsTab = True
        Me.txtKB.Location = New System.Drawing.Point(232, 60)
        Me.txtKB.Name = "txtKB"
        Me.txtKB.Size = New System.Drawing.Size(92, 20)
        Me.txtKB.TabIndex = 3
        Me.txtKB.Text = "1.2345678"
        '
        'lblCompB
        '
        Me.lblCompB.Location = New System.Drawing.Point(232, 36)
        Me.lblCompB.Name = "lblCompB"
        Me.lblCompB.Size = New System.Drawing.Size(92, 20)
        Me.lblCompB.TabIndex = 12
        Me.lblCompB.Text = "B:"
        Me.lblCompB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKD
        '
        Me.txtKD.AcceptsReturn = True
        Me.txtKD.AcceptsTab = True
        Me.txtKD.Location = New System.Drawing.Point(328, 60)
        Me.txtKD.Name = "txtKD"
        Me.txtKD.Size = New System.Drawing.Size(92, 20)
        Me.txtKD.TabIndex = 3
        Me.txtKD.Text = "1.2345678"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(256, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Adsorbed Saturation Concentration qm"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtqm
        '
        Me.txtqm.AcceptsReturn = True
        Me.txtqm.AcceptsTab = True
        Me.txtqm.Location = New System.Drawing.Point(264, 8)
        Me.txtqm.Name = "txtqm"
        Me.txtqm.Size = New System.Drawing.Size(92, 20)
        Me.txtqm.TabIndex = 1
        Me.txtqm.Text = "1.2345678"
        '
        'cboDesorbComp
        '
        Me.cboDesorbComp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesorbComp.Location = New System.Drawing.Point(328, 36)
        Me.cboDesorbComp.Name = "cboDesorbComp"
        Me.cboDesorbComp.Size = New System.Drawing.Size(92, 21)
        Me.cboDesorbComp.TabIndex = 15
        '
        'DisplayStiochiometric
        '
        Me.Controls.Add(Me.cboDesorbComp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCompA)
        Me.Controls.Add(Me.txtKA)
        Me.Controls.Add(Me.txtKB)
        Me.Controls.Add(Me.lblCompB)
        Me.Controls.Add(Me.txtKD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtqm)
        Me.Name = "DisplayStiochiometric"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
