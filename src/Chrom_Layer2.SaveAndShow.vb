' Writes a layer's fixed variables and settable parameters to a binary file, prepares the page
' when it is shown, and enables or disables option controls to match the current selections.
' Save_Spec asks for a path, gathers the block's direct child variables from the flowsheet, puts
' parameters first, echoes each entry through Application.Msg and then writes the file.
' UserControl_Show sets strName, which UpdateCombo needs to resolve values, and calls
' Validate_Options only after the load calls. Option Compare Text makes every Like test and string
' Select Case here ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports ChromShared.General
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Chrom_Layer2
    Inherits UserControlBase

    ''' <summary>
    ''' Inside Save_Spec a local of the same name hides this field, so the variable collection there
    ''' never touches it.
    ''' </summary>
    Private z As Short

    ''' <summary>
    ''' Indexes of this page's control arrays (cboOptions with lblOptions, txtOptions, chkOpt) that
    ''' Validate_Options and UpdateCombo work on.
    ''' </summary>
    Private Enum CCount
        ratedef = 5 'Film_Model
        kinmodel = 6 'Kinetic_Model
        effstoption = 7 'MTC_Type
        NumAdsComp = 8 'Isotherm_Form
        estdiffs = 10 'DiffType
        parafixediff = 11 'PNodes
        computeadsorp = 12 'IsothermLoadingBase
        updateeffstofeed = 14 'chkOpt: Global|IsIsothermal
        fromstream = 15 'DH_Type
        updatefeed = 16 'Heat_AdsPhase_Type
        updatetemp = 17 'Wall_EB_Type
        paradsmeth = 18 'PPDE_Method
        ''' <summary>
        ''' Sharing 18 with paradsmeth does no harm: this member only indexes chkOpt, while
        ''' paradsmeth indexes lblOptions and cboOptions.
        ''' </summary>
        usecompositionfromstream = 18 'chkOpt: IncludeConduction
        ModulateRefComp = 19 'ModRefComp
        paraparamdensity = 20 'DiffTypeS
        paracondmeth = 21 'DiffMode
        accountforoxiremoval = 26 'chkOpt: HaveBedDeadVolume
        printallinletprofile = 27 'chkOpt: Channelled
        flowdistoption = 28 'chkOpt: DelayChannel
    End Enum

