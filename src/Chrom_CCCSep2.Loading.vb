' Prepares the separator block's form each time it is shown. It reads the significant-figure
' preference from the registry and forces the flowsheet to be cyclic. It then decides which
' separator or carousel block owns the cycle time, refreshes the block variables and builds the
' inlet and outlet stream arrays. Next it fills the option boxes and enables controls to match the
' simulation state. GetStreams must run before LoadValues, which uses iNumIn and iNumOut, and
' LoadValues before EnableControls, which uses bRecycle. Option Compare Text makes every Like and
' string comparison case-insensitive, which is why "closed*" matches "Closed" text.
Option Compare Text

Imports Microsoft.Win32
Imports Infragistics
Imports ChromShared

Partial Public Class Chrom_CCCSep2
    Inherits UserControlBase

#Region " Controls "
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
#End Region

#Region " Constants "
#End Region

#Region " Variable Declarations "

#End Region

#Region " Programmatic Interface "
    Protected Overrides ReadOnly Property HelpID As Integer
        Get
            Return 507
        End Get
    End Property

    ''' <summary>
    ''' Runs the loading steps in a fixed order and restores the default cursor on both the normal
    ''' and the error path.
    ''' </summary>
    Protected Overrides Sub UserControl_Show()
        Dim bMultiDist As Boolean
        Dim bCycleTimeChanged As Boolean
        Dim oBlock As Object

        ' Skip if code is running in control panel container
        If ControlContext Is Nothing Then Exit Sub

        bUpdate = False
        Try
            Cursor = Cursors.WaitCursor

            Dim iVer As Object
            Dim smajor, sminor As String
            ' Takes the first two dot-separated parts of the application version to build the
            ' registry key path; with no dot, reading iVer(1) throws and the Catch reports the
            ' error.
            iVer = Split(Application.Version, ".")
            smajor = iVer(0)
            sminor = iVer(1)
            lSigFigs = General.ReadRegistryValue(Registry.CurrentUser, sAspenRegKey & smajor & "." & sminor & "\Settings\Preferences\", "SigFig")
            ' A reading of zero or below falls back to 6 significant figures, used later by
            ' SigFigFormat.
            If lSigFigs < 1 Then lSigFigs = 6

            'make sure that the flowsheet is set cyclic
            If Not Flowsheet.[Global].Cyclic.Value Then
                Flowsheet.[Global].Cyclic.Value = True
            End If

            bMultiDist = False
            bCycleTimeChanged = False
            ' Without wildcards and under Option Compare Text, this Like is a case-insensitive
            ' equality test; one organizer block is enough to set bMultiDist.
            For Each oBlock In Flowsheet.Blocks
                If oBlock.TypeName Like "Cycle_Organizer" Then
                    bMultiDist = True
                    Exit For
                End If
            Next

            ' Looks only at other separator or carousel blocks, never this one: with an organizer
            ' present their cycle-time setting is cleared, otherwise it is noted whether any of
            ' them already sets it.
            For Each oBlock In Flowsheet.Blocks
                If (oBlock.TypeName Like "*CCC_Separator*" Or oBlock.TypeName Like "*_r_Carousel") And oBlock.GetPath <> ControlContext.GetPath() Then
                    If oBlock.SetCycleTime.Value And bMultiDist Then
                        oBlock.SetCycleTime.Value = False
                    End If
                    If oBlock.SetCycleTime.Value And Not bMultiDist Then bCycleTimeChanged = True
                End If
            Next

            ' This block sets the cycle time only when there is no organizer and no other block
            ' does; for example, no organizer plus another block with SetCycleTime gives False.
            ' The value is written only when it differs.
            If ControlContext.SetCycleTime.Value <> (Not bMultiDist And Not bCycleTimeChanged) Then
                ControlContext.SetCycleTime.Value = Not bMultiDist And Not bCycleTimeChanged
            End If

            System.Windows.Forms.Application.DoEvents()

            ControlContext.UpdateVariables() 'updates all block variables

            'Get stream numbers
            GetStreams()
            LoadValues()
            CheckInitialPorts()
            CheckPort1()
            EnableControls()

            BuildTable()

            ' Grid focus and zone drawing need at least one inlet and one outlet stream.
            If iNumIn > 0 And iNumOut > 0 Then
                UltraGrid1.Focus()
                ControlContext.SetZones() 'sets the zones on the graphics
            End If

            pbxSMB.Refresh()
            tmrRunMode.Enabled = True

            Cursor = Cursors.Default
        Catch
            Call General.DisplayError("UserControl_Show")
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region


#Region " Private Methods "
    ''' <summary>
    ''' Fills 1-based stream arrays whose element 0 is unused; three inlets give ReDim(3), indices 0
    ''' to 3, with streams in 1 to 3. No connections leave a single unused element.
    ''' </summary>
    Private Sub GetStreams()
        Try
            'redimension stream arrays and get new streams
            iNumIn = ControlContext.Process_In.ConnectionSet.Value.Count

            If iNumIn > 0 Then
                ReDim sarrInletStreams(iNumIn)
                Dim oStream As Object, i As Integer = 0
                For Each oStream In ControlContext.Process_In.ConnectionSet.Value
                    i = i + 1
                    sarrInletStreams(i) = oStream
                Next
            Else
                ReDim sarrInletStreams(0)
            End If

            iNumOut = ControlContext.Process_Out.ConnectionSet.Value.Count
            If iNumOut > 0 Then
                ReDim sarrOutletStreams(iNumOut)
                Dim oStream As Object, i As Integer = 0
                For Each oStream In ControlContext.Process_Out.ConnectionSet.Value
                    i = i + 1
                    sarrOutletStreams(i) = oStream
                Next
            Else
                ReDim sarrOutletStreams(0)
            End If
        Catch
            Call General.DisplayError("GetStreams")
        End Try
    End Sub

    Private Sub LoadValues()
        Try
            Dim cmb As ComboBox
            Dim txt As TextBox
            Dim vValues As Object
            Dim Ref As Object

            ' Specify that the combo box values are loading (to anticipate non-data-bound combo box value changed side effects)
            IsLoadingCmbValue = True

            ' The flag stays set while combo boxes are filled so change handlers can tell
            ' programmatic changes from user edits; the Catch clears it too.
            For Each cmb In cboOption
                With cmb
                    ' Each control's Tag holds a variable name relative to this block's path.
                    Ref = Flowsheet.Resolve(ControlContext.GetPath & "." & cmb.Tag)

                    ' Combo boxes 1 and 2 hold units of measure for text boxes 1 and 2; the others
                    ' list the variable's valid values and select the current one.
                    If cboOption.GetIndex(cmb) = 1 Or cboOption.GetIndex(cmb) = 2 Then
                        Call General.LoadValidUOMs(cmb, Ref)
                    Else
                        cmb.Items.Clear()
                        For Each vValues In Ref.ValidValues
                            cmb.Items.Add(vValues)
                        Next
                        cmb.Text = Ref.Value
                    End If

                    Ref = Nothing
                End With
            Next cmb

            ' Specify that the combo box values are no longer loading
            IsLoadingCmbValue = False

            For Each txt In txtOption
                With txt
                    Ref = Flowsheet.Resolve(ControlContext.GetPath & "." & txt.Tag)
                    Dim strUOM As String = Ref.Name

                    Flowsheet.UpdateVariables(strUOM)
                    ' The value is read in the variable's current units and rounded to lSigFigs
                    ' significant figures.
                    txt.Text = General.SigFigFormat(lSigFigs, Ref.Value(Ref.Units))
                    Ref = Nothing
                End With
            Next txt

            iNumLayers = ControlContext.Number_Ports.Value
            txtNumLayers.Text = iNumLayers

            ' Both flags are derived from the combo text just loaded, so they reflect the block's
            ' current settings.
            bRecycle = cboOption(4).Text Like "Closed*"
            bTMB = cboOption(3).Text Like "*TMB*"

            ' iLayerOS is 0 for closed recycle and 1 for any other recycle type.
            If ControlContext.Recycle_Type.Value Like "closed*" Then
                iLayerOS = 0
            Else
                iLayerOS = 1
            End If

            ' The lower layer limit is the larger stream count: 2 inlets and 4 outlets give "(4 to
            ' 40 only)". The label is widened by one "W" as a margin.
            lblLimitLayers.Text = "(" & IIf(iNumOut >= iNumIn, iNumOut, iNumIn) & " to 40 only)"
            lblLimitLayers.Width = TextWidth(lblLimitLayers.Text) + TextWidth("W")
        Catch
            IsLoadingCmbValue = False
            Call General.DisplayError("LoadValues")
        End Try
    End Sub


    ''' <summary>
    ''' Relies on bRecycle and the combo texts set by LoadValues, so it must run after it.
    ''' </summary>
    Private Sub EnableControls()
        fraMain.Refresh()
        lblArrowUp.Visible = bRecycle

        ' While running, layer structure, synchronization and recycle type are locked and only
        ' flow settings stay editable.
        If Simulation.state Like "running" Then

            'disable number of layers, continuous/staggered and synchronization
            fraLayer.Enabled = False
            lblOption(3).Enabled = False
            cboOption(3).Enabled = False
            lblNumLayers.Enabled = False
            txtNumLayers.Enabled = False
            lblLimitLayers.Enabled = False
            lblOption(6).Enabled = False
            cboOption(6).Enabled = False
            lblOption(8).Enabled = False
            cboOption(8).Enabled = False

            'enable flow group box
            fraFlow.Enabled = True
            ' During a run the grid is editable only for an asynchronous switch control.
            UltraGrid1.Enabled = ControlContext.SwitchControl.Value Like "Asynch*"

            'enable n pole for 3-port switched valve
            lblOption(1).Enabled = True
            txtOption(1).Enabled = True
            cboOption(1).Enabled = True

            'disable recycle stuff
            lblOption(5).Enabled = False
            cboOption(5).Enabled = False
            lblOption(7).Enabled = False
            cboOption(7).Enabled = False
            ' The recycle frame stays enabled during a run only for closed recycle, keeping the
            ' interconnection ratio editable.
            fraRecycle.Enabled = bRecycle
            lblOption(4).Enabled = False
            cboOption(4).Enabled = False

            'disable recycle interconnection ratio
            lblOption(2).Enabled = bRecycle
            txtOption(2).Enabled = bRecycle
            cboOption(2).Enabled = bRecycle

            lblArrowUp.Enabled = False
        Else
            'enable number of layers, continuous/staggered and synchronization, if applicable
            fraLayer.Enabled = True
            ' Option 3 depends on option 7's text and option 7 on option 3's text; both read text,
            ' not enabled state, so the order of these lines does not change the result.
            lblOption(3).Enabled = cboOption(7).Text Like "sync*"
            cboOption(3).Enabled = lblOption(3).Enabled
            lblNumLayers.Enabled = True
            txtNumLayers.Enabled = lblNumLayers.Enabled
            lblLimitLayers.Enabled = True
            lblOption(6).Enabled = True
            cboOption(6).Enabled = lblOption(6).Enabled
            lblOption(8).Enabled = True
            cboOption(8).Enabled = True

            'enable flow group box
            fraFlow.Enabled = True
            UltraGrid1.Enabled = True

            'enable n pole for 3-port switched valve
            lblOption(1).Enabled = True
            txtOption(1).Enabled = True
            cboOption(1).Enabled = True

            'enable recycle stuff, if applicable
            lblOption(5).Enabled = True
            cboOption(5).Enabled = True
            lblOption(7).Enabled = cboOption(3).Text Like "*SMB*"
            cboOption(7).Enabled = lblOption(7).Enabled
            fraRecycle.Enabled = True
            ' Option 4 is disabled when option 5 starts with "rotary".
            lblOption(4).Enabled = Not cboOption(5).Text Like "rotary*"
            cboOption(4).Enabled = lblOption(4).Enabled

            'enable recycle interconnection ratio
            lblOption(2).Enabled = bRecycle
            txtOption(2).Enabled = bRecycle
            cboOption(2).Enabled = bRecycle

            lblArrowUp.Enabled = bRecycle
        End If
    End Sub

#End Region
End Class
