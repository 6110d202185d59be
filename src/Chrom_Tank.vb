' Supplies the panel for one flowsheet object: it picks a help topic from the object's type name,
' runs a flowsheet-wide check when shown, and opens Specify, Results or Initials views from its
' buttons. Option Compare Text makes the Like matches below case-insensitive.
Option Compare Text

Imports VALDETOR.FlowsheetSolver

<System.Drawing.ToolboxBitmap(GetType(Chrom_Tank), "Chrom_Tank.ToolboxBitmap"), _
System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Tank")> _
Partial Public Class Chrom_Tank
    Inherits UserControlBase

    Public Event ControlContextChange()

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get

            ' The "_r_" patterns are tested first because "chrom*" and "ionx*" would also match
            ' them, so "chrom_r_a" gets 1531, not 361.
            If ControlContext.TypeName Like "chrom_r_*" Then
                HelpID = 1531
            ElseIf ControlContext.TypeName Like "chrom*" Then
                HelpID = 361
            ElseIf ControlContext.TypeName Like "ionx_r_*" Then
                HelpID = 1562
            ElseIf ControlContext.TypeName Like "ionx*" Then
                HelpID = 369
            Else
                HelpID = MyBase.HelpID
            End If

        End Get
    End Property

    Protected Overrides Sub UserControl_Show()

        ' Guards the chain through ControlContext.Application below.
        If ControlContext Is Nothing Then Exit Sub

        Application.DoEvents()

        Misc.BaseGlobalCheck(ControlContext.Application.Simulation.Flowsheet)

    End Sub

    Public Overrides Property ControlContext() As Object
        Get
            Return MyBase.ControlContext
        End Get

        Set(value As Object)
            MyBase.ControlContext = value
            ' Raised after the base setter, so handlers read the new context.
            RaiseEvent ControlContextChange()
        End Set
    End Property

    Private Sub cmdButtons_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdButtons.Click
        Dim Index As Short = cmdButtons.GetIndex(CType(eventSender, System.Windows.Forms.Button))
        Dim FormViewName As String = String.Empty

        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Button 2 opens help and leaves FormViewName empty, so the next Select skips launching
        ' for it.
        Select Case Index
            Case 0 : FormViewName = "Specify"
            Case 3 : FormViewName = "Initials"
            Case 1 : FormViewName = "Results"
            Case 2 : Call OpenHelp()
        End Select

        Select Case Index
            Case 0, 1, 3
                ' For button 3 this launches the object's path followed by ".Initials".
                Simulation.LaunchFormView(ControlContext.GetPath & "." & FormViewName)
        End Select

        fraMain.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
End Class
