' Prepares the separator's configuration panel each time it is shown with a block attached.
' StartUp reads the significant-figure preference from the registry and forces the flowsheet into
' cyclic mode. It then decides whether this block should set the cycle time, and finally fills the
' stream arrays, form fields and enable states in a fixed order. GetStreams must come before
' LoadValues because the layer-limit label uses iNumIn and iNumOut. LoadValues must come before
' EnableControls because bRecycle and the combo texts drive which controls are enabled. Option
' Compare Text makes every Like test here case-insensitive, so "closed*" also matches "Closed...".
Option Compare Text

Imports ChromShared
Imports Microsoft.Win32

Partial Public Class IonX_CCCSep2
    Inherits UserControlBase

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            Return 27
        End Get
    End Property
    Protected Overrides Sub UserControl_Show()
        ' Without a bound block, none of the ControlContext reads below could run, so nothing is
        ' loaded.
        If Not ControlContext Is Nothing Then
            StartUp()
        End If
    End Sub
    Private Sub StartUp()

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim vVersion As Object
            Dim sHostVer As String
            Dim sBuildVer As String
            Dim vPossObj As Object
            Dim bCyclic As Boolean
            Dim bCyclicAdjust As Boolean

            ' The host version is split on dots, so "36.0" gives host "36" and build "0", which
            ' together select the registry key holding the preferences.
            vVersion = Split(Application.Version, ".")
            sHostVer = vVersion(0)
            sBuildVer = vVersion(1)
            lSigFigs = CInt(General.ReadRegistryValue(Registry.CurrentUser, sAspenRegKey & sHostVer & "." & sBuildVer & "\Settings\Preferences\", "SigFig"))
            ' A missing or non-positive preference falls back to 6 significant figures for every
            ' formatted value.
            If lSigFigs < 1 Then lSigFigs = 6
            If Not Flowsheet.Global.Cyclic.Value Then
                Flowsheet.Global.Cyclic.Value = True
            End If

            'determine user-specified cycle time
            'find if there is a carousel or a CMB in simulation
            bCyclic = False
            bCyclicAdjust = False
            ' A single Cycle_Organizer block anywhere in the flowsheet is enough to treat the
            ' cycle time as already governed.
            For Each vPossObj In Flowsheet.Blocks
                If vPossObj.TypeName Like "Cycle_Organizer" Then
                    bCyclic = True
                    Exit For
                End If
            Next
            For Each vPossObj In Flowsheet.Blocks
                ' Only other separators and carousels are checked; this block is excluded by
                ' comparing full paths.
                If (vPossObj.TypeName Like "*CCC_Separator*" Or vPossObj.TypeName Like "*_r_Carousel") And vPossObj.GetPath <> ControlContext.GetPath Then
                    'Only one CCC can manipulate the sim when other CCCs do not have a specified time nstep
                    If vPossObj.SetCycleTime.Value And bCyclic Then
                        vPossObj.SetCycleTime.Value = False
                    End If
                    ' With no organizer, another block that still sets the cycle time means this
                    ' block must not also set it.
                    If vPossObj.SetCycleTime.Value And Not bCyclic Then
                        bCyclicAdjust = True
                    End If
                End If
            Next
            ' This block sets the cycle time only when there is neither an organizer nor another
            ' owner, for example False and False gives True; the value is written only when it
            ' differs.
            If ControlContext.SetCycleTime.Value <> (Not bCyclic And Not bCyclicAdjust) Then ControlContext.SetCycleTime.Value = Not bCyclic And Not bCyclicAdjust

            ' Lets pending window messages, such as the cursor change, be processed before the
            ' slower updates.
            System.Windows.Forms.Application.DoEvents()

            ' Refreshes the block's variables so LoadValues reads current values.
            ControlContext.UpdateVariables()

            GetStreams()

            LoadValues()

            CheckInitialPorts()

            Call CheckPort1()

            EnableControls()

            BuildTable()

            Me.pbxSMB.Refresh()

            ' The run-mode timer starts only after a full load; on any error it stays off and the
            ' cursor is reset.
            Me.tmrRunMode.Enabled = True
            Me.Cursor = Cursors.Default

        Catch
            General.DisplayError("StartUp")
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub GetStreams()

        Try

            ' The arrays are 1-based with slot 0 unused: three inlets give ReDim(3), filled at
            ' indices 1 to 3.
            iNumIn = CShort(ControlContext.Process_In.ConnectionSet.Value.Count)

            If iNumIn > 0 Then
                ReDim sarrInletStreams(iNumIn)
                Dim i As Integer = 0
                Dim objScratch As Object
                For Each objScratch In ControlContext.Process_In.ConnectionSet.Value
                    i = i + 1
                    sarrInletStreams(i) = objScratch
                Next
            Else
                ' With no connections, a single unused slot is kept so the array is never Nothing.
                ReDim sarrInletStreams(0)
            End If

            iNumOut = CShort(ControlContext.Process_Out.ConnectionSet.Value.Count)

            If iNumOut > 0 Then
                ReDim sarrOutletStreams(iNumOut)
                Dim i As Integer = 0
                Dim objScratch As Object
                For Each objScratch In ControlContext.Process_Out.ConnectionSet.Value
                    i = i + 1
                    sarrOutletStreams(i) = objScratch
                Next
            Else
                ReDim sarrOutletStreams(0)
            End If

        Catch
            General.DisplayError("GetStreams")
        End Try

    End Sub
    Private Sub LoadValues()

        Dim obj As Object
        Dim objScratch As Object
        Dim comScratch As ComboBox
        Dim txtScratch As TextBox

        Try

            For Each comScratch In cboOption 'populate the combo's
                With comScratch
                    ' Each control's Tag holds a variable name relative to this block's path.
                    obj = Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)

                    ' Combos 1, 2 and 5 hold unit-of-measure choices; every other combo lists the
                    ' variable's valid values and shows its current value.
                    Select Case cboOption.GetIndex(comScratch)
                        Case 1, 2, 5
                            General.LoadValidUOMs(comScratch, obj)
                        Case Else
                            .Items.Clear()
                            For Each objScratch In obj.ValidValues
                                .Items.Add(objScratch)
                            Next
                            .Text = obj.Value
                    End Select

                    obj = Nothing

                End With
            Next

            For Each txtScratch In txtOption 'populate the textboxex
                With txtScratch
                    Dim sUOM As String
                    obj = Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)
                    sUOM = obj.Name
                    ' Updating the variable by name before reading makes the text show its current
                    ' value in its own units, rounded to lSigFigs.
                    Flowsheet.UpdateVariables(sUOM)
                    .Text = General.SigFigFormat(lSigFigs, obj.Value(obj.Units))
                    obj = Nothing
                End With
            Next

            'set member variables
            iNumLayers = ControlContext.Number_Ports.Value
            txtNumLayers.Text = CStr(iNumLayers)

            ' These flags come from the combo texts just loaded, while iLayerOS below reads the
            ' block variable directly.
            bRecycle = cboOption.Item(4).Text Like "Closed*"
            bTMB = cboOption.Item(3).Text Like "*TMB*"

            ' A closed recycle gives a layer offset of 0; any other recycle type gives 1.
            If ControlContext.Recycle_Type.Value Like "closed*" Then
                iLayerOS = 0
            Else
                iLayerOS = 1
            End If

            ' The lower limit is the larger stream count, so two inlets and four outlets show "(4
            ' to 40 only)".
            lblLimitLayers.Text = "(" & CStr(IIf(iNumOut >= iNumIn, iNumOut, iNumIn)) & " to 40 only)"

            ' One extra "W" width pads the label so the text is not clipped.
            lblLimitLayers.Width = CInt(TextWidth(lblLimitLayers.Text) + TextWidth("W"))

        Catch
            General.DisplayError("LoadValues")
        End Try

    End Sub
    Private Sub EnableControls()

        fraMain.Refresh()
        lblArrowUp.Visible = bRecycle

        ' While the simulation runs, layout choices are locked; the grid stays editable only for
        ' asynchronous switching.
        If Simulation.state Like "running" Then ' Dynamic form
            fraLayer.Enabled = True
            lblOption.Item(3).Enabled = False
            cboOption.Item(3).Enabled = False
            lblNumLayers.Enabled = False
            txtNumLayers.Enabled = False
            lblLimitLayers.Enabled = False
            fraFlow.Enabled = True
            UltraGrid1.Enabled = (ControlContext.SwitchControl.Value Like "Asynch*")

            lblOption.Item(1).Enabled = True
            txtOption.Item(1).Enabled = True
            cboOption.Item(1).Enabled = True
            lblOption.Item(7).Enabled = False
            cboOption.Item(7).Enabled = False
            fraRecycle.Enabled = bRecycle
            lblOption.Item(4).Enabled = False
            cboOption.Item(4).Enabled = False
            ' The recycle flow fields apply only when the recycle is closed.
            lblOption.Item(2).Enabled = bRecycle
            txtOption.Item(2).Enabled = bRecycle
            cboOption.Item(2).Enabled = bRecycle
            lblArrowUp.Enabled = False
        Else ' Steady State Form
            fraLayer.Enabled = True
            ' In steady state, combo 3 is enabled only when combo 7 reads "sync...", and combo 7
            ' only when combo 3 contains "SMB", so each setting gates the other.
            lblOption.Item(3).Enabled = (cboOption.Item(7).Text Like "sync*")
            cboOption.Item(3).Enabled = lblOption.Item(3).Enabled
            lblNumLayers.Enabled = True
            txtNumLayers.Enabled = True
            lblLimitLayers.Enabled = True
            fraFlow.Enabled = True
            UltraGrid1.Enabled = True

            lblOption.Item(1).Enabled = True
            txtOption.Item(1).Enabled = True
            cboOption.Item(1).Enabled = True
            lblOption.Item(7).Enabled = cboOption.Item(3).Text Like "*SMB*"
            cboOption.Item(7).Enabled = lblOption.Item(7).Enabled
            fraRecycle.Enabled = True
            lblOption.Item(4).Enabled = True
            cboOption.Item(4).Enabled = True
            lblOption.Item(2).Enabled = bRecycle
            txtOption.Item(2).Enabled = bRecycle
            cboOption.Item(2).Enabled = bRecycle
            lblArrowUp.Enabled = bRecycle
        End If

    End Sub

End Class
