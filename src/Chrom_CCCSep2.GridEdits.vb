' Validates edits to a grid of inlet and outlet streams and writes accepted values into
' ControlContext: column 1 holds a stream's port number and column 2 its port shift fraction.
' KeyDown decides from the switch mode and simulation state which cells accept keys, opens the
' editor on typing and sets _saveChange. AfterExitEditMode then reads that flag: False discards
' the entry, True has it checked. Every rejected or discarded entry is undone by BuildTable, which
' redraws the table from stored values. Option Compare Text makes the Like and = string tests
' case-insensitive.
Option Compare Text
Option Explicit On

Imports System.Windows.Forms
Imports VALDETOR.modGlobal
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Public Class Chrom_CCCSep2
    Inherits UserControlBase

    Private Sub UltraGrid1_AfterExitEditMode(sender As Object, e As EventArgs) Handles UltraGrid1.AfterExitEditMode
        ' The inline If reads ActiveCell.Value only when a cell is active.
        If If(Me.UltraGrid1.ActiveCell IsNot Nothing, Me.UltraGrid1.ActiveCell.Value IsNot Nothing, False) Then
            If iNumIn = 0 OrElse iNumOut = 0 Then Exit Sub
            Dim sActive As String = Me.UltraGrid1.ActiveCell.Value.ToString
            ' Column 0 holds the stream label; stripping sSep, sIn and sOut from it leaves the
            ' symbol that keys the port collections.
            Dim sStream As String = Me.UltraGrid1.Rows(UltraGrid1.ActiveCell.Row.Index).Cells(0).Value.ToString
            Dim sSymb As String = sStream.Replace(sSep, "").Replace(sIn, "").Replace(sOut, "")
            If Me.UltraGrid1.ActiveCell.Column.Index = 1 Then
                ' After Escape the edit is dropped by redrawing, and the flag is reset so the next
                ' edit is checked.
                If Not _saveChange Then
                    BuildTable()

                    _saveChange = True
                    Exit Sub
                End If

                If Not IsNumeric(sActive) Then
                    BuildTable()
                    MsgBox("Please enter an integer" & vbCrLf & "between " & IIf(iNumIn >= iNumOut, iNumIn, iNumOut) & " and 40!", MsgBoxStyle.Exclamation, "Non-Numeric Entry")

                    Exit Sub
                ElseIf CDbl(sActive) < Short.MinValue OrElse CDbl(sActive) > Short.MaxValue OrElse Not CShort(sActive) Like sActive Then
                    BuildTable()
                    MsgBox("Please enter an integer" & vbCrLf & "between " & IIf(iNumIn >= iNumOut, iNumIn, iNumOut) & " and 40!", MsgBoxStyle.Exclamation, "Non-Ineteger Entry")
                    Exit Sub
                ElseIf sStream.Contains(sOut) And Not (CShort(sActive) >= (1 + iLayerOS) And CShort(sActive) <= (iNumLayers + iLayerOS)) Then
                    BuildTable()
                    MsgBox("Please enter an integer" & vbCrLf & "between " & 1 + iLayerOS & " and " & CShort(iNumLayers + iLayerOS) & "!", MsgBoxStyle.Exclamation, "Invalid Outlet Port")
                    Exit Sub
                ElseIf sStream.Contains(sIn) And Not (CShort(sActive) >= 1 And CShort(sActive) <= iNumLayers) Then
                    BuildTable()
                    MsgBox("Please enter an integer" & vbCrLf & "between " & 1 & " and " & CShort(iNumLayers) & "!", MsgBoxStyle.Exclamation, "Invalid Inlet Port")
                    Exit Sub
                ElseIf sStream.Contains(sOut) Then
                    ' The stream being edited is skipped by matching its symbol; any other outlet
                    ' already on this port rejects the entry.
                    For i As Integer = 1 To iNumOut
                        If Not sarrOutletStreams(i) Like sSymb And ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value = CInt(sActive) Then
                            BuildTable()
                            MsgBox("Port " & sActive & " is already in use" & vbCrLf & "by outlet stream " & sarrOutletStreams(i) & "!", MsgBoxStyle.Exclamation, "Port Already In Use")
                            Exit Sub
                        End If
                    Next i
                ElseIf sStream.Contains(sIn) Then
                    For i As Integer = 1 To iNumIn
                        If Not sarrInletStreams(i) Like sSymb And ControlContext.Initial_Inlet_Port(sarrInletStreams(i)).Value = CInt(sActive) Then
                            BuildTable()
                            MsgBox("Port " & sActive & " is already in use" & vbCrLf & "by inlet stream " & sarrInletStreams(i) & "!", MsgBoxStyle.Exclamation, "Port Already In Use")
                            Exit Sub
                        End If
                    Next i
                End If

                Dim ustmp As Object
                If sStream.Contains(sIn) Then
                    ustmp = ControlContext.Initial_Inlet_Port(sSymb)
                ElseIf sStream.Contains(sOut) Then
                    ustmp = ControlContext.Initial_Outlet_Port(sSymb)
                Else
                    ustmp = Nothing
                End If
                ' Unchanged entries skip the recalculation below.
                If Not ustmp.Value = CShort(sActive) Then
                    Me.Cursor = Cursors.WaitCursor
                    If bRecycle Then
                        ustmp.Value = CShort(sActive)
                    ElseIf CShort(sActive) = (iNumLayers + iLayerOS) And ustmp.Value <> 1 Then
                        ustmp.Value = 1
                    Else
                        ustmp.Value = CShort(sActive)
                    End If
                    ' The port checks run before BuildTable so the table and picture show any
                    ' ports they adjust; zones are recomputed last.
                    Call CheckInitialPorts()
                    Call CheckPort1()
                    BuildTable()
                    pbxSMB.Refresh()
                    ControlContext.SetZones()
                    Me.Cursor = Cursors.Default
                End If
                ustmp = Nothing
            ElseIf Me.UltraGrid1.ActiveCell.Column.Index = 2 Then
                If Not _saveChange Then
                    BuildTable()

                    _saveChange = True
                    Exit Sub
                End If

                If Not IsNumeric(sActive) Then
                    BuildTable()
                    MsgBox("Please enter a value" & vbCrLf & "between " & 0 & " and " & 1 & "!", MsgBoxStyle.Exclamation, "Non-Numeric Entry")
                    Exit Sub
                ElseIf CDbl(sActive) < 0 Or CDbl(sActive) > 1 Then
                    BuildTable()
                    MsgBox("Please enter a value" & vbCrLf & "between " & 0 & " and " & 1 & "!", MsgBoxStyle.Exclamation, "Invalid Entry")
                    Exit Sub
                End If

                Dim ustmp As Object
                If sStream.Contains(sIn) Then
                    ustmp = ControlContext.Inlet_Port_Shift(sSymb)
                ElseIf sStream.Contains(sOut) Then
                    ustmp = ControlContext.Outlet_Port_Shift(sSymb)
                Else
                    ustmp = Nothing
                End If

                ' The table is redrawn even when the value is unchanged.
                If ustmp.Value <> CDbl(sActive) Then ustmp.Value = CDbl(sActive)

                BuildTable()
                ustmp = Nothing
            End If
        End If
    End Sub

    Private Sub UltraGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles UltraGrid1.KeyDown
        If If(Me.UltraGrid1.ActiveCell IsNot Nothing, True, False) Then
            With UltraGrid1.ActiveCell
                ' And binds tighter than Or here. In Synch mode every cell is locked while
                ' running, and only column 1 takes keys when stopped. In Asynch mode columns 1 and
                ' 3 are locked while running, and column 3 when stopped.
                If ControlContext.SwitchControl.Value Like "Synch*" And Simulation.state Like "running" _
                Or ControlContext.SwitchControl.Value Like "Synch*" And Not .Column.Index = 1 And Not Simulation.state Like "running" _
                Or (.Column.Index = 1 Or .Column.Index = 3) And ControlContext.SwitchControl.Value Like "Asynch*" And Simulation.state Like "running" _
                Or .Column.Index = 3 And ControlContext.SwitchControl.Value Like "Asynch*" And Not Simulation.state Like "running" Then Exit Sub

                If .IsInEditMode Then
                    If e.KeyCode = Keys.Escape Then
                        ' Clearing the flag makes AfterExitEditMode discard the typed value.
                        _saveChange = False

                        UltraGrid1.PerformAction(UltraGridAction.ExitEditMode)

                        e.Handled = True

                    ElseIf e.KeyCode = Keys.Enter Then

                        _saveChange = True

                        UltraGrid1.PerformAction(UltraGridAction.ExitEditMode)
                    End If
                Else
                    ' Escape outside the editor is swallowed; F2 is left to the grid's own
                    ' handling.
                    If e.KeyCode = Keys.Escape Then
                        e.Handled = True
                        Exit Sub
                    ElseIf e.KeyCode = Keys.F2 Then
                        Exit Sub
                    End If

                    ' Other keys open the editor first and are then replayed so the typed
                    ' character reaches it; Enter only opens the editor.
                    Call EnterGridEditMode()
                    If e.KeyCode = Keys.Enter Then
                        Exit Sub
                    End If

                    Call PressKey(e.KeyCode)

                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Sends a key-down and then a key-up event (flag &amp;H2 added) for the code, with flag
    ''' &amp;H1 set on both; the code is narrowed to a Byte.
    ''' </summary>
    Private Shared Sub PressKey(keyCode As Byte)
        keybd_event(keyCode, &H45, &H1, 0)
        keybd_event(keyCode, &H45, &H1 Or &H2, 0)
    End Sub
End Class
