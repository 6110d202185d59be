' Draws a closed-loop diagram on the first tab and sets up the two report grids. It also hides the
' port dropdown when mouse capture changes on any of four containers. Option Compare Text makes
' the Like test in the paint handler case-insensitive.
Option Compare Text

Partial Public Class Chrom_CCCSep
	Inherits UserControlBase

	''' <summary>
	''' Any of the four containers changing mouse capture hides cboPort if it is showing.
	''' </summary>
	Private Sub GroupBox_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraLayer.MouseCaptureChanged, fraFlow.MouseCaptureChanged, _stbMain_TabPage0.MouseCaptureChanged, fraMain.MouseCaptureChanged
		If cboPort.Visible Then cboPort.Visible = False
	End Sub

	''' <summary>
	''' Both report grids share this handler, so both get centered text, a gray background, no new
	''' rows, fixed column order and no edits.
	''' </summary>
	Private Sub UltraGridRep_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGridRepComp.InitializeLayout, UltraGridRepTotal.InitializeLayout
		e.Layout.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
		e.Layout.Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
		e.Layout.Appearance.BackColor = System.Drawing.Color.Gray
		e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
		e.Layout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
		e.Layout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
		e.Layout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
		e.Layout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
		e.Layout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
	End Sub

	Private Sub _stbMain_TabPage0_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _stbMain_TabPage0.Paint
		Dim gr As System.Drawing.Graphics = e.Graphics
		' Because text comparison is on, "closed" in any case also matches.
		If cboOption(4).Text Like "*Closed*" Then
			Dim pn As New System.Drawing.Pen(System.Drawing.Color.Black, 1.0!)
			pn.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
			gr.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
			' The path runs up from (416,20) to y=12, across to x=504, and down to y=468. It then
			' meets a 33-pixel circle at (472,468) and returns left along y=484 to x=416.
			gr.DrawLine(pn, 416, 20, 416, 12)
			gr.DrawLine(pn, 504, 12, 416, 12)
			gr.DrawLine(pn, 504, 468, 504, 12)
			gr.DrawLine(pn, 488, 468, 504, 468)
			gr.DrawEllipse(pn, 472, 468, 33, 33)
			gr.DrawLine(pn, 488, 484, 416, 484)
			gr.DrawLine(pn, 416, 476, 416, 484)
			pn.Dispose()
		Else
			' Otherwise the tab is repainted with its own background color.
			gr.Clear(_stbMain_TabPage0.BackColor)
		End If
	End Sub
End Class
