' Checks and edits the initial inlet and outlet port of each connected stream. CheckInitialPorts
' repairs ports and rebuilds the table, while CheckPort1 only warns when no inlet, and without
' recycle no outlet, is on port 1. The port combo box edits one stream at a time: its selection
' handler reads the stream name and direction from the chosen text and writes the port held in
' iPortS. It then redraws the picture box, runs CheckPort1 and rebuilds the table. Option Compare
' Text makes the Like tests below case-insensitive.
Option Compare Text
Imports ChromShared

Partial Public Class IonX_CCCSep2
    Inherits UserControlBase
#Region "Const"
#End Region
#Region "Properties Data"
#End Region
#Region "Methods minor private"
    ''' <summary>
    ''' Streams are checked in array order starting at index 1, and each stream is compared only
    ''' with the one before it. A port below 1 or equal to the previous port is moved one above the
    ''' previous port, but never above iNumLayers. For example, with 5 layers, inlet ports 3,3
    ''' become 3,4, while 5,5 stay 5,5 because of that cap.
    ''' </summary>
    Private Sub CheckInitialPorts()
        Try
            Dim bModified As Boolean = False
            If iNumIn > 0 Then
                For i = 1 To iNumIn
                    If i = 1 Then
                        ' The first stream has no previous stream, so it only needs a port of at
                        ' least 1.
                        If ControlContext.Initial_Inlet_Port(sarrInletStreams(i)).Value < 1 Then
                            ControlContext.Initial_Inlet_Port(sarrInletStreams(i)).Value = 1
                            bModified = True
                        End If
                    Else
                        If ControlContext.Initial_Inlet_Port(sarrInletStreams(i)).Value < 1 Or _
                            ControlContext.Initial_Inlet_Port(sarrInletStreams(i)).Value = ControlContext.Initial_Inlet_Port(sarrInletStreams(i - 1)).Value Then
                            ControlContext.Initial_Inlet_Port(sarrInletStreams(i)).Value = IIf(ControlContext.Initial_Inlet_Port(sarrInletStreams(i - 1)).Value < Me.iNumLayers, _
                                ControlContext.Initial_Inlet_Port(sarrInletStreams(i - 1)).Value + 1, Me.iNumLayers)
                            bModified = True
                        End If
                    End If
                Next
            End If
            If iNumOut > 0 Then
                For i = 1 To iNumOut
                    If i = 1 Then
                        If ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value < 1 Then
                            ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value = 1
                            bModified = True
                        End If
                    Else
                        If ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value < 1 Or _
                            ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value = ControlContext.Initial_Outlet_Port(sarrOutletStreams(i - 1)).Value Then
                            ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value = IIf(ControlContext.Initial_Outlet_Port(sarrOutletStreams(i - 1)).Value < Me.iNumLayers, _
                                ControlContext.Initial_Outlet_Port(sarrOutletStreams(i - 1)).Value + 1, Me.iNumLayers)
                            bModified = True
                        Else
                            ' Without recycle, an outlet at port iNumLayers + iLayerOS or higher
                            ' is stored as 1. The combo handler stores a chosen port of iNumLayers
                            ' + iLayerOS the same way.
                            If Not bRecycle And ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value >= (iNumLayers + iLayerOS) Then
                                ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value = 1
                                bModified = True
                            End If
                        End If
                    End If
                Next
            End If
            ' The table is rebuilt and the user told only when at least one port was rewritten, so
            ' valid input is silent.
            If bModified Then
                Call Me.BuildTable()
                MsgBox("Invalid port assignments where found." & vbNewLine & "Corrective action was taken." & vbNewLine & vbNewLine & _
                 "Please check new port assignments!", MsgBoxStyle.Information, "Check Initial Ports")
            End If
        Catch
            Call General.DisplayError("CheckInitialPorts")
        End Try
    End Sub
    ''' <summary>
    ''' Only warns and changes no port. The inlet check always runs; the outlet check runs only
    ''' without recycle. An empty stream list counts as not found.
    ''' </summary>
    Private Sub CheckPort1()
        Try
            Dim i As Integer
            Dim bFound As Boolean = False
            If iNumIn > 0 Then
                For i = 1 To iNumIn
                    If ControlContext.Initial_Inlet_Port(sarrInletStreams(i)).Value = 1 Then
                        bFound = True
                        Exit For
                    End If
                Next
            End If
            If Not bFound Then MsgBox("No inlet stream is" & vbNewLine & "connected to port 1!" & vbNewLine & vbNewLine & _
                        "Please correct.", MsgBoxStyle.Exclamation, "Check Port 1")
            If Not bRecycle Then
                bFound = False
                If iNumOut > 0 Then
                    For i = 1 To iNumOut
                        If ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value = 1 Then
                            bFound = True
                            Exit For
                        End If
                    Next
                End If
                ' The outlet test looks for stored value 1 but names port iNumLayers + iLayerOS,
                ' matching how the combo handler stores that port.
                If Not bFound Then MsgBox("No outlet stream is" & vbNewLine & "connected to port " & CStr(iNumLayers + iLayerOS) & "!" & vbNewLine & vbNewLine & _
                            "Please correct.", MsgBoxStyle.Exclamation, "Check Port " & CStr(iNumLayers + iLayerOS))
            End If
        Catch
            Call General.DisplayError("CheckPort1")
        End Try
    End Sub
