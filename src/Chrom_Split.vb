' A Windows Forms user control that edits a flowsheet block's split settings through combo boxes
' and opens related views with buttons. When shown with a context, it fills each combo box from
' the valid values of the variable at the context path plus the combo's Tag, then sets which
' buttons are enabled. Picking a combo value writes it back to that variable and re-evaluates the
' buttons. IsInitializing suppresses write-backs while the components are built.
Option Compare Text
Imports System.Windows.Forms
Imports ChromShared
Imports ChromShared.General

<System.Drawing.ToolboxBitmap(GetType(Chrom_Split), "Chrom_Split.ToolboxBitmap"), System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Split")> Public Class Chrom_Split
    Inherits VALDETOR.UserControlBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' While InitializeComponent runs, selection events exit early, so building the controls
        ' writes nothing to the flowsheet.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

#Region "Form Load"

    Private Sub LoadValues()

        Try
            ' Load the combo boxes
            For Each tmpcbo As ComboBox In cboMain
                General.LoadValidValues(tmpcbo, Flowsheet.Resolve(ControlContext.GetPath & "." & tmpcbo.Tag))
            Next
            ' Initials needs combo 1 to be "yes", and Specify needs that or combo 0 to be "split
            ' fractions". Because of Option Compare Text, "Yes" also matches.
            cmdButtons(3).Enabled = cboMain(1).Text Like "yes"
            cmdButtons(0).Enabled = (cboMain(1).Text Like "yes" Or cboMain(0).Text Like "split fractions")
        Catch
            General.DisplayError("LoadValues")
        End Try
    End Sub

#End Region

#Region "Form Control "
    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            ' Other type names reach End Get with no Return, so the property yields 0.
            If ControlContext.TypeName Like "chrom*" Then
                Return 364
            ElseIf ControlContext.TypeName Like "ionx*" Then
                Return 373
            End If
        End Get
    End Property

    Protected Overrides Sub UserControl_Show()
        If ControlContext Is Nothing Then Exit Sub

        LoadValues()
        ' Pending UI messages are processed before the flowsheet-wide check runs.
        System.Windows.Forms.Application.DoEvents()
        Misc.BaseGlobalCheck(ControlContext.Application.Simulation.Flowsheet)
    End Sub
#End Region

#Region "ControlContext"
    Public Overrides Property ControlContext() As Object
        Get
            Return MyBase.ControlContext
        End Get
        Set(ByVal Value As Object)

            MyBase.ControlContext() = Value
            RaiseEvent ControlContextChange()
        End Set
    End Property

    Public Event ControlContextChange()

#End Region

#Region "Sub Form Control"

    Private Sub cboMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMain.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = cboMain.GetIndex(eventSender)
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            With cboMain.Item(Index)
                With Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)
                    ' Assigns only when the text differs, compared case-insensitively through
                    ' Like.
                    If Not .Value Like cboMain(Index).Text Then .Value = cboMain(Index).Text
                End With
            End With
            ' Uses the same rules as LoadValues, so the buttons follow the new selection.
            cmdButtons(3).Enabled = cboMain(1).Text Like "yes"
            cmdButtons(0).Enabled = (cboMain(1).Text Like "yes" Or cboMain(0).Text Like "split fractions")
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch
            General.DisplayError("cboMain_SelectedIndexChanged")
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        Dim index As Short = cmdButtons.GetIndex(eventSender)
        Dim What As String = String.Empty
        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Select Case index
            Case 0
                What = "Specify"
            Case 1
                What = "Results"
            Case 3
                What = "Initials"
            Case 2
                OpenHelp()
        End Select
        ' Index 2 opens help instead, leaving What empty, so no view is launched.
        If (index >= 0 And index <= 1) Or index = 3 Then
            Simulation.LaunchFormView(ControlContext.GetPath & "." & What)
        End If
        fraMain.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
#End Region

End Class