#Region "Context Interface"

    'export spec values to an external file
    Private Sub Save_Spec()

        ' Declared outside the Try so the Catch can close the file; it stays 0 until FreeFile has
        ' supplied a number.
        Dim lFile As Integer
        Try
            ' Assigned text is padded or cut to 75 characters, so each header string and component
            ' name below takes the same fixed width in the file.
            Dim bf As New VB6.FixedLengthString(75)
            Dim strComp As String
            Dim z As Object
            Dim comp As Object
            Dim iNumOfComps As Integer
            Dim lIndex As Integer
            Dim strVariable As String
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim lCount As Integer
            Dim var As Object
            Dim tmpVar As VarInfo
            Dim result As DialogResult

            With cdgMainSave
                .Title = "Save Configuration"
                .Filter = strFilter
                .OverwritePrompt = True
                .CheckPathExists = True
                result = .ShowDialog()

                ' User chose Cancel
                If result = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

                fraMain.Cursor = Cursors.WaitCursor
                strComp = .FileName
                lCount = 0
                strVariable = ControlContext.Name

                ' Resets the list. Element 0 is never filled, and entries run from 1 to lCount.
                ReDim PassVar(1)
                z = Flowsheet.FindMatchingVariables(strVariable & ".~")

                For Each var In z
                    With var
                        ' Drops the "block." prefix and keeps only names with no further dot, so
                        ' direct members stay and nested ones are skipped. For block B1, "B1.T" is
                        ' kept and "B1.Port.T" is not.
                        If InStr(Strings.Right(.Name, Len(.Name) - (Len(strVariable) + 1)), ".") = 0 Then
                            ' A non-parameter is saved only if it is algebraic or a state
                            ' variable, its spec is "fixed" and it is not hidden. Its value is
                            ' saved in current units along with its units text.
                            If Not .IsParameter And (.IsAlgebraicVariable Or .IsStateVariable) Then
                                If LCase(.Spec) = "fixed" And Not .IsHidden Then
                                    lCount = lCount + 1
                                    ReDim Preserve PassVar(lCount)
                                    PassVar(lCount).Name_Renamed = Strings.Right(.Name, Len(.Name) - (Len(strVariable) + 1))
                                    PassVar(lCount).IsParameter = False
                                    PassVar(lCount).NumericValue = .Value("CurrentUnits")
                                    PassVar(lCount).UOM = CStr(.Units)
                                End If
                            ElseIf (.IsParameter And Not .IsHidden) Then
                                ' Numeric parameters match the empty Case and are skipped. Only
                                ' Boolean and String parameters are saved, and not those whose
                                ' name ends in "componentlist".
                                Select Case VarType(.Value)
                                    Case VariantType.Short, VariantType.Integer, VariantType.Single, VariantType.Double
                                    Case VariantType.Boolean, VariantType.String
                                        If Not .Name Like "*componentlist" Then
                                            lCount = lCount + 1
                                            ReDim Preserve PassVar(lCount)
                                            PassVar(lCount).Name_Renamed = Strings.Right(.Name, Len(.Name) - (Len(strVariable) + 1))
                                            PassVar(lCount).IsParameter = True
                                            ' A Boolean is stored as its text, for example "True".
                                            If VarType(.Value) = VariantType.Boolean Then
                                                PassVar(lCount).StringValue = .Value.ToString
                                            ElseIf VarType(.Value) = VariantType.String Then
                                                PassVar(lCount).StringValue = .Value
                                            End If
                                        End If
                                End Select
                            End If
                        End If
                    End With
                Next
                z = Nothing

                'sort variables to place all parameters before algebraic variables
                For i = 1 To lCount - 1
                    ' Moves the first later parameter into slot i whenever slot i holds a
                    ' non-parameter. If slot i already holds a parameter, j stays at i. Example:
                    ' V,P,V,P becomes P,V,V,P at i=1 and P,P,V,V at i=2. The order among variables
                    ' is not kept.
                    j = i
                    lIndex = i + 1
                    For k = lIndex To lCount
                        If PassVar(k).IsParameter And Not PassVar(j).IsParameter Then j = k
                    Next
                    tmpVar = PassVar(i)
                    PassVar(i) = PassVar(j)
                    PassVar(j) = tmpVar
                Next
                ' Logs each entry before writing. Variables show their number and units, and
                ' parameters show their string value.
                For i = 1 To lCount
                    With PassVar(i)
                        If Not .IsParameter Then
                            Application.Msg("Name: " & Trim(New String(.Name_Renamed)) & " / Is parameter: " & CStr(.IsParameter) & " / Numerical value: " & CStr(.NumericValue) & " / UOM: " & Trim(New String(.UOM)))
                        Else
                            Application.Msg("Name: " & Trim(New String(.Name_Renamed)) & " / Is parameter: " & CStr(.IsParameter) & " / String value: " & New String(.StringValue))
                        End If
                    End With
                Next
                Application.Msg(" ")

                ' Delete any existing output
                If Dir(strComp) <> "" Then Kill(strComp)

                'open new file
                lFile = FreeFile()
                ' Binary layout, in order: application name, version, component count, each
                ' component name, variable count, then one PassVar record per entry. Any reader
                ' must follow the same sequence.
                FileOpen(lFile, strComp, OpenMode.Binary, OpenAccess.Write)
                bf.Value = Application.Name
                FilePut(lFile, bf.Value)
                bf.Value = Application.Version
                FilePut(lFile, bf.Value)
                iNumOfComps = ControlContext.ComponentList.components.Count
                FilePut(lFile, iNumOfComps)
                For Each comp In ControlContext.ComponentList.components
                    bf.Value = comp
                    FilePut(lFile, bf.Value)
                Next comp

                'store number of variables and the variables themselves
                FilePut(lFile, lCount)
                For i = 1 To lCount
                    FilePut(lFile, PassVar(i))
                Next

                FileClose(lFile)
                fraMain.Cursor = Cursors.Default
            End With

        Catch ex As Exception
            ' Restores the cursor, closes the file only if it was opened, and shows the full
            ' exception text.
            fraMain.Cursor = Cursors.Default
            If lFile <> 0 Then FileClose(lFile)
            MsgBox(ex.ToString)
        End Try

    End Sub

    Protected Overrides Sub UserControl_Show()

        ' Without a context there is no path or type to work from, so nothing is loaded.
        If ControlContext Is Nothing Then Exit Sub
        ' UpdateCombo resolves flowsheet values from this path, so it must be set before any
        ' loading.
        strName = ControlContext.GetPath()

        Call LoadListBox() 'uses block context to retrieve ads names from ads toolbox

        stbOption.SelectedIndex = 0

        'add version of last updated help
        lLastHelpID = 0

        ' Lets pending UI messages run before the slower loading starts.
        System.Windows.Forms.Application.DoEvents()

        'Load Values according to the flowsheet
        Call Load_Values()          'Load slider bars with information from flow sheet
        ' Reads combo texts, check states and list counts, so it must run after the load calls.
        Call Validate_Options()     'Filter Fields depending on selected options

    End Sub