#End Region
#Region "Events UI"
    Private Sub cboPort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPort.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        ' From here, a failed port write does not stop the handler; Err.Number after each write
        ' decides whether the change took effect.
        On Error Resume Next
        With cboPort
            ' The combo is hidden before any early exit, so it closes even when the unconnected
            ' entry is picked.
            .Visible = False
            If .Text Like sUnConnected Then Exit Sub
            fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim bChanged As Boolean = False
            ' The item text is the stream name, then sSep, then the direction text that is tested
            ' against sIn and sOut below.
            Dim sStreamName As String = Microsoft.VisualBasic.Left(.Text, InStr(1, .Text, sSep) - 1)
            Dim sInOut As String = Microsoft.VisualBasic.Mid(.Text, InStr(1, .Text, sSep) + Len(sSep))
            If sInOut Like sIn Then
                Err.Clear()
                ControlContext.Initial_Inlet_Port(sStreamName).Value = iPortS
                bChanged = (Err.Number = 0)
            ElseIf sInOut Like sOut Then
                Err.Clear()
                If Not bRecycle And iPortS = iNumLayers + iLayerOS Then
                    ControlContext.Initial_Outlet_Port(sStreamName).Value = 1
                Else
                    ControlContext.Initial_Outlet_Port(sStreamName).Value = iPortS
                End If
                bChanged = (Err.Number = 0)
            End If
            ' An error is shown only when a write was tried and failed; text matching neither
            ' direction does nothing.
            If Not bChanged And Err.Number <> 0 Then
                Call General.DisplayError("cboPort_SelectedIndexChanged")
            End If
            ' CheckPort1 runs before BuildTable, so its warnings appear before the grid is
            ' redrawn.
            If bChanged Then
                pbxSMB.Refresh()
                Call CheckPort1()
                Call BuildTable()
                UltraGrid1.Focus()
            End If
            fraMain.Cursor = System.Windows.Forms.Cursors.Default
        End With
    End Sub
    Private Sub cboPort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboPort.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Esc hides the combo without applying a port. Enter applies the current text through the
        ' selection handler. Either key is then cleared and marked handled so it is not typed into
        ' the box.
        Select Case KeyAscii
            Case 27 'Esc
                cboPort.Visible = False
                KeyAscii = 0
            Case 13 'Enter
                cboPort_SelectedIndexChanged(cboPort, New System.EventArgs())
                KeyAscii = 0
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    ''' <summary>
    ''' Leaving the combo hides it without applying its text.
    ''' </summary>
    Private Sub cboPort_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPort.Leave
        cboPort.Visible = False
    End Sub
    Private Sub cboPort_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPort.LostFocus
    End Sub
    Private Sub cboOption_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOption_2.GotFocus, _cboOption_4.GotFocus, _cboOption_3.GotFocus, _cboOption_7.GotFocus, _cboOption_1.GotFocus
        ' An open grid cell edit is ended before the port combo is hidden, so the edit is not left
        ' open while another option box has focus.
        If Not Me.UltraGrid1.ActiveCell Is Nothing AndAlso Me.UltraGrid1.ActiveCell.IsInEditMode Then Me.UltraGrid1.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
        cboPort.Visible = False
    End Sub
#End Region
End Class
