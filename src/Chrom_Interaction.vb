' The control chooses a help topic from its context object's type name, raises
' ControlContextChange on every context assignment, runs a global flowsheet check when shown, and
' maps its indexed buttons to the Specify view, the Results view or help.
Option Compare Text

Imports ChromDotNet

Partial Public Class Chrom_Interaction
    Inherits UserControlBase

#Region " Public Events "

    Public Event ControlContextChange()

#End Region

#Region " Protected Methods "

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get

            ' Option Compare Text makes these Like tests case-insensitive, and a name matching
            ' "chrom*" never reaches the "ionx*" test.
            If ControlContext.TypeName Like "chrom*" Then
                Return 359
            ElseIf ControlContext.TypeName Like "ionx*" Then
                Return 367
            Else
                Return MyBase.HelpID

            End If

        End Get
    End Property

    Protected Overrides Sub UserControl_Show()

        ' Nothing is checked until a context has been assigned.
        If ControlContext Is Nothing Then Exit Sub
        System.Windows.Forms.Application.DoEvents()

        ' Do a Global Check
        VALDETOR.Misc.BaseGlobalCheck(Flowsheet)
    End Sub

#End Region

#Region " Public Properties "

    Public Overrides Property ControlContext() As Object
        Get

            Return MyBase.ControlContext
        End Get
        Set(ByVal Value As Object)

            MyBase.ControlContext = Value
            ' Raised after the base setter runs, so handlers read the new context.
            RaiseEvent ControlContextChange()

        End Set
    End Property

#End Region

#Region "Event Handlers"

    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        Dim Index As Short = cmdButtons.GetIndex(eventSender)

        Dim ViewName As String = String.Empty
        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Select Case Index
            Case 0 ' Specify
                ViewName = "Specify"
            Case 1 ' Results
                ViewName = "Results"
            Case 2 ' Help
                OpenHelp()
        End Select

        ' Only indices 0 and 1 open a view; for example, a context path "A.B" with index 1
        ' launches "A.B.Results".
        If Index >= 0 AndAlso Index <= 1 Then Simulation.LaunchFormView(ControlContext.GetPath & "." & ViewName)
        fraMain.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

#End Region

End Class
