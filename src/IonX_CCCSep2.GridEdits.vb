' Manages edits in the port grid. Double-click and key presses first decide, from the control mode
' and the simulation state, whether a cell may enter edit mode. Escape and Enter set _saveChange
' before edit mode ends, and the after-exit handler reads that flag when it runs. That handler
' validates the new value and writes it to the matching inlet or outlet setting in ControlContext.
' Each rejection calls BuildTable, so the grid shows the stored values again. Option Compare Text
' makes the Like tests and string comparisons here case-insensitive.
Option Compare Text
Imports System.Math
Partial Public Class IonX_CCCSep2
    Inherits VALDETOR.UserControlBase

#Region " Event Handlers "

    Private Sub UltraGrid1_AfterExitEditMode(ByVal Sender As Object, ByVal e As System.EventArgs) Handles UltraGrid1.AfterExitEditMode

        If Not UltraGrid1.ActiveCell Is Nothing AndAlso Not UltraGrid1.ActiveCell.Value Is Nothing Then

            ' With no inlet or no outlet streams, no value is checked or saved.
            If iNumIn = 0 OrElse iNumOut = 0 Then Exit Sub

            Dim sNewValue As String = UltraGrid1.ActiveCell.Value.ToString
            ' Column 0 holds the stream name with the sSep, sIn and sOut markers. Stripping the
            ' markers gives the key into the ControlContext collections, and the markers still in
            ' sInfo tell inlet from outlet.
            Dim sInfo As String = UltraGrid1.Rows(UltraGrid1.ActiveCell.Row.Index).Cells(0).Value.ToString
            Dim sPortID As String = sInfo.Replace(sSep, "").Replace(sIn, "").Replace(sOut, "")

            Select Case UltraGrid1.ActiveCell.Column.Index

                Case 1 'Initial Ports

                    ' A false flag means Escape was pressed, so the edit is dropped by rebuilding
                    ' the table. The flag is then reset so the next exit saves by default.
                    If Not _saveChange Then BuildTable() : _saveChange = True : Exit Sub

                    If Not IsNumeric(sNewValue) Then BuildTable() : MsgBox("Please enter an integer" & Chr(13) & Chr(10) & "between " & CStr(IIf(iNumIn >= iNumOut, iNumIn, iNumOut)) & " and 40!", vbExclamation, "Non-Numeric Entry") : Exit Sub
                    ' The range test comes before CShort so that conversion cannot overflow. The
                    ' round-trip Like rejects entries that are not plain integers: "3.5" converts
                    ' to 4 and "3.0" to 3, and neither matches the text typed.
                    If CDbl(sNewValue) < Short.MinValue OrElse CDbl(sNewValue) > Short.MaxValue OrElse Not CStr(CShort(sNewValue)) Like sNewValue Then BuildTable() : MsgBox("Please enter an integer" & Chr(13) & Chr(10) & "between " & CStr(IIf(iNumIn >= iNumOut, iNumIn, iNumOut)) & " and 40!", vbExclamation, "Non-Ineteger Entry") : Exit Sub

                    ' Outlet ports are offset by iLayerOS. With iNumLayers 8 and iLayerOS 2,
                    ' outlets accept 3 to 10, while inlets accept 1 to 8.
                    If sInfo.Contains(sOut) And Not (CType(sNewValue, Short) >= 1 + iLayerOS And CType(sNewValue, Short) <= iNumLayers + iLayerOS) Then BuildTable() : MsgBox("Please enter an integer" & Chr(13) & Chr(10) & "between " & 1 + iLayerOS & " and " & iNumLayers + iLayerOS & "!", vbExclamation, "Invalid Outlet Port") : Exit Sub
                    If sInfo.Contains(sIn) And Not (CType(sNewValue, Short) >= 1 And CType(sNewValue, Short) <= iNumLayers) Then BuildTable() : MsgBox("Please enter an integer" & Chr(13) & Chr(10) & "between 1 and " & CType(iNumLayers, Short) & "!", vbExclamation, "Invalid Inlet Port") : Exit Sub

                    ' Only streams of the same kind are compared. The edited stream skips itself
                    ' through the Like match on its own key, and the stream arrays are read from
                    ' index 1.
                    If sInfo.Contains(sOut) Then
                        For s As Integer = 1 To iNumOut
                            If Not sarrOutletStreams(s) Like sPortID And ControlContext.Initial_Outlet_Port(sarrOutletStreams(s)).Value = CInt(sNewValue) Then _
                                BuildTable() : MsgBox("Port " & sNewValue & " is already in use" & Chr(13) & Chr(10) & "by outlet stream " & sarrOutletStreams(s) & "!", vbExclamation, "Port Already In Use") : Exit Sub
                        Next
                    ElseIf sInfo.Contains(sIn) Then
                        For s As Integer = 1 To iNumIn
                            If Not sarrInletStreams(s) Like sPortID And ControlContext.Initial_Inlet_Port(sarrInletStreams(s)).Value = CInt(sNewValue) Then _
                                BuildTable() : MsgBox("Port " & sNewValue & " is already in use" & Chr(13) & Chr(10) & "by inlet stream " & sarrInletStreams(s) & "!", vbExclamation, "Port Already In Use") : Exit Sub
                        Next
                    End If

                    ' The value is late-bound, so one variable serves both the inlet and the
                    ' outlet collections.
                    Dim aStr As Object = If(sInfo.Contains(sIn), ControlContext.Initial_Inlet_Port(sPortID), If(sInfo.Contains(sOut), ControlContext.Initial_Outlet_Port(sPortID), Nothing))
                    If Not aStr.Value = CType(sNewValue, Short) Then
                        Me.Cursor = Cursors.WaitCursor
                        ' Without recycle, entering the top port stores 1 unless the port is
                        ' already 1, and this holds for either kind. For example, with 8 layers,
                        ' offset 2 and a current value of 5, entering 10 stores 1.
                        If bRecycle Then aStr.Value = CType(sNewValue, Short) Else If CType(sNewValue, Short) = iNumLayers + iLayerOS And aStr.Value <> 1 Then aStr.Value = 1 Else aStr.Value = CType(sNewValue, Short)
                        ' Both checks run before BuildTable, so the rebuilt table and the
                        ' repainted picture show whatever they adjust.
                        CheckInitialPorts()
                        CheckPort1()
                        BuildTable()
                        Me.pbxSMB.Refresh()
                        Me.Cursor = Cursors.Default
                    End If
                    aStr = Nothing

                Case 2 'Initial Shift Values

                    If Not _saveChange Then BuildTable() : _saveChange = True : Exit Sub

                    ' Shifts must be numeric and within 0 to 1 inclusive, so 0.25 passes and 1.5
                    ' is rejected.
                    If Not IsNumeric(sNewValue) Then BuildTable() : MsgBox("Please enter a value" & Chr(13) & Chr(10) & "between 0 and 1!", vbExclamation, "Non-Numeric Entry") : Exit Sub
                    If CType(sNewValue, Double) < 0.0# Or CType(sNewValue, Double) > 1.0# Then BuildTable() : MsgBox("Please enter a value" & Chr(13) & Chr(10) & "between 0 and 1!", vbExclamation, "Invalid Entry") : Exit Sub
                    Dim aStr As Object = If(sInfo.Contains(sIn), ControlContext.Inlet_Port_Shift(sPortID), If(sInfo.Contains(sOut), ControlContext.Outlet_Port_Shift(sPortID), Nothing))
                    ' The setting is written only when the value really changes.
                    If aStr.Value <> CType(sNewValue, Double) Then aStr.Value = CType(sNewValue, Double)
                    BuildTable()
                    aStr = Nothing

            End Select

        End If

    End Sub

    Private Sub UltraGrid1_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles UltraGrid1.DoubleClickCell
        ' Editing is blocked as follows: synchronous and running, every column; synchronous and
        ' idle, all but column 1; asynchronous and running, columns 0, 1 and 3; asynchronous and
        ' idle, column 3. "Asynch" never matches "Synch*" because it starts with A.
        If ControlContext.SwitchControl.Value Like "Synch*" And Simulation.state Like "running" Or _
        ControlContext.SwitchControl.Value Like "Synch*" And Not e.Cell.Column.Index = 1 And Not Simulation.state Like "running" Or _
        (e.Cell.Column.Index = 0 Or e.Cell.Column.Index = 1 Or e.Cell.Column.Index = 3) And ControlContext.SwitchControl.Value Like "Asynch*" And Simulation.state Like "running" Or _
        e.Cell.Column.Index = 3 And ControlContext.SwitchControl.Value Like "Asynch*" And Not Simulation.state Like "running" Then Exit Sub
        ' A double-click on External Stream moves the active cell to Initial Port in the same row,
        ' so the stream name itself is never edited.
        If e.Cell.Column.Key = "Initial Port" Then EnterGridEditMode() Else If e.Cell.Column.Key = "External Stream" Then UltraGrid1.ActiveCell = UltraGrid1.Rows(e.Cell.Row.Index).Cells("Initial Port") : EnterGridEditMode() Else If e.Cell.Column.Key = "Async Shift" Then EnterGridEditMode()
    End Sub

    Private Sub UltraGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UltraGrid1.KeyDown

        If Not UltraGrid1.ActiveCell Is Nothing Then

            With UltraGrid1.ActiveCell

                ' The blocking rules match the double-click handler, except that asynchronous mode
                ' while running leaves column 0 free for keys.
                If ControlContext.SwitchControl.Value Like "Synch*" And Simulation.state Like "running" Or _
                ControlContext.SwitchControl.Value Like "Synch*" And Not .Column.Index = 1 And Not Simulation.state Like "running" Or _
                (.Column.Index = 1 Or .Column.Index = 3) And ControlContext.SwitchControl.Value Like "Asynch*" And Simulation.state Like "running" Or _
                .Column.Index = 3 And ControlContext.SwitchControl.Value Like "Asynch*" And Not Simulation.state Like "running" Then Exit Sub

                If .IsInEditMode Then
                    ' Clearing the flag before ExitEditMode makes the after-exit handler discard
                    ' the edit. Marking the key handled keeps the grid from acting on the Escape
                    ' itself.
                    If e.KeyCode = Keys.Escape Then
                        _saveChange = False
                        UltraGrid1.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
                        e.Handled = True
                    ElseIf e.KeyCode = Keys.Enter Then
                        ' Enter sets the flag so the after-exit handler validates and saves.
                        _saveChange = True
                        UltraGrid1.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
                    End If
                Else
                    ' Outside edit mode, Escape is swallowed and F2 is left to the grid.
                    If e.KeyCode = Keys.Escape Then e.Handled = True : Exit Sub
                    If e.KeyCode = Keys.F2 Then Exit Sub
                    ' Any other key opens edit mode. Enter only opens it, while other keys go to
                    ' PressKey after edit mode starts.
                    EnterGridEditMode()
                    If e.KeyCode = Keys.Enter Then Exit Sub
                    PressKey(e.KeyCode)
                End If

            End With

        End If

    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

        ' A single click edits the cell and selects its text.
        e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        e.Layout.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.Layout.Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.Layout.Appearance.BackColor = System.Drawing.Color.Gray
        ' The grid takes no new rows, and its columns cannot be moved or swapped. Header clicks
        ' use Select, but SelectTypeCol is None, so no column can be selected.
        e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        e.Layout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        e.Layout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
        e.Layout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None

    End Sub

#End Region

End Class
