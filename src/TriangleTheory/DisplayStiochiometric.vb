' Edits the parameters of a stoichiometric isotherm (a saturation concentration qm and three
' equilibrium constants K(0), K(1), K(2) for component A, component B and a chosen desorbent) and
' moves them between text boxes, the plane and isotherm objects, and a late-bound model.
' Initialise must run first, because it creates the plane and isotherm and links them.
' GetFromModel reads the model's IP or IP_Column cells into the plane and isotherm, then calls
' UpdateDisplayParams to fill the boxes. Edits committed by Enter or loss of focus go to the
' model's TriT fields and then into the plane and isotherm, and SubmitToModel writes them back to
' the cells. The flags isEditing, isChanging and txtKeyPress_NoEvent, with lastValue, keep the
' shared handlers from interfering.
Namespace TriangleTheory
Public Class DisplayStiochiometric
    Private thePlane As PlaneStiochiometric
    Private theIsotherm As IsothermStiochiometric
    ''' <summary>
    ''' "Desorb" works as a placeholder meaning no desorbent is chosen: while it is set,
    ''' SubmitToModel writes nothing and GetFromModel leaves K(2) unchanged.
    ''' </summary>
    Private desorbComp As String = "Desorb"

#Region "Initialisation Control And Properties name"
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' All four boxes share one KeyPress and one LostFocus handler, which branch on the
        ' control's Name, so the names in txt_KeyPress's Select Case must match these controls.
        AddHandler Me.txtqm.KeyPress, AddressOf txt_KeyPress
        AddHandler Me.txtKA.KeyPress, AddressOf txt_KeyPress
        AddHandler Me.txtKB.KeyPress, AddressOf txt_KeyPress
        AddHandler Me.txtKD.KeyPress, AddressOf txt_KeyPress
        AddHandler Me.txtqm.LostFocus, AddressOf txt_LostFocus
        AddHandler Me.txtKA.LostFocus, AddressOf txt_LostFocus
        AddHandler Me.txtKB.LostFocus, AddressOf txt_LostFocus
        AddHandler Me.txtKD.LostFocus, AddressOf txt_LostFocus
        AddHandler Me.cboDesorbComp.SelectedIndexChanged, AddressOf cbo_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' thePlane and theIsotherm stay Nothing until this runs, so every other member that uses them
    ''' depends on it having been called.
    ''' </summary>
    Public Overrides Sub Initialise()
        thePlane = New PlaneStiochiometric
        theIsotherm = New IsothermStiochiometric

        ' The plane and isotherm hold references to each other, so each can reach the other's
        ' values.
        thePlane.theIsotherm = theIsotherm
        'set the solutionPlane property of the base class
        'so that the events handlers created for the base class will be executed.
        Me.SolutionPlane = thePlane

        theIsotherm.thePlane = thePlane

    End Sub

    ''' <summary>
    ''' Index 0 of K belongs to component A, index 1 to component B and index 2 to the desorbent,
    ''' and the same mapping is used in every method below.
    ''' </summary>
    Public Overrides Sub UpdateDisplayParams()
        txtqm.Text = FormatValue(thePlane.qm)
        txtKA.Text = FormatValue(theIsotherm.K(0))
        txtKB.Text = FormatValue(theIsotherm.K(1))
        txtKD.Text = FormatValue(theIsotherm.K(2))

        If thePlane.MassBasedIsotherm Then
            Me.Label3.Text = "Adsorbed Saturation Concentration qm (g/g)"
        Else
            Me.Label3.Text = "Adsorbed Saturation Concentration qm (g/l)"
        End If

        Me.lblCompA.Text = CompName(0)
        Me.lblCompB.Text = CompName(1)
    End Sub
#End Region

