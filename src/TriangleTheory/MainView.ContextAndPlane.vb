' Connects the MainView control to a host context and draws the separation plane. Run without a
' context, InitialiseForm builds the solver, the unit catalogue and the screen scaling; setting
' ControlContext runs it again to fill the stream, component and isotherm choices from the
' context's triangle data. Choosing an isotherm type swaps in a display control whose
' SolutionPlane becomes oPlane, the plane shared by the solve button, the paint handler and the
' mouse handlers. btnUpdatePlane_Click feeds form values into that plane, solves it, and shows the
' optimum m1 to m4 with their limits. The panel maps m2 to x and m3 to y, and acts only while
' PlanePlotPoints holds more than one point.
Imports ChromPlot
Imports ChromatographyModels
Imports VALDETOR.TriangleTheory.Globals
Imports Infragistics.Win.UltraWinGrid

Namespace TriangleTheory
'---------------------------------------------------------------
Partial Public Class MainView
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Setting a non-null context runs the context branch of InitialiseForm; setting Nothing only
    ''' clears the field and leaves the combos as they are.
    ''' </summary>
    Public Property ControlContext() As Object
        Get
            Return mvarControlContext
        End Get
        Set(ByVal Value As Object)
            ' The field must be stored before InitialiseForm runs, because that method reads
            ' mvarControlContext both to pick its branch and to reach the triangle data.
            mvarControlContext = Value
            If Not Value Is Nothing Then
                ' Initialiser le formulaire
                InitialiseForm()
            End If
        End Set
    End Property
