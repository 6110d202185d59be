Option Compare Text

#Region "Imports"

Imports System.Windows.Forms.Form
Imports ArrayEx
Imports System.Math
Imports System.Double
Imports System.Drawing
Imports System.Environment
Imports System.Drawing.Drawing2D

#End Region 'Imports

Partial Public Class IonX_CCCSep2 ' CCC version
    Inherits UserControlBase

    'IonX_CCCSep version for COM CCC Inside Infragistics grid in single grid form

#Region "Controls"

#End Region 'Controls

#Region "Constants"

    'Constants

#End Region 'Constants

#Region "Types and Properties"

    'Dimensions 

    'Port/Connection variables

    'Connector: Y=Mx+B. 

#End Region 'Types and Properties

    Private Sub pbxSMB_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles pbxSMB.Click

        'Description: Allows the user to pick a stream/port mapping. Creates a simple
        '             combo that lists all the streams that can be attached

        'Declarations
        Dim iStr As Short

        'No editing while the simulation is running
        If Me.Simulation.state Like "running" Then
            If cboPort.Visible Then cboPort.Visible = False
            Exit Sub
        End If

        'If there's no valid mouse/port then get out
        If Not (lMouseX <> 0 And lMouseY <> 0 And iPort <> 0) Then
            ' Closes an open combo the same way a user pressing Escape would.
            If cboPort.Visible Then cboPort_KeyPress(cboPort, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Escape)))
            Exit Sub
        End If

        'CBO
        With cboPort


            'Init
            iPortS = iPort
            .Items.Clear()

            'Inlet streams - We can only attach an inlet stream to the 1st column
            If Not (lblPort(iPortS - 1).Tag Like "* - In*") And (bRecycle Or iPortS < (iNumLayers + iLayerOS)) Then
                For iStr = 1 To iNumIn
                    .Items.Add(sarrInletStreams(iStr) & sSep & sIn)
                Next
            End If

            'Outlet streams - We can only attach an outlet stream to the last column
            'or layer 1 if there is a recycle stream
            If Not (lblPort(iPortS - 1).Tag Like "* - Out*") And (bRecycle Or (iPortS > 1 And Not bRecycle)) Then
                For iStr = 1 To iNumOut
                    .Items.Add(sarrOutletStreams(iStr) & sSep & sOut)
                Next
            End If

            'Anything there??
            If .Items.Count = 0 Then
                MsgBox("No other streams can be connected.", MsgBoxStyle.Information, fraMain.Text)
                Exit Sub
            End If

            ' The tag holds the connection list built in Paint, so it is only current after a
            ' paint has run.
            If lblPort(iPortS - 1).Tag Like sUnConnected Then
                .Text = sUnConnected
            Else
                'Show the stream that is currently connected to this port
                If bRecycle Or iPortS < (iNumLayers + iLayerOS) Then
                    For iStr = 1 To iNumIn
                        If ControlContext.Initial_Inlet_Port(sarrInletStreams(iStr)).Value = iPortS Then
                            .Text = sarrInletStreams(iStr) & sSep & sIn
                            Exit For
                        End If
                    Next
                End If

                ' This runs after the inlet search, so if an outlet and an inlet share the port,
                ' the combo shows the outlet.
                If bRecycle Or (iPortS > 1 And Not bRecycle) Then
                    For iStr = 1 To iNumOut
                        If ControlContext.Initial_Outlet_Port(sarrOutletStreams(iStr)).Value = iPortS Then
                            .Text = sarrOutletStreams(iStr) & sSep & sOut
                            Exit For
                        End If
                    Next
                End If
            End If

            'Set the location properties of the CBO to the mouse/port position of the click
            .Top = pbxSMB.Top + lMouseY - .Height / 2
            .Left = pbxSMB.Left + lMouseX - .Width

            ToolTip1.SetToolTip(cboPort, "Select connecting stream for column/port " & iPortS)
            .Visible = True
            .BringToFront()
            .Focus()

        End With

    End Sub

    Private Sub pbxSMB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxSMB.LostFocus

        'Clean up
        If iPort <> Nothing Then
            ToolTip1.SetToolTip(pbxSMB, String.Empty)
            lMouseX = Nothing
            lMouseY = Nothing
            iPort = Nothing
            pbxSMB.Refresh()
        End If

    End Sub

    Private Sub pbxSMB_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxSMB.MouseLeave

        'Clean up
        If iPort <> Nothing Then
            ToolTip1.SetToolTip(pbxSMB, String.Empty)
            lMouseX = Nothing
            lMouseY = Nothing
            iPort = Nothing
            pbxSMB.Refresh()
        End If

    End Sub

    'This code handles the painting of our isometric column on the control.
    Private Sub pbxSMB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxSMB.Paint
        'Called by: Form Paint event

        'If there is no context then get out
        '------------------------------------
        If ControlContext Is Nothing Then Exit Sub

        Dim pnDash_Out As New Pen(System.Drawing.Color.Black, 1)
        Dim pnSolid_Out As New Pen(System.Drawing.Color.Black, 1)
        Dim pnSolid_In As New Pen(System.Drawing.Color.Red, 2)

        Try
            Dim shpLabel As Label
            Dim iLayer As Short       'Layer/port counter
            Dim iStrPort As Short     'Port a stream is attached to

            Dim dashValues As Single() = {4F, 3F}

            'Declarations

            'Set the nice dash pattern 
            pnDash_Out.DashStyle = Drawing2D.DashStyle.Dash
            pnDash_Out.DashPattern = dashValues

            'Rombus
            pnSolid_Out.DashStyle = Drawing2D.DashStyle.Solid

            'Get the size of the PB
            '-----------------------
            StartX = pbxSMB.ClientRectangle.Left
            ' Example: a 101 x 300 box with Top 0 gives EndX 100, StartY 25, EndY 275. With 5
            ' layers, IncY is 50 and the port lines sit at 25, 75, ... 275.
            EndX = StartX + pbxSMB.ClientRectangle.Width - 1
            StartY = pbxSMB.ClientRectangle.Top + EndX / 4
            EndY = StartY + pbxSMB.ClientRectangle.Height - EndX / 2

            'Height of one layer
            IncY = (EndY - StartY) / IIf(iNumLayers < 1, 1, iNumLayers)

            'Draw the VLE
            '-------------
            With e.Graphics
                .DrawArc(pnSolid_Out, StartX, pbxSMB.ClientRectangle.Top, EndX, _
                EndX / 2, 0, -180)
                .DrawLine(pnSolid_Out, StartX, EndX / 4, StartX, EndY)
                .DrawLine(pnSolid_Out, EndX, EndX / 4, EndX, EndY)
                ' With Top 0, this box spans 249 to 299 in the example, so its midline lands near
                ' EndY.
                .DrawArc(pnSolid_Out, StartX, EndY - StartY - 1, EndX, EndX / 2, 0, 180)

                'First layer: Holds the inlets AND outlets
                '--------------------------------------
                If iNumLayers > 0 Then
                    If iPort = 1 Then  'highlight this one
                        .DrawLine(pnSolid_In, StartX, StartY, EndX, StartY)
                    Else
                        .DrawLine(pnSolid_Out, StartX, StartY, EndX, StartY)
                    End If
                End If

                'Draw in all other layers. This is just for looks. The layer objects must
                'be hooked up in the actual system.
                '---------------------------------
                For iLayer = 1 To iNumLayers

                    ' The two dashed diagonals draw an X across each layer.
                    .DrawLine(pnDash_Out, StartX, StartY + IncY * (iLayer - 1), EndX, StartY + iLayer * IncY)
                    .DrawLine(pnDash_Out, StartX, StartY + iLayer * IncY, EndX, StartY + IncY * (iLayer - 1))
                    ' The line at the bottom of layer n is port n + 1, so port 1 is the top line
                    ' drawn above.
                    If iPort = iLayer + 1 Then  'highlight this one
                        .DrawLine(pnSolid_In, StartX, StartY + iLayer * IncY, EndX, StartY + iLayer * IncY)
                    Else
                        .DrawLine(pnSolid_Out, StartX, StartY + iLayer * IncY, EndX, StartY + iLayer * IncY)
                    End If
                Next iLayer

                'Load controls for the ports
                If lblPort.Count < (iNumLayers + iLayerOS) Then
                    For iLayer = lblPort.Count + 1 To iNumLayers + iLayerOS
                        lblPort.Load(iLayer - 1)
                    Next
                ElseIf lblPort.Count > (iNumLayers + iLayerOS) Then
                    For iLayer = lblPort.Count To iNumLayers + iLayerOS + 1 Step -1
                        If iLayer > 1 Then
                            lblPort.Unload(iLayer - 1)
                        End If
                    Next
                End If

                'Do the lables
                '--------------
                For Each shpLabel In lblPort
                    With shpLabel
                        .Text = lblPort.GetIndex(shpLabel) + 1
                        .Left = pbxSMB.Left + pbxSMB.Width
                        .Top = pbxSMB.Top + StartY + (IncY * lblPort.GetIndex(shpLabel)) - (.Height / 2)
                        ' Every paint resets all tags, and the stream loops below rebuild them.
                        ' Exiting before those loops leaves every port Unconnected.
                        .Tag = sUnConnected
                        .Visible = True
                    End With
                Next

                ' When both counts are zero, the arrow labels are neither resized nor
                ' repositioned.
                If iNumIn <= 0 And iNumOut <= 0 Then
                    Exit Sub
                End If

                'Load controls for the inlet lines
                If lblIn.Count < iNumIn Then
                    For iLayer = lblIn.Count + 1 To iNumIn
                        lblIn.Load(iLayer - 1)
                    Next iLayer
                ElseIf lblIn.Count > iNumIn Then
                    For iLayer = lblIn.Count To iNumIn + 1 Step -1
                        If iLayer > 1 Then
                            lblIn.Unload(iLayer - 1)
                        Else
                            lblIn(0).Visible = False
                        End If
                    Next iLayer
                End If

                'Load controls for the outlet lines
                If lblOut.Count < iNumOut Then
                    For iLayer = lblOut.Count + 1 To iNumOut
                        lblOut.Load(iLayer - 1)
                    Next iLayer
                ElseIf lblOut.Count > iNumOut Then
                    For iLayer = lblOut.Count To iNumOut + 1 Step -1
                        If iLayer > 1 Then
                            lblOut.Unload(iLayer - 1)
                        Else
                            lblOut(0).Visible = False
                        End If
                    Next iLayer
                End If

                'Do the inlet lines
                '-------------------
                For iLayer = 1 To iNumIn

                    'Get the label
                    Dim shpIn As Label = lblIn(iLayer - 1)

                    ' Before a run the initial port assignment is shown; while running, the
                    ' current port map is shown.
                    Dim icInOutPresent As Boolean = Not (Simulation.state Like "running")

                    ' IIf evaluates both arguments, so Initial_Inlet_Port and Inlet_Port_Map must
                    ' both resolve for every stream name, even though only one value is used.
                    iStrPort = IIf(icInOutPresent, ControlContext.Initial_Inlet_Port(sarrInletStreams(iLayer)).Value, _
                        CInt(ControlContext.Inlet_Port_Map(sarrInletStreams(iLayer)).Value))

                    'Set the label position
                    With shpIn
                        .Left = pbxSMB.Left + pbxSMB.Width
                        .Top = pbxSMB.Top + StartY + (IncY * (iStrPort - 1)) - (shpIn.Height / 2)

                        If Simulation.state Like "running" And Not bTMB Then
                            .Image = My.Resources.Arrow_Left_Magenta
                        Else
                            .Image = My.Resources.Arrow_Left_Blue
                        End If

                        ToolTip1.SetToolTip(lblIn(iLayer - 1), sarrInletStreams(iLayer) & sSep & sIn)

                        ' A stream on a port outside 1..lblPort.Count still gets an arrow but adds
                        ' nothing to any port tooltip.
                        If iStrPort <= lblPort.Count AndAlso iStrPort >= 1 Then
                            If lblPort(iStrPort - 1).Tag Like sUnConnected Then
                                lblPort(iStrPort - 1).Tag = sarrInletStreams(iLayer) & sSep & sIn
                            Else
                                ' Streams sharing a port are joined, for example "A - In, B -
                                ' Out".
                                lblPort(iStrPort - 1).Tag = lblPort(iStrPort - 1).Tag & ", " & sarrInletStreams(iLayer) & sSep & sIn
                            End If
                        End If

                        .Visible = True 'Draw the control!
                        .BringToFront()
                    End With
                Next iLayer

                'Do the outlet lines
                '--------------------
                For iLayer = 1 To iNumOut
                    'Get the label
                    Dim shpOut As Label = lblOut(iLayer - 1)

                    Dim icInOutPresent As Boolean = Not (Simulation.state Like "running")

                    iStrPort = IIf(icInOutPresent, ControlContext.Initial_Outlet_Port(sarrOutletStreams(iLayer)).Value, _
                        CInt(ControlContext.Outlet_Port_Map(sarrOutletStreams(iLayer)).Value))

                    'Fix up the layers
                    '------------------
                    If Not bRecycle And iStrPort = 1 Then
                        iStrPort = iStrPort + iNumLayers
                    End If

                    'Set the label position
                    '-----------------------
                    With shpOut
                        ' Outlet arrows sit left of the picture and inlet arrows sit right of it.
                        .Left = pbxSMB.Left - .Width
                        .Top = pbxSMB.Top + StartY + (IncY * (iStrPort - 1)) - (shpOut.Height / 2)

                        If Simulation.state Like "running" And Not bTMB Then
                            .Image = My.Resources.Arrow_Left_Magenta
                        Else
                            .Image = My.Resources.Arrow_Left_Blue
                        End If

                        ToolTip1.SetToolTip(lblOut(iLayer - 1), sarrOutletStreams(iLayer) & sSep & sOut)

                        If iStrPort <= lblPort.Count AndAlso iStrPort >= 1 Then
                            If lblPort(iStrPort - 1).Tag Like sUnConnected Then
                                lblPort(iStrPort - 1).Tag = sarrOutletStreams(iLayer) & sSep & sOut
                            Else
                                lblPort(iStrPort - 1).Tag = lblPort(iStrPort - 1).Tag & ", " & sarrOutletStreams(iLayer) & sSep & sOut
                            End If
                        End If

                        .Visible = True
                    End With
                Next iLayer

                'Dispose of our pens
                '--------------------
                pnDash_Out.Dispose()
            End With

        Catch ex As Exception
            ' Any error ends the paint at that point, leaving labels and tags partly updated.
            ChromShared.General.DisplayError("pbxSMB_Paint")
        Finally
            pnDash_Out.Dispose()
            pnSolid_Out.Dispose()
            pnSolid_In.Dispose()
        End Try

    End Sub

    Private Sub pbxSMB_MouseMove2(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles pbxSMB.MouseMove
        'Description: Mouse tracking. Detects whether the mouse has been moved
        '             over a valid port.
        'Modifies:    lMouseX, lMouseY, iPort.

        'Declarations
        Dim lCurPort As Integer
        Dim lYTrigger As Integer
        Dim strTT As String

        If Single.IsNaN(IncY) Then Exit Sub

        'Figure out our port trigger point
        lYTrigger = IncY / 3

        'Reset the mouse/port values
        iPort = 0

        ' Each port reacts within IncY/3 of its line. With IncY 50 that is 17 px either side, so
        ' neighbouring bands never overlap.
        For lCurPort = 1 To iNumLayers + iLayerOS
            'Are we near this port
            If eventArgs.Y >= StartY + (IncY * (lCurPort - 1)) - lYTrigger And _
            eventArgs.Y <= StartY + (IncY * (lCurPort - 1)) + lYTrigger Then
                iPort = lCurPort

                'Set the mouse/port values
                strTT = "Column/Port " & lCurPort & ": " & lblPort(lCurPort - 1).Tag

                ' Refresh reruns Paint, which rebuilds every label, so it is called only when the
                ' hovered port's text changes.
                If Not (String.Compare(ToolTip1.GetToolTip(pbxSMB), strTT, False) = 0) Then
                    ToolTip1.SetToolTip(pbxSMB, strTT)
                    pbxSMB.Refresh()
                End If

                ' The coordinates are stored only on a hit. A hit at X or Y equal to 0 still
                ' counts as no port in pbxSMB_Click.
                lMouseX = eventArgs.X
                lMouseY = eventArgs.Y

                'Already moved
                Exit Sub
            End If
        Next

        'Refresh if we're moving away from a port
        If iPort = 0 Then pbxSMB.Refresh()

    End Sub
End Class
