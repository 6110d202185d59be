' Binds the control's combo boxes to flowsheet variables resolved under the control context's
' path. On show, each combo is filled with its variable's valid values and marked if its current
' text is not valid. A user change in the first combo is written back to its variable. The bUpdate
' flag keeps those write-backs from firing while show is refreshing the combos. The buttons open
' named sub-forms under the same path, or open help.
Option Compare Text
Option Strict Off
Option Explicit On
Imports ChromShared

<System.Drawing.ToolboxBitmap(GetType(Chrom_Fractionator), "Chrom_Fractionator.ToolboxBitmap")> _
<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Fractionator")> Partial Public Class Chrom_Fractionator
    Inherits UserControlBase

    ''' <summary>
    ''' True only while UserControl_Show is loading the combos, so the SelectedIndexChanged handler
    ''' ignores changes it causes.
    ''' </summary>
    Private bUpdate As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            ' With Option Compare Text, these Like patterns match without regard to case, so
            ' "CHROM..." also yields 5000.
            If ControlContext.TypeName Like "chrom*" Then
                Return 5000
            ElseIf ControlContext.TypeName Like "ionx*" Then
                Return 0
            Else
                Return MyBase.HelpID
            End If
        End Get
    End Property

    Protected Overrides Sub UserControl_Show()
        Dim combo As ComboBox

        If ControlContext Is Nothing Then
            Exit Sub
        End If

        ' Set before loading values so that filling combos does not push text back into the
        ' flowsheet.
        bUpdate = True
        Application.DoEvents()

        Call Misc.BaseGlobalCheck(Flowsheet)

        For Each combo In cboMain

            Dim Variable As Object = Flowsheet.Resolve(ControlContext.GetPath & "." & combo.Tag)
            Call LoadValidValues(combo, Variable)
            ' An invalid current value is shown as the "!!Error!!" marker instead of being left
            ' silently.
            If Not ValidOption(Variable, combo.Text) Then combo.Text = "!!Error!!"

        Next
        ' The Accumulation button (index 2) is enabled only while global reporting is on.
        cmdButtons(2).Enabled = Flowsheet.Global.Reporting.Value
        bUpdate = False
    End Sub

    Private Sub cboMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMain.SelectedIndexChanged
        If Me.IsInitializing Then Exit Sub

        Dim Index As Short = cboMain.GetIndex(eventSender)

        If bUpdate Then Exit Sub
        fraMain.Cursor = Cursors.WaitCursor
        Select Case Index
            Case 0
                Dim combo As ComboBox = cboMain(Index)
                Dim Variable As Object = Flowsheet.Resolve(ControlContext.GetPath & "." & combo.Tag)
                ' Assigns only when the text differs, so reselecting the same value leaves the
                ' variable untouched.
                If Variable.Value <> combo.Text Then Variable.Value = combo.Text
            Case Else
                MsgBox("Oh Bug!", MsgBoxStyle.Information, "ComboBox OOPS")
        End Select
        fraMain.Cursor = Cursors.Default
    End Sub

    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        Dim Index As Short = cmdButtons.GetIndex(eventSender)
        fraMain.Cursor = Cursors.WaitCursor
        Dim resForm As String = ""

        Select Case Index
            Case 0
                resForm = "Specify"
            Case 1
                resForm = "Results"
            Case 2
                resForm = "Accumulation"
            Case 3
                OpenHelp()
        End Select

        ' Help (index 3) leaves resForm empty, so no form opens; index 1 opens the path plus
        ' ".Results".
        If resForm <> "" Then Simulation.LaunchFormView(ControlContext.GetPath & "." & resForm)

        fraMain.Cursor = Cursors.Default
    End Sub
End Class
