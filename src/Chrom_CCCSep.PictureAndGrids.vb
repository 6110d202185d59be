' Draws a rounded-end outline divided into stacked layers in pbxSMB, then places numbered port
' labels and inlet/outlet arrow labels beside it, and fills Infragistics grids with stream port
' positions and report layouts. The paint handler stores its geometry in the shared fields StartX,
' EndX, StartY, EndY and IncY and reuses them at once to position the labels, so label placement
' follows the latest paint. BuildPortTable and PrepareReportTable each reset a data source, add
' columns, set the row count and bind it to a grid before styling columns by index or key, so the
' column order they add matters. Option Compare Text makes every Like test here (sIn, sOut,
' "running", "dynamic") case-insensitive.
Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class Chrom_CCCSep
    Inherits UserControlBase

    '------common for module

    Private Sub pbxSMB_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxSMB.Paint
        ' Exiting before the pens are created means there is nothing to dispose on this path.
        If ControlContext Is Nothing Then Exit Sub

        ' The dashed pen draws the crosses inside layers, the solid pen draws the outline and port
        ' lines, and the red pen marks the port equal to iPort; Finally disposes all three.
        Dim myPen As New System.Drawing.Pen(Color.Black, 1)
        Dim myNewPen As New System.Drawing.Pen(Color.Black, 1.0F) With {.DashStyle = Drawing2D.DashStyle.Solid}
        Dim myRedPen As New System.Drawing.Pen(Color.Red, 2.0F)
        Try
            Dim myDash() As Single = {4.0F, 3.0F}
            Dim myGraph As Drawing.Graphics = e.Graphics
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            myPen.DashPattern = myDash

            '---------- Draw SMB ---------
            StartX = pbxSMB.ClientRectangle.Left
            EndX = StartX + pbxSMB.ClientRectangle.Width - 1
            ' StartY is offset by a quarter of the width, which is half the arc height, so the
            ' straight section starts where the top arc ends. Example: a 101-wide, 300-high box
            ' gives EndX 100, arc height 50, StartY 25, EndY 275, and with 5 layers IncY 50.
            StartY = pbxSMB.ClientRectangle.Top + EndX / 4
            EndY = StartY + pbxSMB.ClientRectangle.Height - EndX / 2
            ' The IIf keeps the divisor at least 1, so zero layers give IncY equal to the whole
            ' straight height instead of a division by zero.
            IncY = (EndY - StartY) / IIf(iNumLayers < 1, 1, iNumLayers)

            ' Draw the top part of the SMB
            myGraph.DrawArc(myNewPen, StartX, pbxSMB.ClientRectangle.Top, EndX, EndX / 2, 0, -180)
            myGraph.DrawLine(myNewPen, StartX, EndX / 4, StartX, EndY)
            myGraph.DrawLine(myNewPen, EndX, EndX / 4, EndX, EndY)

            ' Draw the bottom part of the SMB
            myGraph.DrawArc(myNewPen, StartX, EndY - StartY - 1, EndX, EndX / 2, 0, 180)

            ' Draw inlet and outlet lines
            If iNumLayers > 0 Then
                ' Port 1 is the top line at StartY; it is only drawn when at least one layer
                ' exists.
                If iPort = 1 Then
                    myGraph.DrawLine(myRedPen, StartX, StartY, EndX, StartY)
                Else
                    myGraph.DrawLine(myNewPen, StartX, StartY, EndX, StartY)
                End If
            End If
            ' Each layer gets two dashed diagonals forming an X, and its bottom line is port ii+1,
            ' so n layers give n+1 port lines.
            For ii As Short = 1 To iNumLayers
                myGraph.DrawLine(myPen, StartX, StartY + IncY * (ii - 1), EndX, StartY + ii * IncY)
                myGraph.DrawLine(myPen, StartX, StartY + ii * IncY, EndX, StartY + IncY * (ii - 1))
                If iPort = (ii + 1) Then
                    myGraph.DrawLine(myRedPen, StartX, StartY + ii * IncY, EndX, StartY + ii * IncY)
                Else
                    myGraph.DrawLine(myNewPen, StartX, StartY + ii * IncY, EndX, StartY + ii * IncY)
                End If
            Next
            '---------- Add/Remove Port labels ---------
            Dim lblHold As Label
            ' The port label array is grown or shrunk to iNumLayers, using zero-based indexes
            ' ii-1.
            If lblPort.Count < iNumLayers Then
                For ii As Short = lblPort.Count + 1 To iNumLayers
                    lblPort.Load((ii - 1))
                Next
            ElseIf lblPort.Count > iNumLayers Then
                For ii As Short = lblPort.Count To iNumLayers + 1 Step -1
                    ' Index 0 is never unloaded, so one port label remains even when there are no
                    ' layers.
                    If ii > 1 Then
                        lblPort.Unload((ii - 1))
                    End If
                Next
            End If

            '---------- Position the port numbers ----------
            For Each lblHold In lblPort
                With lblHold
                    .Text = CStr(lblPort.GetIndex(lblHold) + 1)
                    .Left = pbxSMB.Left + pbxSMB.Width
                    ' Label index k is centred on port line k+1 by subtracting half its height.
                    ' Example: StartY 25, IncY 50, index 2 gives pbxSMB.Top + 125 - Height/2.
                    .Top = pbxSMB.Top + StartY + IncY * lblPort.GetIndex(lblHold) - .Height / 2
                    .Visible = True
                End With
            Next
            '--- Done if unit has only one inlet and one outlet
            If iNumIn <= 0 Or iNumOut <= 0 Then
                Exit Sub
            End If

            '------ Add inlet and outlet labels ---------
            '----------Load Inlet Labels-------------
            If lblIn.Count < iNumIn Then
                For ii As Short = lblIn.Count + 1 To iNumIn
                    lblIn.Load((ii - 1))
                Next
            ElseIf lblIn.Count > iNumIn Then
                ' Because iNumIn is at least 1 here, the loop stops at index 1 or higher, so index
                ' 0 stays loaded.
                For ii As Short = lblIn.Count To iNumIn + 1 Step -1
                    lblIn.Unload((ii - 1))
                Next
            End If

            If lblOut.Count < iNumOut Then
                For ii As Short = lblOut.Count + 1 To iNumOut
                    lblOut.Load((ii - 1))
                Next
            ElseIf lblOut.Count > iNumOut Then
                For ii As Short = lblOut.Count To iNumOut + 1 Step -1
                    lblOut.Unload((ii - 1))
                Next
            End If

            '---------- Load Inlet and Outlet Labels ----------
            Dim iOut, iIn As Short
            ' The counters hand out lblIn and lblOut entries in block-then-stream order, so
            ' matching streams must not outnumber iNumIn or iNumOut; an extra one fails the Item
            ' lookup and lands in the Catch.
            iOut = 0 : iIn = 0

            For Each bBlock As Block In BlockInfo

                For Each sStream As Stream In bBlock.Streams
                    If sStream.Direction Like sIn Then
                        iIn += 1
                        With lblIn.Item(iIn - 1)
                            If sStream.InitialPort <> 0 Then
                                ' Inlet arrows sit just right of the picture box, whereas outlet
                                ' arrows sit just left of it.
                                .Left = pbxSMB.Left + pbxSMB.Width
                                ' While the simulation runs, the arrow follows CurrentPort with
                                ' the magenta image; otherwise it sits at InitialPort with the
                                ' blue image.
                                If Simulation.state Like "running" Then
                                    .Top = pbxSMB.Top + StartY + IncY * (sStream.CurrentPort - 1) - .Height / 2
                                    .Image = My.Resources.Arrow_Left_Magenta
                                Else
                                    .Top = pbxSMB.Top + StartY + IncY * (sStream.InitialPort - 1) - .Height / 2
                                    .Image = My.Resources.Arrow_Left_Blue
                                End If
                                ToolTip1.SetToolTip(lblIn(iIn - 1), bBlock.Name & sSep & sStream.Direction)
                                .Visible = True
                                .BringToFront()
                            Else
                                ' The test uses InitialPort only, so a stream with InitialPort 0
                                ' stays hidden even when running.
                                .Visible = False ' if it's not connected, don't show it
                            End If
                        End With
                    ElseIf sStream.Direction Like sOut Then
                        iOut += 1
                        With lblOut.Item(iOut - 1)
                            If sStream.InitialPort <> 0 Then
                                .Left = pbxSMB.Left - .Width
                                If Simulation.state Like "running" Then
                                    .Top = pbxSMB.Top + StartY + IncY * (sStream.CurrentPort - 1) - .Height / 2
                                    .Image = My.Resources.Arrow_Left_Magenta
                                Else
                                    .Top = pbxSMB.Top + StartY + IncY * (sStream.InitialPort - 1) - .Height / 2
                                    .Image = My.Resources.Arrow_Left_Blue
                                End If
                                ToolTip1.SetToolTip(lblOut(iOut - 1), bBlock.Name & sSep & sStream.Direction)
                                .Visible = True
                            Else
                                .Visible = False
                            End If
                        End With
                    End If
                Next
            Next
        Catch
            ' Any exception skips the rest of the drawing and labelling and is reported under the
            ' handler name; Finally still releases the pens.
            ChromShared.General.DisplayError("pbxSMB_Paint")
        Finally
            myPen.Dispose()
            myNewPen.Dispose()
            myRedPen.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one grid row per stream across all blocks, in the same block-then-stream order the
    ''' paint handler uses.
    ''' </summary>
    Private Sub BuildPortTable()
        If BlockInfo.StreamCount() <= 0 Then
            Exit Sub
        End If
        Dim blnInitial As Boolean
        ' Not binds to the Like result before Or, so the current-position column is added only for
        ' a dynamic run past time zero.
        If Not Simulation.RunMode Like "dynamic" Or Simulation.Time = 0 Then
            blnInitial = True
        End If

        With UltraDataSource1
            .Reset()
            .Band.Columns.Add("Connecting Unit", GetType(String))
            .Band.Columns.Add("Initial Port Position", GetType(String))
            If Not blnInitial Then
                .Band.Columns.Add("Current Port Position", GetType(String))
            End If
            ' The row count comes from StreamCount, so the loop below must visit exactly that many
            ' streams or Rows(Irow) runs past the end.
            .Rows.SetCount(BlockInfo.StreamCount())
        End With

        With UltraGridPort
            .DataSource = UltraDataSource1
            ' Columns are styled by index, which relies on the order they were added: 0 is the
            ' unit name, 1 the initial port.
            .DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            .DisplayLayout.Bands(0).Columns(0).CellAppearance.BackColorDisabled = SystemColors.Control
            .DisplayLayout.Bands(0).Columns(0).CellAppearance.ForeColorDisabled = Color.Black
            .DisplayLayout.Bands(0).Columns(1).CellAppearance.BackColor = Color.White
            .DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        End With
        Dim myBlock As Block
        Dim myStream As Stream
        Dim Irow As Short = 0

        For Each myBlock In BlockInfo
            For Each myStream In myBlock.Streams
                ' Cells are looked up by key, so these strings must match the column names added
                ' above exactly.
                UltraGridPort.Rows(Irow).Cells("Connecting Unit").Value = myBlock.Name & sSep & myStream.Direction
                If myStream.InitialPort <> 0 Then
                    UltraGridPort.Rows(Irow).Cells("Initial Port Position").Value = CStr(myStream.InitialPort)
                Else
                    ' A port of 0 is shown as sUnCon rather than the number.
                    UltraGridPort.Rows(Irow).Cells("Initial Port Position").Value = sUnCon
                End If
                If Not blnInitial Then
                    If myStream.CurrentPort <> 0 Then
                        UltraGridPort.Rows(Irow).Cells("Current Port Position").Value = CStr(myStream.CurrentPort)
                    Else
                        UltraGridPort.Rows(Irow).Cells("Current Port Position").Value = sUnCon
                    End If
                End If
                Irow += 1
            Next
        Next

        ' Widths are computed after filling so they fit the values just written.
        ResizeGrid(UltraGridPort)
    End Sub

    Private Shared Sub ResizeGrid(ByVal ultraGrid As Infragistics.Win.UltraWinGrid.UltraGrid)
        ' Only rows currently visible are measured, so values in rows scrolled out of view do not
        ' widen a column.
        For Each c As Infragistics.Win.UltraWinGrid.UltraGridColumn In ultraGrid.DisplayLayout.Bands(0).Columns
            ' Resize the column to fit the contents
            c.Width = c.CalculateAutoResizeWidth(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)
        Next
    End Sub

    ''' <summary>
    ''' Runs when the grid lays out, so these settings apply to every data source bound later,
    ''' blocking added rows and column moving or swapping.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGridPort.InitializeLayout
        e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        e.Layout.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.Layout.Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.Layout.Appearance.BackColor = Color.Gray
        e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        e.Layout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        e.Layout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
        e.Layout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
    End Sub

    ''' <summary>
    ''' Creates empty totals and composition grids with one row per accumulating block; no values
    ''' are written here.
    ''' </summary>
    Private Sub PrepareReportTable()
        Dim iNumAccum As Short = BlockInfo.AccumCount()
        If iNumAccum <= 0 Then
            Exit Sub
        End If

        With UltraDataSourceRepTotal
            .Reset()
            .Band.Columns.Add("Block", GetType(String))
            .Band.Columns.Add("Volume", GetType(String))
            .Band.Columns.Add("Units1", GetType(String))
            .Band.Columns.Add("Material", GetType(String))
            .Band.Columns.Add("Units2", GetType(String))
            .Rows.SetCount(iNumAccum)
        End With
        With UltraGridRepTotal
            .DataSource = UltraDataSourceRepTotal
            ' The two units columns need distinct keys Units1 and Units2, and only their captions
            ' are both set to Units.
            .DisplayLayout.Bands(0).Columns(2).Header.Caption = "Units"
            .DisplayLayout.Bands(0).Columns(4).Header.Caption = "Units"
            For Each myCol As Infragistics.Win.UltraWinGrid.UltraGridColumn In .DisplayLayout.Bands(0).Columns
                myCol.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                myCol.CellAppearance.ForeColorDisabled = Color.Black
                If myCol.Key = "Volume" OrElse myCol.Key = "Material" Then
                    myCol.CellAppearance.BackColor = Color.White
                Else
                    myCol.CellAppearance.BackColor = SystemColors.Control
                End If
            Next
        End With

        With UltraDataSourceRepComp
            .Reset()
            .Band.Columns.Add("Block", GetType(String))
            ' One column per component is added between Block and Units, keyed by the component's
            ' ToString text.
            For Each s As Object In ControlContext.ComponentList.components
                .Band.Columns.Add(s.ToString(), GetType(String))
            Next
            .Band.Columns.Add("Units", GetType(String))
            .Rows.SetCount(iNumAccum)
        End With
        With UltraGridRepComp
            .DataSource = UltraDataSourceRepComp
            For Each myCol As Infragistics.Win.UltraWinGrid.UltraGridColumn In .DisplayLayout.Bands(0).Columns
                myCol.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                myCol.CellAppearance.ForeColorDisabled = Color.Black
                ' Shading goes by position, so the first (Block) and last (Units) columns get the
                ' control colour whatever the number of components.
                If myCol.Index = 0 OrElse myCol.Index = .DisplayLayout.Bands(0).Columns.Count - 1 Then
                    myCol.CellAppearance.BackColor = SystemColors.Control
                Else
                    myCol.CellAppearance.BackColor = Color.White
                End If
            Next
        End With
    End Sub


End Class
