Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class Chrom_CCCSep2
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Inherits UserControlBase
    '=========================================================================
    '   Description:    Chrom Component Separator
    '=========================================================================

#Region "Variable declarations"
    '------------------------------------------------------------
    'CONSTANTS HERE
    '------------------------------------------------------------


#End Region

#Region "Check Initial Ports "

    Private Sub CheckInitialPorts()
        Try
            Dim iPort As Integer
            Dim bChanged As Boolean = False

            If iNumIn > 0 Then
                For iPort = 1 To iNumIn
                    If iPort = 1 Then
                        If ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort)).Value < 1 Then
                            ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort)).Value = 1
                            bChanged = True
                        End If
                    ElseIf ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort)).Value < 1 Or ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort)).Value = ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort - 1)).Value Then
                        'Disconnect
                        ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort)).Value = IIf(ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort - 1)).Value < iNumLayers, ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort - 1)).Value + 1, iNumLayers)
                        bChanged = True
                    End If
                Next
            End If

            If iNumOut > 0 Then
                For iPort = 1 To iNumOut
                    If iPort = 1 Then
                        If ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort)).Value < 1 Then
                            ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort)).Value = 1
                            bChanged = True
                        End If
                    ElseIf ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort)).Value < 1 Or ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort)).Value = ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort - 1)).Value Then
                        'Disconnect
                        ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort)).Value = IIf(ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort - 1)).Value < iNumLayers, ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort - 1)).Value + 1, iNumLayers)
                        bChanged = True
                    ElseIf bRecycle = False And ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort)).Value >= CShort(iNumLayers + iLayerOS) Then
                        'Recycles are connected...Layered row is always at the bottom, so disconnect it
                        ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort)).Value = 1
                        bChanged = True
                    End If
                Next
            End If

            ' The table is rebuilt before the message, so the corrected ports are already shown
            ' when it appears.
            If bChanged Then
                'There was a valid change made...rebuild the table
                BuildTable()

                MsgBox("Invalid port assignments where found." & vbNewLine & "Corrective action was taken." & vbNewLine & vbNewLine & "Please check new port assignments!", MsgBoxStyle.Information, "Check Initial Ports")
            End If

        Catch
            ChromShared.General.DisplayError("CheckInitialPorts")
        End Try

    End Sub

    Private Sub CheckPort1()
        Try
            Dim iPort As Integer
            Dim bPort1InUse As Boolean = False

            If iNumIn > 0 Then
                For iPort = 1 To iNumIn
                    If ControlContext.Initial_Inlet_Port(sarrInletStreams(iPort)).Value = 1 Then
                        bPort1InUse = True
                        Exit For
                    End If
                Next
            End If

            If Not bPort1InUse Then
                MsgBox("No inlet stream is" & vbNewLine & "connected to port 1!" & vbNewLine & vbNewLine & "Please correct.", MsgBoxStyle.Exclamation, "Check Port 1")
            End If

            ' Outlets are checked only when there is no recycle.
            If Not bRecycle Then
                'Check outlets
                bPort1InUse = False
                If iNumOut > 0 Then
                    For iPort = 1 To iNumOut
                        If ControlContext.Initial_Outlet_Port(sarrOutletStreams(iPort)).Value = 1 Then
                            bPort1InUse = True
                            Exit For
                        End If
                    Next
                End If
                If Not bPort1InUse Then
                    MsgBox("No outlet stream is" & vbNewLine & "connected to port " & CInt((iNumLayers + iLayerOS)) & "!" & vbNewLine & vbNewLine & "Please correct.", MsgBoxStyle.Exclamation, "Check Port " & CInt((iNumLayers + iLayerOS)))
                End If
            End If
        Catch
            ChromShared.General.DisplayError("CheckPort1")
        End Try

    End Sub

#End Region

#Region "cboPort- Edit ComboBox"

    Private Sub cboPort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPort.SelectedIndexChanged
        If IsInitializing = True Then Exit Sub

        ' Any error from here on is skipped rather than raised, so a failed step leaves the
        ' remaining steps to run with whatever values were set.
        On Error Resume Next
        Dim myCB As System.Windows.Forms.ComboBox = cboPort
        ' The combo is hidden before the Unconnected exit, so it closes even when nothing changes.
        ' The wait cursor is not yet set on that path.
        myCB.Visible = False
        If myCB.Text Like sUnConnected Then
            Exit Sub
        End If
        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim bCompleted As Boolean = False
        Dim sNewComp, sIOType As String
        ' The text is expected as "<stream> - In" or "<stream> - Out" and is split at the first
        ' sSep. For example, "Feed - Out" gives sNewComp "Feed" and sIOType "Out".
        sNewComp = VB.Left(myCB.Text, CInt(InStr(1, myCB.Text, sSep)) - 1)
        sIOType = Mid(myCB.Text, InStr(1, myCB.Text, sSep) + Len(sSep))

        ' Under Option Compare Text these Like patterns have no wildcards, so they act as
        ' case-insensitive equality.
        If sIOType Like sIn Then
            Err.Clear()
            ControlContext.Initial_Inlet_Port(sNewComp).Value = iPortS
            bCompleted = (Err.Number = 0)
        ElseIf sIOType Like sOut Then
            Err.Clear()
            ' Without a recycle, the last port cannot hold an outlet, so port 1 is stored instead.
            If bRecycle = False And iPortS = iNumLayers + iLayerOS Then
                'Recycles are connected...Layered row is always at the bottom, so disconnect it
                ControlContext.Initial_Outlet_Port(sNewComp).Value = 1
            Else
                ControlContext.Initial_Outlet_Port(sNewComp).Value = iPortS
            End If
            bCompleted = (Err.Number = 0)
        End If
        If Not bCompleted And Err.Number <> 0 Then
            ChromShared.General.DisplayError("cboPort_SelectedIndexChanged")
        End If

        If bCompleted Then
            pbxSMB.Refresh()
            ' CheckPort1 only warns; it changes no assignment.
            CheckPort1()
            'Loop back and build the table
            Call BuildTable()
            UltraGrid1.Focus()
            ' Zones are set last so they use the assignments just stored and the rebuilt table.
            ControlContext.SetZones()
        End If

        fraMain.Cursor = System.Windows.Forms.Cursors.Default
        myCB = Nothing
    End Sub

    Private Sub cboPort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboPort.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            ' Escape hides the combo without applying the choice. Enter applies it through the
            ' selection handler.
            Case 27
                cboPort.Visible = False
                KeyAscii = 0
            Case 13
                Call cboPort_SelectedIndexChanged(cboPort, New System.EventArgs())
                KeyAscii = 0
        End Select
        ' A KeyAscii of 0 marks the key as handled, so the combo does not process it again.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub cboPort_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPort.Leave, cboPort.LostFocus
        cboPort.Visible = False
    End Sub

    Private Sub cboOption_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cboOption_4.GotFocus, _cboOption_2.GotFocus, _cboOption_8.GotFocus, _cboOption_6.GotFocus, _cboOption_3.GotFocus, _cboOption_7.GotFocus, _cboOption_5.GotFocus, _cboOption_1.GotFocus
        'this is one of the few events where the dropeditor may not be open, so they can
        'simply click on this control and then go to the next click to use the editor
        'in the grid.
        If UltraGrid1.ActiveCell Is Nothing = False Then
            If UltraGrid1.ActiveCell.IsInEditMode Then
                UltraGrid1.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
            End If
        End If
    End Sub

#End Region

End Class
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
