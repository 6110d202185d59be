Option Compare Text

Imports Microsoft.VisualBasic.Compatibility
Imports ChromShared

<System.Drawing.ToolboxBitmap(GetType(Chrom_MultiInject), "Chrom_MultiInject.ToolboxBitmap")> _
<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_MultiInject")> Public Class Chrom_MultiInject
    Inherits UserControlBase

    Const sFormSubCaption As String = "Configure Multi-Injector"

    Private bReporting As Boolean
    Private lInlets As Integer

    Public Event ControlContextChange()

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' Keeps the selection handler from writing to the block while the designer fills the combo
        ' boxes.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            HelpID = 165
        End Get
    End Property

    Protected Overrides Sub UserControl_Show()

        ' Every property path is built from the context's path, so nothing can load until a
        ' context is set.
        If ControlContext Is Nothing Then Exit Sub

        Try

            'Allow form to complete painting
            System.Windows.Forms.Application.DoEvents()
            ' The wait cursor is set after DoEvents so the panel paints first; each path through
            ' the Try puts the default cursor back.
            Me.Cursor = Cursors.WaitCursor

            'Load controls with values from block
            LoadValues()

            'Set control status
            EnableControls()

            'Start timer to update controls
            tmrUpdate.Enabled = True

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Dim sProcName As String = "UserControl_Show"
            General.DisplayError(sProcName)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reads lInlets and bReporting as set by LoadValues, so LoadValues must run first or the state
    ''' will be stale.
    ''' </summary>
    Private Sub EnableControls()

        ' The outlet flowrate can be set only while the unit has at least one inlet connection.
        cboOption(4).Enabled = (lInlets > 0)
        lblOption(4).Enabled = (cboOption(4).Enabled)
        ' Accumulation is available only while global reporting is on.
        cmdMain(2).Enabled = bReporting

    End Sub

    Private Sub LoadValues()

        Try

            Dim cboBox As System.Windows.Forms.ComboBox
            Dim vPropertyValues As Object
            For Each cboBox In cboOption
                'Obtain valid values from property values block
                'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                vPropertyValues = Flowsheet.Resolve(ControlContext.GetPath & "." & cboBox.Tag)
                General.LoadValidValues(cboBox, vPropertyValues)

                'Base cyclic setting on mode (single/continuous)
                If cboOption.GetIndex(cboBox) = 0 And Not General.IsBlockTypePresent(Flowsheet, "Cycle_Organizer") Then

                    'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet.Global.Cyclic.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If CBool(Flowsheet.Global.Cyclic.Value) And cboBox.Text Like "single" Then

                        ' Under Option Compare Text, Like ignores case, so "Single" also turns
                        ' cyclic off. When a Cycle_Organizer block exists, the global flag is left
                        ' alone.
                        Flowsheet.Global.Cyclic.Value = False

                    ElseIf Not CBool(Flowsheet.Global.Cyclic.Value) And cboBox.Text Like "continuous" Then

                        Flowsheet.Global.Cyclic.Value = True

                    End If

                End If

            Next
            vPropertyValues = Nothing

            'Set cycle time if appropriate
            If Not General.IsBlockTypePresent(Flowsheet, "Cycle_Organizer") Then
                ' The unit sets the cycle time only when it is the sole multi-injector and no
                ' Cycle_Organizer exists. With two or more, each clears its flag. Each flag is
                ' written only when it differs, so an unchanged flag is never rewritten.
                If General.CountBlockTypes(Flowsheet, "chrom_multi_inject") = 1 Then
                    If Not CBool(ControlContext.Set_Cycle_Time.Value) Then
                        ControlContext.Set_Cycle_Time.Value = True
                    End If
                Else
                    If ControlContext.Set_Cycle_Time.Value Then
                        ControlContext.Set_Cycle_Time.Value = False
                    End If
                End If
            End If

            'Global reporting flag
            'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            bReporting = Flowsheet.Global.Reporting.Value

            'Enable outputs if inlets are exported (active)
            'UPGRADE_WARNING: Couldn't resolve default property of object ControlContext.Process_In.Connection.Count. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            lInlets = ControlContext.Process_In.Connection.Count

        Catch ex As Exception
            General.DisplayError("LoadValues")
        End Try

    End Sub

    Public Overrides Property ControlContext() As Object
        Get
            ControlContext = MyBase.ControlContext
        End Get
        Set(ByVal Value As Object)
            MyBase.ControlContext = Value
            ' Raised after the base is set, so handlers see the new context.
            RaiseEvent ControlContextChange()
        End Set
    End Property

    Private Sub cboOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOption.SelectedIndexChanged

        If IsInitializing Then Exit Sub

        Dim Index As Short = cboOption.GetIndex(eventSender)
        Dim PropertyValue As Object
        Dim cboBox As System.Windows.Forms.ComboBox

        Try

            Me.Cursor = Cursors.WaitCursor
            ' The block is written only when its value does not match the box text, used as a
            ' case-insensitive Like pattern. Only the mode box's tag, "Injection_Mode", matches
            ' "*mode*", so only it reruns EnableControls.
            cboBox = cboOption(Index)

            'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PropertyValue = Flowsheet.Resolve(ControlContext.GetPath & "." & cboBox.Tag)
            'UPGRADE_WARNING: Couldn't resolve default property of object PropertyValue.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If Not (PropertyValue.Value Like cboBox.Text) Then
                'UPGRADE_WARNING: Couldn't resolve default property of object PropertyValue.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PropertyValue.Value = cboBox.Text
                If cboBox.Tag Like "*mode*" Then EnableControls()
            End If
            PropertyValue = Nothing
            cboBox = Nothing

            'Base cyclic setting on mode (single/continuous)
            If Index = 0 And Not General.IsBlockTypePresent(Flowsheet, "Cycle_Organizer") Then

                'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet.Global.Cyclic.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If CBool(Flowsheet.Global.Cyclic.Value) And cboOption(Index).Text Like "single" Then

                    Flowsheet.Global.Cyclic.Value = False

                ElseIf Not CBool(Flowsheet.Global.Cyclic.Value) And cboOption(Index).Text Like "continuous" Then

                    Flowsheet.Global.Cyclic.Value = True

                End If

            End If

            ' Restarted here because opening the list stopped it.
            tmrUpdate.Enabled = True
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            General.DisplayError("cboOption_SelectedIndexChanged")
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub cboOption_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOption.DropDown

        Dim Index As Short = cboOption.GetIndex(eventSender)
        ' Stopped while the list is open so a tick cannot clear the items in front of the user.
        tmrUpdate.Enabled = False

    End Sub

    Private Sub cboOption_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOption.Leave

        Dim Index As Short = cboOption.GetIndex(eventSender)
        ' Covers the case where the list was opened but nothing was picked.
        If Not tmrUpdate.Enabled Then tmrUpdate.Enabled = True

    End Sub

    Private Sub cmdMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMain.Click
        Dim Index As Short = cmdMain.GetIndex(eventSender)
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Indexes follow the designer: 0 Specify, 1 Results, 2 Accumulation, 3 Help.
            Select Case Index

                Case 0
                    'UPGRADE_WARNING: Couldn't resolve default property of object Simulation.LaunchFormView(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
                Case 1
                    'UPGRADE_WARNING: Couldn't resolve default property of object Simulation.LaunchFormView(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Results")
                Case 2
                    'UPGRADE_WARNING: Couldn't resolve default property of object Simulation.LaunchFormView(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Accumulation")
                Case 3
                    OpenHelp()

            End Select

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            General.DisplayError("cmdMain_Click")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tmrUpdate_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrUpdate.Tick

        Try
            Dim bUpdateControls As Boolean = False
            Dim PropertyValue As Object
            Dim cboBox As System.Windows.Forms.ComboBox

            ' The loop stops at the first box that differs from the block.
            For Each cboBox In cboOption
                With cboBox
                    'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    PropertyValue = Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)
                    'UPGRADE_WARNING: Couldn't resolve default property of object PropertyValue.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If PropertyValue.Value <> .Text Then
                        bUpdateControls = True
                        Exit For
                    End If
                End With
            Next
            PropertyValue = Nothing

            'Global reporting flag
            'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If Flowsheet.Global.Reporting.Value <> bReporting Then
                bUpdateControls = True
            End If

            'Inlet count
            'UPGRADE_WARNING: Couldn't resolve default property of object ControlContext.Process_In.Connection.Count. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If ControlContext.Process_In.Connection.Count <> lInlets Then
                bUpdateControls = True
            End If

            ' A full reload runs only when a box, the reporting flag or the inlet count has
            ' changed. LoadValues must come before EnableControls, which reads the state it sets.
            If bUpdateControls Then
                LoadValues()
                EnableControls()
            End If
        Catch ex As Exception
            Dim sProcName As String = "tmrUpdate_Timer"
            General.DisplayError(sProcName)
        End Try

    End Sub

End Class