#End Region
#Region "Layer Validation"
    Private Sub Validate_Options()

        ' Buttons 0 and 2 need a selected item in their list. Buttons 1 and 3 only need the list
        ' to be non-empty.
        cmdAds(0).Enabled = lstNAds.Items.Count > 0 And lstNAds.SelectedIndex >= 0
        cmdAds(1).Enabled = lstNAds.Items.Count > 0

        cmdAds(2).Enabled = lstAds.Items.Count > 0 And lstAds.SelectedIndex >= 0
        cmdAds(3).Enabled = lstAds.Items.Count > 0

        ' Any other type name leaves the checkbox's visibility unchanged.
        Select Case LCase(ControlContext.TypeName)

            Case "chrom_r_column"
                ' The pattern has no wildcard, so this is true only when Scheme equals
                ' "Unidirectional", ignoring case.
                chkOpt(CCount.accountforoxiremoval).Visible = ControlContext.z.Scheme.Value Like "Unidirectional"
            Case strCCCName
                chkOpt(CCount.accountforoxiremoval).Visible = True
            Case "chrom_r_carousel"
                chkOpt(CCount.accountforoxiremoval).Visible = False

        End Select

        chkOpt(CCount.flowdistoption).Enabled = chkOpt(CCount.printallinletprofile).CheckState = System.Windows.Forms.CheckState.Checked
        ' Disabled when the kinetic model starts with "particle" or "instan", or equals "lumped
        ' pore".
        lblOptions(CCount.ratedef).Enabled = Not (cboOptions(CCount.kinmodel).Text Like "particle*" Or cboOptions(CCount.kinmodel).Text Like "instan*" Or cboOptions(CCount.kinmodel).Text Like "lumped pore")
        cboOptions(CCount.ratedef).Enabled = lblOptions(CCount.ratedef).Enabled

        lblOptions(CCount.effstoption).Enabled = Not (cboOptions(CCount.kinmodel).Text Like "user*" Or cboOptions(CCount.kinmodel).Text Like "instan*")
        cboOptions(CCount.effstoption).Enabled = lblOptions(CCount.effstoption).Enabled

        ' Only models starting with "particle" enable the kinetic frame, and the controls below
        ' follow it.
        fraKinetic.Enabled = cboOptions(CCount.kinmodel).Text Like "particle*"
        lblOptions(CCount.paradsmeth).Enabled = fraKinetic.Enabled
        lblOptions(CCount.paracondmeth).Enabled = fraKinetic.Enabled
        cboOptions(CCount.paracondmeth).Enabled = lblOptions(CCount.paracondmeth).Enabled
        cboOptions(CCount.paradsmeth).Enabled = lblOptions(CCount.paradsmeth).Enabled

        ' Under "surface", this stays enabled only while its own text reads "estimated". Once it
        ' is switched to another value, it disables itself on the next validation.
        lblOptions(CCount.estdiffs).Enabled = fraKinetic.Enabled And (Not cboOptions(CCount.paracondmeth).Text Like "surface" Or (cboOptions(CCount.paracondmeth).Text Like "surface" And cboOptions(CCount.estdiffs).Text Like "estimated"))
        cboOptions(CCount.estdiffs).Enabled = lblOptions(CCount.estdiffs).Enabled
        lblOptions(CCount.parafixediff).Enabled = fraKinetic.Enabled
        txtOptions(CCount.parafixediff).Enabled = lblOptions(CCount.parafixediff).Enabled
        ' A conduction method equal to "pore" disables the density setting even when the frame is
        ' enabled.
        lblOptions(CCount.paraparamdensity).Enabled = fraKinetic.Enabled And Not cboOptions(CCount.paracondmeth).Text Like "pore"
        cboOptions(CCount.paraparamdensity).Enabled = lblOptions(CCount.paraparamdensity).Enabled


        ' An empty adsorbed list disables the isotherm form and loading-base settings.
        lblOptions(CCount.NumAdsComp).Enabled = lstAds.Items.Count > 0
        cboOptions(CCount.NumAdsComp).Enabled = lblOptions(CCount.NumAdsComp).Enabled
        lblOptions(CCount.computeadsorp).Enabled = lblOptions(CCount.NumAdsComp).Enabled
        cboOptions(CCount.computeadsorp).Enabled = lblOptions(CCount.computeadsorp).Enabled
        ' Needs both lists to be non-empty and an isotherm form starting with "modulated".
        lblOptions(CCount.ModulateRefComp).Enabled = lblOptions(CCount.NumAdsComp).Enabled And lstNAds.Items.Count > 0 And cboOptions(CCount.NumAdsComp).Text Like "modulated*"
        cboOptions(CCount.ModulateRefComp).Enabled = lblOptions(CCount.ModulateRefComp).Enabled

        ' Enabled only while updateeffstofeed is unchecked, and the three label and combo pairs
        ' below follow it.
        chkOpt(CCount.usecompositionfromstream).Enabled = IIf(chkOpt(CCount.updateeffstofeed).CheckState = System.Windows.Forms.CheckState.Checked, False, True)
        lblOptions(CCount.fromstream).Enabled = chkOpt(CCount.usecompositionfromstream).Enabled
        cboOptions(CCount.fromstream).Enabled = lblOptions(CCount.fromstream).Enabled
        lblOptions(CCount.updatefeed).Enabled = lblOptions(CCount.fromstream).Enabled
        cboOptions(CCount.updatefeed).Enabled = lblOptions(CCount.updatefeed).Enabled
        lblOptions(CCount.updatetemp).Enabled = lblOptions(CCount.fromstream).Enabled
        cboOptions(CCount.updatetemp).Enabled = lblOptions(CCount.updatetemp).Enabled

        ' The inverse of that checkbox's state: the global temperature controls are enabled
        ' exactly when updateeffstofeed is checked.
        lblGlobalTemp.Enabled = Not chkOpt(CCount.usecompositionfromstream).Enabled
        txtGlobalTemp.Enabled = lblGlobalTemp.Enabled
        cboGlobalTemp.Enabled = lblGlobalTemp.Enabled

    End Sub

#End Region
#Region "UtilityProcedures"

    Private Sub UpdateCombo(ByRef cboBox As System.Windows.Forms.ComboBox)

        Dim strValue As Object

        With cboBox
            ' The Tag holds the variable name under strName, for example "ModRefComp", so strName
            ' must already be set.
            strValue = Flowsheet.Resolve(strName & "." & .Tag)
            LoadValidValues(cboBox, strValue)

            ' Keeps a valid current text. An invalid ModRefComp shows a blank when the isotherm
            ' form is not modulated, and any other invalid value shows the error marker.
            If Not ValidOption(strValue, cboBox.Text) Then
                If .Tag = "ModRefComp" And Not cboOptions(CCount.NumAdsComp).Text Like "Modulated*" Then
                    cboBox.Text = " "
                Else
                    cboBox.Text = "!!Error!!"
                End If
            End If
        End With

    End Sub

#End Region

End Class
