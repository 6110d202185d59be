' A Windows Forms panel that shows and edits two-component Langmuir isotherm parameters: capacity
' qm and coefficient b for components A and B, held at index 0 and 1. Initialise must run before
' anything else, because it creates the plane and isotherm that every other method reads. The four
' text boxes share one KeyPress handler. Enter or loss of focus parses the entry, pushes it
' through the matching Leave handler into the model's TriT values, stores it in the isotherm and
' raises the parameter-changed event, while Esc restores the value saved when the edit began.
' GetFromModel and SubmitToModel move the parameters between the isotherm and a late-bound model
' reached through Resolve path strings, either as one shared set or per column.
Namespace TriangleTheory
Public Class DisplayLangmuir
    Inherits VALDETOR.TriangleTheory.DisplayIsotherm
    ''' <summary>
    ''' Created in Initialise; until then every method that touches thePlane or theIsotherm would
    ''' dereference Nothing.
    ''' </summary>
    Dim thePlane As PlaneNonLinear
    Dim theIsotherm As IsothermLangmuir
    ''' <summary>
    ''' All four boxes get the same two handlers, which tell them apart by the sender's Name.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler txtqmA.KeyPress, AddressOf txt_KeyPress
        AddHandler txtqmB.KeyPress, AddressOf txt_KeyPress
        AddHandler txtbA.KeyPress, AddressOf txt_KeyPress
        AddHandler txtbB.KeyPress, AddressOf txt_KeyPress

        ' Loss of focus is routed into the Enter branch of txt_KeyPress, so leaving a box commits
        ' the value just as Enter does.
        AddHandler txtqmA.LostFocus, AddressOf txt_LostFocus
        AddHandler txtqmB.LostFocus, AddressOf txt_LostFocus
        AddHandler txtbA.LostFocus, AddressOf txt_LostFocus
        AddHandler txtbB.LostFocus, AddressOf txt_LostFocus
    End Sub

    ''' <summary>
    ''' The plane and isotherm are linked both ways, and the plane is handed to the base class as
    ''' SolutionPlane.
    ''' </summary>
    Public Overrides Sub Initialise()
        thePlane = New PlaneNonLinear
        theIsotherm = New IsothermLangmuir
        thePlane.theIsotherm = theIsotherm
        Me.SolutionPlane = thePlane
        theIsotherm.thePlane = thePlane
    End Sub
    ''' <summary>
    ''' The capacity label follows thePlane.MassBasedIsotherm: g/g when mass-based, otherwise g/l.
    ''' </summary>
    Public Overrides Sub UpdateDisplayParams()
        Me.txtqmA.Text = FormatValue(theIsotherm.qm(0))
        Me.txtqmB.Text = FormatValue(theIsotherm.qm(1))
        Me.txtbA.Text = FormatValue(theIsotherm.b(0))
        Me.txtbB.Text = FormatValue(theIsotherm.b(1))
        If thePlane.MassBasedIsotherm Then
            Me.Label1.Text = "Capacity qm (g/g)"
        Else
            Me.Label1.Text = "Capacity qm (g/l)"
        End If
        Me.lblCompA.Text = CompName(0)
        Me.lblCompB.Text = CompName(1)
    End Sub
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' txtKeyPress_NoEvent is held True around the commit block below, so a KeyPress arriving
        ' while a value is being committed is ignored.
        If txtKeyPress_NoEvent Then Exit Sub
        Dim theTextBox As TextBox = CType(sender, TextBox)

        ' isChanging is True while this handler itself rewrites Text or shows a message box, so
        ' events raised meanwhile do not start a new edit.
        If isChanging Then Exit Sub

        ' Esc restores lastValue only when isEditing shows that a key was typed since the last
        ' commit.
        If e.KeyChar = Chr(27) Then 'Process Esc key press
            isChanging = True
            If isEditing Then theTextBox.Text = FormatValue(lastValue)
            isChanging = False
            isEditing = False
            e.Handled = True
        ElseIf CStr(e.KeyChar) = vbCr Then
            isEditing = True


            Dim enteredValue As Double
            ' On a parse failure the box reverts to lastValue, and nothing reaches the isotherm or
            ' the model.
            If Not Double.TryParse(theTextBox.Text, enteredValue) Then
                isChanging = True
                MsgBox("Non-numeric entry! Please enter a valid number", MsgBoxStyle.OkOnly, "Triangle Theory")
                theTextBox.Text = FormatValue(lastValue)
                isChanging = False
            Else
                txtKeyPress_NoEvent = True
                ' Each box name maps to its Leave handler, which writes TriT in the model, and to
                ' its isotherm slot. The slot is assigned only when the parsed value differs, so
                ' retyping 1.5 over 1.5 leaves it untouched.
                Select Case theTextBox.Name
                    Case "txtqmA"
                        txtqmA_Leave(sender, e)
                        If Not (Double.Parse(txtqmA.Text).Equals(theIsotherm.qm(0))) Then
                            theIsotherm.qm(0) = Double.Parse(txtqmA.Text)
                        End If
                    Case "txtqmB"
                        txtqmB_Leave(sender, e)
                        If Not (Double.Parse(txtqmB.Text).Equals(theIsotherm.qm(1))) Then
                            theIsotherm.qm(1) = Double.Parse(txtqmB.Text)
                        End If
                    Case "txtbA"
                        txtbA_Leave(sender, e)
                        If Not (Double.Parse(Me.txtbA.Text).Equals(theIsotherm.b(0))) Then
                            theIsotherm.b(0) = Double.Parse(Me.txtbA.Text)
                        End If
                    Case "txtbB"
                        txtbB_Leave(sender, e)
                        If Not (Double.Parse(txtbB.Text).Equals(theIsotherm.b(1))) Then
                            theIsotherm.b(1) = Double.Parse(txtbB.Text)
                        End If
                End Select
                txtKeyPress_NoEvent = False

                ' Raised after every successful parse, even when no parameter changed.
                Me.RaiseIsoParamChanged()
            End If
            isEditing = False
            e.Handled = True
        Else
            ' KeyPress fires before the character reaches the box, so the first key of an edit
            ' saves the value shown before editing for Esc to restore.
            If (Not isEditing) Then
                ' If the text does not parse, TryParse sets lastValue to 0, so a later Esc would
                ' show 0.
                Double.TryParse(theTextBox.Text, lastValue)
                isEditing = True
            End If
        End If
    End Sub
    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' Chr(Keys.Enter) is Chr(13), which equals vbCr, so the synthetic event takes the Enter
        ' branch.
        txt_KeyPress(sender, New KeyPressEventArgs(Chr(Keys.Enter)))
    End Sub

    ''' <summary>
    ''' Unlike the KeyPress path, Double.Parse here throws on non-numeric text instead of reverting
    ''' it.
    ''' </summary>
    Public Overrides Sub UpdatePlaneParams()
        theIsotherm.qm(0) = Double.Parse(Me.txtqmA.Text)
        theIsotherm.qm(1) = Double.Parse(Me.txtqmB.Text)
        theIsotherm.b(0) = Double.Parse(Me.txtbA.Text)
        theIsotherm.b(1) = Double.Parse(Me.txtbB.Text)
    End Sub

    ''' <summary>
    ''' theModel is late-bound, so UpdateVariables, Resolve and Value are looked up at run time.
    ''' Nothing is written unless CompName(0) is not "High" and CompName(1) is not "Low". Items for
    ''' which Resolve returns Nothing are skipped.
    ''' </summary>
    Public Overrides Sub SubmitToModel(ByVal theModel As Object)
        Dim IPitem As Object
        Dim comp As Integer

        If theModel Is Nothing Then Exit Sub
        theModel.UpdateVariables()

        If Not CompName(0).Equals("High") And Not CompName(1).Equals("Low") Then
            ' With identical columns, IP(1,"name") receives qm and IP(2,"name") receives b.
            ' Otherwise every column from 1 to Number_Ports gets its own copy. For example, 3
            ' ports and a component X give IP_Column(1,1,"X") through IP_Column(3,2,"X").
            If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
                For comp = 0 To 1
                    IPitem = theModel.Resolve("IP(1,""" & CompName(comp) & """)")
                    If Not IPitem Is Nothing Then IPitem.Value = theIsotherm.qm(comp)
                    IPitem = theModel.Resolve("IP(2,""" & CompName(comp) & """)")
                    If Not IPitem Is Nothing Then IPitem.Value = theIsotherm.b(comp)
                Next
            Else
                For comp = 0 To 1
                    ' Resolved again on each pass of the component loop; the value does not depend
                    ' on comp.
                    Dim numCols As Integer = theModel.Resolve("Number_Ports").Value
                    For lcol As Integer = 1 To numCols
                        IPitem = theModel.Resolve("IP_Column(" & lcol.ToString & ",1,""" & CompName(comp) & """)")
                        If Not IPitem Is Nothing Then IPitem.Value = theIsotherm.qm(comp)
                        IPitem = theModel.Resolve("IP_Column(" & lcol.ToString & ",2,""" & CompName(comp) & """)")
                        If Not IPitem Is Nothing Then IPitem.Value = theIsotherm.b(comp)
                    Next
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' The model is stored in mvarControlContext, which enables the Leave handlers. A component
    ''' named "High" (slot 0) or "Low" (slot 1) keeps its current isotherm values.
    ''' </summary>
    Public Overrides Sub GetFromModel(ByVal theModel As Object)
        Dim avXo(1) As Double
        Dim avYo(1) As Double
        Dim IPitem As Object
        Dim numCols, lcol As Integer
        If theModel Is Nothing Then Exit Sub
        Me.mvarControlContext = theModel
        Dim TriT = theModel.TriT
        theModel.UpdateVariables()
        If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
            If Not CompName(0).Equals("High") Then 'Dont update isotherm params if comp is High
                IPitem = theModel.Resolve("IP(1,""" & CompName(0) & """)")
                theIsotherm.qm(0) = IPitem.value
                IPitem = theModel.Resolve("IP(2,""" & CompName(0) & """)")
                theIsotherm.b(0) = IPitem.value
            End If
            If Not CompName(1).Equals("Low") Then 'Dont update isotherm params if comp is Low
                IPitem = theModel.Resolve("IP(1,""" & CompName(1) & """)")
                theIsotherm.qm(1) = IPitem.value
                IPitem = theModel.Resolve("IP(2,""" & CompName(1) & """)")
                theIsotherm.b(1) = IPitem.value
            End If
        Else
            ' avXo accumulates qm and avYo accumulates b as means over the columns. For example,
            ' qm values 2, 4 and 6 over 3 columns give 2/3 + 4/3 + 6/3 = 4. If numCols is 0 the
            ' loop is skipped and 0 is assigned.
            numCols = theModel.Resolve("Number_Ports").Value
            For lcol = 1 To numCols
                If Not CompName(0).Equals("High") Then 'Dont update isotherm params if comp is High
                    IPitem = theModel.Resolve("IP_Column(" & lcol.ToString & ",1,""" & CompName(0) & """)")
                    avXo(0) += IPitem.value / numCols
                    IPitem = theModel.Resolve("IP_Column(" & lcol.ToString & ",2,""" & CompName(0) & """)")
                    avYo(0) += IPitem.value / numCols
                End If
                If Not CompName(1).Equals("Low") Then 'Dont update isotherm params if comp is Low
                    IPitem = theModel.Resolve("IP_Column(" & lcol.ToString & ",1,""" & CompName(1) & """)")
                    avXo(1) += IPitem.value / numCols
                    IPitem = theModel.Resolve("IP_Column(" & lcol.ToString & ",2,""" & CompName(1) & """)")
                    avYo(1) += IPitem.value / numCols
                End If
            Next
            If Not CompName(0).Equals("High") Then 'Dont update isotherm params if comp is High
                theIsotherm.qm(0) = avXo(0)
                theIsotherm.b(0) = avYo(0)
            End If
            If Not CompName(1).Equals("Low") Then 'Dont update isotherm params if comp is Low
                theIsotherm.qm(1) = avXo(1)
                theIsotherm.b(1) = avYo(1)
            End If
        End If
        ' Slot 0 maps to the High TriT values and slot 1 to the Low ones. They are written even
        ' for slots skipped above, which carry their previous values.
        TriT.QmHigh.Value = theIsotherm.qm(0)
        TriT.QmLow.Value = theIsotherm.qm(1)
        TriT.BHigh.Value = theIsotherm.b(0)
        TriT.BLow.Value = theIsotherm.b(1)
        Me.UpdateDisplayParams()

    End Sub
    ''' <summary>
    ''' Only the text boxes are filled from TriT, and theIsotherm is left unchanged. The isotherm
    ''' takes these values only through UpdatePlaneParams or an Enter commit.
    ''' </summary>
    Public Overrides Sub InitialiseFromModel(ByVal theModel As Object)
        Me.mvarControlContext = theModel
        Dim TriT = theModel.TriT
        Me.txtqmA.Text = FormatValue(TriT.QmHigh.Value)
        Me.txtqmB.Text = FormatValue(TriT.QmLow.Value)
        Me.txtbA.Text = FormatValue(TriT.BHigh.Value)
        Me.txtbB.Text = FormatValue(TriT.BLow.Value)
    End Sub

    ''' <summary>
    ''' Each of the four Leave handlers writes its box's value to the matching TriT field: bA to
    ''' BHigh, bB to BLow, qmA to QmHigh and qmB to QmLow. A handler does nothing before a model has
    ''' been set, or when the text is non-numeric. It runs both on the Leave event and from the
    ''' Enter branch of txt_KeyPress.
    ''' </summary>
    Private Sub txtbA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbA.Leave
        Dim temp As Double
        If Me.mvarControlContext Is Nothing Then Exit Sub
        If Double.TryParse(Me.txtbA.Text, temp) Then
            safe_SetTTVal(sender, temp, Me.mvarControlContext.TriT.BHigh)
        End If
    End Sub
    Private Sub txtbB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbB.Leave
        Dim temp As Double
        If Me.mvarControlContext Is Nothing Then Exit Sub
        If Double.TryParse(Me.txtbB.Text, temp) Then
            safe_SetTTVal(sender, temp, Me.mvarControlContext.TriT.BLow)
        End If
    End Sub
    Private Sub txtqmA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqmA.Leave
        Dim temp As Double
        If Me.mvarControlContext Is Nothing Then Exit Sub
        If Double.TryParse(Me.txtqmA.Text, temp) Then
            safe_SetTTVal(sender, temp, Me.mvarControlContext.TriT.QmHigh)
        End If
    End Sub
    Private Sub txtqmB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqmB.Leave
        Dim temp As Double
        If Me.mvarControlContext Is Nothing Then Exit Sub
        If Double.TryParse(Me.txtqmB.Text, temp) Then
            safe_SetTTVal(sender, temp, Me.mvarControlContext.TriT.QmLow)
        End If
    End Sub

End Class
End Namespace
