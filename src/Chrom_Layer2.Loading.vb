' Loads a chromatography layer editor's controls from flowsheet variables and refreshes them
' later. Load_Values does the full first fill: it sets the direction and solid-phase labels from
' the control context, then fills the combo boxes (including their valid-value lists), text boxes
' and check boxes through tag-based paths, rebuilds the two component lists and sets the global
' temperature. Refresh_Values re-reads the same tagged controls without reloading valid values,
' then runs Validate_Options. Both hold bLoading True while they work and clear it whether they
' finish or fail. Option Compare Text makes every Like and string comparison here
' case-insensitive.
Option Compare Text

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Chrom_Layer2
    Inherits UserControlBase

    Private Sub Load_Values()
        Try
            Dim t As ComboBox
            Dim tb As TextBox
            Dim c As CheckBox
            Dim v As Object
            Dim Cmp As Object
            Dim Comp As Object
            Dim lg As Boolean
            Dim i As Integer
            bLoading = True
            bBiDirect = False
            ' Context types containing "_ccc_" or ending in "_carousel" skip the component check
            ' below. They are always labelled unidirectional, and their solid phase comes from
            ' whether Bed_Type contains "TMB".
            If Not (ControlContext.TypeName Like "*_ccc_*" Or ControlContext.TypeName Like "*_carousel") Then
                For Each Comp In ControlContext.ComponentList.components
                    ' One component matched on both the inlet and the outlet side is enough to
                    ' make the column bidirectional.
                    If ControlContext.Process_r_In.Cr(Comp).IsMatched And ControlContext.Process_r_Out.Cr(Comp).IsMatched Then bBiDirect = True
                Next
                If bBiDirect Then
                    lblType.Text = "The column is currently configured for bidirectional operation"
                    ' Scheme is only overwritten when it does not already start with "bi", so an
                    ' existing bidirectional value is kept as it is.
                    If Not ControlContext.z.Scheme.Value Like "bi*" Then ControlContext.z.Scheme.Value = "Bidirectional"
                Else
                    lblType.Text = "The column is currently configured for unidirectional operation"
                    If Not ControlContext.z.Scheme.Value Like "uni*" Then ControlContext.z.Scheme.Value = "Unidirectional"
                End If

                If Not ControlContext.IsCounter.Value Then
                    lblSolid.Text = "The column contains fixed adsorbent"
                Else
                    lblSolid.Text = "The column has counter-current moving adsorbent"
                End If

            Else
                lblType.Text = "The column is currently configured for unidirectional operation"
                If Not ControlContext.Bed_Type.Value Like "*TMB*" Then
                    lblSolid.Text = "The column contains fixed adsorbent"
                Else
                    lblSolid.Text = "The column has counter-current moving adsorbent"
                End If
            End If

            For Each t In cboOptions
                With t
                    ' Each control's Tag holds the variable name under this block. For example,
                    ' Tag "X" resolves "<strName>.X".
                    v = Flowsheet.Resolve(strName & "." & .Tag)
                    ChromShared.General.LoadValidValues(t, v)
                    Dim Val As Object = t.Text
                    If Not ChromShared.General.ValidOption(v, Val) Then
                        ' An invalid ModRefComp is blanked rather than flagged unless the combo at
                        ' index 8 starts with "Modulated". Any other invalid selection shows
                        ' "!!Error!!".
                        If .Tag = "ModRefComp" And Not cboOptions(8).Text Like "Modulated*" Then
                            t.Text = " "
                        Else
                            t.Text = "!!Error!!"
                        End If
                    End If
                End With
            Next
            For Each tb In txtOptions
                With tb
                    v = Flowsheet.Resolve(strName & "." & .Tag)
                    .Text = v.Value
                End With
            Next
            For Each c In chkOpt
                With c
                    If Not .Tag Like "Global|*" Then
                        v = Flowsheet.Resolve(strName & "." & .Tag)
                        .CheckState = CType(IIf(v.Value = True, CheckState.Checked, CheckState.Unchecked), CheckState)
                    Else
                        ' For a Tag such as "Global|Name", only the text after the first pipe
                        ' ("Name") is resolved against the global variables.
                        v = Flowsheet.[Global].Resolve(Mid$(.Tag, InStr(1, .Tag, "|") + 1))
                        .CheckState = CType(IIf(v.Value = True, CheckState.Checked, CheckState.Unchecked), CheckState)
                    End If
                End With
            Next
            '	*** Non_Adsorb -----------------------
            lg = False
            With lstNAds
                .Items.Clear()
                v = Flowsheet.Resolve(strName & "." & .Tag)
                ' Each stored entry is listed once, for the first component pattern it matches.
                ' Entries that match no component are left out of the list.
                For Each Cmp In v.Value
                    For Each Comp In ControlContext.ComponentList.components
                        If Cmp Like Comp Then
                            .Items.Add(Cmp)
                            Exit For
                        End If
                        ' lg is set whenever an entry fails to match a component checked before
                        ' its match. With entries {A, B} and components {A, B}, entry B first
                        ' fails against A, so lg becomes True.
                        lg = True
                    Next
                Next
            End With
            ' When lg is set, the stored set is replaced by what the list now holds, which drops
            ' any entries that were not listed.
            If lg = True Then
                Dim o = ControlContext.NewStringSet
                ' ListBox items are zero-based, so 1..Count maps to indices 0..Count-1.
                For i = 1 To lstNAds.Items.Count
                    o.AddValues(VB6.GetItemString(lstNAds, i - 1))
                Next i
                ControlContext.NonAdsComps.Value = o
                o = Nothing
            End If
            '*** Adsorb -----------------------
            With lstAds
                .Items.Clear()
                v = Flowsheet.Resolve(strName & "." & .Tag)
                For Each Cmp In v.Value
                    .Items.Add(Cmp)
                Next
            End With
            '*** Temperature options -----------------------
            txtGlobalTemp.Text = VB6.Format(Flowsheet.[Global].Tprocess.Value("CurrentUnits"), "###0.00")
            v = Flowsheet.[Global].Resolve("Tprocess")
            ' The process temperature is forced to a Fixed specification each time the editor
            ' loads.
            If v.Spec <> "Fixed" Then v.Spec = "Fixed"
            ' The unit choices are filled first so that the current unit can then be selected as
            ' the combo text.
            ChromShared.General.LoadValidUOMs(cboGlobalTemp, v)
            cboGlobalTemp.Text = v.Units
            v = Nothing
            bLoading = False
        Catch
            ' The flag is cleared here as well, so a failed load never leaves it set.
            bLoading = False
            MsgBox("Error occured during value load." & vbNewLine & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
        End Try
    End Sub
    Private Sub Refresh_Values()

        Try
            Dim t As ComboBox
            Dim tb As TextBox
            Dim c As CheckBox
            Dim v As Object
            bLoading = True
            For Each t In cboOptions
                With t    ' Loads values based on .Tag
                    ' The DiffType combo and the Npart text box below keep their shown values
                    ' during a refresh. Other combos take the raw value without being checked
                    ' against their valid options.
                    If Not .Tag Like "DiffType" Then
                        v = Flowsheet.Resolve(strName & "." & .Tag)
                        .Text = v.Value
                    End If
                End With
            Next
            For Each tb In txtOptions
                With tb
                    If Not .Tag Like "Npart" Then
                        v = Flowsheet.Resolve(strName & "." & .Tag)
                        .Text = v.Value
                    End If
                End With
            Next
            For Each c In chkOpt
                With c
                    If Not .Tag Like "Global|*" Then
                        v = Flowsheet.Resolve(strName & "." & .Tag)
                        .CheckState = CType(IIf(v.Value = True, CheckState.Checked, CheckState.Unchecked), CheckState)
                    Else
                        v = Flowsheet.[Global].Resolve(Mid$(.Tag, InStr(1, .Tag, "|") + 1))
                        .CheckState = CType(IIf(v.Value = True, CheckState.Checked, CheckState.Unchecked), CheckState)
                    End If
                End With
            Next
            v = Nothing

            ' The reads above used the earlier strName; only Validate_Options runs after it is
            ' updated from the context name.
            strName = ControlContext.Name
            Validate_Options()
            bLoading = False
        Catch
            bLoading = False
            MsgBox("Error occured during value load." & vbNewLine & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
        End Try
    End Sub


    Public Overrides Property ControlContext() As Object
        Get
            Return MyBase.ControlContext
        End Get
        Set(value As Object)
            MyBase.ControlContext = value
            ' The event is raised after the base value is stored, so handlers already see the new
            ' context.
            RaiseEvent ControlContextChange()
        End Set
    End Property

End Class
