Option Compare Text
Option Strict Off
Option Explicit On

Imports DialogResult = System.Windows.Forms.DialogResult
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System
Imports ChromShared

Partial Public Class Chrom_CCCSep
	Inherits UserControlBase

	Private Sub Transfer_States(ByRef ParaName As String, ByRef ParaValue As String)
        ' This subroutine sets an initial state for a given parameter.
        ' It is invoked whenever the isotherm form or the flow perturbation form is changed
        ' Purpose is to allow resetting initial state before running a case
        ' Update all variables that might be useful for switching
        Try
            Dim t1 As StateInfo
            Dim S As New StatesInfo
            Dim v, vl As Object
            Flowsheet.UpdateVariables()
            'Store all the column states
            v = ControlContext.FindMatchingVariables("Column_(*).C(*)")
            For Each vl In v
                S.Add(vl.Name, vl.Value("CurrentUnits"), "")
            Next vl
            v = ControlContext.FindMatchingVariables("Column_(*).W(*)")
            For Each vl In v
                S.Add(vl.Name, vl.Value("CurrentUnits"), "")
            Next vl
            v = Nothing
            vl = Flowsheet.Resolve(sMyName & "." & ParaName)
            ' With Option Compare Text this test ignores case, and ParaValue is read as a Like
            ' pattern. The value is assigned only when it does not match.
            If Not vl.Value Like ParaValue Then
                vl.Value = ParaValue
            End If
            vl = Nothing
            For Each t1 In S
                vl = Flowsheet.Resolve(sMyName & "." & t1.Name)
                ' Restore only the states that differ, in their current units.
                If vl.Value("CurrentUnits") <> t1.Value Then vl.Value("CurrentUnits") = t1.Value
            Next
            vl = Nothing
            S = Nothing
        Catch
            ' Any failure lands here, and states copied before the failure may be left unrestored.
            MsgBox("Error occuring during states transfer." & vbCrLf & Err.Description & vbCrLf & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
        End Try
    End Sub
	
	Protected Overrides ReadOnly Property HelpID() As Integer
		Get
			' Purpose : Section of help file where info on this page is stored
			
			If lLastHelpID <> 0 Then
				HelpID = lLastHelpID
			Else
				Select Case stbMain.SelectedIndex
					Case 0 '////Main Tab////
						HelpID = 127
					Case 1 '////Parameters Tab////
						HelpID = 128
					Case 2 '////Report Tab////
						HelpID = 131
				End Select
			End If
		End Get
	End Property
	
	Protected Overrides Sub UserControl_Show()
		Dim vl As Object
		Dim ve As Object
		Dim bOscHasFreq, bReadOnly, bSepTimeSet As Boolean
        Dim v As Object
        Dim q As String
        Dim t As Object
        Dim aKey As String
        Dim sMajor As String
        Dim sMinor As String
        ' Without a control context nothing is loaded and the page stays as it is.
        If ControlContext Is Nothing Then Exit Sub
        Try
            ' Find the current number of significant figures
            t = [Split](Application.Version, ".")
            sMajor = t(0)
            sMinor = t(1)
            aKey = "Software\AspenTech\AMSystem\" & sMajor & "." & sMinor &
               "\Settings\Preferences\"
            lSigFigs = General.ReadRegistryValue(Microsoft.Win32.Registry.CurrentUser, aKey, "SigFig")
            ' A missing registry value or one below 1 falls back to 6 significant figures.
            If lSigFigs < 1 Then lSigFigs = 6

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor 'Change cursor to hourglass

            stbMain.SelectedIndex = 0 'The dynamic option doesn't work if on another tab
            ' Check to see if there is a cycle organizer in the flowsheet
            ' If there is, don't give error message for SetCycleTime in CCC
            bOscHasFreq = False
            bReadOnly = False
            For Each v In Flowsheet.Blocks 'Step through blocks
                If v.TypeName Like "Cycle_Organizer" Then
                    bOscHasFreq = True
                    Exit For
                End If
            Next v
            ' For all CCC_Separator blocks without a OSC control object
            ' reset cycle time (this forces a reset for old cases)
            For Each v In Flowsheet.Blocks
                If (v.TypeName Like "*CCC_Separator*" Or v.TypeName Like "*_r_Carousel") And _
                        v.GetPath <> ControlContext.GetPath Then
                    ' Clearing comes before the read-only test, so once an organizer exists a
                    ' cleared block can never set bReadOnly. The test against this block's path
                    ' keeps it from counting itself.
                    If v.SetCycleTime.Value And bOscHasFreq Then
                        v.SetCycleTime.Value = False
                    End If
                    If v.SetCycleTime.Value And bOscHasFreq = False Then
                        bReadOnly = True
                    End If
                End If
            Next v
            ' This block drives the cycle time only when the flowsheet has no Cycle_Organizer and
            ' no other separator or carousel block has SetCycleTime on. With an organizer, every
            ' block ends up False. Without one, if another block is already True, this one is set
            ' False so that only one block sets it.
            If ControlContext.SetCycleTime.Value <> ((bOscHasFreq = False) And (bReadOnly = False)) Then
                ControlContext.SetCycleTime.Value = (bOscHasFreq = False) And (bReadOnly = False)
            End If
            ' Let pending window messages run after changing SetCycleTime and before the variables
            ' are refreshed.
            System.Windows.Forms.Application.DoEvents()

            Flowsheet.UpdateVariables()

            Load_Values()

            Load_Comp_List() 'Load the composite state setup

            ' Check if the number of layer streams can be increased
            Examine_Flowsheet()

            ' Check that there is a first SMB port linked
            Check_For_Port_1()

            ' Check that the stream variables are assigned to correct ports
            Check_Port_Assignment()

            ' Update component selection picture
            pbxSMB.Refresh()

            ' Set up initial possible variables for 'other' ports
            BuildPortTable()

            ' Set up initial set of report varaibles
            PrepareReportTable()

            Enable_Controls() 'Enable controls relavent to current mode(s)

            Misc.BaseGlobalCheck(Flowsheet)

            ' Finally set up the timer that will set the control
            ' to run mode when it detects a flowsheet run
            tmrRunMode.Enabled = True

            ' Set up boolean to let code know if it is necessary to save stuff on terminate
            bOpened = True

            Me.Cursor = System.Windows.Forms.Cursors.Default 'Change cursor to normal
        Catch ex As Exception
            Dim cMethodName As String
            cMethodName = "UserControl_Show"
            General.DisplayError(cMethodName)
            ' Put the normal cursor back on the error path too, because the wait cursor was set
            ' inside the Try.
            Me.Cursor = System.Windows.Forms.Cursors.Default 'Change cursor to normal
        End Try
    End Sub

    Protected Overrides Sub UserControl_Terminate()
        BlockInfo = Nothing
        MyBase.UserControl_Terminate() 'DeRegister the block and user control
    End Sub
    Private Sub Load_Values()
        ' Load up current values (out of uom)
        Try
            Dim vl As Object
            Dim vk As Object
            Dim ml As ComboBox
            Dim mk As TextBox
            Dim t As String
            For Each ml In cboOption
                With ml
                    vl = Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)
                    Select Case cboOption.GetIndex(ml)
                        Case 1, 2, 5 'These options require a UOM, so setup UOMs
                            General.LoadValidUOMs(ml, vl)
                        Case Else
                            .Items.Clear()
                            For Each vk In vl.ValidValues
                                .Items.Add(vk)
                            Next vk
                            .Text = vl.Value
                    End Select
                    vl = Nothing
                End With
            Next ml
            For Each mk In txtOption
                With mk
                    vl = Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)
                    t = vl.Name
                    ' Refresh this one variable first so the text shows its latest value in its
                    ' own units.
                    Flowsheet.UpdateVariables(t)
                    .Text = General.SigFigFormat(lSigFigs, vl.Value(vl.Units))
                    vl = Nothing
                End With
            Next mk
            ' Figure out whether reporting is on
            If Flowsheet.Global.Reporting.Value Like "true" Then
                chkReport.CheckState = System.Windows.Forms.CheckState.Checked
                bReporting = True
            Else
                chkReport.CheckState = System.Windows.Forms.CheckState.Unchecked
                bReporting = False
            End If
            ' Store initial model states for cycle run tests and reports
            sLastMode = Simulation.RunMode
            sLastState = Simulation.state
            dLastTime = Simulation.Time
            dComInt = Simulation.CommunicationInterval
            iNumLayers = ControlContext.Number_Ports.Value
            txtNumLayers.Text = CStr(iNumLayers)
            sIsotherm = ControlContext.Isotherm_Form.Value
        Catch
            MsgBox("Error occuring during value load." & vbCrLf & Err.Description & vbCrLf & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
        End Try
    End Sub
    Private Sub Load_Comp_List()
        ' Offer the flowsheet's component lists and show the one this unit works with
        Call LoadValidValues(cboCompList, ControlContext.ComponentList)
    End Sub
    Private Sub Enable_Controls()
        ' Called form main load and from timer when the model enters run mode
        Dim sState As String
        ' Add the width of one "W" as padding so the label text is not clipped.
        lblLimitLayers.Text = "(" & CStr(BlockInfo.StreamCount) & " to 30 only)"
        lblLimitLayers.Width = TextWidth(lblLimitLayers.Text) + TextWidth("W")
        'The following command fixes a problem when label is turned on
        _stbMain_TabPage0.Refresh()
        ' Switch the arrow marker and disable selection if valves are closed
        lblArrowUp.Visible = cboOption(4).Text Like "*Closed*"
        ' Turn off report stuff if reporting is turned off
        If Not bReporting Then
            cmdReset.Enabled = False
            cmdAccum.Enabled = False
            fraRepTotal.Visible = False
            fraRepComp.Visible = False
        Else
            cmdReset.Enabled = True
            cmdAccum.Enabled = True
            fraRepTotal.Visible = True
            fraRepComp.Visible = True
        End If
        sState = LCase(Simulation.state) 'Check to see if reporting relevant
        Select Case sState
            Case "running"
                chkReport.Enabled = False
                ' The running branch overrides the cmdReset setting above. While running it is
                ' disabled if chkReport is checked. Otherwise it follows chkReport alone, whatever
                ' bReporting is.
                If chkReport.CheckState = System.Windows.Forms.CheckState.Checked Then cmdReset.Enabled = False
                fraLayer.Enabled = False
                fraFlow.Enabled = False 'No flow change possible whilst running
                pbxSMB.Enabled = False 'Also definitely no kind of setup
                fraComp.Enabled = False 'Or compositions
                fraFSpec.Enabled = False
                fraPSpec.Enabled = False
                lblArrowUp.Enabled = False
            Case Else
                chkReport.Enabled = True
                If chkReport.CheckState = System.Windows.Forms.CheckState.Unchecked Then cmdReset.Enabled = False Else cmdReset.Enabled = True
                fraLayer.Enabled = True
                fraFlow.Enabled = True 'Allow flow change when not running
                pbxSMB.Enabled = True 'Allow SMB editing
                fraComp.Enabled = True 'Allow feed compositions now
                fraFSpec.Enabled = True
                fraPSpec.Enabled = True
                lblArrowUp.Enabled = True
        End Select
        ' With no wildcards, this matches only "dynamic" in any case.
        If cboOption(0).Text Like "dynamic" Then
            lblOption(0).Visible = True
            txtOption(0).Visible = True
            lblOptionUOM(0).Visible = True
            cboOption(5).Visible = True
        Else
            lblOption(0).Visible = False
            txtOption(0).Visible = False
            lblOptionUOM(0).Visible = False
            cboOption(5).Visible = False
        End If
        ' Next block deals with the case when dynamic valves is selected
        lblOption(2).Enabled = cboOption(4).Text Like "closed*"
        txtOption(2).Enabled = lblOption(2).Enabled
        cboOption(2).Enabled = lblOption(2).Enabled
        lblOptionUOM(2).Enabled = lblOption(2).Enabled
    End Sub

End Class
