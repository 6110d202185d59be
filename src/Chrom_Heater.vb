Option Compare Text

#Region "Imports"
Imports ChemSep3
Imports ChemSep3.Thermo
#End Region

<System.Drawing.ToolboxBitmap(GetType(Chrom_Heater), "Chrom_Heater.ToolboxBitmap")> _
<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Heater")> _
Public Class Chrom_Heater
    Inherits UserControlBase

    
#Region " Local Helper Routines "

    Protected Overrides Sub UserControl_Show()

        ' Without a bound flowsheet object there is nothing to refresh.
        If ControlContext Is Nothing Then Exit Sub

        'Process all outstanding Windows messages
        System.Windows.Forms.Application.DoEvents()

        'Call a routine to set up the flowsheet variables and give us fresh references
        BaseGlobalCheck(Flowsheet)

    End Sub

#End Region

#Region " Class Properties"

    ''' <summary>
    ''' Returns the appropriate Help Context ID for this form, based on the object type
    ''' </summary>
    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            ' "chrom_r_*" names also match "chrom*", so this test must stay first. Option Compare
            ' Text makes Like ignore case.
            If ControlContext.TypeName Like "chrom_r_*" Then
                Return 1508
            ElseIf ControlContext.TypeName Like "chrom*" Then
                Return 1501
            Else
                Return MyBase.HelpID
            End If
        End Get
    End Property

    Public Event ControlContextChange()

    ''' <summary>
    ''' Control Context is a reference to the Flowsheet Object
    ''' </summary>
    Public Overrides Property ControlContext() As Object
        Get
            Return MyBase.ControlContext
        End Get
        Set(ByVal Value As Object)
            MyBase.ControlContext = Value
            ' Raised after the base is set, so handlers read the new context.
            RaiseEvent ControlContextChange()
        End Set
    End Property

#End Region

#Region " Control Event Handlers "
    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        ' Indexes come from SetIndex in the designer: 0 Specify, 1 Results, 2 Help.
        Dim Index As Short = cmdButtons.GetIndex(eventSender)
        Dim Tab As String = String.Empty

        fraMain.Cursor = Cursors.WaitCursor

        Select Case Index
            Case 0 : Tab = "Specify"
            Case 1 : Tab = "Results"
            Case 2 : OpenHelp()
        End Select

        ' Only Specify and Results open a view; Help leaves Tab empty. The view path is the
        ' context path plus the tab, e.g. "<path>.Results".
        If Index >= 0 And Index <= 1 Then Simulation.LaunchFormView(ControlContext.GetPath & "." & Tab)

        fraMain.Cursor = Cursors.Default
    End Sub

#End Region

End Class
