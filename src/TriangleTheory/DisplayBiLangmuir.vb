' Shows and edits the eight parameters of a two-term isotherm (capacity qm and coefficient b for
' terms 1 and 2, for two components) in text boxes, and keeps them in step with a late-bound
' external model. Initialise must run first: it creates the PlaneNonLinear and IsothermBiLangmuir
' pair that every other method reads or writes. An edit is committed on Enter or when the box
' loses focus. A commit writes the value to the model context's TriT object, then to the isotherm,
' and then raises the parameter-changed event. GetFromModel and SubmitToModel move the same eight
' values between the isotherm and named model variables, and InitialiseFromModel fills the boxes
' straight from TriT. Option Strict Off is what lets the Object-typed model members be called by
' name at run time.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.CompilerServices

Namespace TriangleTheory
''' <summary>
''' Index 0 of each parameter array is component A (CompName(0), shown in the "A" boxes) and index 1
''' is component B.
''' </summary>
Public Class DisplayBiLangmuir
    Inherits DisplayIsotherm

    ''' <summary>
    ''' Created only in Initialise, so every method that touches thePlane or theIsotherm fails with
    ''' a null reference if it runs before Initialise.
    ''' </summary>
    Private thePlane As PlaneNonLinear
    Private theIsotherm As IsothermBiLangmuir
    ''' <summary>
    ''' Every one of the eight boxes is routed to the same KeyPress and LostFocus handlers, so all
    ''' of them share one commit path; the Leave handlers are wired separately through their Handles
    ''' clauses.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        AddHandler txtqm1A.KeyPress, AddressOf txt_KeyPress
        AddHandler txtqm1B.KeyPress, AddressOf txt_KeyPress
        AddHandler txtb1A.KeyPress, AddressOf txt_KeyPress
        AddHandler txtb1B.KeyPress, AddressOf txt_KeyPress
        AddHandler txtqm1A.LostFocus, AddressOf txt_LostFocus
        AddHandler txtqm1B.LostFocus, AddressOf txt_LostFocus
        AddHandler txtb1A.LostFocus, AddressOf txt_LostFocus
        AddHandler txtb1B.LostFocus, AddressOf txt_LostFocus

        AddHandler txtqm2A.KeyPress, AddressOf txt_KeyPress
        AddHandler txtqm2B.KeyPress, AddressOf txt_KeyPress
        AddHandler txtb2A.KeyPress, AddressOf txt_KeyPress
        AddHandler txtb2B.KeyPress, AddressOf txt_KeyPress
        AddHandler txtqm2A.LostFocus, AddressOf txt_LostFocus
        AddHandler txtqm2B.LostFocus, AddressOf txt_LostFocus
        AddHandler txtb2A.LostFocus, AddressOf txt_LostFocus
        AddHandler txtb2B.LostFocus, AddressOf txt_LostFocus
    End Sub

    ''' <summary>
    ''' The plane and the isotherm hold references to each other, and SolutionPlane hands the plane
    ''' to the base class, so both links must be set before either object is used.
    ''' </summary>
    Public Overrides Sub Initialise()
        thePlane = New PlaneNonLinear
        theIsotherm = New IsothermBiLangmuir
        thePlane.theIsotherm = theIsotherm
        SolutionPlane = thePlane
        'Link the two together
        theIsotherm.thePlane = thePlane
    End Sub
    ''' <summary>
    ''' Copies the isotherm values into the boxes. The capacity unit label follows
    ''' MassBasedIsotherm, and Label3 copies Label1 so both capacity rows always show the same unit.
    ''' </summary>
    Public Overloads Overrides Sub UpdateDisplayParams()
        Me.txtqm1A.Text = FormatValue(theIsotherm.qm1(0))
        Me.txtqm1B.Text = FormatValue(theIsotherm.qm1(1))
        Me.txtb1A.Text = FormatValue(theIsotherm.b1(0))
        Me.txtb1B.Text = FormatValue(theIsotherm.b1(1))
        Me.txtqm2A.Text = FormatValue(theIsotherm.qm2(0))
        Me.txtqm2B.Text = FormatValue(theIsotherm.qm2(1))
        Me.txtb2A.Text = FormatValue(theIsotherm.b2(0))
        Me.txtb2B.Text = FormatValue(theIsotherm.b2(1))
        If thePlane.MassBasedIsotherm Then
            Me.Label1.Text = "Capacity qm (g/g)"
        Else
            Me.Label1.Text = "Capacity qm (g/l)"
        End If
        Me.Label3.Text = Me.Label1.Text
        Me.lblCompA.Text = CompName(0)
        Me.lblCompB.Text = CompName(1)
    End Sub

    ''' <summary>
    ''' Handles three cases. Escape restores the value saved when the edit began, Enter (also sent
    ''' by txt_LostFocus) commits, and any other key saves the current value the first time it is
    ''' pressed in an edit. isEditing marks an edit in progress and lastValue holds the value to
    ''' restore.
    ''' </summary>
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim theControl As TextBox

        ' Set for the length of a commit, so any nested call (for example a LostFocus raised while
        ' the Leave handler or the model reacts) returns without committing a second time.
        If Me.txtKeyPress_NoEvent Then
            Exit Sub
        End If
        theControl = sender


        ' isChanging is raised around the MsgBox and the text resets. The message box takes focus,
        ' which fires txt_LostFocus and re-enters this handler, and the guard makes that inner
        ' call return at once.
        If isChanging Then Exit Sub
        If e.KeyChar = Chr(27) Then
            isChanging = True
            ' The text is restored only if an edit was started, because lastValue is captured only
            ' at that point.
            If isEditing Then theControl.Text = FormatValue(lastValue)
            isChanging = False
            isEditing = False
            e.Handled = True
            Exit Sub
        ElseIf e.KeyChar = Chr(13) Then
            isEditing = True
            ' Text that Double.Parse cannot read is reset to the saved value, and the model is
            ' not touched.
            Dim enteredValue As Double
            If Not Double.TryParse(theControl.Text, enteredValue) Then
                isChanging = True
                MsgBox("Non-numeric entry! Please enter a valid number", , "Triangle Theory")
                theControl.Text = FormatValue(lastValue)
                isChanging = False
            Else
                ' Dispatch is by the control's Name string, so renaming a box in the designer
                ' silently drops it from the commit. Each case first runs the matching Leave
                ' handler to push the value into TriT. It then writes the isotherm only when the
                ' parsed value differs: typing 2.50 over an existing 2.5 parses equal and leaves
                ' the isotherm alone.
                Me.txtKeyPress_NoEvent = True
                Select Case theControl.Name
                    Case "txtqm1A"
                        txtqm1A_Leave(sender, e)
                        If Not Double.Parse(txtqm1A.Text).Equals(theIsotherm.qm1(0)) Then
                            theIsotherm.qm1(0) = Double.Parse(txtqm1A.Text)
                        End If
                    Case "txtqm1B"
                        txtqm1B_Leave(sender, e)
                        If Not Double.Parse(txtqm1B.Text).Equals(theIsotherm.qm1(1)) Then
                            theIsotherm.qm1(1) = Double.Parse(txtqm1B.Text)
                        End If
                    Case "txtb1A"
                        txtb1A_Leave(sender, e)
                        If Not Double.Parse(txtb1A.Text).Equals(theIsotherm.b1(0)) Then
                            theIsotherm.b1(0) = Double.Parse(txtb1A.Text)
                        End If
                    Case "txtb1B"
                        txtb1B_Leave(sender, e)
                        If Not Double.Parse(txtb1B.Text).Equals(theIsotherm.b1(1)) Then
                            theIsotherm.b1(1) = Double.Parse(txtb1B.Text)
                        End If
                    Case "txtqm2A"
                        txtqm2A_Leave(sender, e)
                        If Not Double.Parse(txtqm2A.Text).Equals(theIsotherm.qm2(0)) Then
                            theIsotherm.qm2(0) = Double.Parse(txtqm2A.Text)
                        End If
                    Case "txtqm2B"
                        txtqm2B_Leave(sender, e)
                        If Not Double.Parse(txtqm2B.Text).Equals(theIsotherm.qm2(1)) Then
                            theIsotherm.qm2(1) = Double.Parse(txtqm2B.Text)
                        End If
                    Case "txtb2A"
                        txtb2A_Leave(sender, e)
                        If Not Double.Parse(txtb2A.Text).Equals(theIsotherm.b2(0)) Then
                            theIsotherm.b2(0) = Double.Parse(txtb2A.Text)
                        End If
                    Case "txtb2B"
                        txtb2B_Leave(sender, e)
                        If Not Double.Parse(txtb2B.Text).Equals(theIsotherm.b2(1)) Then
                            theIsotherm.b2(1) = Double.Parse(txtb2B.Text)
                        End If

                End Select
                Me.txtKeyPress_NoEvent = False
                ' Raised after every parsable Enter, even when no parameter actually changed.
                Me.RaiseIsoParamChanged()
            End If
            isEditing = False
            ' Marks the Enter or Escape key as handled, so the text box does not process the
            ' keystroke any further.
            e.Handled = True

        Else
            ' Text that does not parse keeps the previous lastValue, so a later Escape restores
            ' whatever value was saved before that.
            If Not isEditing Then
                Dim parsedValue As Double
                If Double.TryParse(theControl.Text, parsedValue) Then
                    lastValue = parsedValue
                End If
                isEditing = True
            End If
        End If
    End Sub

    'It seems desirable to force a "commit" if the user clicks
    'somewhere else etc. This does it:
    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Chr(Keys.Enter) is character 13, so leaving a box takes exactly the Enter commit path.
        ' The Leave handler also fires on its own, so TriT can receive the same value twice.
        txt_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Enter)))
    End Sub


    ''' <summary>
    ''' Reads all eight boxes with Double.Parse. Unlike the key handler there is no fallback, so any
    ''' box holding unparsable text raises a FormatException and leaves the isotherm partly updated.
    ''' </summary>
    Public Overrides Sub UpdatePlaneParams()
        theIsotherm.qm1(0) = Double.Parse(txtqm1A.Text)
        theIsotherm.qm1(1) = Double.Parse(txtqm1B.Text)
        theIsotherm.b1(0) = Double.Parse(txtb1A.Text)
        theIsotherm.b1(1) = Double.Parse(txtb1B.Text)
        theIsotherm.qm2(0) = Double.Parse(txtqm2A.Text)
        theIsotherm.qm2(1) = Double.Parse(txtqm2B.Text)
        theIsotherm.b2(0) = Double.Parse(txtb2A.Text)
        theIsotherm.b2(1) = Double.Parse(txtb2B.Text)
    End Sub

    ''' <summary>
    ''' Nothing is written unless CompName(0) is not "High" and CompName(1) is not "Low". With names
    ''' "High" and "X", for example, the whole submit is skipped, even though GetFromModel treats
    ''' each component on its own.
    ''' </summary>
    Public Overrides Sub SubmitToModel(ByVal theModel As Object)
        Dim theObject, value As Object
        Dim i As Integer
        Dim nports As Integer
        If theModel Is Nothing Then Exit Sub

        ' Refreshes the model's variables before any name is resolved.
        theModel.UpdateVariables()
        If Not CompName(0).Equals("High") And Not CompName(1).Equals("Low") Then
            ' Set the values in Titonia
            '***************************************************************************
            ' Make sure to use the exact Component Names.
            If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
                For i = 0 To 1
                    theObject = theModel.Resolve("IP(1,""" + CompName(i) + """)")
                    If Not (theObject Is Nothing) Then theObject.Value = theIsotherm.qm1(i)
                    theObject = theModel.Resolve("IP(2,""" + CompName(i) + """)")
                    If Not (theObject Is Nothing) Then theObject.Value = theIsotherm.b1(i)
                    theObject = theModel.Resolve("IP(3,""" + CompName(i) + """)")
                    If Not (theObject Is Nothing) Then theObject.Value = theIsotherm.qm2(i)
                    theObject = theModel.Resolve("IP(4,""" + CompName(i) + """)")
                    If Not (theObject Is Nothing) Then theObject.Value = theIsotherm.b2(i)
                Next
            Else
                ' With non-identical columns the same single value is written into every port's
                ' IP_Column entry, so any per-column differences in the model are overwritten.
                For i = 0 To 1
                    For nports = 1 To theModel.Resolve("Number_Ports").Value
                        theObject = theModel.Resolve("IP_Column(" + nports.ToString + ",1,""" + CompName(i) + """)")
                        If Not (theObject Is Nothing) Then theObject.Value = theIsotherm.qm1(i)
                        theObject = theModel.Resolve("IP_Column(" + nports.ToString + ",2,""" + CompName(i) + """)")
                        If Not (theObject Is Nothing) Then theObject.Value = theIsotherm.b1(i)
                        theObject = theModel.Resolve("IP_Column(" + nports.ToString + ",3,""" + CompName(i) + """)")
                        If Not (theObject Is Nothing) Then theObject.Value = theIsotherm.qm2(i)
                        theObject = theModel.Resolve("IP_Column(" + nports.ToString + ",4,""" + CompName(i) + """)")
                        If Not (theObject Is Nothing) Then theObject.Value = theIsotherm.b2(i)
                    Next
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the model as mvarControlContext so the Leave handlers can write to its TriT object. A
    ''' component named "High" at index 0 or "Low" at index 1 keeps its current isotherm values.
    ''' Resolved objects are not checked for Nothing here, so an unknown name raises an error.
    ''' </summary>
    Public Overrides Sub GetFromModel(ByVal theModel As Object)
        Dim theObject, theValue As Object
        Dim theb1(1), theb2(1), theqm1(1), theqm2(1) As Double
        Dim nports As Integer
        Dim ncol As Integer

        If theModel Is Nothing Then Exit Sub
        'Keep an accessible reference
        mvarControlContext = theModel

        ' Get values from Titonia
        '***************************************************************************
        Dim TriT As Object
        TriT = theModel.TriT

        theModel.UpdateVariables()
        If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
            If Not (CompName(0).Equals("High")) Then
                theObject = theModel.Resolve("IP(1,""" + CompName(0) + """)")
                theIsotherm.qm1(0) = theObject.value
                theObject = theModel.Resolve("IP(2,""" + CompName(0) + """)")
                theIsotherm.b1(0) = theObject.value
                theObject = theModel.Resolve("IP(3,""" + CompName(0) + """)")
                theIsotherm.qm2(0) = theObject.value
                theObject = theModel.Resolve("IP(4,""" + CompName(0) + """)")
                theIsotherm.b2(0) = theObject.value
            End If
            If Not (CompName(1).Equals("Low")) Then
                theObject = theModel.Resolve("IP(1,""" + CompName(1) + """)")
                theIsotherm.qm1(1) = theObject.value
                theObject = theModel.Resolve("IP(2,""" + CompName(1) + """)")
                theIsotherm.b1(1) = theObject.value
                theObject = theModel.Resolve("IP(3,""" + CompName(1) + """)")
                theIsotherm.qm2(1) = theObject.value
                theObject = theModel.Resolve("IP(4,""" + CompName(1) + """)")
                theIsotherm.b2(1) = theObject.value
            End If
        Else
            ' Each parameter becomes the mean over all ports, built as a sum of value/nports in
            ' arrays that start at zero. With nports = 2 and qm1 values 4 and 6, that gives 4/2 +
            ' 6/2 = 5. If nports is 0 the loop does not run, and zeros are stored for the
            ' components that are read.
            nports = theModel.Resolve("Number_Ports").Value
            For ncol = 1 To nports
                If Not (CompName(0).Equals("High")) Then
                    theObject = theModel.Resolve("IP_Column(" + ncol.ToString + ",1,""" + CompName(0) + """)")
                    theqm1(0) += theObject.value / nports
                    theObject = theModel.Resolve("IP_Column(" + ncol.ToString + ",2,""" + CompName(0) + """)")
                    theb1(0) += theObject.value / nports
                    theObject = theModel.Resolve("IP_Column(" + ncol.ToString + ",3,""" + CompName(0) + """)")
                    theqm2(0) += theObject.value / nports
                    theObject = theModel.Resolve("IP_Column(" + ncol.ToString + ",4,""" + CompName(0) + """)")
                    theb2(0) += theObject.value / nports
                End If
                If Not (CompName(1).Equals("Low")) Then
                    theObject = theModel.Resolve("IP_Column(" + ncol.ToString + ",1,""" + CompName(1) + """)")
                    theqm1(1) += theObject.value / nports
                    theObject = theModel.Resolve("IP_Column(" + ncol.ToString + ",2,""" + CompName(1) + """)")
                    theb1(1) += theObject.value / nports
                    theObject = theModel.Resolve("IP_Column(" + ncol.ToString + ",3,""" + CompName(1) + """)")
                    theqm2(1) += theObject.value / nports
                    theObject = theModel.Resolve("IP_Column(" + ncol.ToString + ",4,""" + CompName(1) + """)")
                    theb2(1) += theObject.value / nports
                End If
            Next
            ' The averages reach the isotherm only after the loop, so a failing Resolve partway
            ' through leaves the isotherm unchanged.
            If Not (CompName(0).Equals("High")) Then
                theIsotherm.qm1(0) = theqm1(0)
                theIsotherm.b1(0) = theb1(0)
                theIsotherm.qm2(0) = theqm2(0)
                theIsotherm.b2(0) = theb2(0)
            End If
            If Not (CompName(1).Equals("Low")) Then
                theIsotherm.qm1(1) = theqm1(1)
                theIsotherm.b1(1) = theb1(1)
                theIsotherm.qm2(1) = theqm2(1)
                theIsotherm.b2(1) = theb2(1)
            End If
        End If

        ' Mirrors the isotherm into TriT: index 0 maps to the High values and index 1 to Low, with
        ' term 1 in the S1 values and term 2 in S2. The display is refreshed afterwards.
        TriT.QmHighS1.Value = theIsotherm.qm1(0)
        TriT.QmLowS1.Value = theIsotherm.qm1(1)
        TriT.BHighS1.Value = theIsotherm.b1(0)
        TriT.BLowS1.Value = theIsotherm.b1(1)

        TriT.QmHighS2.Value = theIsotherm.qm2(0)
        TriT.QmLowS2.Value = theIsotherm.qm2(1)
        TriT.BHighS2.Value = theIsotherm.b2(0)
        TriT.BLowS2.Value = theIsotherm.b2(1)

        Call Me.UpdateDisplayParams()
    End Sub
    ''' <summary>
    ''' Fills the boxes from TriT only, without touching theIsotherm. Boxes and isotherm can
    ''' therefore differ until a commit or UpdatePlaneParams runs. theModel is used without a
    ''' Nothing check.
    ''' </summary>
    Public Overrides Sub InitialiseFromModel(ByVal theModel As Object)
        Dim theObject As Object
        mvarControlContext = theModel
        theObject = theModel.TriT

        Me.txtqm1A.Text = FormatValue(theObject.QmHighS1.Value)
        Me.txtqm1B.Text = FormatValue(theObject.QmLowS1.Value)
        Me.txtb1A.Text = FormatValue(theObject.BHighS1.Value)
        Me.txtb1B.Text = FormatValue(theObject.BLowS1.Value)

        Me.txtqm2A.Text = FormatValue(theObject.QmHighS2.Value)
        Me.txtqm2B.Text = FormatValue(theObject.QmLowS2.Value)
        Me.txtb2A.Text = FormatValue(theObject.BHighS2.Value)
        Me.txtb2B.Text = FormatValue(theObject.BLowS2.Value)
    End Sub
    ''' <summary>
    ''' Each Leave handler pushes its box's value into the matching TriT value through safe_SetTTVal
    ''' (A to High, B to Low, term 1 to S1, term 2 to S2). It does nothing when no model context has
    ''' been stored or the text does not parse.
    ''' </summary>
    Private Sub txtb1A_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtb1A.Leave
        If Not mvarControlContext Is Nothing Then
            Dim dVal As Double
            If Double.TryParse(txtb1A.Text, dVal) Then
                safe_SetTTVal(sender, dVal, mvarControlContext.TriT.BHighS1)
            End If
        End If
    End Sub

    Private Sub txtb1B_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtb1B.Leave
        If Not mvarControlContext Is Nothing Then
            Dim dVal As Double
            If Double.TryParse(txtb1B.Text, dVal) Then
                safe_SetTTVal(sender, dVal, mvarControlContext.TriT.BLowS1)
            End If
        End If
    End Sub
    Private Sub txtb2A_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtb2A.Leave
        If Not mvarControlContext Is Nothing Then
            Dim dVal As Double
            If Double.TryParse(txtb2A.Text, dVal) Then
                safe_SetTTVal(sender, dVal, mvarControlContext.TriT.BHighS2)
            End If
        End If
    End Sub

    Private Sub txtb2B_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtb2B.Leave
        If Not mvarControlContext Is Nothing Then
            Dim dVal As Double
            If Double.TryParse(txtb2B.Text, dVal) Then
                safe_SetTTVal(sender, dVal, mvarControlContext.TriT.BLowS2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Capacity boxes follow the same rule: txtqm1A feeds QmHighS1, and the B and term-2 boxes
    ''' below feed QmLowS1, QmHighS2 and QmLowS2.
    ''' </summary>
    Private Sub txtqm1A_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqm1A.Leave
        If Not mvarControlContext Is Nothing Then
            Dim dVal As Double
            If Double.TryParse(txtqm1A.Text, dVal) Then
                safe_SetTTVal(sender, dVal, mvarControlContext.TriT.QmHighS1)
            End If
        End If
    End Sub

    Private Sub txtqm1B_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqm1B.Leave
        If Not mvarControlContext Is Nothing Then
            Dim dVal As Double
            If Double.TryParse(txtqm1B.Text, dVal) Then
                safe_SetTTVal(sender, dVal, mvarControlContext.TriT.QmLowS1)
            End If
        End If
    End Sub

    Private Sub txtqm2A_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqm2A.Leave
        If Not mvarControlContext Is Nothing Then
            Dim dVal As Double
            If Double.TryParse(txtqm2A.Text, dVal) Then
                safe_SetTTVal(sender, dVal, mvarControlContext.TriT.QmHighS2)
            End If
        End If
    End Sub

    Private Sub txtqm2B_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqm2B.Leave
        If Not mvarControlContext Is Nothing Then
            Dim dVal As Double
            If Double.TryParse(txtqm2B.Text, dVal) Then
                safe_SetTTVal(sender, dVal, mvarControlContext.TriT.QmLowS2)
            End If
        End If
    End Sub

End Class
End Namespace
