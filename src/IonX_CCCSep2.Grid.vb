' Fills a grid that lists each inlet and outlet stream with its initial port, and optionally its
' asynchronous shift and current port. These values are read from ControlContext, keyed by stream
' name, and the columns are then sized to fit. Inlet rows come first, so outlet row indices are
' offset by iNumIn. Other handlers put the active grid cell into edit mode, send a synthetic key
' press, hide the port combo box when a frame captures the mouse, and draw or erase the recycle
' line on the main frame. Option Compare Text makes the Like tests here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinGrid
Imports Solravia.CapeOpen

Partial Public Class IonX_CCCSep2
	Inherits UserControlBase

	Private Sub BuildTable()
		Dim iIn As Short
		Dim iOut As Short
		Dim bInit As Boolean
		Dim bNoDT As Boolean
		Dim bNoAsync As Boolean

		' The current-port column appears only when the simulation is in dynamic mode, time is
		' past zero and bTMB is false; otherwise bInit is set and that column is left out.
		bNoDT = Not Simulation.RunMode Like "dynamic" Or Simulation.Time = 0 Or bTMB
		If bNoDT Then bInit = True
		' Any switch value beginning with "Synch" hides the async shift column.
		bNoAsync = ControlContext.SwitchControl.Value Like "Synch*"

		With UltraDataSource1
			.Reset()
			.Band.Columns.Add("External Stream", GetType(String))
			.Band.Columns.Add("Initial Port", GetType(String))
			' When added, async shift becomes column index 2, which the edit settings below rely
			' on.
			If Not bNoAsync Then .Band.Columns.Add("Async Shift", GetType(String))
			If Not bInit Then .Band.Columns.Add("Current Port", GetType(String))
			' One row per stream, with inlets first and outlets after.
			.Rows.SetCount(iNumIn + iNumOut)
		End With

		With UltraGrid1
			.DataSource = UltraDataSource1
			.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
			.DisplayLayout.Bands(0).Columns(0).CellAppearance.BackColorDisabled = System.Drawing.SystemColors.Control
			'You must set both forecolor and forecolordisabled or else it does not take.
			.DisplayLayout.Bands(0).Columns(0).CellAppearance.ForeColorDisabled = Color.Black

			.DisplayLayout.Bands(0).Columns(1).CellAppearance.BackColor = Color.White
			.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.AllowEdit
			If Not bNoAsync Then
				.DisplayLayout.Bands(0).Columns(2).CellAppearance.BackColor = Color.White
				.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.AllowEdit
			End If
			
			If iNumIn > 0 Then
				For iIn = 0 To iNumIn - 1
					' The stream name arrays are 1-based, so row iIn reads element iIn + 1.
					.Rows(iIn).Cells("External Stream").Value = sarrInletStreams(iIn + 1) & " - In"
					.Rows(iIn).Cells("Initial Port").Value = CStr(ControlContext.Initial_Inlet_Port(sarrInletStreams(iIn + 1)).Value)
					If Not bNoAsync Then .Rows(iIn).Cells("Async Shift").Value = CStr(ControlContext.Inlet_Port_Shift(sarrInletStreams(iIn + 1)).Value)
					If Not bInit Then .Rows(iIn).Cells("Current Port").Value = CStr(CInt(ControlContext.Inlet_Port_Map(sarrInletStreams(iIn + 1)).Value))
				Next iIn
			End If
			If iNumOut > 0 Then
				For iOut = 0 To iNumOut - 1
					.Rows(iOut + iNumIn).Cells("External Stream").Value = sarrOutletStreams(iOut + 1) & " - Out"
					If bRecycle Then
						.Rows(iOut + iNumIn).Cells("Initial Port").Value = CStr(ControlContext.Initial_Outlet_Port(sarrOutletStreams(iOut + 1)).Value)
					Else
						' Without recycle, a stored port of 1 is displayed as iNumLayers +
						' iLayerOS instead. For example, with iNumLayers 4 and iLayerOS 1, the
						' cell shows 5.
						If ControlContext.Initial_Outlet_Port(sarrOutletStreams(iOut + 1)).Value <> 1 Then
							.Rows(iOut + iNumIn).Cells("Initial Port").Value = CStr(ControlContext.Initial_Outlet_Port(sarrOutletStreams(iOut + 1)).Value)
						Else
							.Rows(iOut + iNumIn).Cells("Initial Port").Value = CStr(iNumLayers + iLayerOS)
						End If
					End If
					If Not bNoAsync Then .Rows(iOut + iNumIn).Cells("Async Shift").Value = CStr(ControlContext.Outlet_Port_Shift(sarrOutletStreams(iOut + 1)).Value)
					If Not bInit Then
						If bRecycle Then
							.Rows(iOut + iNumIn).Cells("Current Port").Value = CStr(CInt(ControlContext.Outlet_Port_Map(sarrOutletStreams(iOut + 1)).Value))
						Else
							' Applies the same substitution of port 1 to the current port.
							If ControlContext.Outlet_Port_Map(sarrOutletStreams(iOut + 1)).Value <> 1 Then
								.Rows(iOut + iNumIn).Cells("Current Port").Value = CStr(CInt(ControlContext.Outlet_Port_Map(sarrOutletStreams(iOut + 1)).Value))
							Else
								.Rows(iOut + iNumIn).Cells("Current Port").Value = CStr(iNumLayers + iLayerOS)
							End If
						End If
					End If

				Next iOut
			End If

			' Widths are calculated after the values are filled, so they fit the content of the
			' visible rows.
			ResizeGrid()

		End With
	End Sub

	Private Shared Sub PressKey(ByVal keyCode As Byte)
		Const KEYEVENTF_EXTENDEDKEY As Integer = &H1
		Const KEYEVENTF_KEYUP As Integer = &H2


		' Sends key down and then key up for the given key code through keybd_event, with both
		' flagged as an extended key.
		keybd_event(keyCode, &H45, KEYEVENTF_EXTENDEDKEY Or 0, 0)
		keybd_event(keyCode, &H45, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
	End Sub

	Private Sub ResizeGrid()
		Dim colResize As Infragistics.Win.UltraWinGrid.UltraGridColumn

		For Each colResize In UltraGrid1.DisplayLayout.Bands(0).Columns
			colResize.Width = colResize.CalculateAutoResizeWidth(PerformAutoSizeType.VisibleRows, True)
		Next
	End Sub


	Private Sub EnterGridEditMode()
		' Returns early when no cell is active, because the later steps dereference ActiveCell.
		If UltraGrid1.ActiveCell Is Nothing Then Return
		UltraGrid1.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode)
		If UltraGrid1.ActiveCell.Value Is Nothing Then Return
		' Selecting all the text lets typing replace the existing value; this is skipped when the
		' cell holds no value.
		If UltraGrid1.ActiveCell.IsInEditMode Then UltraGrid1.ActiveCell.SelectAll()
	End Sub

	Private Sub GroupBox_MouseCaptureChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraRecycle.MouseCaptureChanged, _
	fraFlow.MouseCaptureChanged, fraLayer.MouseCaptureChanged, fraMain.MouseCaptureChanged
		' Hides the port combo box whenever one of the frames changes mouse capture, then moves
		' focus to cmdSpec.
		If cboPort.Visible = True Then
			'Hide any visible combo boxes
			cboPort.Visible = False
		End If
		cmdSpec.Focus()
	End Sub

	Private Sub fraMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles fraMain.Paint
		Dim gX As System.Drawing.Graphics
		gX = e.Graphics
		' With recycle on, draws a fixed path of lines and a 33-pixel circle at hard-coded
		' coordinates, then disposes the pen. Otherwise it clears the frame to its back colour.
		If bRecycle Then
			Dim pX As New Pen(Color.Black, 1)
			pX.DashStyle = Drawing2D.DashStyle.Solid
			gX.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
			gX.DrawLine(pX, 416, 24, 416, 16)
			gX.DrawLine(pX, 504, 16, 416, 16)
			gX.DrawLine(pX, 504, 472, 504, 16)
			gX.DrawLine(pX, 488, 472, 504, 472)
			gX.DrawEllipse(pX, 472, 472, 33, 33)
			gX.DrawLine(pX, 488, 488, 416, 488)
			gX.DrawLine(pX, 416, 480, 416, 488)
			pX.Dispose()
		Else
			'Erase what is there
			gX.Clear(fraMain.BackColor)
		End If
	End Sub
End Class
