' Edits the settings of the column model held in ControlContext: each combo box, text box, check
' box and ion list reads and writes a flowsheet variable found by Flowsheet.Resolve on strName
' plus the control's Tag. UserControl_Show runs StartUp, Load_Values and Validate_Options in that
' order; StartUp must run first because it sets strName, which every later resolve depends on.
' Edits are written to the model at once, and ion-list changes rebuild the Exchanged_Ions string
' set and then reload the lists from the model. Save_Spec and Open_Spec copy the unit's fixed
' variables and string parameters to and from a binary file. lLastHelpID records the focused field
' so that help can open on the matching topic. Option Compare Text makes every Like test and
' string comparison below case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports ChromShared.General
Partial Public Class IonX_Layer2
    Inherits VALDETOR.UserControlBase

    ''' <summary>
    ''' Raised by the ControlContext setter after the base class has stored the new context.
    ''' </summary>
    Public Event ControlContextChange()

    ''' <summary>
    ''' Help file name that OpenHelp passes to CallHelp2.
    ''' </summary>
    Const strHelpFile As String = "chmref"
    ''' <summary>
    ''' File dialog filter shared by Open_Spec and Save_Spec, so both dialogs show and accept the
    ''' same extension.
    ''' </summary>
    Const strFilter As String = "Fabrikam Chromatography Configuration (*.crs)|*.crs"

    Const bCheckPP As Boolean = False

    ''' <summary>
    ''' Help topic of the last focused field or tab. Zero means none, and HelpID then falls back to
    ''' the current tab. StartUp resets it to zero.
    ''' </summary>
    Private lLastHelpID As Integer

    ''' <summary>
    ''' One saved setting in the configuration file. The VBFixedString lengths set how many
    ''' characters each string field takes in a FilePut/FileGet record, so Save_Spec and Open_Spec
    ''' depend on this exact layout and field order.
    ''' </summary>
    Private Structure VarInfo
        ''' <summary>
        ''' Variable name relative to the unit, with the unit prefix and dot removed.
        ''' </summary>
        <VBFixedString(37), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=38)> Public Name_Renamed() As Char
        ''' <summary>
        ''' True for a string parameter, which uses StringValue. False for a numeric variable, which
        ''' uses NumericValue and UOM.
        ''' </summary>
        Public IsParameter As Boolean
        ''' <summary>
        ''' Value in the units given by UOM, read with "CurrentUnits" when saving.
        ''' </summary>
        Public NumericValue As Double
        ''' <summary>
        ''' Units name used to read back NumericValue in Open_Spec.
        ''' </summary>
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=21)> Public UOM() As Char
        ''' <summary>
        ''' Text of a string parameter. Unused when IsParameter is False.
        ''' </summary>
        <VBFixedString(75), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=76)> Public StringValue() As Char
    End Structure

    ''' <summary>
    ''' Settings being saved or loaded, used from index 1 upward. Index 0 is never filled.
    ''' </summary>
    Private PassVar() As VarInfo
    ''' <summary>
    ''' Component names read from a configuration file, at indexes 1 to NumComps.
    ''' </summary>
    Private CompList() As String

    ''' <summary>
    ''' Unit name used as the prefix for every Flowsheet.Resolve path in this control. Set by
    ''' StartUp and again by Refresh_Values.
    ''' </summary>
    Private strName As String
    Private strBedType As String

    ''' <summary>
    ''' True when any component is matched on both Process_r_In and Process_r_Out. Computed in
    ''' Load_Values.
    ''' </summary>
    Private bBiDirect As Boolean

    ''' <summary>
    ''' True while Load_Values fills the controls, so chkOpt_CheckStateChanged does not write the
    ''' loaded states back to the model.
    ''' </summary>
    Private bLoading As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' Keeps the change handlers that test IsInitializing from writing to the model while
        ' InitializeComponent sets the controls' initial values.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            'do not use for this control, some forms have different
            If lLastHelpID <> 0 Then
                ' A recorded field topic takes precedence over the tab topic.
                HelpID = lLastHelpID
            Else
                ' With no field recorded, the selected tab picks the topic. Tabs 0 to 4 have their
                ' own topics and any other index gets 505.
                Select Case stbOption.SelectedIndex
                    Case 0
                        HelpID = 298
                    Case 1
                        HelpID = 302
                    Case 2
                        HelpID = 315
                    Case 3
                        HelpID = 326
                    Case 4
                        HelpID = 294
                    Case Else
                        HelpID = 505
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Loads a configuration file from Save_Spec into the current unit. The header must match this
    ''' application's name, must not have a version matching "10.0-*", and must list the same number
    ''' of components, each found in the current component list. Records are then read and each
    ''' value is written to the model only when it differs, with one Refresh_Values at the end.
    ''' </summary>
    Private Sub Open_Spec()

        On Error GoTo ErrHandler

        Dim j As Integer
        Dim lFileNumO As Integer
        Dim iNumber As Integer
        Dim NumComps As Integer
        Dim sList As String
        Dim i As Integer
        Dim OpenName As String
        Dim strflowpath As String

        'UPGRADE_WARNING: Couldn't resolve default property of object Var2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim Var2 As Object
        Dim comp As Object
        Dim VarConverted As Boolean
        Dim VarChanged As Boolean
        ' Fixed at 75 characters, so each FileGet into its Value reads exactly one 75-character
        ' header or component field, as written by Save_Spec.
        Dim strString As New Compatibility.VB6.FixedLengthString(75)

        With cdgMainOpen
            VarConverted = False
            .Title = "Open Configuration"
            .Filter = strFilter
            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True
            .CheckPathExists = True

            Dim dr As DialogResult = .ShowDialog
            If Not (dr = System.Windows.Forms.DialogResult.Cancel) Then
                fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

                OpenName = .FileName
                ' Saved names are relative, so they are resolved under this path.
                strflowpath = ControlContext.GetPath

                'Clear passing variables
                ReDim PassVar(1)

                'Open the save file
                lFileNumO = FreeFile()
                ' FreeFile gives a nonzero handle, so the error handler can close the file only
                ' when lFileNumO is nonzero.
                FileOpen(lFileNumO, OpenName, OpenMode.Binary, OpenAccess.Read)

                'Check product name
                FileGet(lFileNumO, strString.Value, -1, False)
                'check for the case insensitive "Trim(strString.value) LIKE App.Name"
                If Not Trim(strString.Value) Like Application.Name Then
                    MsgBox("The Saved information was created" & vbNewLine & "by a different application." & vbNewLine & vbNewLine & "Open terminated!", MsgBoxStyle.Exclamation, fraMain.Text)
                    FileClose(lFileNumO)
                    Exit Sub
                End If

                'Check version
                FileGet(lFileNumO, strString.Value, -1, False)
                ' Files whose version field starts with "10.0-" are refused. Any other version
                ' text is accepted.
                If Trim(strString.Value) Like "10.0-*" Then
                    MsgBox("The Saved information was created by a" & vbNewLine & "different version of the application." & vbNewLine & vbNewLine & "Open terminated!", MsgBoxStyle.Exclamation, fraMain.Text)
                    FileClose(lFileNumO)
                    Exit Sub
                End If

                ' Integer component count, written by Save_Spec right after the two header
                ' strings.
                FileGet(lFileNumO, NumComps)

                ' Counts must match exactly. Together with the membership check below, this means
                ' the saved list matches the current list regardless of order, as far as Like
                ' treats names as plain text.
                If NumComps <> ControlContext.ComponentList.components.Count Then
                    MsgBox("The Saved information has a" & vbNewLine & "different number of components." & vbNewLine & vbNewLine & "Open terminated!", MsgBoxStyle.Exclamation, fraMain.Text)
                    FileClose(lFileNumO)
                    Exit Sub
                End If

                'Read the component list used during save
                ReDim CompList(NumComps)
                ' Fills CompList(1..NumComps) in file order. The fields keep their 75-character
                ' padding, so later comparisons trim them first.
                For i = 1 To NumComps
                    'UPGRADE_WARNING: space 'str' to string 'strString.value' may cause different default values to be used. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="979B6DDA-BD13-4DAA-8FDE-75DAD3948DE4"'
                    FileGet(lFileNumO, strString.Value, -1, False)
                    CompList(i) = strString.Value
                Next

                'Check how many of the components match
                For i = 1 To NumComps
                    ' VarConverted is reused here as a found-in-current-list flag for saved
                    ' component i.
                    VarConverted = False
                    For Each comp In ControlContext.ComponentList.components
                        If Trim(CompList(i)) Like comp Then
                            VarConverted = True
                        End If
                    Next comp
                    ' On the first saved component not found, every saved name is listed so the
                    ' user can see the whole required set, and the open stops before any variable
                    ' is read.
                    If Not VarConverted Then
                        sList = ""
                        For j = 1 To NumComps
                            sList = sList & " - " & Trim(CompList(j)) & vbNewLine
                        Next
                        MsgBox("The current component list does" & vbNewLine & "not contain: " & CompList(i) & vbNewLine & vbNewLine & "It must contain the following components:" & vbNewLine & sList & vbNewLine & "Open terminated!", MsgBoxStyle.Exclamation, fraMain.Text)
                        FileClose(lFileNumO)
                        Exit Sub
                    End If
                Next

                ' Record count, followed by that many VarInfo records in the order Save_Spec wrote
                ' them, with parameters first.
                FileGet(lFileNumO, iNumber)
                ReDim PassVar(iNumber)
                For i = 1 To iNumber
                    FileGet(lFileNumO, PassVar(i))
                Next
                FileClose(lFileNumO)

                ' Writes every loaded record to the message log before anything is applied.
                For i = 1 To iNumber
                    With PassVar(i)
                        If Not .IsParameter Then
                            Application.Msg("Name: " & Trim(New String(.Name_Renamed)) & " / Is parameter: " & .IsParameter & " / Numerical value: " & .NumericValue & " / UOM: " & Trim(New String(.UOM)))
                        Else
                            Application.Msg("Name: " & Trim(New String(.Name_Renamed)) & " / Is parameter: " & .IsParameter & " / String value: " & New String(.StringValue))
                        End If
                    End With
                Next

                Application.Msg(" ")

                ' From here on, a record whose name no longer resolves, or whose value cannot be
                ' set, raises an error that is skipped at the next statement, so the remaining
                ' records are still applied.
                On Error Resume Next

                VarChanged = False

                For i = 1 To iNumber

                    With PassVar(i)

                        'get a reference to the variable in a resolved way
                        Var2 = Flowsheet.Resolve(strflowpath & "." & Trim(New String(.Name_Renamed)))

                        If Not .IsParameter Then
                            ' Numeric values are compared and set in the saved units, so the model
                            ' converts from UOM itself. A saved 2.5 in "cm" is written as
                            ' Value("cm") = 2.5.
                            If Var2.Value(Trim(New String(.UOM))) <> .NumericValue Then

                                Var2.Value(Trim(New String(.UOM))) = .NumericValue
                                VarChanged = True

                                Application.Msg("Resolved modified variable " & Trim(New String(.Name_Renamed)) & " is: " & Var2.GetPath & " / Value: " & CStr(.NumericValue) & " " & Trim(New String(.UOM)))
                            End If
                        Else
                            ' String parameters are compared case-insensitively through Like, so a
                            ' value that differs only in letter case is left unchanged.
                            If Not (Trim(New String(.StringValue)) Like Var2.Value) Then
                                ' Before assigning, a saved string containing OCFE becomes UDS1
                                ' when strBedType matches "moving*".
                                If (New String(.StringValue) Like "*OCFE*") And (strBedType Like "moving*") Then
                                    .StringValue = "UDS1"
                                End If
                                Var2.Value = Trim(New String(.StringValue))
                                VarChanged = True

                                Application.Msg("Resolved modified parameter " & Trim(New String(.Name_Renamed)) & " is: " & Var2.GetPath & " / Value: " & Trim(New String(.StringValue)))
                            End If
                        End If

                        ' Clearing Var2 here means that, if the next resolve fails, the following
                        ' statements fail and are skipped instead of acting on this record's
                        ' variable.
                        Var2 = Nothing

                    End With
                Next

                ' Restores normal error handling, so failures after the apply loop reach
                ' ErrHandler.
                On Error GoTo ErrHandler

                If VarChanged Then
                    Application.Msg(" ")
                End If
                ' The displayed values are refreshed only when at least one record changed the
                ' model.
                If VarChanged Then Refresh_Values()

                fraMain.Cursor = System.Windows.Forms.Cursors.Default
            End If

        End With

        Exit Sub

ErrHandler:

        ' Closes the file if the error happened while it was open. If it was already closed,
        ' FileClose raises an error inside the handler.
        If lFileNumO <> 0 Then FileClose(lFileNumO)
        MsgBox("Serious error in file handling." & vbNewLine & Err.Description & " " & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)

    End Sub

    ''' <summary>
    ''' Writes the unit's settings to a configuration file in the layout Open_Spec reads:
    ''' application name and version as 75-character fields, the component count and names, the
    ''' record count, then one VarInfo per record. Only direct members of the unit are collected:
    ''' fixed algebraic or state variables with their current units, and string parameters other
    ''' than names ending in componentlist.
    ''' </summary>
    Private Sub Save_Spec()

        Dim lFileNumO As Integer

        Try


            Dim i As Integer
            Dim j As Integer
            Dim pass As Integer
            Dim tempVarInfo As VarInfo
            Dim u As Integer
            Dim comp As Object

            Dim SaveName As String
            Dim strflowname As String
            Dim Var As Object
            Dim VarList As Object
            Dim strString As New Compatibility.VB6.FixedLengthString(75)
            Dim numcomps As Integer
            Dim VarConverted As Boolean

            With cdgMainSave
                VarConverted = False
                .Title = "Save Configuration"
                .Filter = strFilter
                .OverwritePrompt = True
                .CheckPathExists = True
                .CheckPathExists = True

                Dim dr As DialogResult = .ShowDialog
                If Not (dr = System.Windows.Forms.DialogResult.Cancel) Then
                    fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

                    SaveName = .FileName

                    pass = 0
                    ' Name prefix that every matching variable's full name starts with. It is
                    ' stripped to store names relative to the unit.
                    strflowname = ControlContext.Name

                    ReDim PassVar(1)

                    ' Collects the unit's variables to scan. Each one is filtered below.
                    VarList = Flowsheet.FindMatchingVariables(strflowname & ".~")

                    For Each Var In VarList

                        With Var

                            ' Removes "unit." from the full name and keeps only names with no
                            ' further dot. For unit "C1", "C1.Ncell" gives "Ncell" and is kept,
                            ' while "C1.Sub.X" gives "Sub.X" and is skipped.
                            If InStr(Strings.Right(.Name, Len(.Name) - (Len(strflowname) + 1)), ".") = 0 Then

                                ' Only non-parameter variables that are algebraic or state
                                ' variables are saved as numbers, and only when their Spec is
                                ' fixed.
                                If Not .IsParameter And (.IsAlgebraicVariable Or .IsStateVariable) Then

                                    If LCase(.Spec) = "fixed" Then
                                        pass = pass + 1

                                        ' ReDim Preserve grows the array by one per accepted
                                        ' variable, keeping indexes 1..pass filled in discovery
                                        ' order.
                                        ReDim Preserve PassVar(pass)

                                        PassVar(pass).Name_Renamed = (Strings.Right(.Name, Len(.Name) - (Len(strflowname) + 1)))

                                        PassVar(pass).IsParameter = False
                                        ' Stored with the units name from the next line, so
                                        ' Open_Spec can write the same number back in the same
                                        ' units.
                                        PassVar(pass).NumericValue = .Value("CurrentUnits")
                                        PassVar(pass).UOM = CStr(.Units)

                                    End If
                                Else
                                    If .IsParameter Then
                                        ' Only string-valued parameters are saved. Numeric and all
                                        ' other parameter types fall through without a record.
                                        Select Case VarType(.Value)
                                            Case vbInteger, vbLong, vbSingle, vbDouble
                                                'this is completely useless
                                            Case vbString
                                                ' Component-list parameters are left out. The
                                                ' component list is saved separately in the header
                                                ' and checked on open.
                                                If Not .Name Like "*componentlist" Then
                                                    pass = pass + 1

                                                    ReDim Preserve PassVar(pass)

                                                    PassVar(pass).Name_Renamed = (Strings.Right(.Name, Len(.Name) - (Len(strflowname) + 1)))
                                                    PassVar(pass).IsParameter = True
                                                    PassVar(pass).StringValue = .Value
                                                End If
                                            Case Else
                                                'no options for everything else
                                        End Select
                                    End If
                                End If

                            End If
                        End With
                    Next

                    VarList = Nothing

                    ' Moves every parameter ahead of the non-parameters. For each slot u, j
                    ' becomes the first parameter after u when u holds a non-parameter, and the
                    ' two are swapped. With N, P1, N2, P2 this gives P1, N, N2, P2, then P1, P2,
                    ' N2, N. Parameters keep their order, but non-parameters can be reordered.
                    For u = 1 To pass - 1
                        'get the id of the variable
                        j = u
                        'Start search in the next variable, no need to compare
                        'with itself.
                        For i = u + 1 To pass
                            If PassVar(i).IsParameter And Not PassVar(j).IsParameter Then
                                'assign the id of the first parameter variable found
                                'prefer parameters
                                j = i
                            End If
                        Next
                        'Order the variables, first the parameters, then the rest
                        tempVarInfo = PassVar(u)
                        PassVar(u) = PassVar(j)
                        PassVar(j) = tempVarInfo
                    Next


                    ' Writes every record to the message log before the file is written.
                    For i = 1 To pass
                        With PassVar(i)
                            If Not .IsParameter Then
                                Application.Msg("Name: " & Trim(New String(.Name_Renamed)) & " / Is parameter: " & .IsParameter & " / Numerical value: " & .NumericValue & " / UOM: " & Trim(New String(.UOM)))
                            Else
                                Application.Msg("Name: " & Trim(New String(.Name_Renamed)) & " / Is parameter: " & .IsParameter & " / String value: " & New String(.StringValue))
                            End If
                        End With
                    Next

                    Application.Msg(" ")

                    'Delete the file if it exist
                    If Dir(SaveName) <> "" Then
                        ' Binary mode does not shorten an existing file, so deleting it first
                        ' keeps bytes from a longer earlier save from remaining after the new
                        ' data.
                        Kill(SaveName)
                    End If
                    'Open the save file
                    lFileNumO = FreeFile()
                    FileOpen(lFileNumO, SaveName, OpenMode.Binary, OpenAccess.Write)

                    'Save product name
                    'UPGRADE_WARNING: space 'str' to string 'strString.value' may cause different default values to be used. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="979B6DDA-BD13-4DAA-8FDE-75DAD3948DE4"'
                    strString.Value = Application.Name
                    ' Assigning to the fixed-length string pads or cuts the text to 75 characters,
                    ' so each header field takes the same space Open_Spec reads.
                    FilePut(lFileNumO, strString.Value, -1, False)
                    'Save version
                    strString.Value = Application.Version
                    FilePut(lFileNumO, strString.Value, -1, False)

                    'Save number of comps
                    numcomps = ControlContext.ComponentList.components.Count
                    ' Record number -1 writes at the current position, so all fields follow one
                    ' another in call order.
                    FilePut(lFileNumO, numcomps, -1)
                    ' Component names are written in the current list order. Open_Spec checks
                    ' membership, not order.
                    For Each comp In ControlContext.ComponentList.components
                        'UPGRADE_WARNING: space 'wstr' to string 'strString.value' may cause different default values to be used. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="979B6DDA-BD13-4DAA-8FDE-75DAD3948DE4"'
                        strString.Value = comp
                        FilePut(lFileNumO, strString.Value, -1, False)
                    Next

                    'Save number of variables
                    FilePut(lFileNumO, (pass), -1)

                    'Save variables
                    For i = 1 To pass
                        ' Each record is written with the VarInfo fixed field lengths, in the
                        ' sorted order.
                        FilePut(lFileNumO, PassVar(i), -1)
                    Next i

                    FileClose(lFileNumO)

                    fraMain.Cursor = System.Windows.Forms.Cursors.Default

                End If
            End With

        Catch ex As Exception
            ' Closes the file only if it was opened before the failure.
            If lFileNumO <> 0 Then FileClose(lFileNumO)
            Call DisplayError("Save_Spec")
        End Try


    End Sub

    Private Sub StartUp()

        Try

            ' Must be set before Load_Values, because every Resolve path is built from strName.
            strName = ControlContext.Name

            ' Starts on the first tab with no recorded field, so HelpID resolves to that tab's
            ' topic.
            stbOption.SelectedIndex = 0
            lLastHelpID = 0
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception

            MsgBox("Error occured during start up." & vbNewLine & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)

        End Try

    End Sub

    Protected Overrides Sub UserControl_Show()
        ' Without a context there is no model to read, so nothing is loaded.
        If ControlContext Is Nothing Then Exit Sub
        StartUp()
        Load_Values()
        Validate_Options()
    End Sub

    ''' <summary>
    ''' Enables controls from the model type chosen in cboOptions(6) and from the ion list contents.
    ''' For example, a type starting with "particle" disables fields 5 and 7 and enables the kinetic
    ''' group with fields 10 and 11. A type starting with "user" disables only field 7.
    ''' </summary>
    Private Sub Validate_Options()
        lblOptions(5).Enabled = Not (CBool(cboOptions(6).Text Like "particle*") Or CBool(cboOptions(6).Text Like "instan*"))
        cboOptions(5).Enabled = lblOptions(5).Enabled
        lblOptions(7).Enabled = Not (CBool(cboOptions(6).Text Like "user*") Or CBool(cboOptions(6).Text Like "particle*") Or CBool(cboOptions(6).Text Like "instan*"))
        cboOptions(7).Enabled = lblOptions(7).Enabled
        fraKinetic.Enabled = (cboOptions(6).Text Like "particle*")
        lblOptions(10).Enabled = fraKinetic.Enabled
        cboOptions(10).Enabled = lblOptions(10).Enabled
        lblOptions(11).Enabled = lblOptions(10).Enabled
        txtOptions(11).Enabled = lblOptions(11).Enabled
        ' Button 0 moves the selected non-exchanged ion and needs a selection. Button 1 moves them
        ' all and needs only a non-empty list. Buttons 2 and 3 do the same for the exchanged list.
        cmdIon(0).Enabled = (lstNExch.Items.Count > 0 And lstNExch.SelectedIndex >= 0)
        cmdIon(1).Enabled = (lstNExch.Items.Count > 0)
        cmdIon(2).Enabled = (lstExch.Items.Count > 0 And lstExch.SelectedIndex >= 0)
        cmdIon(3).Enabled = (lstExch.Items.Count > 0)
    End Sub

    ''' <summary>
    ''' Fills every control from the model and shows the flow-direction and adsorbent descriptions.
    ''' It also writes back the scheme and the exchanged-ion set when they disagree with what the
    ''' model shows. bLoading is held True for the whole fill and cleared on both the normal and the
    ''' error path.
    ''' </summary>
    Private Sub Load_Values()

        Try

            Dim i As Integer

            Dim aSolid As Object
            Dim TempObj As Object
            Dim Temp As Object
            Dim Var2 As Object

            Dim bNChanged As Boolean


            Dim EntryCombo As ComboBox
            Dim EntryText As TextBox
            Dim EntryCheck As CheckBox

            bLoading = True
            '--
            If Not (ControlContext.TypeName Like "*_ccc_*" Or ControlContext.TypeName Like "*_carousel") Then
                ' For units whose type name matches neither pattern, direction comes from the
                ' connections: any component matched on both the in and out process ports makes
                ' the column bidirectional.
                bBiDirect = False
                For Each aSolid In ControlContext.ComponentList.components
                    If ControlContext.Process_r_In.Cr(aSolid).IsMatched And ControlContext.Process_r_Out.Cr(aSolid).IsMatched Then
                        bBiDirect = True
                    End If
                Next aSolid

                If bBiDirect Then
                    lblType.Text = "The column is currently configured for bidirectional operation"
                    ' The Scheme value is rewritten only when it does not already start with the
                    ' matching word, so an existing Bidirectional or Unidirectional value is left
                    ' as it is.
                    If Not (ControlContext.z.Scheme.Value Like "bi*") Then
                        ControlContext.z.Scheme.Value = "Bidirectional"
                    End If
                Else
                    lblType.Text = "The column is currently configured for unidirectional operation"
                    If Not (ControlContext.z.Scheme.Value Like "uni*") Then
                        ControlContext.z.Scheme.Value = "Unidirectional"
                    End If
                End If

                If Not ControlContext.IsCounter.Value Then
                    lblSolid.Text = "The column contains fixed adsorbent"
                Else
                    lblSolid.Text = "The column has counter-current moving adsorbent"
                End If
            Else
                ' Type names matching "*_ccc_*" or "*_carousel" always show unidirectional. The
                ' adsorbent text comes from Bed_Type containing TMB instead of from IsCounter.
                lblType.Text = "The column is currently configured for unidirectional operation"
                If Not (ControlContext.Bed_Type.Value Like "*TMB*") Then
                    lblSolid.Text = "The column contains fixed adsorbent"
                Else
                    lblSolid.Text = "The column has counter-current moving adsorbent"
                End If
            End If

            '--
            For Each EntryCombo In cboOptions
                With EntryCombo
                    'UPGRADE_WARNING: Couldn't resolve default property of object TempObj. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    TempObj = Flowsheet.Resolve(strName & "." & .Tag)
                    ' Each combo's Tag names the variable that LoadValidValues fills it from.
                    LoadValidValues(EntryCombo, TempObj)
                End With
            Next EntryCombo

            '   'Beautything Datasets
            '--
            For Each EntryText In txtOptions
                With EntryText
                    'UPGRADE_WARNING: Couldn't resolve default property of object TempObj. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    TempObj = Flowsheet.Resolve(strName & "." & .Tag)
                    ' Text boxes show the raw model value. Edits return through
                    ' txtOptions_KeyPress.
                    .Text = TempObj.Value
                End With
            Next EntryText

            '   'Non-Exchanged Ions
            With lstNExch
                .Items.Clear()
                'UPGRADE_WARNING: Couldn't resolve default property of object TempObj. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                TempObj = Flowsheet.Resolve(strName & "." & .Tag)
                ' The non-exchanged list shows the model's value as it is, without filtering.
                For Each Temp In TempObj.Value
                    .Items.Add(Temp)
                Next Temp
            End With

            '   'Options
            For Each EntryCheck In chkOpt
                With EntryCheck
                    'UPGRADE_WARNING: Couldn't resolve default property of object TempObj. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    TempObj = Flowsheet.Resolve(strName & "." & .Tag)
                    ' Checked only when the model value equals True. Any other value shows
                    ' unchecked.
                    .CheckState = IIf(TempObj.Value = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                End With
            Next EntryCheck

            'Populate an array of exchanged ions
            bNChanged = False
            With lstExch
                .Items.Clear()

                'UPGRADE_WARNING: Couldn't resolve default property of object TempObj. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                TempObj = Flowsheet.Resolve(strName & "." & .Tag)
                ' Keeps an exchanged ion only if it matches a current component and does not match
                ' the counter ion. Each ion is added at most once, because the inner loop exits on
                ' the first match.
                For Each Temp In TempObj.Value
                    For Each aSolid In ControlContext.ComponentList.components
                        If (Temp Like aSolid) And Not (Temp Like ControlContext.Counter_Ion.Value) Then
                            .Items.Add(Temp)
                            Exit For
                        End If
                        ' Reached for every component that does not match before the inner loop
                        ' exits, so the set is rewritten below from the filtered list whenever any
                        ' component failed the test.
                        bNChanged = True
                    Next aSolid
                Next Temp
            End With

            If bNChanged Then
                'UPGRADE_WARNING: Couldn't resolve default property of object Var2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Var2 = ControlContext.NewStringSet
                ' List items are zero-based, while this loop counts from one, hence i - 1.
                For i = 1 To lstExch.Items.Count
                    'UPGRADE_WARNING: Couldn't resolve default property of object Var2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Var2.AddValues(Compatibility.VB6.GetItemString(lstExch, i - 1))
                Next i
                ControlContext.Exchanged_Ions.Value = Var2
                'UPGRADE_NOTE: Object Var2 may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                Var2 = Nothing
            End If

            'UPGRADE_NOTE: Object TempObj may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            TempObj = Nothing

            bLoading = False

        Catch ex As Exception

            bLoading = False

            MsgBox("Error occured during value load." & vbNewLine & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)

        End Try

    End Sub

    ''' <summary>
    ''' Rereads combo and text values from the model after Open_Spec changes them. DiffType and
    ''' Npart are skipped, and valid-value lists are not reloaded.
    ''' </summary>
    Private Sub Refresh_Values()

        Try

            Dim var As Object
            Dim EntryCombo As ComboBox
            Dim EntryText As TextBox

            '   'Thermo System and State
            For Each EntryCombo In cboOptions
                With EntryCombo
                    If Not (.Tag Like "DiffType") Then
                        var = Flowsheet.Resolve(strName & "." & .Tag)
                        .Text = var.Value
                    End If
                End With
            Next EntryCombo

            '   'Beautything Datasets
            For Each EntryText In txtOptions
                With EntryText
                    If Not (.Tag Like "Npart") Then
                        var = Flowsheet.Resolve(strName & "." & .Tag)
                        .Text = var.Value
                    End If
                End With
            Next EntryText

            'UPGRADE_NOTE: Object var may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            var = Nothing

            ' Picks up a unit name that may have changed since StartUp.
            strName = ControlContext.Name

            Validate_Options()

        Catch ex As Exception

            MsgBox("Error occured during value load." & vbNewLine & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)

        End Try

    End Sub


    ''' <summary>
    ''' Stores the context in the base class and raises ControlContextChange on every assignment,
    ''' including the same or Nothing.
    ''' </summary>
    Public Overrides Property ControlContext() As Object
        Set(ByVal Value As Object)
            MyBase.ControlContext() = Value
            RaiseEvent ControlContextChange()
        End Set
        Get
            ControlContext = MyBase.ControlContext()
        End Get
    End Property

    ''' <summary>
    ''' Writes the selected text to the model variable named by the combo's Tag, then reacts by
    ''' index: index 6 changes which fields are enabled, and index 2 (counter ion) also removes the
    ''' new counter ion from the exchanged set and reloads both ion lists.
    ''' </summary>
    Private Sub cboOptions_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOptions.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = cboOptions.GetIndex(eventSender)

        Try

            fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim var As Object
            Dim TempArr As Object
            Dim idx As Integer
            Dim bNChanged As Boolean
            Dim NStr As Object
            Dim EntryCombo As ComboBox

            EntryCombo = cboOptions(Index)

            'UPGRADE_WARNING: Couldn't resolve default property of object var. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            var = Flowsheet.Resolve(strName & "." & EntryCombo.Tag)
            ' The comparison uses Like with the combo text as the pattern, so a value that differs
            ' only in letter case is not written again.
            If Not (var.Value Like EntryCombo.Text) Then var.Value = EntryCombo.Text
            'UPGRADE_NOTE: Object var may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            var = Nothing
            'UPGRADE_NOTE: Object EntryCombo may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            EntryCombo = Nothing

            Select Case Index

                Case 0

                Case 6

                    Validate_Options()

                Case 2 'Counter Ion - Exchanged Ions

                    bNChanged = False

                    ' Removes only the first exchanged ion matching the new counter ion. Then the
                    ' set is rebuilt from what is left.
                    For idx = 1 To lstExch.Items.Count
                        If Compatibility.VB6.GetItemString(lstExch, idx - 1) Like cboOptions(Index).Text Then
                            lstExch.Items.RemoveAt(idx - 1)
                            bNChanged = True
                            Exit For
                        End If
                    Next idx

                    If bNChanged Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object NStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        NStr = ControlContext.NewStringSet
                        For idx = 1 To lstExch.Items.Count
                            'UPGRADE_WARNING: Couldn't resolve default property of object NStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            NStr.AddValues(Compatibility.VB6.GetItemString(lstExch, idx - 1))
                        Next idx

                        ControlContext.Exchanged_Ions.Value = NStr
                        'UPGRADE_NOTE: Object NStr may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                        NStr = Nothing
                    End If

                    ' Lets pending window messages run before the lists are read back from the
                    ' model.
                    System.Windows.Forms.Application.DoEvents()

                    'Non-Exchanged Ions
                    With lstNExch
                        ' Both lists are reloaded from the model, so they show whatever the model
                        ' holds after the counter ion change.
                        .Items.Clear()
                        'UPGRADE_WARNING: Couldn't resolve default property of object var. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        var = Flowsheet.Resolve(strName & "." & .Tag)
                        For Each TempArr In var.Value
                            .Items.Add(TempArr)
                        Next TempArr
                    End With

                    With lstExch
                        .Items.Clear()
                        'UPGRADE_WARNING: Couldn't resolve default property of object var. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        var = Flowsheet.Resolve(strName & "." & .Tag)
                        For Each TempArr In var.Value
                            .Items.Add(TempArr)
                        Next TempArr
                    End With

                    Validate_Options()

                    'UPGRADE_NOTE: Object var may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                    var = Nothing

            End Select


            fraMain.Cursor = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            fraMain.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Error during option change." & vbNewLine & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Records the help topic for the focused combo. Combos 1 and 9 are not listed in this handler,
    ''' so focusing them keeps the previous topic.
    ''' </summary>
    Private Sub cboOptions_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOptions_0.GotFocus, _cboOptions_2.GotFocus, _cboOptions_4.GotFocus, _cboOptions_3.GotFocus, _cboOptions_5.GotFocus, _cboOptions_6.GotFocus, _cboOptions_7.GotFocus, _cboOptions_10.GotFocus, _cboOptions_8.GotFocus
        Dim Index As Short = cboOptions.GetIndex(eventSender)

        Select Case Index
            Case 0
                lLastHelpID = 299
            Case 2
                lLastHelpID = 612
            Case 3
                lLastHelpID = 303
            Case 4
                lLastHelpID = 312
            Case 5
                lLastHelpID = 316
            Case 6
                lLastHelpID = 317
            Case 7
                lLastHelpID = 322
            Case 10
                lLastHelpID = 613
            Case 8
                lLastHelpID = 328
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Writes a checkbox change to its model variable as True or False. Both IsInitializing and
    ''' bLoading stop it, so values set from the model are not written straight back.
    ''' </summary>
    Private Sub chkOpt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOpt.CheckStateChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = chkOpt.GetIndex(eventSender)

        If bLoading Then Exit Sub

        'UPGRADE_NOTE: Value was upgraded to Value_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        Dim Value_Renamed As Object

        With chkOpt(Index)
            'UPGRADE_WARNING: Couldn't resolve default property of object Value_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Value_Renamed = Flowsheet.Resolve(strName & "." & .Tag)
            Value_Renamed.Value = IIf(.CheckState = System.Windows.Forms.CheckState.Unchecked, False, True)
            Value_Renamed = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Dispatches the unit's command buttons: forms opened by path, unit initialisation, loading
    ''' and saving a configuration file, and help.
    ''' </summary>
    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        Dim index As Short = cmdButtons.GetIndex(eventSender)

        Try

            fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Select Case index
                Case 0
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
                Case 1
                    ' The initial-values form depends on whether the kinetic group is enabled,
                    ' that is, on a particle type in cboOptions(6).
                    If Not fraKinetic.Enabled Then
                        Simulation.LaunchFormView(ControlContext.GetPath & ".Initials_WC")
                    Else
                        Simulation.LaunchFormView(ControlContext.GetPath & ".Initials_qC")
                    End If
                Case 2
                    ControlContext.Initialize_Unit()
                Case 3
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Results")
                Case 6
                    OpenHelp()
                Case 4
                    Open_Spec()
                Case 5
                    Save_Spec()
            End Select

            fraMain.Cursor = System.Windows.Forms.Cursors.Default

        Catch ex As Exception

            fraMain.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Error during button click." & vbNewLine & Err.Description & " " & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)

        End Try

    End Sub

    ''' <summary>
    ''' Edits the exchanged-ion set. Each case changes the lists, builds a new string set from
    ''' lstExch leaving out anything matching the counter ion, writes it to Exchanged_Ions, then
    ''' calls Load_Values so both lists show the model's values again. The lists shown after an edit
    ''' therefore come from the model, not from the local edits.
    ''' </summary>
    Private Sub cmdIon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIon.Click
        Dim index As Short = cmdIon.GetIndex(eventSender)

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim idx As Integer
        Dim TempStr As Object

        Select Case index

            Case 0

                If lstNExch.SelectedIndex >= 0 Then

                    ' The ion is only copied here. lstNExch is not changed directly, because
                    ' Load_Values refills it from the model.
                    lstExch.Items.Add(Compatibility.VB6.GetItemString(lstNExch, lstNExch.SelectedIndex))
                    'UPGRADE_WARNING: Couldn't resolve default property of object TempStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    TempStr = ControlContext.NewStringSet

                    For idx = 1 To lstExch.Items.Count
                        If Not (Compatibility.VB6.GetItemString(lstExch, idx - 1) Like ControlContext.Counter_Ion.Value) Then
                            'UPGRADE_WARNING: Couldn't resolve default property of object TempStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            TempStr.AddValues(Compatibility.VB6.GetItemString(lstExch, idx - 1))
                        End If
                    Next idx

                    ControlContext.Exchanged_Ions.Value = TempStr

                    Load_Values()

                    Validate_Options()

                End If

            ' Copies every non-exchanged ion into the exchanged list before rebuilding the set, so
            ' the set becomes the previous exchanged ions plus all the others, minus the counter
            ' ion.
            Case 1
                For idx = 1 To lstNExch.Items.Count
                    lstExch.Items.Add(Compatibility.VB6.GetItemString(lstNExch, idx - 1))
                Next idx

                lstNExch.Items.Clear()
                'UPGRADE_WARNING: Couldn't resolve default property of object TempStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                TempStr = ControlContext.NewStringSet
                For idx = 1 To lstExch.Items.Count
                    If Not (Compatibility.VB6.GetItemString(lstExch, idx - 1) Like ControlContext.Counter_Ion.Value) Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object TempStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        TempStr.AddValues(Compatibility.VB6.GetItemString(lstExch, idx - 1))
                    End If
                Next idx
                ControlContext.Exchanged_Ions.Value = TempStr

                'UPGRADE_NOTE: Object TempStr may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                TempStr = Nothing

                'UPDATE LISTS
                Load_Values()

                Validate_Options()

            Case 2
                If lstExch.SelectedIndex >= 0 Then
                    ' Removes the selection first, so the rebuilt set is the remaining items.
                    lstExch.Items.RemoveAt(lstExch.SelectedIndex)
                    'UPGRADE_WARNING: Couldn't resolve default property of object TempStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    TempStr = ControlContext.NewStringSet
                    For idx = 1 To lstExch.Items.Count
                        If Not (Compatibility.VB6.GetItemString(lstExch, idx - 1) Like ControlContext.Counter_Ion.Value) Then
                            'UPGRADE_WARNING: Couldn't resolve default property of object TempStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            TempStr.AddValues(Compatibility.VB6.GetItemString(lstExch, idx - 1))
                        End If
                    Next idx

                    ControlContext.Exchanged_Ions.Value = TempStr

                    'UPDATE LISTS
                    Load_Values()

                    Validate_Options()
                End If

            ' Writes an empty string set, removing every exchanged ion.
            Case 3
                'UPGRADE_WARNING: Couldn't resolve default property of object TempStr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                TempStr = ControlContext.NewStringSet

                ControlContext.Exchanged_Ions.Value = TempStr
                'UPGRADE_NOTE: Object TempStr may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                TempStr = Nothing

                'UPDATE LISTS
                Load_Values()

                Validate_Options()

        End Select

        ' Without a Try block, an error in any case above leaves the wait cursor on.
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub lstExch_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstExch.Enter
        lLastHelpID = 612
    End Sub

    ''' <summary>
    ''' Enables the move button once a non-exchanged ion is selected, without waiting for
    ''' Validate_Options.
    ''' </summary>
    Private Sub lstNExch_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNExch.SelectedIndexChanged

        If IsInitializing Then Exit Sub
        If Not cmdIon(0).Enabled Then
            cmdIon(0).Enabled = True
        End If
    End Sub

    Private Sub lstNExch_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNExch.DoubleClick

        If lstNExch.SelectedIndex >= 0 Then
            ' Passing cmdIon.Item(0) as the sender makes GetIndex in cmdIon_Click return 0, so a
            ' double-click runs the move-selected case.
            cmdIon_Click(cmdIon.Item(0), New System.EventArgs())
        End If

    End Sub

    Private Sub lstExch_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstExch.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        If Not cmdIon(2).Enabled Then
            cmdIon(2).Enabled = True
        End If
    End Sub

    Private Sub lstExch_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstExch.DoubleClick

        If lstExch.SelectedIndex >= 0 Then
            ' Runs the remove-selected case through the same sender trick.
            cmdIon_Click(cmdIon.Item(2), New System.EventArgs())
        End If

    End Sub

    Private Sub lstNExch_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNExch.Enter
        lLastHelpID = 612
    End Sub

    Private Sub stbOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles stbOption.SelectedIndexChanged
        ' The Static value is set once, when the handler first runs, and is updated on each change
        ' below.
        Static iPreviousIndex As Short = stbOption.SelectedIndex

        With stbOption
            ' Maps tabs 0 to 4 to their topics, the same values HelpID uses with no recorded
            ' field. Other tabs keep the previous lLastHelpID.
            Select Case .SelectedIndex

                Case 0
                    lLastHelpID = 298
                Case 1
                    lLastHelpID = 302
                Case 2
                    lLastHelpID = 315
                Case 3
                    lLastHelpID = 326
                Case 4
                    lLastHelpID = 294
                Case Else

            End Select
        End With

        iPreviousIndex = stbOption.SelectedIndex

    End Sub

    Private Sub txtOptions_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptions.Enter
        Dim Index As Short = txtOptions.GetIndex(eventSender)

        Select Case Index
            Case 1
                lLastHelpID = 300
            Case 11
                lLastHelpID = 613
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Handles Escape and Return for the option text boxes. Escape restores the model value. Return
    ''' checks that the text is numeric and, for boxes 1 and 11, at least 4, then writes it to the
    ''' model when it differs. Any other key passes through unchanged, although the variable is
    ''' still resolved on every keystroke.
    ''' </summary>
    Private Sub txtOptions_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOptions.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtOptions.GetIndex(eventSender)

        On Error GoTo ErrHandler

        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim var As Object
        Dim EntryText As TextBox = txtOptions(Index)

        'UPGRADE_WARNING: Couldn't resolve default property of object var. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        var = Flowsheet.Resolve(strName & "." & EntryText.Tag)

        ' Asc gives 27 for Escape and 13 for Return, the same codes as Keys.Escape and
        ' Keys.Return, so these cases match those keys.
        Select Case KeyAscii
            Case System.Windows.Forms.Keys.Escape
                'restore old value
                EntryText.Text = var.Value
                KeyAscii = 0
            Case System.Windows.Forms.Keys.Return
                'check if numeric
                If IsNumeric(EntryText.Text) Then
                    Select Case Index
                        Case 1
                            ' Both the Double and the Short value must be at least 4. "4.4" passes
                            ' (CShort rounds to 4), "3.6" fails on the Double, and a value above
                            ' 32767 makes CShort fail and goes to ErrHandler.
                            If CDbl(EntryText.Text) >= 4 And CShort(EntryText.Text) >= 4 Then
                                If var.Value <> EntryText.Text Then var.Value = EntryText.Text
                            Else
                                ' The message box takes focus and raises LostFocus. Setting the
                                ' flag stops that LostFocus from re-entering this handler with a
                                ' synthetic Return while the message is shown.
                                txtOptLeft = True
                                MsgBox("You must be 4 or more" & vbNewLine & "nodes in a layer", MsgBoxStyle.Exclamation, fraMain.Text)
                                EntryText.Text = var.Value
                                txtOptLeft = False
                            End If
                        Case 11
                            If CDbl(EntryText.Text) >= 4 And CShort(EntryText.Text) >= 4 Then
                                If var.Value <> EntryText.Text Then var.Value = EntryText.Text
                            Else
                                txtOptLeft = True
                                MsgBox("You must be 4 or more" & vbNewLine & "nodes in a particle", MsgBoxStyle.Exclamation, fraMain.Text)
                                EntryText.Text = var.Value
                                txtOptLeft = False
                            End If
                        Case Else
                            If var.Value <> EntryText.Text Then var.Value = EntryText.Text
                    End Select
                Else
                    txtOptLeft = True
                    MsgBox("The value you have entered is not numeric", MsgBoxStyle.Exclamation, fraMain.Text)
                    EntryText.Text = var.Value
                    txtOptLeft = False
                End If
                ' Zero marks the key as handled at EventExitSub, so the Return does not reach the
                ' text box.
                KeyAscii = 0
        End Select
        'UPGRADE_NOTE: Object var may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        var = Nothing
        'UPGRADE_NOTE: Object EntryText may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        EntryText = Nothing

        fraMain.Cursor = System.Windows.Forms.Cursors.Default

        GoTo EventExitSub