#Region "Event Handlers for KeyPress event and Enter and Leave"
    ''' <summary>
    ''' Escape restores the value from before the edit, Enter validates and commits, and any other
    ''' key that starts an edit records the value to restore.
    ''' </summary>
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' This flag is set while an Enter commit calls the Leave handlers, so a nested KeyPress or
        ' LostFocus that arrives during the commit returns at once.
        If txtKeyPress_NoEvent Then Exit Sub
        Dim theTextBox As TextBox
        theTextBox = CType(sender, TextBox)
        If isChanging Then Exit Sub

        If e.KeyChar = Chr(ConsoleKey.Escape) Then
            isChanging = True
            ' Text is restored only when an edit is in progress, because otherwise lastValue may
            ' hold a value recorded from a different box.
            If isEditing Then theTextBox.Text = FormatValue(lastValue)
            isChanging = False
            isEditing = False
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar = vbCr Then
            isEditing = True
            Dim enteredValue As Double
            ' Non-numeric text is replaced with lastValue, and neither the plane nor the model is
            ' changed.
            If Not Double.TryParse(theTextBox.Text, enteredValue) Then
                isChanging = True
                MsgBox("Non-numeric entry! Please enter a valid number", , "Triangle Theory")
                theTextBox.Text = FormatValue(lastValue)
                isChanging = False
            Else
                txtKeyPress_NoEvent = True
                Select Case theTextBox.Name
                    Case "txtqm"
                        ' The Leave handler first pushes the value to the model's TriT field, and
                        ' the plane is assigned only if the value differs, so a setter never runs
                        ' for an unchanged value; for example, with K(0) = 2.5 and the text "2.5",
                        ' nothing is assigned.
                        txtqm_Leave(sender, e)
                        If Not Double.Parse(txtqm.Text).Equals(thePlane.qm) Then thePlane.qm = Double.Parse(txtqm.Text)

                    Case "txtKA"
                        txtKA_Leave(sender, e)
                        If Not Double.Parse(txtKA.Text).Equals(theIsotherm.K(0)) Then theIsotherm.K(0) = Double.Parse(txtKA.Text)

                    Case "txtKB"
                        txtKB_Leave(sender, e)
                        If Not Double.Parse(txtKB.Text).Equals(theIsotherm.K(1)) Then theIsotherm.K(1) = Double.Parse(txtKB.Text)

                    Case "txtKD"
                        txtKD_Leave(sender, e)
                        If Not Double.Parse(txtKD.Text).Equals(theIsotherm.K(2)) Then theIsotherm.K(2) = Double.Parse(txtKD.Text)

                End Select
                txtKeyPress_NoEvent = False
                ' This is raised after every successful Enter commit, even when none of the values
                ' changed.
                RaiseIsoParamChanged()
            End If
            isEditing = False
            e.Handled = True
            Exit Sub
        End If

        ' KeyPress fires before the key changes the text, so the first key of an edit records the
        ' value to restore on Escape.
        If Not isEditing Then
            ' If the text is not numeric, TryParse sets lastValue to 0, which Escape would then
            ' restore.
            Double.TryParse(theTextBox.Text, lastValue)
            isEditing = True
        End If
    End Sub
    ''' <summary>
    ''' Losing focus is handled as if Enter had been pressed, so leaving a box commits it or rejects
    ''' it the same way.
    ''' </summary>
    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        txt_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Chr(ConsoleKey.Enter)))
    End Sub

    ''' <summary>
    ''' Only the desorbent combo is handled here; its choice decides whether K(2) is read from or
    ''' written to the model.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim theCbo As System.Windows.Forms.ComboBox = sender
        Select Case theCbo.Name
            Case "cboDesorbComp"
                desorbComp = theCbo.SelectedItem

        End Select

    End Sub

#End Region

#Region "UpdatePlaneParams SubmitToModel GetFromModel"
    ''' <summary>
    ''' Double.Parse throws a FormatException if any box holds text that is not numeric.
    ''' </summary>
    Public Overrides Sub UpdatePlaneParams()
        thePlane.qm = Double.Parse(txtqm.Text)
        theIsotherm.K(0) = Double.Parse(txtKA.Text)
        theIsotherm.K(1) = Double.Parse(txtKB.Text)
        theIsotherm.K(2) = Double.Parse(txtKD.Text)
    End Sub

    Public Overrides Sub SubmitToModel(ByVal theModel As Object)
        Dim i, k, theCount As Integer
        Dim theCellInput As Object

        If theModel Is Nothing Then Exit Sub
        theModel.UpdateVariables()

        ' Values are written only when both components have real names rather than the
        ' "High"/"Low" placeholders and a desorbent is chosen; otherwise the method does nothing.
        If Not CompName(0).Equals("High") And Not CompName(1).Equals("Low") And Not desorbComp.Equals("Desorb") Then

            ' In the identical case there is one set of IP(parameter, component) cells, where
            ' parameter 1 takes qm and parameter 2 takes K; all three components get the same qm.
            If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
                For i = 0 To 1
                    theCellInput = theModel.Resolve("IP(1,""" & CompName(i) & """)")
                    If theCellInput IsNot Nothing Then theCellInput.Value() = thePlane.qm
                    theCellInput = theModel.Resolve("IP(2,""" & CompName(i) & """)")
                    If theCellInput IsNot Nothing Then theCellInput.Value() = theIsotherm.K(i)
                Next
                'desorb

                theCellInput = theModel.Resolve("IP(1,""" & desorbComp & """)")
                If theCellInput IsNot Nothing Then theCellInput.Value() = thePlane.qm
                theCellInput = theModel.Resolve("IP(2,""" & desorbComp & """)")
                If theCellInput IsNot Nothing Then theCellInput.Value() = theIsotherm.K(2)
            Else
                'non identical 
                For i = 0 To 1
                    ' In the non-identical case, each port k from 1 to Number_Ports has its own
                    ' IP_Column(k, parameter, component) cells, and every port receives the same
                    ' values. If the count is 0, nothing is written.
                    theCount = theModel.Resolve("Number_Ports").Value
                    For k = 1 To theCount
                        theCellInput = theModel.Resolve("IP_Column(" & k.ToString & ",1,""" & CompName(i) & """)")
                        If theCellInput IsNot Nothing Then theCellInput.Value() = thePlane.qm
                        theCellInput = theModel.Resolve("IP_Column(" & k.ToString & ",2,""" & CompName(i) & """)")
                        If theCellInput IsNot Nothing Then theCellInput.Value() = theIsotherm.K(i)
                    Next k
                Next

                'desorb

                theCount = theModel.Resolve("Number_Ports").Value
                For k = 1 To theCount
                    theCellInput = theModel.Resolve("IP_Column(" & k.ToString & ",1,""" & desorbComp & """)")
                    If theCellInput IsNot Nothing Then theCellInput.Value() = thePlane.qm
                    theCellInput = theModel.Resolve("IP_Column(" & k.ToString & ",2,""" & desorbComp & """)")
                    If theCellInput IsNot Nothing Then theCellInput.Value() = theIsotherm.K(2)
                Next k
            End If

        End If

    End Sub
    Public Overrides Sub GetFromModel(ByVal theModel As Object)
        Dim theCellInput As Object
        Dim myqm As Double = 0.0
        Dim myIsoParam(2) As Double
        Dim theTT As Object
        If theModel Is Nothing Then Exit Sub
        '---------------------assign model to mvarControlContext---------------------
        mvarControlContext = theModel
        '---------------------assign model to mvarControlContext---------------------

        theTT = theModel.TriT
        theModel.UpdateVariables()

        ' The desorbent list is rebuilt from the model's components, leaving out A and B, and
        ' isChanging is set around the rebuild. A previous choice that is no longer listed is
        ' reset to "Desorb".
        With Me.cboDesorbComp
            isChanging = True
            .Items.Clear()
            .Items.Add("Desorb")
            For Each component In theModel.ComponentList.Components
                If Not CompName(0).Equals(component) And Not CompName(1).Equals(component) Then .Items.Add(component)
            Next
            If Not .Items.Contains(desorbComp) Then desorbComp = "Desorb"
            .SelectedItem = desorbComp
            isChanging = False
        End With

        If theModel.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then

            ' qm is the mean of the two components' values; for example, 0.2 and 0.3 give 0.25. It
            ' is skipped if either name is a placeholder.
            If Not (CompName(0).Equals("High") Or CompName(1).Equals("Low")) Then
                theCellInput = theModel.Resolve("IP(1,""" & CompName(0) & """)")
                thePlane.qm = theCellInput.Value / 2
                theCellInput = theModel.Resolve("IP(1,""" & CompName(1) & """)")
                thePlane.qm += theCellInput.Value / 2
            End If
            ' Each K is read independently, so a real component A still updates K(0) even when B
            ' is the "Low" placeholder.
            If Not CompName(0).Equals("High") Then
                theCellInput = theModel.Resolve("IP(2,""" & CompName(0) & """)")
                theIsotherm.K(0) = theCellInput.value
            End If
            If Not CompName(1).Equals("Low") Then
                theCellInput = theModel.Resolve("IP(2,""" & CompName(1) & """)")
                theIsotherm.K(1) = theCellInput.value
            End If
            If Not desorbComp.Equals("Desorb") Then
                theCellInput = theModel.Resolve("IP(2,""" & desorbComp & """)")
                theIsotherm.K(2) = theCellInput.value
            End If

        Else
            ' Each port's value is divided by num_ports before it is summed, which gives averages.
            ' For example, with 2 ports, A qm 0.2 and 0.4, and B qm 0.3 and 0.3, the sum is 0.05 +
            ' 0.1 + 0.075 + 0.075 = 0.3. With 0 ports the loop is skipped, and the assignments
            ' below set the gated values to 0.
            Dim num_ports As Integer = theModel.Resolve("Number_Ports").Value
            Dim port As Integer
            For port = 1 To num_ports
                If Not (CompName(0).Equals("High") Or CompName(1).Equals("Low")) Then
                    theCellInput = theModel.Resolve("IP_Column(" & port.ToString & ",1,""" & CompName(0) & """)")
                    myqm += ((theCellInput.Value / 2) / num_ports)
                    theCellInput = theModel.Resolve("IP_Column(" & port.ToString & ",1,""" & CompName(1) & """)")
                    myqm += ((theCellInput.Value / 2) / num_ports)
                End If

                If Not CompName(0).Equals("High") Then
                    theCellInput = theModel.Resolve("IP_Column(" & port.ToString & ",2,""" & CompName(0) & """)")
                    myIsoParam(0) += (theCellInput.value / num_ports)
                End If
                If Not CompName(1).Equals("Low") Then
                    theCellInput = theModel.Resolve("IP_Column(" & port.ToString & ",2,""" & CompName(1) & """)")
                    myIsoParam(1) += (theCellInput.value / num_ports)
                End If
                If Not desorbComp.Equals("Desorb") Then
                    theCellInput = theModel.Resolve("IP_Column(" & port.ToString & ",2,""" & desorbComp & """)")
                    myIsoParam(2) += (theCellInput.value / num_ports)
                End If
            Next

            If Not (CompName(0).Equals("High") Or CompName(1).Equals("Low")) Then
                thePlane.qm = myqm
            End If

            If Not CompName(0).Equals("High") Then
                theIsotherm.K(0) = myIsoParam(0)
            End If
            If Not CompName(1).Equals("Low") Then
                theIsotherm.K(1) = myIsoParam(1)
            End If
            If Not desorbComp.Equals("Desorb") Then
                theIsotherm.K(2) = myIsoParam(2)
            End If
        End If

        ' The results are copied into the model's TriT fields, and InitialiseFromModel later reads
        ' the boxes back from these fields.
        theTT.AdsQm.Value = thePlane.qm
        theTT.KeqHigh.Value = theIsotherm.K(0)
        theTT.KeqLow.Value = theIsotherm.K(1)
        theTT.Desorb.Value = desorbComp
        theTT.KeqDesorb.Value = theIsotherm.K(2)


        UpdateDisplayParams()
    End Sub
#End Region

#Region "Initialise from model"

    ''' <summary>
    ''' Only the boxes and the combo text are filled from the TriT fields; thePlane and theIsotherm
    ''' are left unchanged until UpdatePlaneParams parses the boxes into them.
    ''' </summary>
    Public Overrides Sub InitialiseFromModel(ByVal theModel As Object)


        mvarControlContext = theModel


        '---------------------assign model to mvarControlContext---------------------

        Dim theTT As Object

        theTT = theModel.TriT

        txtqm.Text = FormatValue(theTT.AdsQm.Value)
        txtKA.Text = FormatValue(theTT.KeqHigh.Value)
        txtKB.Text = FormatValue(theTT.KeqLow.Value)
        Me.cboDesorbComp.Text = theTT.Desorb.Value
        txtKD.Text = FormatValue(theTT.KeqDesorb.Value)

    End Sub

#End Region


#Region "Real Time Update Code"
    ''' <summary>
    ''' The chosen desorbent is written to TriT as soon as a model context exists, including when
    ''' GetFromModel repopulates and reselects the list.
    ''' </summary>
    Private Sub cboDesorbComp_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDesorbComp.SelectedValueChanged

        If mvarControlContext IsNot Nothing Then
            mvarControlContext.TriT.Desorb.value = cboDesorbComp.SelectedItem
        End If

    End Sub
    ''' <summary>
    ''' The Leave handlers update the matching TriT field in real time only when the text parses;
    ''' text that is not numeric is ignored here and handled by txt_KeyPress. They are also called
    ''' directly from txt_KeyPress during an Enter commit.
    ''' </summary>
    Private Sub txtKA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKA.Leave

        If (mvarControlContext IsNot Nothing) Then
            Dim tmpNo As Double
            If Double.TryParse(txtKA.Text, tmpNo) Then
                safe_SetTTVal(sender, tmpNo, mvarControlContext.TriT.KeqHigh)
            End If
        End If
    End Sub
    Private Sub txtKB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKB.Leave

        If (mvarControlContext IsNot Nothing) Then
            Dim tmpNo As Double
            If Double.TryParse(txtKB.Text, tmpNo) Then
                safe_SetTTVal(sender, tmpNo, mvarControlContext.TriT.KeqLow)
            End If
        End If
    End Sub
    Private Sub txtKD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKD.Leave

        If (mvarControlContext IsNot Nothing) Then
            Dim tmpNo As Double
            If Double.TryParse(txtKD.Text, tmpNo) Then
                safe_SetTTVal(sender, tmpNo, mvarControlContext.TriT.KeqDesorb)
            End If
        End If
    End Sub
    Private Sub txtqm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqm.Leave

        If (mvarControlContext IsNot Nothing) Then
            Dim tmpNo As Double
            If Double.TryParse(txtqm.Text, tmpNo) Then

                safe_SetTTVal(sender, tmpNo, mvarControlContext.TriT.AdsQm)
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
