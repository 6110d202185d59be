' Edits the parameters of a two-component modified Langmuir isotherm and keeps them in step with a
' nonlinear solution plane and an external model. The parameters are a shared linear term lambda
' plus a capacity qm and a coefficient b for each component. Initialise links the isotherm and
' plane to each other. UpdateDisplayParams writes the isotherm values into the text boxes, and
' UpdatePlaneParams parses them back. Typed edits are committed on Enter or when focus is lost,
' through txt_KeyPress, which pushes the value into the model's TriT object via the Leave
' handlers. GetFromModel and SubmitToModel move parameters between the isotherm and the model's IP
' or per-column IP_Column variables, chosen by the column assumption.
Imports VALDETOR.TriangleTheory
Namespace TriangleTheory
Public Class DisplayModifiedLangmuir : Inherits DisplayIsotherm


    ''' <summary>
    ''' Both fields are created in Initialise and are Nothing until then, so the other methods here
    ''' depend on Initialise having run first.
    ''' </summary>
    Dim thePlane As PlaneNonLinear
    Dim theIsotherm As ModifiedLangmuir

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Only the four qm and b boxes are wired here; the LostFocus handler replays an Enter key,
        ' so leaving one of these boxes commits it the same way Enter does.
        AddHandler txtqmA.KeyPress, AddressOf txt_KeyPress
        AddHandler txtqmB.KeyPress, AddressOf txt_KeyPress
        AddHandler txtbA.KeyPress, AddressOf txt_KeyPress
        AddHandler txtbB.KeyPress, AddressOf txt_KeyPress

        AddHandler txtqmA.LostFocus, AddressOf txt_LostFocus
        AddHandler txtqmB.LostFocus, AddressOf txt_LostFocus
        AddHandler txtbA.LostFocus, AddressOf txt_LostFocus
        AddHandler txtbB.LostFocus, AddressOf txt_LostFocus

    End Sub

    Public Overrides Sub Initialise()
        ' The plane and isotherm hold references to each other, and the plane becomes the base
        ' class's SolutionPlane.
        thePlane = New PlaneNonLinear
        theIsotherm = New ModifiedLangmuir
        thePlane.theIsotherm = theIsotherm
        Me.SolutionPlane = thePlane
        theIsotherm.thePlane = thePlane
    End Sub
    Public Overrides Sub UpdateDisplayParams()
        With thePlane
            ' Scaled by rhop on a mass basis, as UpdatePlaneParams does.
            .Offset = theIsotherm.lambda * If(.MassBasedIsotherm, .rhop, 1.0#)
            txtLambda.Text = FormatValue(theIsotherm.lambda)
            txtqmA.Text = FormatValue(theIsotherm.qm(0))
            txtqmB.Text = FormatValue(theIsotherm.qm(1))
            txtbA.Text = FormatValue(theIsotherm.b(0))
            txtbB.Text = FormatValue(theIsotherm.b(1))
            If .MassBasedIsotherm Then
                Me.Label1.Text = "Capacity qm (g/g)"
                Me.Label3.Text = "Linear lambda (l/g)"
            Else
                Me.Label1.Text = "Capacity qm (g/l)"
                Me.Label3.Text = "Linear lambda"
            End If
            Me.lblCompA.Text = CompName(0)
            Me.lblCompB.Text = CompName(1)
        End With
    End Sub
    ''' <summary>
    ''' Escape restores the value captured when the edit began, Enter validates and commits, and any
    ''' other key starts an edit by capturing the current value once; txtKeyPress_NoEvent and
    ''' isChanging stop re-entry while the code itself rewrites a box or shows a message.
    ''' </summary>
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If txtKeyPress_NoEvent Then
            Exit Sub
        End If

        Dim theCtrl As TextBox = CType(sender, TextBox)

        ' isChanging is set around programmatic Text writes and the message box, so re-entrant
        ' calls made meanwhile, such as a LostFocus, return at once.
        If Me.isChanging Then Exit Sub
        If e.KeyChar = Chr(27) Then
            isChanging = True
            ' Text is reverted only while an edit is in progress; lastValue is the number captured
            ' at the edit's first key press.
            If isEditing Then theCtrl.Text = FormatValue(Me.lastValue)
            isChanging = False
            Me.isEditing = False
            e.Handled = True
        ElseIf e.KeyChar = vbCr Then
            Me.isEditing = True
            Dim enteredValue As Double
            ' Unparseable text is put back to lastValue, and nothing is committed or raised.
            If Not Double.TryParse(theCtrl.Text, enteredValue) Then
                isChanging = True
                MsgBox("Non-numeric entry! Please enter a valid number", vbOKOnly, "Triangle Theory")
                theCtrl.Text = FormatValue(lastValue)
                isChanging = False
            Else
                ' The flag blocks nested calls to this handler while the Leave handler and
                ' isotherm update run, and it is cleared before RaiseIsoParamChanged.
                txtKeyPress_NoEvent = True
                Select Case theCtrl.Name
                    Case "txtLambda"
                        Call txtLambda_Leave(sender, e)
                        ' The isotherm is changed only when the parsed value differs, but
                        ' RaiseIsoParamChanged below fires on every valid Enter.
                        If Not Double.Parse(txtLambda.Text).Equals(theIsotherm.lambda) Then
                            theIsotherm.lambda = Double.Parse(txtLambda.Text)
                            thePlane.Offset = theIsotherm.lambda
                        End If
                    Case "txtqmA"
                        Call txtqmA_Leave(sender, e)
                        If Not Double.Parse(txtqmA.Text).Equals(theIsotherm.qm(0)) Then
                            theIsotherm.qm(0) = Double.Parse(txtqmA.Text)
                        End If
                    Case "txtqmB"
                        Call txtqmB_Leave(sender, e)
                        If Not Double.Parse(txtqmB.Text).Equals(theIsotherm.qm(1)) Then
                            theIsotherm.qm(1) = Double.Parse(txtqmB.Text)
                        End If
                    Case "txtbA"
                        Call txtbA_Leave(sender, e)
                        If Not Double.Parse(txtbA.Text).Equals(theIsotherm.b(0)) Then
                            theIsotherm.b(0) = Double.Parse(txtbA.Text)
                        End If
                    Case "txtbB"
                        Call txtbB_Leave(sender, e)
                        If Not Double.Parse(txtbB.Text).Equals(theIsotherm.b(1)) Then
                            theIsotherm.b(1) = Double.Parse(txtbB.Text)
                        End If

                End Select
                txtKeyPress_NoEvent = False
                RaiseIsoParamChanged()
            End If
            isEditing = False
            e.Handled = True
        Else
            ' The first ordinary key of an edit saves the box's current number; if that text
            ' doesn't parse, lastValue keeps its earlier value.
            If Not isEditing Then
                Dim previousValue As Double
                If Double.TryParse(theCtrl.Text, previousValue) Then lastValue = previousValue
                isEditing = True
            End If
        End If
    End Sub
    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Character 13 is Enter, so a focus loss commits or rejects the text through the same
        ' path.
        txt_KeyPress(sender, New KeyPressEventArgs(Chr(13)))
    End Sub
    ''' <summary>
    ''' Parses every box into the isotherm and recomputes Offset; for example, on a mass basis
    ''' lambda 2 with rhop 0.5 gives Offset 1. Double.Parse throws if any box holds non-numeric
    ''' text.
    ''' </summary>
    Public Overrides Sub UpdatePlaneParams()

        With Me.theIsotherm
            .lambda = Double.Parse(txtLambda.Text)
            If Me.thePlane.MassBasedIsotherm Then
                thePlane.Offset = .lambda * Me.thePlane.rhop
            Else
                thePlane.Offset = .lambda
            End If

            .qm(0) = Double.Parse(txtqmA.Text)
            .qm(1) = Double.Parse(txtqmB.Text)
            .b(0) = Double.Parse(txtbA.Text)
            .b(1) = Double.Parse(txtbB.Text)
        End With
    End Sub
    ''' <summary>
    ''' Each component's lambda, qm and b are written to IP(1..3,name) when columns are identical,
    ''' and otherwise to IP_Column(port,1..3,name) for every port, so each port gets the same
    ''' values. Variables that Resolve returns as Nothing are skipped.
    ''' </summary>
    Public Overrides Sub SubmitToModel(ByVal theModel As Object)

        ' We ignore the objects and only submit to the model.

        Dim ModelValue As Object
        Dim i, j As Integer

        If theModel Is Nothing Then Exit Sub

        theModel.UpdateVariables()

        ' Nothing is written when component 0 is named High or component 1 is named Low; And does
        ' not short-circuit, so both comparisons run.
        If Not CompName(0).Equals("High") And Not CompName(1).Equals("Low") Then
            If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then

                For i = 0 To 1
                    ' The name is wrapped in doubled quotes, so a component A resolves IP(1,"A").
                    ModelValue = theModel.Resolve("IP(1,""" & CompName(i) & """)")
                    If Not (ModelValue Is Nothing) Then ModelValue.Value = theIsotherm.lambda

                    ModelValue = theModel.Resolve("IP(2,""" & CompName(i) & """)")
                    If Not (ModelValue Is Nothing) Then ModelValue.Value = theIsotherm.qm(i)

                    ModelValue = theModel.Resolve("IP(3,""" & CompName(i) & """)")
                    If Not (ModelValue Is Nothing) Then ModelValue.Value = theIsotherm.b(i)

                Next

            Else
                For i = 0 To 1
                    ' Number_Ports is resolved again on each pass of the component loop.
                    For j = 1 To theModel.Resolve("Number_Ports").Value
                        ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",1,""" & CompName(i) & """)")
                        If Not (ModelValue Is Nothing) Then ModelValue.Value = theIsotherm.lambda

                        ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",2,""" & CompName(i) & """)")
                        If Not (ModelValue Is Nothing) Then ModelValue.Value = theIsotherm.qm(i)

                        ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",3,""" & CompName(i) & """)")
                        If Not (ModelValue Is Nothing) Then ModelValue.Value = theIsotherm.b(i)

                    Next
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads parameters from the model and stores it as mvarControlContext for the Leave handlers.
    ''' It then mirrors the result into the model's TriT fields and refreshes the boxes. lambda is
    ''' the mean of both components' lambda entries, and in the per-column case every value is also
    ''' averaged over ports.
    ''' </summary>
    Public Overrides Sub GetFromModel(ByVal theModel As Object)

        Dim ModelValue As Object
        Dim theTT As Object
        ' Accumulators start at zero, so an unresolved variable adds nothing, yet the divisors
        ' stay fixed; if only one component resolves lambda 4, the result is 2.
        Dim lambda As Double = 0.0
        Dim qm(1) As Double
        Dim B(1) As Double
        Dim j As Integer
        If theModel Is Nothing Then Exit Sub
        mvarControlContext = theModel

        theTT = theModel.TriT
        theModel.UpdateVariables()

        If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
            ' lambda is read only when neither High nor Low is in use; qm and b are read per
            ' component, so a component named High (first) or Low (second) keeps its current
            ' isotherm values.
            If Not (CompName(0).Equals("High") Or CompName(1).Equals("Low")) Then

                ModelValue = theModel.Resolve("IP(1,""" & CompName(0) & """)")
                If Not (ModelValue Is Nothing) Then lambda += ModelValue.Value / 2

                ModelValue = theModel.Resolve("IP(1,""" & CompName(1) & """)")
                If Not (ModelValue Is Nothing) Then lambda += ModelValue.Value / 2
                theIsotherm.lambda = lambda
            End If
            If Not CompName(0).Equals("High") Then
                ModelValue = theModel.Resolve("IP(2,""" & CompName(0) & """)")
                If Not (ModelValue Is Nothing) Then theIsotherm.qm(0) = ModelValue.value
                ModelValue = theModel.Resolve("IP(3,""" & CompName(0) & """)")
                If Not (ModelValue Is Nothing) Then theIsotherm.b(0) = ModelValue.value
            End If
            If Not CompName(1).Equals("Low") Then
                ModelValue = theModel.Resolve("IP(2,""" & CompName(1) & """)")
                If Not (ModelValue Is Nothing) Then theIsotherm.qm(1) = ModelValue.value
                ModelValue = theModel.Resolve("IP(3,""" & CompName(1) & """)")
                If Not (ModelValue Is Nothing) Then theIsotherm.b(1) = ModelValue.value
            End If
        Else
            ' With 2 ports, component 0 lambdas 4 and 6, and component 1 lambdas 5 and 5, each
            ' term adds value/2/2, giving 20/4 = 5. With 0 ports the loop is skipped and the
            ' isotherm receives zeros for components that aren't skipped.
            Dim noOfPorts As Integer = theModel.Resolve("Number_Ports").Value
            For j = 1 To noOfPorts
                If Not (CompName(0).Equals("High") Or CompName(1).Equals("Low")) Then
                    ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",1,""" & CompName(0) & """)")
                    If Not (ModelValue Is Nothing) Then lambda += ModelValue.Value / 2 / noOfPorts
                    ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",1,""" & CompName(1) & """)")
                    If Not (ModelValue Is Nothing) Then lambda += ModelValue.Value / 2 / noOfPorts
                End If
                If Not CompName(0).Equals("High") Then
                    ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",2,""" & CompName(0) & """)")
                    If Not (ModelValue Is Nothing) Then qm(0) += ModelValue.value / noOfPorts
                    ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",3,""" & CompName(0) & """)")
                    If Not (ModelValue Is Nothing) Then B(0) += ModelValue.value / noOfPorts
                End If
                If Not CompName(1).Equals("Low") Then
                    ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",2,""" & CompName(1) & """)")
                    If Not (ModelValue Is Nothing) Then qm(1) += ModelValue.value / noOfPorts
                    ModelValue = theModel.Resolve("IP_Column(" & j.ToString & ",3,""" & CompName(1) & """)")
                    If Not (ModelValue Is Nothing) Then B(1) += ModelValue.value / noOfPorts
                End If
            Next
            If Not (CompName(0).Equals("High") Or CompName(1).Equals("Low")) Then
                theIsotherm.lambda = lambda
            End If
            If Not CompName(0).Equals("High") Then
                theIsotherm.qm(0) = qm(0)
                theIsotherm.b(0) = B(0)
            End If
            If Not CompName(1).Equals("Low") Then
                theIsotherm.qm(1) = qm(1)
                theIsotherm.b(1) = B(1)
            End If
        End If
        ' TriT receives the isotherm's values in both branches, including ones left unchanged for
        ' a High or Low component.
        With theTT
            .Lambda.Value = theIsotherm.lambda
            .QmHighM.Value = theIsotherm.qm(0)
            .QmLowM.Value = theIsotherm.qm(1)
            .BHighM.Value = theIsotherm.b(0)
            .BLowM.Value = theIsotherm.b(1)
        End With

        UpdateDisplayParams()
    End Sub

    ''' <summary>
    ''' Fills the boxes straight from TriT without touching the isotherm; UpdatePlaneParams carries
    ''' these texts into the isotherm.
    ''' </summary>
    Public Overrides Sub InitialiseFromModel(ByVal theModel As Object)
        Dim theTT As Object
        mvarControlContext = theModel
        theTT = theModel.TriT
        With theTT
            Me.txtLambda.Text = FormatValue(.Lambda.Value)
            Me.txtqmA.Text = FormatValue(.QmHighM.Value)
            Me.txtqmB.Text = FormatValue(.QmLowM.Value)
            Me.txtbA.Text = FormatValue(.BHighM.Value)
            Me.txtbB.Text = FormatValue(.BLowM.Value)
        End With
    End Sub
    ''' <summary>
    ''' Copies the parsed b of component A into TriT.BHighM via safe_SetTTVal. The other Leave
    ''' handlers map B to the Low fields and A to the High fields in the same way. All do nothing
    ''' until mvarControlContext is stored, and all ignore unparseable text.
    ''' </summary>
    Private Sub txtbA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbA.Leave
        If mvarControlContext Is Nothing Then
            Return
        End If
        Dim newVal As Double
        If Double.TryParse(txtbA.Text, newVal) Then
            safe_SetTTVal(sender, newVal, mvarControlContext.TriT.BHighM)
        End If
    End Sub

    Private Sub txtbB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbB.Leave
        If mvarControlContext Is Nothing Then
            Return
        End If
        Dim newVal As Double
        If Double.TryParse(txtbB.Text, newVal) Then
            safe_SetTTVal(sender, newVal, mvarControlContext.TriT.BLowM)
        End If
    End Sub

    Private Sub txtLambda_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLambda.Leave
        If mvarControlContext Is Nothing Then
            Return
        End If
        Dim newVal As Double
        If Double.TryParse(txtLambda.Text, newVal) Then
            safe_SetTTVal(sender, newVal, mvarControlContext.TriT.Lambda)
        End If
    End Sub

    Private Sub txtqmA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqmA.Leave
        If mvarControlContext Is Nothing Then
            Return
        End If
        Dim newVal As Double
        If Double.TryParse(txtqmA.Text, newVal) Then
            safe_SetTTVal(sender, newVal, mvarControlContext.TriT.QmHighM)
        End If
    End Sub

    Private Sub txtqmB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqmB.Leave
        If mvarControlContext Is Nothing Then
            Return
        End If
        Dim newVal As Double
        If Double.TryParse(txtqmB.Text, newVal) Then
            safe_SetTTVal(sender, newVal, mvarControlContext.TriT.QmLowM)
        End If
    End Sub

End Class
End Namespace
