Namespace TriangleTheory
Public Class DisplayLinear
    Inherits DisplayIsotherm
    Dim thePlane As PlaneLinear
    Dim theIsotherm As IsothermLinear

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler txtLinearHA.KeyPress, AddressOf txt_KeyPress
        AddHandler txtLinearHB.KeyPress, AddressOf txt_KeyPress

        AddHandler txtLinearHA.LostFocus, AddressOf txt_LostFocus
        AddHandler txtLinearHB.LostFocus, AddressOf txt_LostFocus



    End Sub
    ''' <summary>
    ''' Plane and isotherm reference each other. This must run before any other member, because
    ''' theIsotherm stays Nothing until then.
    ''' </summary>
    Public Overrides Sub Initialise()
        thePlane = New PlaneLinear
        ' Initialise
        theIsotherm = New IsothermLinear
        thePlane.theIsotherm = theIsotherm
        SolutionPlane = thePlane


        theIsotherm.thePlane = thePlane
    End Sub
    Public Overrides Sub UpdateDisplayParams()
        txtLinearHA.Text = FormatValue(theIsotherm.H(0))
        txtLinearHB.Text = FormatValue(theIsotherm.H(1))
        If thePlane.MassBasedIsotherm Then
            Label1.Text = "Henry Constant H (l/g)"
        Else
            Label1.Text = "Henry Constant H"
        End If

        lblCompA.Text = CompName(0)
        lblCompB.Text = CompName(1)
    End Sub
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'The idea here is to keep track of the original value in the textbox, and to store it in lastValue.
        ' Any change in it should fire an event. 
        ' If [Esc] is pressed, the original value should be restored. This is done by changing the text but not the linear H value
        ' If []Enter] is pressed, the text is read and the isotherm updated. IsoParamsChanged() is fired. 
        ' If any number or symbol is pressed, lastValue is updated with the original value, to be used later 

        ' Reads the textbox in which a change is being made.
        If txtKeyPress_NoEvent Then Exit Sub

        Dim TTBox As TextBox
        TTBox = sender
        ' KeyPress events fire all the time, such as when the text is changed. if the key press is not carried out by the user, but automatically by the computer, these events are ignored. 
        If isChanging Then Exit Sub
        ' isChanging blocks the KeyPress that the text assignment itself raises. e.Handled stops
        ' the Esc character from reaching the box.
        If e.KeyChar = ChrW(Keys.Escape) Then ' If [Esc] is pressed, then restore the original value
            isChanging = True ' The text change that occurs in the subroutine fires the KeyPress event. In this case it is an automatic keypress, to be ignored. Therefore we use isChanging, which stops KeyPress events from being executed.
            If isEditing Then TTBox.Text = FormatValue(lastValue)
            isChanging = False
            isEditing = False ' Done with editing. Exit editing mode.
            e.Handled = True

        ElseIf e.KeyChar = vbCr Then ' If [Enter] is pressed (change can be committed)

            isEditing = True ' We have [Enter]ed. We are still editing the TB until we exit it or hit Enter again. 
            Dim enteredValue As Double
            If Not Double.TryParse(TTBox.Text, enteredValue) Then ' Is the number fed in non-numeric?
                isChanging = True
                MsgBox("Non-numeric entry! Please enter a valid number", , "Triangle Theory")
                TTBox.Text = FormatValue(lastValue) ' If so, restore the original value. 
                isChanging = False
            Else
                ' This stops txt_KeyPress from re-entering while the Leave handler pushes the
                ' value to TriT.
                txtKeyPress_NoEvent = True ' disable events for all textboxes while we update the value.
                ' This matches on the control's Name, so renaming a box in the designer stops
                ' updates for it.
                Select Case TTBox.Name
                    Case "txtLinearHA"
                        txtLinearHA_Leave(sender, e)
                        If Double.Parse(txtLinearHA.Text) <> theIsotherm.H(0) Then
                            theIsotherm.H(0) = Double.Parse(txtLinearHA.Text)
                        End If
                    Case "txtLinearHB"
                        txtLinearHB_Leave(sender, e)
                        If Double.Parse(txtLinearHB.Text) <> theIsotherm.H(1) Then
                            theIsotherm.H(1) = Double.Parse(txtLinearHB.Text)
                        End If
                End Select
                txtKeyPress_NoEvent = False

                ' This is raised on every Enter with numeric text, even when the value did not
                ' change.
                RaiseIsoParamChanged()
            End If
            isEditing = False ' Done with editing. Exit editing mode.
            e.Handled = True
        Else ' If any other aplhanumeric key
            ' lastValue is captured only on the first keystroke of an edit, so Esc returns to the
            ' value from before the edit. If the text is not numeric, the earlier lastValue is
            ' kept.
            If Not isEditing Then ' If not already editing,
                Dim previousValue As Double
                If Double.TryParse(TTBox.Text, previousValue) Then ' Keep the original (literal) value
                    lastValue = previousValue
                End If
                isEditing = True
            End If
        End If
        

    End Sub
    ''' <summary>
    ''' Losing focus is treated as an Enter press. Together with the Leave handler, the value can be
    ''' pushed to TriT twice, so repeating it must be harmless.
    ''' </summary>
    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)


        ' Add the new text to the model, retrieve it, then put it back in the text box (in case it is invalid, or that other values are updated accordingly)
        txt_KeyPress(sender, New KeyPressEventArgs(Chr(Keys.Enter)))

        ' This may not be a logical way to do it (should only be able to click off the textbox if we lost focus then the data is already added in KeyPress)
    End Sub
    ''' <summary>
    ''' Double.Parse throws on non-numeric text and follows the current culture, so FormatValue
    ''' output must parse back.
    ''' </summary>
    Public Overrides Sub UpdatePlaneParams()
        theIsotherm.H(0) = Double.Parse(txtLinearHA.Text)
        theIsotherm.H(1) = Double.Parse(txtLinearHB.Text)
    End Sub

    Public Overrides Sub SubmitToModel(ByVal theModel As Object)
        Dim aValue

        Dim i, j As Integer
        If theModel Is Nothing Then Exit Sub

        theModel.UpdateVariables()
        ' Both checks must pass or nothing is written: if either name is still the placeholder
        ' "High" or "Low", neither component reaches the model.
        If Not CompName(0).Equals("High") And Not CompName(1).Equals("Low") Then
            If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
                For i = 0 To 1
                    ' The variable name is built from the component name. For a component "A" this
                    ' resolves IP(1,"A").
                    aValue = theModel.Resolve("IP(1,""" & CompName(i) & """)")
                    If Not aValue Is Nothing Then
                        aValue.Value = theIsotherm.H(i)
                    End If
                    ' The second parameter is set to 0, so H is the only one left.
                    aValue = theModel.Resolve("IP(2,""" & CompName(i) & """)")
                    If Not aValue Is Nothing Then
                        aValue.Value = 0
                    End If
                Next
            Else
                For i = 0 To 1
                    ' The value is written once for each column, 1 to Number_Ports. With zero
                    ' ports nothing is written.
                    Dim TP = theModel.Resolve("Number_Ports").Value
                    For j = 1 To TP
                        aValue = theModel.Resolve("IP_Column(" & j.ToString & ",1,""" & CompName(i) & """)")
                        If Not aValue Is Nothing Then
                            aValue.Value = theIsotherm.H(i)

                        End If
                        aValue = theModel.Resolve("IP_Column(" & j.ToString & ",2,""" & CompName(i) & """)")
                        If Not aValue Is Nothing Then
                            aValue.Value = 0

                        End If
                    Next
                Next
            End If
        End If
    End Sub


    Public Overrides Sub GetFromModel(ByVal theModel As Object)
        Dim aValue As Object
        Dim a(1) As Double
        Dim i, j As Integer
        ' This sub doesn't deal with pure columns because it should be easier to obtain that information from the TriT object itself
        ' For example a Session File could specify to which state variable a particular column is pure. If density is, then the density vs. the Henry constant....
        ' ... RT H = M/q* = 1/q*
        If theModel Is Nothing Then Exit Sub
        ' Store the model before anything else. The Leave handlers exit while this is Nothing.
        mvarControlContext = theModel
        Dim theTriT As Object

        theTriT = theModel.TriT
        theModel.UpdateVariables()
        If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
            If Not CompName(0).Equals("High") Then
                aValue = theModel.Resolve("IP(1,""" & CompName(0) & """)")
                theIsotherm.H(0) = aValue.value
            End If


            If Not CompName(1).Equals("Low") Then
                aValue = theModel.Resolve("IP(1,""" & CompName(1) & """)")
                theIsotherm.H(1) = aValue.value
            End If
        Else

            Dim TP As Integer = theModel.Resolve("Number_Ports").Value
            For j = 1 To TP
                If Not CompName(0).Equals("High") Then
                    ' Each column's H is read by name, for example IP_Column(2,1,"A") for column
                    ' 2.
                    aValue = theModel.Resolve("IP_Column(" & j.ToString & ",1,""" & CompName(0) & """)")
                    ' This averages over columns. With TP = 2 and values 2.0 and 3.0, the sum is
                    ' 1.0 + 1.5 = 2.5. If TP is 0 the loop is skipped and H becomes 0.
                    a(0) += aValue.value / TP
                End If
                If Not CompName(1).Equals("Low") Then
                    aValue = theModel.Resolve("IP_Column(" & j.ToString & ",1,""" & CompName(1) & """)")
                    a(1) += aValue.value / TP
                End If
            Next
            If Not CompName(0).Equals("High") Then theIsotherm.H(0) = a(0)
            If Not CompName(1).Equals("Low") Then theIsotherm.H(1) = a(1)
        End If

        ' TriT always mirrors the isotherm here, including a component that was skipped above.
        theTriT.HenryHigh.Value = theIsotherm.H(0)
        theTriT.HenryLow.Value = theIsotherm.H(1)

        UpdateDisplayParams()
    End Sub

    ''' <summary>
    ''' Only the text boxes are filled here. theIsotherm keeps its old values until the next Enter
    ''' or UpdatePlaneParams.
    ''' </summary>
    Public Overrides Sub InitialiseFromModel(ByVal theModel As Object)
        mvarControlContext = theModel
        Dim theTriT As Object

        theTriT = theModel.TriT
        
        txtLinearHA.Text = FormatValue(theTriT.HenryHigh.Value)


        txtLinearHB.Text = FormatValue(theTriT.HenryLow.Value)

    End Sub
    Private Sub txtLinearHA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLinearHA.Leave
        Dim a As Double
        If mvarControlContext Is Nothing Then Exit Sub
        If Double.TryParse(txtLinearHA.Text, a) Then
            safe_SetTTVal(sender, a, mvarControlContext.TriT.HenryHigh)

        End If

    End Sub
    Private Sub txtLinearHB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLinearHB.Leave
        Dim a As Double
        If mvarControlContext Is Nothing Then Exit Sub
        If Double.TryParse(txtLinearHB.Text, a) Then
            safe_SetTTVal(sender, a, mvarControlContext.TriT.HenryLow)

        End If

    End Sub




End Class
End Namespace
