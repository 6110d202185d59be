' Configures a panel for a chromatography feed or product block. When shown, it scans the
' flowsheet's blocks to choose a topology label and set the global Cyclic flag. It then builds a
' vertical column of navigation buttons whose captions depend on that label, and fills a feed-spec
' combo box from the bound block. Check_Topology must run before Load_Buttons and Load_Values,
' because both read strTopology and iNumButtons. A button click opens a form view under the
' block's path, and a timer reloads values when the global Reporting flag flips. Option Compare
' Text makes every Like, = and Select Case string test here case-insensitive.
Option Compare Text
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports ChromShared
<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_FeedProd"), System.Drawing.ToolboxBitmap(GetType(Chrom_FeedProd), "Chrom_FeedProd.ToolboxBitmap")> Public Class Chrom_FeedProd
    Inherits UserControlBase

    Public Event ControlContextChange()

    ''' <summary>
    ''' Target size of the cmdButtons control array, set by Check_Topology and applied by
    ''' Load_Buttons.
    ''' </summary>
    Private iNumButtons As Short
    ''' <summary>
    ''' Topology label matched with Like patterns in Load_Buttons and Load_Values.
    ''' </summary>
    Private strTopology As String
    Private blPeriodic As Boolean
    Private blSingle As Boolean
    ''' <summary>
    ''' Last Reporting value seen, so tmrUpdate_Tick can detect a change.
    ''' </summary>
    Private blReporting As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        ' While this flag is set, cboSpec_SelectedIndexChanged returns at once, so designer setup
        ' never writes to the block.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

    ''' <summary>
    ''' Derives presence flags from block type names, then sets the topology label, the button count
    ''' and the global Cyclic flag.
    ''' </summary>
    Private Sub Check_Topology()

        Dim oBlock As Object
        Dim i As Short
        Dim strBlocktype As String

        Dim blResult As Boolean
        Dim blHasInjectionFeed As Boolean
        Dim blHasColumn As Boolean
        Dim blHasSeparator As Boolean
        Dim blCycleCreator As Boolean

        blHasInjectionFeed = False
        blHasColumn = False
        blHasSeparator = False
        blCycleCreator = False

        For Each oBlock In Flowsheet.Blocks
            strBlocktype = LCase(oBlock.TypeName)

            Select Case strBlocktype
                Case "chrom_injection_feed", "ionx_injection_feed"
                    blHasInjectionFeed = True
                Case "chrom_column", "chrom_r_column", "ionx_column", "ionx_r_column"
                    blHasColumn = True
                Case "chrom_ccc_separator"
                    blHasSeparator = True
                Case "chrom_ccc_separator2", "cycle_organizer", "chrom_r_carousel"
                    blCycleCreator = True
            End Select

        Next

        With Flowsheet.Global
            strTopology = ""
            ' Only a separator with no injection feed and no column gives "Simulated Moving Bed";
            ' every other mix falls to "Continuous", and every branch sets four buttons.
            If blHasInjectionFeed = False And blHasColumn = False And blHasSeparator = True Then
                iNumButtons = 4
                strTopology = "Simulated Moving Bed"
            ElseIf blHasInjectionFeed = True And blHasColumn = True And blHasSeparator = False Then
                strTopology = "Continuous"
                iNumButtons = 4
            ElseIf blHasInjectionFeed = False And blHasColumn = True And blHasSeparator = False Then
                iNumButtons = 4
                strTopology = "Continuous"
            Else
                iNumButtons = 4
                strTopology = "Continuous"
            End If

            ' Cyclic is forced true only for a cycle-creating block with no injection feed and no
            ' plain separator, and false otherwise. The flag is written only when it actually
            ' differs.
            If blCycleCreator = True And blHasInjectionFeed = False And blHasSeparator = False Then
                If Not .Cyclic.Value Then
                    .Cyclic.Value = True
                End If
            Else
                If .Cyclic.Value = True Then
                    .Cyclic.Value = False
                End If
            End If

        End With

        ' When a multi-inject block exists, this pass overrides the Cyclic value set above. Cyclic
        ' becomes true if any block matching "*_multi_inject" has a continuous injection flowrate,
        ' and false otherwise.
        blResult = General.IsBlockTypePresent(Flowsheet, "chrom_multi_inject")

        If blResult = True Then
            blPeriodic = False
            i = 0
            For Each oBlock In Flowsheet.Blocks
                If oBlock.TypeName Like "*_multi_inject" Then
                    i = i + 1
                    ' A Like pattern with no wildcards acts as a case-insensitive equality test
                    ' here.
                    If oBlock.Injection_Flowrate.Value Like "continuous" Then
                        blPeriodic = True
                    End If
                End If
            Next

            If i > 0 And blPeriodic = True Then
                If Not Flowsheet.Global.Cyclic.Value Then
                    Flowsheet.Global.Cyclic.Value = True
                End If
            Else
                If Flowsheet.Global.Cyclic.Value Then
                    Flowsheet.Global.Cyclic.Value = False
                End If
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Grows or shrinks the 1-based button array to iNumButtons, then positions and captions each
    ''' button.
    ''' </summary>
    Private Sub Load_Buttons()

        Dim i As Short
        Dim iButton As System.Windows.Forms.Button

        If iNumButtons > cmdButtons.Count Then
            For i = cmdButtons.Count + 1 To iNumButtons
                cmdButtons.Load(i)
            Next
        ElseIf iNumButtons < cmdButtons.Count Then
            ' Unloads from the highest index down, so the array stays contiguous from 1.
            For i = cmdButtons.Count To iNumButtons + 1 Step -1
                cmdButtons.Unload(i)
            Next
        End If

        For Each iButton In cmdButtons
            With iButton
                .Visible = True
                ' Each button sits (index - 1) * 1.28 button heights below button 1, measured in
                ' twips. Button 3, for example, lands 2.56 heights down, which leaves a gap of
                ' 0.28 heights between neighbours.
                .Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(cmdButtons(1).Top) + CShort((cmdButtons.GetIndex(iButton) - 1) * 1.28 * VB6.PixelsToTwipsY(.Height)))

                ' Under "Continuous" or "Simulated Moving Bed", buttons 2 to 4 read Results,
                ' Accumulation and Help. Button 1 reads Specify for the simulated label, and for
                ' continuous only when blSingle and blPeriodic are both False; otherwise it reads
                ' Chromatogram.
                Select Case cmdButtons.GetIndex(iButton)
                    Case 1
                        If strTopology Like "*simulated*" Or (strTopology Like "*batch*" And blSingle = True And blPeriodic = False) Or (strTopology Like "*continuous*" And blSingle = False And blPeriodic = False) Then
                            .Text = "Specify"
                        Else
                            .Text = "Chromatogram"
                        End If
                    Case 2
                        If strTopology Like "*simulated*" Or strTopology Like "*continuous*" Then
                            .Text = "Results"
                        Else
                            .Text = "Chromatogram"
                        End If
                    Case 3
                        If strTopology Like "*simulated*" Or strTopology Like "*continuous*" Then
                            .Text = "Accumulation"
                        Else
                            .Text = "Results"
                        End If
                    Case 4
                        If strTopology Like "*simulated*" Or strTopology Like "*continuous*" Then
                            .Text = "Help"
                        Else
                            .Text = "Accumulation"
                        End If
                    Case 5
                        .Text = "Help"
                End Select
            End With
        Next

    End Sub

    Private Sub Load_Values()

        ' Cached first, so the timer compares against the same value used for enabling buttons
        ' below.
        blReporting = Flowsheet.Global.Reporting.Value

        Dim oButton As System.Windows.Forms.Button
        Dim oItem As Object

        ' The spec frame appears only for type names containing "feed" or "_r_"; its choices come
        ' from the block's FeedSpec valid values.
        If ControlContext.TypeName Like "*feed*" Or ControlContext.TypeName Like "*_r_*" Then
            fraSpec.Visible = True
            ' Cleared on every reload, so repeated calls do not duplicate entries.
            cboSpec.Items.Clear()
            For Each oItem In ControlContext.FeedSpec.ValidValues
                cboSpec.Items.Add(oItem)
            Next
            ' If this raises SelectedIndexChanged, the handler's comparison skips writing an
            ' unchanged value back.
            cboSpec.Text = ControlContext.FeedSpec.Value
        Else
            fraSpec.Visible = False
        End If

        For Each oButton In cmdButtons
            With oButton
                ' Accumulation, and Specify under a label ending in "batch", are enabled exactly
                ' when reporting is on.
                If .Text = "Accumulation" Then
                    If blReporting = False Then .Enabled = False
                    If blReporting = True Then .Enabled = True
                End If
                If .Text = "Specify" And strTopology Like "*batch" Then
                    If blReporting = False Then .Enabled = False
                    If blReporting = True Then .Enabled = True
                End If
            End With
        Next

    End Sub

    Public Overrides Property ControlContext() As Object
        Set(ByVal Value As Object)
            ' The base value is stored before the event fires, so listeners read the new context.
            MyBase.ControlContext = Value
            RaiseEvent ControlContextChange()
        End Set
        Get
            ControlContext = MyBase.ControlContext
        End Get
    End Property

    Private Sub cboSpec_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSpec.SelectedIndexChanged

        If IsInitializing Then Exit Sub

        fraMain.Cursor = Cursors.WaitCursor
        ' Writes to the block only when the combo text differs, ignoring case, which avoids
        ' redundant assignments.
        If Not ControlContext.FeedSpec.Value Like cboSpec.Text Then
            ControlContext.FeedSpec.Value = cboSpec.Text
        End If
        fraMain.Cursor = Cursors.Default

        ' Restarts polling, so a Reporting change caused by the new spec is picked up.
        tmrUpdate.Enabled = True

    End Sub

    Private Sub cboSpec_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef X As Single, ByRef Y As Single)

        tmrUpdate.Enabled = False

    End Sub

    Private Sub cboSpec_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSpec.Leave

        ' Leaving the combo also restarts polling if it was stopped.
        If Not tmrUpdate.Enabled Then
            tmrUpdate.Enabled = True
        End If

    End Sub

    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click

        Dim Index As Short = cmdButtons.GetIndex(eventSender)
        Dim strTargetSheet As String = String.Empty

        fraMain.Cursor = Cursors.WaitCursor

        ' The caption, not the index, picks the target form view, because captions shift with the
        ' topology. "Help" opens help without a view, and unknown captions leave the name empty,
        ' so nothing is launched.
        Select Case cmdButtons(Index).Text
            Case "Accumulation"
                strTargetSheet = "Accumulation"
            Case "Help"
                OpenHelp()
            Case "Specify"
                strTargetSheet = "Specify"
            Case "Results"
                strTargetSheet = "Results"
            Case "Chromatogram"
                strTargetSheet = "Chromatogram"
            Case Else
                strTargetSheet = "" 'Default worksheet
        End Select

        ' The view name is the block path plus "." plus the sheet, for example path & ".Results".
        If strTargetSheet <> "" Then Simulation.LaunchFormView(ControlContext.GetPath() & "." & strTargetSheet)
        fraMain.Cursor = Cursors.Default

    End Sub

    Private Sub tmrUpdate_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrUpdate.Tick

        ' Reloads only when the Reporting flag flipped, which toggles the Accumulation and Specify
        ' buttons.
        If Flowsheet.Global.Reporting.Value <> blReporting Then
            Call Load_Values()
        End If

    End Sub

    Private Sub UserControl_ReadProperties(ByRef PropBag As Object)
    End Sub

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            ' Chooses a help topic from three tests on the type name: "_r_" versus other types,
            ' then "feed" versus product, then a name starting with "chrom" versus others. For
            ' example, "chrom_feed" has no "_r_", contains "feed" and starts with "chrom", so it
            ' returns 141.
            If ControlContext.TypeName Like "*_r_*" Then
                If InStr(1, LCase(ControlContext.TypeName), "feed") > 0 Then
                    If InStr(1, LCase(ControlContext.TypeName), "chrom") = 1 Then
                        Return 398 'Chrom_Feed
                    Else
                        Return 437 'R_Feed
                    End If
                Else
                    If InStr(1, LCase(ControlContext.TypeName), "chrom") = 1 Then
                        Return 406 'Chrom_Product
                    Else
                        Return 444 'R_Product
                    End If
                End If
            Else
                If InStr(1, LCase(ControlContext.TypeName), "feed") > 0 Then
                    If InStr(1, LCase(ControlContext.TypeName), "chrom") = 1 Then
                        Return 141 'Chrom_Feed
                    Else
                        Return 212 'I_Feed
                    End If
                Else
                    If InStr(1, LCase(ControlContext.TypeName), "chrom") = 1 Then
                        Return 363 'Chrom_Product
                    Else
                        Return 371 'I_Product
                    End If
                End If
            End If
        End Get
    End Property

    Protected Overrides Sub UserControl_Show()

        ' Without a bound block there is nothing to scan or display.
        If ControlContext Is Nothing Then Exit Sub

        ' Lets pending window messages process before the flowsheet scan.
        System.Windows.Forms.Application.DoEvents()

        Call Check_Topology()
        Call Load_Buttons()
        Call Load_Values()

        ' The timer starts only after values are loaded, so its first comparison uses a fresh
        ' blReporting.
        tmrUpdate.Enabled = True

    End Sub
End Class