#Region " Scaling of the form on high resolution screens "
    ''' <summary>
    ''' Scales each child control and then sets the control's own client size explicitly, instead of
    ''' leaving both to the base ScaleCore.
    ''' </summary>
    Protected Overrides Sub ScaleCore(ByVal dx As Single, ByVal dy As Single)
        Dim iWidth As Integer
        Dim iHeight As Integer
        Dim cntrl As Control

        Me.SuspendLayout()

        With Me
            ' The target size is taken from the client size before any child is scaled. Assigning
            ' the Single product to an Integer rounds it: 400 * 1.25 gives 500.
            iHeight = .ClientSize.Height
            iHeight = iHeight * dy
            iWidth = .ClientSize.Width
            iWidth = iWidth * dx
            For Each cntrl In .Controls
                cntrl.Scale(New SizeF(dx, dy))
            Next
        End With
        ' Layout stays suspended while the children are scaled, so it is not recomputed once per
        ' child.
        Me.ResumeLayout()

        CType(Me, MainView).ClientSize = New System.Drawing.Size(iWidth, iHeight)

    End Sub
    ''' <summary>
    ''' Each device context taken with GetDC in CalculateScale is handed back through this call.
    ''' </summary>
    Private Declare Function ReleaseDC Lib "user32" (ByVal hwnd As Integer, ByVal hdc As Integer) As Integer
    ' Calculate resolution scaling factor on the basis of screen resolution and default scaling to 96 in each direction
    Private Sub CalculateScale(ByRef XScale As Single, ByRef YScale As Single)
        Dim hdc As Integer, Res As Integer
        Dim ResX As Integer, ResY As Integer
        ' Each of the two device readings is divided by 96, so a reading of 120 gives a factor of
        ' 1.25 and a reading of 96 gives 1, which means no scaling.
        hdc = GetDC(Me.Handle.ToInt32)
        ResX = GetDeviceCaps(hdc, 88)
        ResY = GetDeviceCaps(hdc, 90)
        XScale = ResX / 96
        YScale = ResY / 96
        ReleaseDC(Me.Handle.ToInt32, hdc)
    End Sub
#End Region

    ''' <summary>
    ''' Builds a new unit catalogue on every call. Each quantity gets a base unit, and each added
    ''' unit gets a factor against that base.
    ''' </summary>
    Private Sub DefineUnits()
        Dim theTime As PhysicalQuantity, theSolidDensity As PhysicalQuantity, theLength As PhysicalQuantity
        Dim theConcentration As PhysicalQuantity, theFlowrate As PhysicalQuantity

        oUOM = New UnitsOfMeasurement()

        '*** Time ***
        theTime = oUOM.Add("Time", "min")
        With theTime
            ' Factors read as base units per added unit: 1 hr is 60 min and 1 s is 1/60 min.
            .Add("s", New ConversionFactor.Factors(1 / 60, 0))
            .Add("hr", New ConversionFactor.Factors(60, 0))
            ' Only the time units are sorted here; the other quantities keep their order of
            ' addition.
            .ValidUnits.Sort()
        End With
        '*** End Time ***

        '*** Length ***
        theLength = oUOM.Add("Length", "cm")
        With theLength
            ' Against the cm base, 1 mm is 1/10 cm, 1 m is 100 cm and 1 in is 2.54 cm.
            .Add("micron", New ConversionFactor.Factors(1 / 10000, 0))
            .Add("mm", New ConversionFactor.Factors(1 / 10, 0))
            .Add("m", New ConversionFactor.Factors(100, 0))
            .Add("km", New ConversionFactor.Factors(100000, 0))
            .Add("in", New ConversionFactor.Factors(2.54, 0))
            .Add("ft", New ConversionFactor.Factors(30.48, 0))
            .Add("mile", New ConversionFactor.Factors(160934.4, 0))
        End With
        '*** End Length ***

        '*** Concentration ***
        theConcentration = oUOM.Add("Concentration", "g/l")
        With theConcentration
            ' g/l equals kg/m3, so kg/m3 gets a factor of 1, while g/cm3 and g/ml are both 1000
            ' g/l.
            .Add("g/cm3", New ConversionFactor.Factors(1000, 0))
            .Add("g/ml", New ConversionFactor.Factors(1000, 0))
            .Add("g/m3", New ConversionFactor.Factors(1 / 1000, 0))
            .Add("kg/m3", New ConversionFactor.Factors(1, 0))
            .Add("lb/ft3", New ConversionFactor.Factors(16.018463, 0))
            .Add("lb/gal", New ConversionFactor.Factors(119.82643, 0))
        End With
        '*** End Concentration ***

        '*** Volume Flowrate ***
        theFlowrate = oUOM.Add("Flowrate", "l/min")
        With theFlowrate
            ' Against the l/min base, ml/min is 1/1000 and l/s is 60, because one litre per second
            ' is sixty litres per minute.
            .Add("ml/min", New ConversionFactor.Factors(1 / 1000, 0))
            .Add("cm3/min", New ConversionFactor.Factors(1 / 1000, 0))
            .Add("l/s", New ConversionFactor.Factors(60, 0))
            .Add("l/hr", New ConversionFactor.Factors(0.0166666668, 0))
            .Add("l/day", New ConversionFactor.Factors(0.0006945, 0))
            .Add("m3/s", New ConversionFactor.Factors(60000, 0))
            .Add("m3/min", New ConversionFactor.Factors(1000, 0))
            .Add("m3/hr", New ConversionFactor.Factors(16.66668, 0))
            .Add("m3/day", New ConversionFactor.Factors(0.694446, 0))
            .Add("m3/year", New ConversionFactor.Factors(0.001901334, 0))
            .Add("gal/min", New ConversionFactor.Factors(3.78541, 0))
            .Add("gal/hr", New ConversionFactor.Factors(0.06309, 0))
            .Add("ft3/s", New ConversionFactor.Factors(1699.008, 0))
            .Add("ft3/hr", New ConversionFactor.Factors(0.471947, 0))
            .Add("ft3/min", New ConversionFactor.Factors(28.31682, 0))
            .Add("Mft3/day", New ConversionFactor.Factors(19.66446, 0))
            .Add("MMft3/hr", New ConversionFactor.Factors(471948, 0))
            .Add("MMft3/day", New ConversionFactor.Factors(19664.46, 0))
            .Add("bbl/hr", New ConversionFactor.Factors(2.649786, 0))
            .Add("bbl/day", New ConversionFactor.Factors(0.110407, 0))
            .Add("kBBL/day", New ConversionFactor.Factors(110.4078, 0))
        End With
        '*** End Volume Flowrate ***

        '*** SolidDensity ***
        theSolidDensity = oUOM.Add("SolidDensity", "kg/m3")
        With theSolidDensity
            ' Solid density is a separate quantity based on kg/m3, so a unit such as g/cm3
            ' converts within whichever quantity a box is tied to.
            .Add("g/cm3", New ConversionFactor.Factors(1000, 0))
            .Add("g/l", New ConversionFactor.Factors(1.0, 0))
            .Add("lb/ft3", New ConversionFactor.Factors(16.018463, 0))
            .Add("lb/gal", New ConversionFactor.Factors(119.82643, 0))
        End With
        '*** End SolidDensity ***


    End Sub

    ''' <summary>
    ''' Called from New, before the host sets a context: the solver, the units and their combos, and
    ''' the scale of the form. Called again from the ControlContext setter: the stream and component
    ''' lists of the flowsheet and the isotherm, each set to the choice kept in the triangle data
    ''' when it is offered.
    ''' </summary>
    Private Sub InitialiseForm()
        Dim XScale As Single = 1, YScale As Single = 1
        Dim oTriT As Object, oItem As Object
        Dim sStreams As New ArrayList, sComps As New ArrayList

        ' With no context yet, only the context-independent setup runs, and the method then
        ' returns before the context-dependent branch.
        If mvarControlContext Is Nothing Then
            oSolver = New GlobalConvergeNewton
            DefineUnits()
            bLoading = True
            LoadUOMCombos(fraFeedConditions)
            LoadUOMCombos(fraColumn)
            LoadUOMCombos(fraOpCond)
            bLoading = False
            ' GetDC and GetDeviceCaps are Windows DLLs; where they are not to be had the form keeps
            ' its 96 dpi layout.
            Try
                CalculateScale(XScale, YScale)
            Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
            End Try
            ' XScale and YScale start at 1, so a caught DLL error, or a screen at 96, leaves
            ' ScaleCore uncalled.
            If XScale <> 1 Or YScale <> 1 Then ScaleCore(XScale, YScale)
            Exit Sub
        End If

        ' mvarControlContext is an Object, so TriT, Application and ComponentList are resolved by
        ' late binding at run time.
        oTriT = mvarControlContext.TriT
        ' sUD goes first in both lists because LoadNames falls back to index 0 when a stored name
        ' is missing.
        sStreams.Add(sUD)
        For Each oItem In mvarControlContext.Application.Simulation.Flowsheet.Streams
            sStreams.Add(oItem.Name)
        Next
        sComps.Add(sUD)
        For Each oItem In mvarControlContext.ComponentList.Components
            sComps.Add(oItem)
        Next
        LoadNames(cboDesorbStream, sStreams, oTriT.DesorbentStream.value)
        LoadNames(cboExtractStream, sStreams, oTriT.ExtractStream.value)
        LoadNames(cboFeedStream, sStreams, oTriT.MainStream.value)
        LoadNames(cboRaffinateStream, sStreams, oTriT.RaffinateStream.value)
        ' The key component combos must be filled before the isotherm type is set below. Its
        ' change handler reads cboHighKeyComp and cboLowKeyComp to name the isotherm's components.
        LoadNames(cboHighKeyComp, sComps, oTriT.MostAdsorbedComp.value)
        LoadNames(cboLowKeyComp, sComps, oTriT.LeastAdsorbedComp.value)
        ' An isotherm type that is not in the list leaves the choice to the user.
        cboIsothermType.SelectedItem = CStr(oTriT.IsothermType.value)
    End Sub

    ' Fills a stream or component combo and selects the stored name, or sUD when it is not offered.
    Private Sub LoadNames(ByVal cbo As ComboBox, ByVal theNames As ArrayList, ByVal theStored As Object)
        ' The items are cleared first, so setting the context again does not duplicate entries.
        cbo.Items.Clear()
        cbo.Items.AddRange(theNames.ToArray())
        ' IndexOf returns -1 for a name not in the list, and Math.Max turns that into 0. For
        ' example, a stored stream absent from the flowsheet selects the leading sUD entry.
        cbo.SelectedIndex = Math.Max(0, theNames.IndexOf(CStr(theStored)))
    End Sub
    Private Sub pnlDrawPlane_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDrawPlane.Paint
        Dim oGraphics As Graphics
        oGraphics = e.Graphics

        ' Define clear area
        oGraphics.Clear(Color.White)

        ' PlanePlotPoints holds more than one point only after a solve, so before that the panel
        ' is just cleared to white.
        If PlanePlotPoints.Count > 1 Then
            Dim pArrayList As New ArrayList
            With pArrayList
                ' The three corners are bottom-left, top-right and bottom-right, so the grey fill
                ' covers the half of the panel below its diagonal.
                .Add(New Point(0, pnlDrawPlane.Height))
                .Add(New Point(pnlDrawPlane.Width, 0))
                .Add(New Point(pnlDrawPlane.Width, pnlDrawPlane.Height))
            End With

            ' Draw backgroundpolygon
            Using bgBrush As New Drawing.SolidBrush(Color.FromArgb(128, 240, 240, 240))
                ' ToArray with the element type of the first item yields a typed array, which the
                ' CType to Point() needs.
                oGraphics.FillPolygon(bgBrush, CType(pArrayList.ToArray(pArrayList(0).GetType), Point()))
            End Using

            Dim pPoint As Point
            Dim p As PlaneSolution.PlanePoint
            ' The pixel points are rebuilt from OPlane.PlotPoints on each paint, so the outline
            ' follows the panel's current size.
            PlanePlotPoints = New ArrayList
            With OPlane.PlotPoints
                For i As Integer = 0 To .Count - 1
                    p = CType(.Item(i), PlaneSolution.PlanePoint)
                    ' x = W*(m2-xMin)/(xMax-xMin), and y is flipped so that a larger m3 is drawn
                    ' higher. With W = H = 200, both ranges 0 to 10, and m2 = 5, m3 = 8, the point
                    ' is (100, 40).
                    pPoint.X = Math.Round((pnlDrawPlane.Width * (p.m2 - oPlane.xMin)) / (OPlane.xMax - OPlane.xMin))
                    pPoint.Y = pnlDrawPlane.Height - Math.Round(pnlDrawPlane.Height * (p.m3 - oPlane.yMin) / (OPlane.yMax - OPlane.yMin))
                    PlanePlotPoints.Add(pPoint)
                Next
            End With
            Using outlinePen As New Pen(Color.DarkBlue)
                oGraphics.DrawPolygon(outlinePen, CType(PlanePlotPoints.ToArray(PlanePlotPoints(0).GetType), Point()))
            End Using

            ' Draw the operatingpoint on the plane if it is within the plane
            If OPlane.UserOperatingPoint.m3 >= OPlane.UserOperatingPoint.m2 Then
                Dim opPoint As Point
                opPoint.X = Math.Round((pnlDrawPlane.Width * (OPlane.UserOperatingPoint.m2 - oPlane.xMin)) / (OPlane.xMax - OPlane.xMin))
                opPoint.Y = pnlDrawPlane.Height - Math.Round(pnlDrawPlane.Height * (OPlane.UserOperatingPoint.m3 - oPlane.yMin) / (OPlane.yMax - OPlane.yMin))
                Using crossPen As New Pen(Color.Red)
                    oGraphics.DrawLine(crossPen, opPoint.X, opPoint.Y - 5, opPoint.X, opPoint.Y + 5)
                    oGraphics.DrawLine(crossPen, opPoint.X - 5, opPoint.Y, opPoint.X + 5, opPoint.Y)
                End Using
            End If
        End If
    End Sub
    Private Sub pnlDrawPlane_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlDrawPlane.MouseDown

        ' Clicks are ignored until a solve has produced a plane outline.
        If PlanePlotPoints.Count > 1 Then
            Dim m2 As Double, m3 As Double
            ' This is the inverse of the paint mapping. With a 200 by 200 panel and both ranges 0
            ' to 10, a click at (100, 40) gives m2 = 5 and m3 = 0 + (1 - 0.2) * 10 = 8.
            m2 = oPlane.xMin + (e.X / sender.width) * (oPlane.xMax - oPlane.xMin)
            m3 = oPlane.yMin + (1 - e.Y / sender.height) * (oPlane.yMax - oPlane.yMin)

            ' Only clicks on or above the diagonal, where m3 is at least m2, are accepted; other
            ' clicks change no value.
            If m3 >= m2 Then
                txtSolPlaneM2.Text = FormatValue(CDbl(m2.ToString))
                txtSolPlaneM3.Text = FormatValue(CDbl(m3.ToString))

                With OPlane.UserOperatingPoint
                    ' m1 and m4 are taken from their boxes only when those are non-empty.
                    ' Double.Parse throws on text that is not a number in the current culture.
                    If txtSolPlaneM1.Text <> "" Then .m1 = Double.Parse(txtSolPlaneM1.Text)
                    .m2 = m2
                    .m3 = m3
                    If txtSolPlaneM4.Text <> "" Then .m4 = Double.Parse(txtSolPlaneM4.Text)
                End With

                ' Update limits on m1 and m4
                OPlane.EvaluateBounds(New PlaneSolution.PlanePoint(m2, m3))

                ' EvaluateBounds, run on the clicked point, recomputes m1min, m4min and m4max;
                ' these boxes show the new limits.
                txtSolPlaneM1LimitL.Text = FormatValue(CDbl(OPlane.m1min.ToString))
                txtSolPlaneM4LimitL.Text = FormatValue(CDbl(OPlane.m4min.ToString))
                txtSolPlaneM4LimitH.Text = FormatValue(CDbl(OPlane.m4max.ToString))

                ' An empty m1 box counts as out of limits. m1 is compared against m1min scaled by
                ' valTol.
                If txtSolPlaneM1.Text = "" Or OPlane.UserOperatingPoint.m1 < OPlane.m1min * valTol Then
                    errDisp.SetError(lblSolPlaneM1LimitH, "Current value of m1 is outside limits")
                Else
                    errDisp.SetError(lblSolPlaneM1LimitH, "")
                End If

                ' m4 has to lie between m4min scaled by valTol and m4max scaled by 1.001; an empty
                ' box is also flagged.
                If txtSolPlaneM4.Text = "" Or OPlane.UserOperatingPoint.m4 < OPlane.m4min * valTol Or OPlane.UserOperatingPoint.m4 > OPlane.m4max * 1.001 Then
                    errDisp.SetError(txtSolPlaneM4LimitH, "Current value of m4 is outside limits")
                Else
                    errDisp.SetError(txtSolPlaneM4LimitH, "")
                End If

                ' The tab icon combines both checks. Image 0 is shown when either m1 or m4 fails,
                ' and -1 removes the icon.
                If txtSolPlaneM1.Text = "" Or OPlane.UserOperatingPoint.m1 < OPlane.m1min * valTol Or txtSolPlaneM4.Text = "" _
                    Or OPlane.UserOperatingPoint.m4 < OPlane.m4min * valTol Or OPlane.UserOperatingPoint.m4 > OPlane.m4max * 1.001 Then
                    tpgSepPlane.ImageIndex = 0 ' = Triangle(tpgSolvers.ImageIndex=18)
                Else
                    tpgSepPlane.ImageIndex = -1
                End If

                ' An Enter keypress for txtSwitchTime is passed to txtConstraint_KeyPress, the
                ' same call btnUpdatePlane_Click makes after a solve.
                Me.txtConstraint_KeyPress(txtSwitchTime, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
            End If
        Else

        End If

        ' The panel is repainted on every click, so the red cross moves to the new operating
        ' point.
        pnlDrawPlane.Invalidate()
    End Sub
    Private Sub pnlDrawPlane_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlDrawPlane.MouseMove
        ' Uses the same pixel-to-plane mapping as MouseDown, but only updates the tracking boxes.
        If PlanePlotPoints.Count > 1 Then
            Dim m2 As Double, m3 As Double
            m2 = oPlane.xMin + (e.X / sender.width) * (oPlane.xMax - oPlane.xMin)
            m3 = oPlane.yMin + (1 - e.Y / sender.height) * (oPlane.yMax - oPlane.yMin)

            ' Values are shown only on or above the diagonal; below it, or before any solve, the
            ' boxes are emptied.
            If m3 >= m2 Then
                txtTrackm2.Text = FormatValue(CDbl(m2.ToString))
                txtTrackm3.Text = FormatValue(CDbl(m3.ToString))
            Else
                txtTrackm2.Text = ""
                txtTrackm3.Text = ""
            End If
        Else
            txtTrackm2.Text = ""
            txtTrackm3.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Leaving the panel empties the tracking boxes, so they never show a point the pointer has
    ''' left.
    ''' </summary>
    Private Sub pnlDrawPlane_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlDrawPlane.MouseLeave
        txtTrackm2.Text = ""
        txtTrackm3.Text = ""
    End Sub


    Private Sub cboIsothermType_SelectedIndexChanged(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles cboIsothermType.SelectedIndexChanged

        Dim cboTemp2 As System.Windows.Forms.ComboBox = CType(sender, System.Windows.Forms.ComboBox)

        ' Remove existing Isotherm which is troublesome to delete (may be Graphed multicomp etc.
        If pnlIsotherm.Controls.Contains(PlaneIsotherm) Then
            pnlIsotherm.Controls.Remove(PlaneIsotherm)
        End If

        If Not cboTemp2.SelectedItem Is Nothing Then
            Select Case cboTemp2.SelectedItem.ToString
                Case "Linear"
                    PlaneIsotherm = New DisplayLinear()
                Case "Extended Langmuir"
                    PlaneIsotherm = New DisplayLangmuir()
                Case "Linear with Extended Langmuir"
                    PlaneIsotherm = New DisplayModifiedLangmuir()
                Case "Dual-Site Langmuir"
                    PlaneIsotherm = New DisplayBiLangmuir()
                Case "Stoichiometric Equilibrium"
                    PlaneIsotherm = New DisplayStiochiometric()
                ' An unknown type name leaves PlaneIsotherm as Nothing and the panel empty.
                ' btnUpdatePlane_Click then returns at once.
                Case Else
                    PlaneIsotherm = Nothing
                    Exit Sub
            End Select
        End If

        ' Component 0 is the high key and component 1 the low key. A combo still on sUD is named
        ' "High" or "Low" instead.
        If cboHighKeyComp.Text.Equals(sUD) Then
            PlaneIsotherm.CompName(0) = "High"
        Else
            PlaneIsotherm.CompName(0) = cboHighKeyComp.Text
        End If
        If cboLowKeyComp.Text.Equals(sUD) Then
            PlaneIsotherm.CompName(1) = "Low"
        Else
            PlaneIsotherm.CompName(1) = cboLowKeyComp.Text
        End If

        ' From here on, oPlane is this display's own plane, and the solve, paint and mouse
        ' handlers all act on it.
        oPlane = PlaneIsotherm.SolutionPlane
        PlaneIsotherm.UOM = oUOM

        ' Emptying the plot points blanks the panel and disables the mouse handlers until the next
        ' solve.
        PlanePlotPoints = New ArrayList

        oPlane.MassBasedIsotherm = chkMassBased.Checked

        ' The names, units and context must be set before UpdateDisplayParams so that the display
        ' uses them. With a context the boxes then show the values kept in the triangle data.
        PlaneIsotherm.ControlContext = mvarControlContext
        PlaneIsotherm.UpdateDisplayParams()
        ' Values from the triangle data are loaded only when a context is present; otherwise the
        ' display keeps whatever UpdateDisplayParams set.
        If Not mvarControlContext Is Nothing Then PlaneIsotherm.InitialiseFromModel(mvarControlContext)


        ' The new display is added to the panel only after it is fully set up.
        pnlIsotherm.Controls.Add(PlaneIsotherm)
        PlaneIsotherm.Visible = True

    End Sub

    ''' <summary>
    ''' All seven solution boxes are reset to "1", and the plot points are emptied so the panel
    ''' paints blank.
    ''' </summary>
    Private Sub ClearPlane()
        txtSolPlaneM1LimitL.Text = "1"
        txtSolPlaneM4LimitL.Text = "1"
        txtSolPlaneM4LimitH.Text = "1"
        txtSolPlaneM1.Text = "1"
        txtSolPlaneM2.Text = "1"
        txtSolPlaneM3.Text = "1"
        txtSolPlaneM4.Text = "1"
        PlanePlotPoints = New ArrayList
        pnlDrawPlane.Invalidate()
    End Sub
    ''' <summary>
    ''' The plane is cleared only when a Henry value really changed. Edits to other isotherm
    ''' parameters return early and keep the solved plane.
    ''' </summary>
    Private Sub PlaneIsotherm_IsoParamChanged() Handles PlaneIsotherm.IsoParamChanged
        'Update Plane and the rest when the Isotherm is updated
        ' Clean plane
        Dim ltmpHenry1 As Double
        Dim ltmpHenry0 As Double
        ltmpHenry1 = PlaneIsotherm.SolutionPlane.theIsotherm.Henry(1)
        ltmpHenry0 = PlaneIsotherm.SolutionPlane.theIsotherm.Henry(0)
        If ltmpHenry1 = Henry1 And ltmpHenry0 = Henry0 Then
            Exit Sub
        End If
        ' The new values are stored before the check, so the next event compares against them.
        Henry0 = ltmpHenry0
        Henry1 = ltmpHenry1

        ClearPlane()
        If Not PlaneIsotherm Is Nothing Then
            ' Component 1 is the low key, so a higher Henry value for it means the keys are
            ' reversed. For example, Henry(0) = 2 and Henry(1) = 3 shows the warning.
            If Henry1 > Henry0 Then
                ' The display's txtKeyPress_NoEvent flag is set only while the modal warning is
                ' open.
                PlaneIsotherm.txtKeyPress_NoEvent = True
                MessageBox.Show("The component " & PlaneIsotherm.CompName(1) & " has a" & vbCrLf & _
                "higher affinity than component " & PlaneIsotherm.CompName(0) & "." & vbCrLf & vbCrLf & _
                "Please exchange isotherm parameters!", "Isotherm Parameters", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                PlaneIsotherm.txtKeyPress_NoEvent = False
            End If
        End If

    End Sub
    Private Sub btnUpdatePlane_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnUpdatePlane.Click

        ' Nothing can be solved until an isotherm type has been chosen.
        If PlaneIsotherm Is Nothing Or OPlane Is Nothing Then Exit Sub

        ClearCalculationErrors()

        ' Supply stuff from the formpage to OPlane
        OPlane.cFa = GetTextboxTextValue(txtHighKeyCompConc, "g/l")
        ' Each value is read in the base unit that DefineUnits set for its quantity: g/l for
        ' concentration, cm for length and kg/m3 for solid density.
        OPlane.cFb = GetTextboxTextValue(txtLowKeyCompConc, "g/l")

        OPlane.L = GetTextboxTextValue(txtColumnL, "cm")
        OPlane.dia = GetTextboxTextValue(txtColumnDia, "cm")
        ' The two porosities are parsed as plain numbers, with no unit conversion.
        OPlane.ei = Double.Parse(txtColumnEi.Text)
        OPlane.ep = Double.Parse(txtColumnEp.Text)
        OPlane.rhop = GetTextboxTextValue(txtColumnRHOp, "kg/m3")

        OPlane.MassBasedIsotherm = chkMassBased.Checked

        'Supply stuff from the Isothermparam_valuechanged event to OPlane
        PlaneIsotherm.UpdatePlaneParams()

        ' Calculate the solution path
        If Not oSolver.Solve(Me.OPlane) Then

            ' Generate the plotpoint array
            PlanePlotPoints = New ArrayList

            ' This branch runs when Solve returns False; a True result shows "Solution failed".
            Dim p As PlaneSolution.PlanePoint, pPoint As Point
            With OPlane.PlotPoints
                For i As Integer = 0 To .Count - 1
                    p = CType(.Item(i), PlaneSolution.PlanePoint)
                    pPoint.X = Math.Round((pnlDrawPlane.Width * (p.m2 - oPlane.xMin)) / (OPlane.xMax - OPlane.xMin))
                    pPoint.Y = pnlDrawPlane.Height - Math.Round(pnlDrawPlane.Height * (p.m3 - oPlane.yMin) / (OPlane.yMax - OPlane.yMin))
                    PlanePlotPoints.Add(pPoint)
                Next
            End With

            ' The limits are evaluated at the plane's w point, not at the optimum written below.
            OPlane.EvaluateBounds(New PlaneSolution.PlanePoint(OPlane.w.m2, OPlane.w.m3))

            ' Get the optimum pars
            txtSolPlaneM1LimitL.Text = FormatValue(CDbl(OPlane.m1min.ToString))
            txtSolPlaneM4LimitL.Text = FormatValue(CDbl(OPlane.m4min.ToString))
            txtSolPlaneM4LimitH.Text = FormatValue(CDbl(OPlane.m4max.ToString))
            txtSolPlaneM1.Text = FormatValue(CDbl(OPlane.m1opt.ToString))
            txtSolPlaneM2.Text = FormatValue(CDbl(OPlane.m2opt.ToString))
            txtSolPlaneM3.Text = FormatValue(CDbl(OPlane.m3opt.ToString))
            txtSolPlaneM4.Text = FormatValue(CDbl(OPlane.m4opt.ToString))
            ' The operating point is set to the optimum, so the next paint puts the red cross
            ' there.
            OPlane.UserOperatingPoint.m1 = OPlane.m1opt
            OPlane.UserOperatingPoint.m2 = OPlane.m2opt
            OPlane.UserOperatingPoint.m3 = OPlane.m3opt
            OPlane.UserOperatingPoint.m4 = OPlane.m4opt

            ' The results are written to the triangle data only when a host context is present.
            ' The form's boxes are filled either way.
            If Not mvarControlContext Is Nothing Then
                ' write the inputparameters back to the CentralData
                mvarControlContext.TriT.m1.value = OPlane.m1opt
                mvarControlContext.TriT.m2.value = OPlane.m2opt
                mvarControlContext.TriT.m3.value = OPlane.m3opt

                mvarControlContext.TriT.m4.value = OPlane.m4opt
                mvarControlContext.TriT.m1min.value = OPlane.m1min
                mvarControlContext.TriT.m4min.value = OPlane.m4min
                mvarControlContext.TriT.m4max.value = OPlane.m4max
            End If

            ' These are the same limit checks as on a click, without the empty-box tests, since
            ' every box was just filled from the solver.
            If OPlane.UserOperatingPoint.m1 < OPlane.m1min * valTol Then
                errDisp.SetError(lblSolPlaneM1LimitH, "Current value of m1 is outside limits")
            Else
                errDisp.SetError(lblSolPlaneM1LimitH, "")
            End If

            If OPlane.UserOperatingPoint.m4 < OPlane.m4min * valTol Or OPlane.UserOperatingPoint.m4 > OPlane.m4max * 1.001 Then
                errDisp.SetError(txtSolPlaneM4LimitH, "Current value of m4 is outside limits")
            Else
                errDisp.SetError(txtSolPlaneM4LimitH, "")
            End If

            If OPlane.UserOperatingPoint.m1 < OPlane.m1min * valTol Or OPlane.UserOperatingPoint.m4 < OPlane.m4min * valTol Or _
                OPlane.UserOperatingPoint.m4 > OPlane.m4max * 1.001 Then
                tpgSepPlane.ImageIndex = 0 ' = Triangle(tpgSolvers.ImageIndex=18)
            Else
                tpgSepPlane.ImageIndex = -1
            End If

            ' A repaint rebuilds the outline from OPlane.PlotPoints at the panel's current size.
            pnlDrawPlane.Invalidate()

            Me.txtConstraint_KeyPress(txtSwitchTime, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))

        Else
            MessageBox.Show("Solution failed", "Solver", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Leaving an operating-point box is treated as pressing Enter in it, so txtOpPoint_KeyPress
    ''' handles both paths the same way.
    ''' </summary>
    Private Sub txtOpPoint_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        txtOpPoint_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
    End Sub

End Class 'MainView
'---------------------------------------------------------------

End Namespace
