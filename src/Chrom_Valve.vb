' A valve control that picks a help topic from its context's type name, checks the flowsheet when
' shown, announces each context assignment, and sends its buttons to form views or help. Text
' comparison makes the Like patterns case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports ChromatographyShared
Imports ChromMatGlobals

<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Valve"), System.Drawing.ToolboxBitmap(GetType(Chrom_Valve), "Chrom_Valve.ToolboxBitmap")> Partial Public Class Chrom_Valve
    Inherits UserControlBase
    Public Event ControlContextChange()

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            ' The "_r_" patterns are tested first because "chrom*" and "ionx*" would also match
            ' those names; e.g. "CHROM_R_X" gives 1539, while "chromA" gives 365.
            If ControlContext.TypeName Like "chrom_r_*" Then
                Return 1539
            ElseIf ControlContext.TypeName Like "chrom*" Then
                Return 365
            ElseIf ControlContext.TypeName Like "ionx_r_*" Then
                Return 1570
            ElseIf ControlContext.TypeName Like "ionx*" Then
                Return 374
            Else
                Return MyBase.HelpID
            End If
        End Get
    End Property

    Protected Overrides Sub UserControl_Show()
        ' Shown before a context is set, the control skips the flowsheet check.
        If ControlContext Is Nothing Then Exit Sub
        System.Windows.Forms.Application.DoEvents()
        BaseGlobalCheck(ControlContext.Application.Simulation.Flowsheet)
    End Sub

    Public Overrides Property ControlContext() As Object
        Get
            Return MyBase.ControlContext
        End Get
        Set(ByVal Value As Object)
            MyBase.ControlContext = Value
            RaiseEvent ControlContextChange()
        End Set
    End Property

    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        ' Buttons 0 and 1 open the Specify or Results view under the context path, e.g. path P
        ' gives "P.Specify"; button 2 only opens help.
        Dim Index As Short = cmdButtons.GetIndex(eventSender)
        Dim ss As String = String.Empty


        fraMain.Cursor = Cursors.WaitCursor
        Select Case Index
            Case 0 : ss = "Specify"
            Case 1 : ss = "Results"
            Case 2 : OpenHelp()
        End Select

        Select Case Index
            Case 0 To 1
                Call Simulation.LaunchFormView(ControlContext.GetPath & "." & ss)
        End Select
        fraMain.Cursor = Cursors.Default

    End Sub

End Class
