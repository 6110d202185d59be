' Shows a grid of external streams: inlet rows first, then outlet rows, each with its initial port
' and, depending on mode, an async shift and a current port column. BuildTable rebuilds the data
' source from the ControlContext and stream arrays, then ResizeGrid fits the columns. The
' double-click handler decides from the switch value, the simulation state and the column index
' whether a cell may be edited, then hands off to EnterGridEditMode. Option Compare Text makes the
' Like patterns and key comparisons below case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid

Partial Public Class Chrom_CCCSep2
    Inherits UserControlBase

#Region "Class Member Declarations"
#End Region    'Class Declaration

    Private Sub UltraGrid1_DoubleClickCell(sender As Object, e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles UltraGrid1.DoubleClickCell
        ' Each group exits early, so editing is allowed only for these cases. Synch* and stopped:
        ' column 1 only. Asynch* and running: column 2 only. Asynch* and stopped: columns 0 to 2.
        ' The indices follow BuildTable's column order: External Stream, Initial Port, Async Shift
        ' (added only when the switch is not Synch*), then Current Port. With the switch "Asynch",
        ' running, and a double-click on column 1, the third group matches and nothing happens.
        If (Me.ControlContext.SwitchControl.Value Like "Synch*" And Me.Simulation.state Like "running") Or _
            (Me.ControlContext.SwitchControl.Value Like "Synch*" And Not e.Cell.Column.Index = 1 And _
             Not Me.Simulation.state Like "running") Or _
            ((e.Cell.Column.Index = 0 Or e.Cell.Column.Index = 1 Or e.Cell.Column.Index = 3) And _
             Me.ControlContext.SwitchControl.Value Like "Asynch*" And _
             Me.Simulation.state Like "running") Or _
            (e.Cell.Column.Index = 3 And _
             Me.ControlContext.SwitchControl.Value Like "Asynch*" And _
             Not Me.Simulation.state Like "running") Then Exit Sub

        ' Keys match without regard to case because of Option Compare Text.
        If e.Cell.Column.Key = "Initial Port" Then
            EnterGridEditMode()
        ElseIf e.Cell.Column.Key = "External Stream" Then
            'Don't want to edit the external stream, so send the click to the intial port cell
            UltraGrid1.ActiveCell = UltraGrid1.Rows(e.Cell.Row.Index).Cells("Initial Port")
            EnterGridEditMode()
        ElseIf e.Cell.Column.Key = "Async Shift" Then
            EnterGridEditMode()
        End If

    End Sub
    ''' <summary>
    ''' Needs an active cell. The text is selected only when the cell has a value and actually
    ''' entered edit mode, because cells whose activation forbids editing stay out of edit mode.
    ''' </summary>
    Private Sub EnterGridEditMode()
        If UltraGrid1.ActiveCell Is Nothing Then Exit Sub
        UltraGrid1.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode)
        If UltraGrid1.ActiveCell.Value Is Nothing Then Exit Sub
        If Not UltraGrid1.ActiveCell.IsInEditMode Then Exit Sub
        UltraGrid1.ActiveCell.SelectAll()
    End Sub

    ''' <summary>
    ''' Clicking a cell edits it and selects its text. Rows cannot be added and columns cannot be
    ''' moved or swapped, which keeps the column indices used by the double-click handler fixed.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        '*********************************************************************
        'Set display properties of the grid
        '*********************************************************************
        e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        e.Layout.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.Layout.Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.Layout.Appearance.BackColor = Color.Gray
        e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        e.Layout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        e.Layout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
        e.Layout.Override.SelectTypeCol = SelectType.None

    End Sub


    ''' <summary>
    ''' Rows 0 to iNumIn-1 hold inlets and the following iNumOut rows hold outlets. The stream
    ''' arrays are read from index 1, hence iCounter + 1.
    ''' </summary>
    Private Sub BuildTable()
        '*********************************************************************
        'Create a data table to bind into the grid
        '*********************************************************************
        Dim bDynamic As Boolean
        Dim bAsynch As Boolean
        Dim iCounter As Int16

        ' When the run mode is not "dynamic", the time is zero, or bTMB is set, bDynamic is True
        ' and the Current Port column is left out.
        If (Not Me.Simulation.RunMode Like "dynamic" Or Me.Simulation.Time = 0 Or bTMB) Then bDynamic = True
        ' bAsynch is True when the switch matches "Synch*", and in that case the Async Shift
        ' column is not added.
        bAsynch = Me.ControlContext.SwitchControl.Value Like "Synch*"

        With Me.UltraDataSource1
            ' Reset clears the earlier columns and rows so the layout can change between calls.
            .Reset()
            .Band.Columns.Add("External Stream", GetType(System.String))
            .Band.Columns.Add("Initial Port", GetType(System.String))
            If Not bAsynch Then
                .Band.Columns.Add("Async Shift", GetType(System.String))
            End If
            If Not bDynamic Then
                .Band.Columns.Add("Current Port", GetType(System.String))
            End If
            .Rows.SetCount(iNumIn + iNumOut)
        End With

        With Me.UltraGrid1
            'Bind the grid to the table
            .DataSource = Me.UltraDataSource1
            ' Column 0 is display-only; a double-click on it is redirected to Initial Port.
            .DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.Disabled
            .DisplayLayout.Bands(0).Columns(0).CellAppearance.BackColorDisabled = SystemColors.Control
            .DisplayLayout.Bands(0).Columns(0).CellAppearance.ForeColorDisabled = Color.Black
            .DisplayLayout.Bands(0).Columns(1).CellAppearance.BackColor = Color.White
            .DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.AllowEdit
            ' Index 2 is Async Shift only when that column was added; otherwise it may be Current
            ' Port, which must stay read-only.
            If Not bAsynch Then
                .DisplayLayout.Bands(0).Columns(2).CellAppearance.BackColor = Color.White
                .DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.AllowEdit
            End If

            If iNumIn > 0 Then
                For iCounter = 0 To iNumIn - 1
                    'Get current values for external stream, initial port, current port, and synch / Asynch shift controls
                    .Rows(iCounter).Cells("External Stream").Value = sarrInletStreams(iCounter + 1) & " - In"
                    .Rows(iCounter).Cells("Initial Port").Value = CStr(Me.ControlContext.Initial_Inlet_Port(sarrInletStreams(iCounter + 1)).Value)
                    If Not bAsynch Then
                        .Rows(iCounter).Cells("Async Shift").Value = CStr(Me.ControlContext.Inlet_Port_Shift(sarrInletStreams(iCounter + 1)).Value)
                    End If
                    If Not bDynamic Then
                        ' CInt rounds the stored map value to a whole port number before display.
                        .Rows(iCounter).Cells("Current Port").Value = CStr(CInt(Me.ControlContext.Inlet_Port_Map(sarrInletStreams(iCounter + 1)).Value))
                    End If
                Next iCounter
            End If

            ' Outlet rows are offset by iNumIn. With 2 inlets, the first outlet goes to row 2.
            If iNumOut > 0 Then
                For iCounter = 0 To iNumOut - 1
                    .Rows(iCounter + iNumIn).Cells("External Stream").Value = sarrOutletStreams(iCounter + 1) & " - Out"
                    ' Without recycle, a stored port of 1 is shown as iNumLayers + iLayerOS
                    ' instead. For example, with 8 layers and iLayerOS 2, the cell shows "10".
                    If bRecycle Then
                        .Rows(iCounter + iNumIn).Cells("Initial Port").Value = CStr(Me.ControlContext.Initial_Outlet_Port(sarrOutletStreams(iCounter + 1)).Value)
                    ElseIf Me.ControlContext.Initial_Outlet_Port(sarrOutletStreams(iCounter + 1)).Value <> 1 Then
                        .Rows(iCounter + iNumIn).Cells("Initial Port").Value = CStr(Me.ControlContext.Initial_Outlet_Port(sarrOutletStreams(iCounter + 1)).Value)
                    Else
                        .Rows(iCounter + iNumIn).Cells("Initial Port").Value = CStr(iNumLayers + iLayerOS)
                    End If
                    If Not bAsynch Then
                        .Rows(iCounter + iNumIn).Cells("Async Shift").Value = CStr(Me.ControlContext.Outlet_Port_Shift(sarrOutletStreams(iCounter + 1)).Value)
                    End If
                    If Not bDynamic Then
                        ' Applies the same substitution for a port of 1 to the current port map.
                        If bRecycle Then
                            .Rows(iCounter + iNumIn).Cells("Current Port").Value = CStr(CInt(Me.ControlContext.Outlet_Port_Map(sarrOutletStreams(iCounter + 1)).Value))
                        ElseIf Me.ControlContext.Outlet_Port_Map(sarrOutletStreams(iCounter + 1)).Value <> 1 Then
                            .Rows(iCounter + iNumIn).Cells("Current Port").Value = CStr(CInt(Me.ControlContext.Outlet_Port_Map(sarrOutletStreams(iCounter + 1)).Value))
                        Else
                            .Rows(iCounter + iNumIn).Cells("Current Port").Value = CStr(iNumLayers + iLayerOS)
                        End If
                    End If

                Next iCounter
            End If

            ' Runs after the cells are filled so the widths fit the values just written.
            ResizeGrid()
        End With
    End Sub

    Private Sub ResizeGrid()
        '*********************************************************************
        'Resize the grid columns to take up the full width of the table
        '*********************************************************************
        Dim column As Infragistics.Win.UltraWinGrid.UltraGridColumn

        For Each column In UltraGrid1.DisplayLayout.Bands(0).Columns
            ' Sizes each column from the content of its visible rows.
            column.Width = column.CalculateAutoResizeWidth(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)
        Next


    End Sub


    Private Sub UltraGrid1_BeforeExitEditMode(sender As Object, e As EventArgs) Handles UltraGrid1.BeforeExitEditMode

    End Sub

End Class