ErrHandler:

        fraMain.Cursor = System.Windows.Forms.Cursors.Default
        txtOptLeft = True
        MsgBox("Error during value change." & vbNewLine & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
        ' Shows the model value again when the variable was resolved before the error.
        If var IsNot Nothing Then txtOptions(Index).Text = var.Value
        txtOptLeft = False

EventExitSub:

        ' Returns the key through eventArgs. A zeroed key also sets Handled, so Escape and Return
        ' are consumed.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    ''' <summary>
    ''' True while a message box from txtOptions_KeyPress is open, so the LostFocus it causes does
    ''' not commit the text again.
    ''' </summary>
    Private txtOptLeft As Boolean
    ''' <summary>
    ''' Leaving box 1 or 11 commits its text as if Return were pressed, with the same numeric and
    ''' minimum-4 checks.
    ''' </summary>
    Private Sub txtOptions_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtOptions_1.LostFocus, _txtOptions_11.LostFocus
        If Not txtOptLeft Then txtOptions_KeyPress(eventSender, New System.Windows.Forms.KeyPressEventArgs(Chr(System.Windows.Forms.Keys.Return)))
    End Sub

    Public Overrides Sub OpenHelp()

        Try
            ' Opens help on the topic from HelpID, so a recorded field topic takes precedence over
            ' the tab topic.
            Call CallHelp2(ControlContext, strHelpFile, HelpID, strHelpWin)
        Catch ex As Exception
            Call DisplayError("OpenHelp")
        End Try

    End Sub
End Class
