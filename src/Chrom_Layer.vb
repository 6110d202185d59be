' Drives a settings panel for a flowsheet block. When it is shown, it caches the block's context
' and builds the command buttons for the block type. It then fills the option combos and text
' boxes from the flowsheet variables named in each control's Tag, and enables or hides the
' controls that depend on them. Edits go back the same way: combo changes and validated text
' entries are written to those variables. Open_Spec and Save_Spec move the block's fixed variables
' and string parameters to and from a binary file that also records the application and the
' component list. Option Compare Text makes every Like and string comparison here
' case-insensitive, so "fixed*" matches "Fixed (SMB)".
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices
Imports ChromShared.General

Partial Public Class Chrom_Layer
    Inherits UserControlBase
    ''' <summary>
    ''' Raised by the ControlContext setter after each new context is stored in the base class.
    ''' </summary>
    Public Event ControlContextChange()
    ''' <summary>
    ''' Help file name that OpenHelp passes to CallHelp2 together with HelpID.
    ''' </summary>
    Const strHelpFile As String = "chmref"
    ''' <summary>
    ''' Shared by the open and save dialogs, so both offer the same .crs file type.
    ''' </summary>
    Const strFilter As String = "Contoso Column Configuration (*.crs)|*.crs"
    ''' <summary>
    ''' Block type names compared with Like. The first two get the seven-button layout and skip the
    ''' Port_Material_Balance read. The third gets the six-button layout and the component spec
    ''' handling in the Presets/Initials button.
    ''' </summary>
    Const strColName As String = "chrom_column"
    Const strIColName As String = "ionx_column"
    Const strCCCName As String = "chrom_ccc_separator"
    Const bCheckPP As Boolean = False

    ''' <summary>
    ''' Help context of the control or tab entered last. Zero makes HelpID fall back to a value
    ''' chosen from the selected tab.
    ''' </summary>
    Dim lLastHelpID As Integer

    'specification save structure
    Private Structure VarInfo
        ''' <summary>
        ''' One saved record. The VBFixedString widths set the field widths that FilePut writes and
        ''' FileGet reads, so changing them changes the file layout. IsParameter selects whether
        ''' NumericValue with UOM or StringValue carries the data.
        ''' </summary>
        <VBFixedString(37), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=38)> Public Name_Renamed() As Char
        Public IsParameter As Boolean
        Public NumericValue As Double
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=21)> Public UOM() As Char
        <VBFixedString(75), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=76)> Public StringValue() As Char
    End Structure

    ''' <summary>
    ''' Records shared by Open_Spec and Save_Spec, used from index 1. ReDim leaves element 0 in
    ''' place, but neither routine reads or writes it.
    ''' </summary>
    Dim PassVar() As VarInfo
    ''' <summary>
    ''' Component names read from a configuration file, also used from index 1.
    ''' </summary>
    Dim CompList() As String
    ' This is used when the block is loaded. It is intialized to
    ' Empty Const.
    Private strName As String
    'This is used to identify the specific derived block type.
    'It is intialized to Empty Const. It is defined to the
    'block type name.
    Private strTypeName As String
    'This is used to identify the material balance basis.
    'It is intialized to Empty Const. It is defined to the
    'appropriate material balance basis in the chemical reaction
    'or batch mixing cases.
    Private strPortType As String
    ''' <summary>
    ''' StartUp sets this to "Fixed (SMB)" for types starting with "ionx" and reads Bed_Type for all
    ''' others. Open_Spec and the Presets/Initials button branch on it with "fixed*" and "moving*".
    ''' </summary>
    Private strBedType As String

    ''' <summary>
    ''' True while a validation message box is open. Opening the box moves focus away from the text
    ''' box, and this flag makes txtOptions_LostFocus return instead of validating the same entry a
    ''' second time.
    ''' </summary>
    Private txtBoxLeaveHandled As Boolean

    ''' <summary>
    ''' Uses lLastHelpID when it is nonzero. Otherwise it picks a value from one of two tables,
    ''' chosen by block type, keyed on the selected tab.
    ''' </summary>
    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            If lLastHelpID <> 0 Then
                HelpID = lLastHelpID
            Else
                ' InStr returns 1 only when the lowercased type name begins with "chrom". Any
                ' other position, or no match at all (0), uses the second table. Example:
                ' "chrom_column" gives 1, while "ionx_column" gives 0.
                Select Case VB.InStr(1, LCase(Me.ControlContext.TypeName), "chrom")
                    Case 1
                        Select Case stbOption.SelectedIndex
                            Case 0
                                HelpID = 253
                            Case 1
                                HelpID = 258
                            Case 2
                                HelpID = 271
                            Case 3
                                HelpID = 282
                            Case 4
                            Case 5
                                HelpID = 294
                        End Select
                    Case Else
                        Select Case stbOption.SelectedIndex
                            Case 0
                                HelpID = 298
                            Case 1
                                HelpID = 302
                            Case 2
                                HelpID = 315
                            Case 3
                                HelpID = 326
                            Case 5
                                HelpID = 294
                        End Select
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Applies a file written by Save_Spec to the current block. Header checks run first, and each
    ''' one that fails closes the file and returns. Then every record is read and logged, and only
    ''' after that is each record pushed to the flowsheet. Refresh_Values runs only if at least one
    ''' value actually changed.
    ''' </summary>
    Private Sub Open_Spec()
        Dim k As Integer
        Try
            Dim I As Integer, j As Integer, VS As Object, Comp As Object, FN As String
            Dim y As New VB6.FixedLengthString(75), State As Boolean, sMsg As String, t As Integer
            Dim sPath As String, NumberOfCases As Integer

            With cdgMainOpen
                .Title = "Open Configuration"
                .Filter = strFilter
                .ShowReadOnly = False
                .CheckFileExists = True
                .CheckPathExists = True
                .CheckPathExists = True
                If .ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                    Me.fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    FN = .FileName
                    ' Stored names are relative to the block, so this prefix lets a file saved
                    ' from one block be applied to another block with the same variables.
                    sPath = ControlContext.GetPath
                    ReDim PassVar(1)
                    ' k stays 0 until here, which tells the Catch block whether a file handle
                    ' needs closing.
                    k = FreeFile()
                    FileOpen(k, FN, OpenMode.Binary, OpenAccess.Read)
                    ' Header strings are read into a 75-character fixed string, the same width
                    ' Save_Spec wrote. Trim removes the padding before comparing.
                    FileGet(k, y.Value)
                    ' Application.Name serves as the Like pattern for the stored name, compared
                    ' without regard to case.
                    If Not (Trim(y.Value) Like Application.Name) Then
                        MsgBox("The Saved information was created" & vbCrLf & _
                               "by a different application." & vbCrLf & vbCrLf & _
                               "Open terminated!", MsgBoxStyle.Exclamation + _
                                MsgBoxStyle.OKOnly, fraMain.Text)
                        FileClose(k)
                        Exit Sub
                    End If
                    FileGet(k, y.Value)
                    ' A stored version matching "10.0-*" stops the load. Any other version string
                    ' is accepted.
                    If Trim(y.Value) Like "10.0-*" Then
                        MsgBox("The Saved information was created by a" & vbCrLf & _
                            "different version of the application." & vbCrLf & vbCrLf & _
                            "Open terminated!", MsgBoxStyle.Exclamation + _
                            MsgBoxStyle.OKOnly, fraMain.Text)
                        FileClose(k)
                        Exit Sub
                    End If
                    'Compare component lists
                    FileGet(k, t)
                    ' The component count must match exactly before any names are compared.
                    If t <> Me.ControlContext.ComponentList.components.Count Then
                        MsgBox("The Saved information has a" & vbCrLf & _
                            "different number of components." & vbCrLf & vbCrLf & _
                            "Open terminated!", MsgBoxStyle.Exclamation + _
                            MsgBoxStyle.OKOnly, fraMain.Text)
                        FileClose(k)
                        Exit Sub
                    End If
                    ReDim CompList(t)
                    For I = 1 To t
                        FileGet(k, y.Value)
                        CompList(I) = y.Value
                    Next

                    ' Every saved name must match some current component; order does not matter.
                    ' On the first name that matches nothing, the full saved list is shown so the
                    ' user can see what the block must contain.
                    For I = 1 To t 'let's check that all components are there
                        State = False
                        For Each Comp In Me.ControlContext.ComponentList.components
                            If Trim(CompList(I)) Like Comp Then State = True
                        Next
                        If State = False Then
                            sMsg = ""
                            For j = 1 To t
                                sMsg = sMsg & " - " & Trim(CompList(j)) & vbCrLf
                            Next
                            MsgBox("The current component list does" & vbCrLf & _
                                "not contain: " & CompList(I) & vbCrLf & vbCrLf & _
                                "It must contain the following components:" & vbCrLf & _
                                sMsg & vbCrLf & "Open terminated!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, fraMain.Text)
                            FileClose(k)
                            Exit Sub
                        End If
                    Next

                    'all is fine..proceed
                    FileGet(k, NumberOfCases)
                    ReDim PassVar(NumberOfCases)
                    For I = 1 To NumberOfCases
                        ' FileGet fills the whole structure using the fixed field widths declared
                        ' on VarInfo.
                        FileGet(k, PassVar(I))
                    Next
                    FileClose(k)
                    ' All records are logged before any is applied, so the message window lists
                    ' the whole file even if applying stops partway on an error.
                    For I = 1 To NumberOfCases
                        With PassVar(I)
                            If .IsParameter = False Then
                                Application.Msg("Name: " & Trim(.Name_Renamed) & _
                                 " / Is parameter: " & CStr(.IsParameter) & _
                                 " / Numerical value: " & CStr(.NumericValue) & _
                                 " / UOM: " & Trim(.UOM))
                            Else
                                Application.Msg("Name: " & Trim(.Name_Renamed) & _
                                 " / Is parameter: " & CStr(.IsParameter) & _
                                 " / String value: " & .StringValue)
                            End If
                        End With
                    Next I
                    Application.Msg(" ")
                    State = False
                    For I = 1 To NumberOfCases
                        With PassVar(I)
                            ' A name that no longer resolves raises an error, which goes to the
                            ' Catch block. Records applied before it keep their new values, and
                            ' Refresh_Values is not called.
                            VS = Flowsheet.Resolve(sPath & "." & Trim(.Name_Renamed))
                            If (.IsParameter = False) Then
                                ' The value is compared and written in the unit stored with it.
                                ' Unchanged variables are left alone and do not set State.
                                If VS.Value(Trim(.UOM)) <> .NumericValue Then
                                    VS.Value(Trim(.UOM)) = .NumericValue
                                    State = True
                                    Application.Msg("Resolved modified variable " & Trim(.Name_Renamed) & _
                                        " is: " & VS.GetPath() & " / Value: " & _
                                        CStr(.NumericValue) & " " & Trim(.UOM))
                                End If
                            Else
                                ' The variable's current value acts as the Like pattern here,
                                ' matched against the trimmed saved string.
                                If Not (Trim(.StringValue) Like VS.Value) Then
                                    ' When the current bed type begins with "moving", a saved
                                    ' string containing "OCFE" is applied as "UDS1".
                                    If (.StringValue) Like "*OCFE*" And strBedType Like "moving*" Then
                                        .StringValue = "UDS1"
                                    End If

                                    VS.Value = Trim(.StringValue)
                                    State = True
                                    Application.Msg("Resolved modified parameter " & Trim(.Name_Renamed) & _
                                        " is: " & VS.GetPath() & " / Value: " & _
                                        Trim(.StringValue))
                                End If
                            End If
                            VS = Nothing
                        End With
                    Next I
                    If State = True Then
                        Application.Msg(" ")
                    End If
                    If State = True Then
                        ' Re-reads every control from the flowsheet and re-runs Validate_Options,
                        ' so the panel shows the values just applied.
                        Refresh_Values()
                    End If
                    Me.fraMain.Cursor = System.Windows.Forms.Cursors.Default
                End If
            End With
        Catch
            ' Closes the handle only if FreeFile was reached. The message carries the runtime
            ' error text and number.
            If k <> 0 Then FileClose(k)
            MsgBox("Serious error in file handling." & VbCrLf & Err.Description & " " & VbCrLf & _
                "Number: " & Err.Number, MsgBoxStyle.Critical + _
                MsgBoxStyle.OKOnly, fraMain.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the variables and string parameters directly on the block, puts parameters first
    ''' and logs them. It then writes a header and the records in exactly the order Open_Spec reads
    ''' them.
    ''' </summary>
    Private Sub Save_Spec()
        Dim k As Integer
        Try
            Dim I As Integer, VS As Object, FN As String
            Dim y As New VB6.FixedLengthString(75), sVar As Object, sTab As Object, t As Integer
            Dim sPath As String, NumberOfCases As Integer, temp As VarInfo
            Dim A As Integer, b As Integer, C As Integer

            With cdgMainSave
                .Title = "Save Configuration"
                .Filter = strFilter
                .OverwritePrompt = True
                .CheckPathExists = True
                .CheckPathExists = True
                If .ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                    Me.fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    FN = .FileName
                    NumberOfCases = 0
                    ' Only the block name is used, and each stored name is the part after this
                    ' prefix and its dot.
                    sPath = ControlContext.Name 'we'll save only minimum
                    ReDim PassVar(1)

                    ' Wildcard search under the block; the loop below keeps only names directly on
                    ' the block.
                    sTab = Flowsheet.FindMatchingVariables(sPath & ".~")
                    For Each sVar In sTab
                        With sVar
                            ' Drops "block." from the name and keeps it only if no further dot
                            ' remains. Example: with sPath "B1", "B1.Npart" leaves "Npart" and is
                            ' kept, while "B1.Column_(1).C" leaves "Column_(1).C" and is skipped.
                            If InStr(VB.Right(CStr(.Name), Len(.Name) - (Len(sPath) + 1)), ".") = 0 Then
                                ' Numeric records come only from algebraic or state variables
                                ' whose spec is "fixed". Free and other variables are not saved.
                                If Not .IsParameter And (.IsAlgebraicVariable Or .IsStateVariable) Then
                                    If LCase(.Spec) = "fixed" Then
                                        NumberOfCases = NumberOfCases + 1
                                        ReDim Preserve PassVar(NumberOfCases)
                                        PassVar(NumberOfCases).Name_Renamed = VB.Right(CStr(.Name), Len(.Name) - (Len(sPath) + 1))
                                        PassVar(NumberOfCases).IsParameter = False
                                        ' The value is read in the variable's current units, and
                                        ' those units are stored with it, so Open_Spec writes it
                                        ' back in the same unit.
                                        PassVar(NumberOfCases).NumericValue = .Value("CurrentUnits")
                                        PassVar(NumberOfCases).UOM = CStr(.Units)
                                    End If
                                ElseIf .IsParameter Then
                                    ' Only string-valued parameters are recorded; parameters of
                                    ' other value types are skipped.
                                    Select Case VarType(.Value)
                                        Case VariantType.String
                                            ' Parameters whose names end in "componentlist" are
                                            ' left out. The component list travels in the file
                                            ' header instead and is checked by Open_Spec.
                                            If Not (.Name Like "*componentlist") Then
                                                NumberOfCases = NumberOfCases + 1
                                                ReDim Preserve PassVar(NumberOfCases)
                                                PassVar(NumberOfCases).Name_Renamed = VB.Right(CStr(.Name), Len(.Name) - (Len(sPath) + 1))
                                                PassVar(NumberOfCases).IsParameter = True
                                                PassVar(NumberOfCases).StringValue = .Value
                                            End If
                                    End Select
                                End If
                            End If
                        End With
                    Next sVar
                    sTab = Nothing
                    ' Moves every parameter ahead of every numeric variable. At each position b, a
                    ' non-parameter is swapped with the first parameter after it. Example:
                    ' [V1,P1,V2,P2] becomes [P1,V1,V2,P2] and then [P1,P2,V2,V1], so the order
                    ' among variables can change. Open_Spec applies records in file order, so
                    ' parameters are set before fixed values.
                    For b = 1 To NumberOfCases - 1
                        C = b
                        For A = b + 1 To NumberOfCases
                            If PassVar(A).IsParameter And Not PassVar(C).IsParameter Then
                                C = A
                            End If
                        Next
                        temp = PassVar(b)
                        PassVar(b) = PassVar(C)
                        PassVar(C) = temp
                    Next
                    For I = 1 To NumberOfCases
                        With PassVar(I)
                            If Not .IsParameter Then
                                Application.Msg("Name: " & Trim(.Name_Renamed) & _
                                " / Is parameter: " & CStr(.IsParameter) & _
                                " / Numerical value: " & CStr(.NumericValue) & _
                                " / UOM: " & Trim(.UOM))
                            Else
                                Application.Msg("Name: " & Trim(.Name_Renamed) & _
                                 " / Is parameter: " & CStr(.IsParameter) & _
                                 " / String value: " & .StringValue)
                            End If
                        End With
                    Next I
                    Application.Msg(" ")

                    ' Binary mode does not shorten an existing file, so the old file is deleted
                    ' first. Otherwise bytes from a longer earlier save would remain after the new
                    ' data.
                    If Dir(FN) <> "" Then Kill(FN)
                    k = FreeFile()
                    FileOpen(k, FN, OpenMode.Binary, OpenAccess.Write)
                    ' Header order: application name, version (each in a 75-character field),
                    ' component count, component names, record count, then the records.
                    y.Value = Application.Name
                    FilePut(k, y.Value)
                    y.Value = Application.Version
                    FilePut(k, y.Value)
                    t = Me.ControlContext.ComponentList.components.Count
                    FilePut(k, t)
                    ' Components are written in the current list order; Open_Spec matches them by
                    ' name in any order.
                    For Each VS In Me.ControlContext.ComponentList.components
                        y.Value = CStr(VS)
                        FilePut(k, y.Value)
                    Next
                    FilePut(k, NumberOfCases)
                    For I = 1 To NumberOfCases
                        FilePut(k, PassVar(I))
                    Next
                    FileClose(k)
                    Me.fraMain.Cursor = System.Windows.Forms.Cursors.Default
                End If
            End With
        Catch
            ' Closes the handle if it was opened. A file left partly written by a failure stays on
            ' disk.
            If k <> 0 Then FileClose(k)
            MsgBox("Serious error in file handling", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, fraMain.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Caches Application, Simulation, Flowsheet and the block's name, type, bed type and port
    ''' type. Load_Buttons, Load_Values and Validate_Options all read these, which is why
    ''' UserControl_Show calls this first.
    ''' </summary>
    Private Sub StartUp()
        'just load some objects
        Try
            ' This is the initialization of variables, done one time only during
            ' unit creation, and during the load.
            Application = ControlContext.Application
            Simulation = Application.Simulation
            Flowsheet = Simulation.Flowsheet
            'Record the block name and TypeType used in this instance.
            strName = Me.ControlContext.Name
            strTypeName = Me.ControlContext.TypeName
            ' "Fixed (SMB)" later matches "fixed*" because comparisons ignore case.
            If Not strTypeName Like "ionx*" Then
                strBedType = ControlContext.Bed_Type.Value
            Else
                strBedType = "Fixed (SMB)"
            End If

            stbOption.TabPages(4).Visible = False

            ' The two column types never read Port_Material_Balance, so strPortType is set here
            ' only for other types.
            If ControlContext.TypeName Like strColName Or _
                ControlContext.TypeName Like strIColName Then
            Else
                strPortType = ControlContext.Port_Material_Balance.Value
            End If
            stbOption.SelectedIndex = 0 'first tab

            ' Cleared so that help follows the first tab until a control or another tab is
            ' entered.
            lLastHelpID = 0
            System.Windows.Forms.Application.DoEvents()
        Catch
            MsgBox("Error occured during start up." & VbCrLf & Err.Description & VbCrLf & _
                "Number: " & Err.Number, MsgBoxStyle.Critical + _
                MsgBoxStyle.OKOnly, fraMain.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Sets enabled and visible states from the current text of combos 0 and 6 and from the block
    ''' type. It runs at show, after Refresh_Values, and whenever either of those two combos
    ''' changes.
    ''' </summary>
    Private Sub Validate_Options()
        ' Text box 2, the collocation points box in txtOptions_KeyPress, is enabled only when
        ' combo 0 reads "ocfe" in any case.
        lblOptions(2).Enabled = (cboOptions(0).Text Like "ocfe")
        txtOptions(2).Enabled = lblOptions(2).Enabled

        ' Combo 5 is disabled when combo 6 begins with "particle". Combo 7 is disabled for both
        ' "particle*" and "user*".
        lblOptions(5).Enabled = Not (cboOptions(6).Text Like "particle*")
        cboOptions(5).Enabled = lblOptions(5).Enabled
        lblOptions(7).Enabled = Not (cboOptions(6).Text Like "user*" Or _
                                     cboOptions(6).Text Like "particle*")
        cboOptions(7).Enabled = lblOptions(7).Enabled

        ' Combo 9 and its label are hidden for the two column types and shown for all others.
        lblOptions(9).Visible = Not (strTypeName Like strColName Or _
                                           strTypeName Like strIColName)
        cboOptions(9).Visible = lblOptions(9).Visible

        ' The kinetic frame is hidden for types starting with "ionx". Otherwise it and controls 10
        ' and 11 are enabled only when combo 6 begins with "particle".
        fraKinetic.Visible = Not strTypeName Like "ionx*"
        fraKinetic.Enabled = cboOptions(6).Text Like "particle*"
        lblOptions(10).Enabled = fraKinetic.Enabled
        cboOptions(10).Enabled = lblOptions(10).Enabled
        lblOptions(11).Enabled = lblOptions(10).Enabled
        txtOptions(11).Enabled = lblOptions(11).Enabled
    End Sub

    ''' <summary>
    ''' Fills each combo's list and each text box's text from the variable its Tag names under the
    ''' block. Under On Error Resume Next, a failing control does not stop the remaining ones.
    ''' </summary>
    Private Sub Load_Values()
        'load data to display
        On Error Resume Next
        Dim CB As ComboBox, TXT As TextBox, VarSet As Object
        For Each CB In cboOptions
            With CB
                ' For types starting with "ionx", the Inlet_Deadspace and DiffType combos are not
                ' loaded. The Npart text box is skipped the same way below.
                If Not (((.Tag Like "Inlet_Deadspace" And strTypeName Like "ionx*") Or _
                    (.Tag Like "DiffType" And strTypeName Like "ionx*"))) Then
                    VarSet = Flowsheet.Resolve(strName & "." & .Tag)
                    ' Passes the combo and its resolved variable to
                    ' ChromShared.General.LoadValidValues.
                    ChromShared.General.LoadValidValues(CB, VarSet)
                End If
            End With
        Next
        For Each TXT In txtOptions
            With TXT
                If Not (.Tag Like "Npart" And strTypeName Like "ionx*") Then
                    VarSet = Flowsheet.Resolve(strName & "." & .Tag)
                    .Text = VarSet.Value
                End If
            End With
        Next
        VarSet = Nothing
        Exit Sub
LoadErr:
        MsgBox("Error occured during value load." & VbCrLf & Err.Description & VbCrLf & _
            "Number: " & Err.Number, MsgBoxStyle.Critical + _
            MsgBoxStyle.OKOnly, fraMain.Text)
    End Sub

    ''' <summary>
    ''' Unlike Load_Values, this sets only each combo's text and keeps the item lists already
    ''' loaded. It then re-reads the block's name, type, port type and bed type and re-runs
    ''' Validate_Options. The first error stops the refresh with a single message.
    ''' </summary>
    Private Sub Refresh_Values()
        Try
            Dim CB As ComboBox, TXT As TextBox, VarSet As Object
            For Each CB In cboOptions
                With CB
                    If Not (((.Tag Like "Inlet_Deadspace" And strTypeName Like "ionx*") Or _
                        (.Tag Like "DiffType" And strTypeName Like "ionx*"))) Then
                        VarSet = Flowsheet.Resolve(strName & "." & .Tag)
                        .Text = VarSet.Value
                    End If
                End With
            Next
            For Each TXT In txtOptions
                With TXT
                    If Not (.Tag Like "Npart" And strTypeName Like "ionx*") Then
                        VarSet = Flowsheet.Resolve(strName & "." & .Tag)
                        .Text = VarSet.Value
                    End If
                End With
            Next
            VarSet = Nothing
            strName = Me.ControlContext.Name
            strTypeName = Me.ControlContext.TypeName
            ' Port type is re-read for types other than the two column names, as in StartUp.
            If Not (strTypeName Like strColName Or strTypeName Like strIColName) Then
                strPortType = ControlContext.Port_Material_Balance.Value
            End If
            ' For "ionx" types the bed type is not re-read and keeps the value StartUp gave it.
            If Not strTypeName Like "ionx*" Then strBedType = ControlContext.Bed_Type.Value

            Call Validate_Options()
        Catch
            MsgBox("Error occured during value load." & VbCrLf & Err.Description & VbCrLf & _
                "Number: " & Err.Number, MsgBoxStyle.Critical + _
                MsgBoxStyle.OKOnly, fraMain.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the cmdButtons array to seven buttons for the two column types or six for the third
    ''' type, then captions and stacks them. Other types return with the buttons untouched.
    ''' cmdButtons_Click dispatches on the caption, so these captions decide each button's action.
    ''' </summary>
    Private Sub Load_Buttons()
        Dim index As Short
        Dim numButtons As Short
        Dim chromColumn As Boolean
        chromColumn = False
        Dim cccCol As Boolean
        cccCol = False

        If strTypeName Like strColName Or strTypeName Like strIColName Then
            numButtons = 7
            chromColumn = True
        ElseIf strTypeName Like strCCCName Then
            numButtons = 6
            cccCol = True
        Else
            numButtons = 0
        End If
        If numButtons = 0 Then Exit Sub
        ' Adds elements from Count+1 upward, or removes them from the highest index down, so
        ' indexes run 1 to numButtons.
        If numButtons > cmdButtons.Count Then
            For index = cmdButtons.Count + 1 To numButtons
                cmdButtons.Load(index)
            Next
        ElseIf numButtons < cmdButtons.Count Then
            For index = cmdButtons.Count To numButtons + 1 Step -1
                cmdButtons.Unload(index)
            Next
        End If
        Dim Z As Button
        For Each Z In cmdButtons
            With Z
                .Visible = True
                ' Stacks each button below button 1, one pitch of 1.28 button heights per index,
                ' working in twips. Example: button 1 at 10 px with height 25 px puts button 3 at
                ' 10 + 2 × 25 × 1.28 = 74 px, before rounding.
                .Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(cmdButtons(1).Top) + (cmdButtons.GetIndex(Z) - 1) * VB6.PixelsToTwipsY(.Height) * 1.28)

                Select Case cmdButtons.GetIndex(Z)
                    Case 1
                        .Text = "Specify"
                        ToolTip1.SetToolTip(Z, "Modify constant variables")
                    Case 2
                        .Text = "Presets/Initials"
                        ToolTip1.SetToolTip(Z, "Modify default presets/initials in 1st node")
                    Case 3
                        .Text = "Initialize"
                        ToolTip1.SetToolTip(Z, "Copy presets/initials from 1st node to others")
                    Case 4
                        ' The six-button layout has no Results button, so Open, Save and Help each
                        ' sit one slot higher than in the column layout.
                        If chromColumn Then
                            .Text = "Results"
                            ToolTip1.SetToolTip(Z, "Open results table")
                        ElseIf cccCol Then
                            .Text = "Open"
                            ToolTip1.SetToolTip(Z, "Open previously saved column configuration")
                        End If
                    Case 5
                        If chromColumn Then
                            .Text = "Open"
                            ToolTip1.SetToolTip(Z, "Open previously saved column configuration")
                        ElseIf cccCol Then
                            .Text = "Save"
                            ToolTip1.SetToolTip(Z, "Save current column configuration")
                        End If
                    Case 6
                        If chromColumn Then
                            .Text = "Save"
                            ToolTip1.SetToolTip(Z, "Save current column configuration")
                        ElseIf cccCol Then
                            .Text = "Help"
                            ToolTip1.SetToolTip(Z, "Show help")
                        End If
                    Case 7
                        If chromColumn Then
                            .Text = "Help"
                            ToolTip1.SetToolTip(Z, "Show help")
                        End If
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' The getter returns the base value unchanged. The setter stores the value in the base first
    ''' and then raises ControlContextChange.
    ''' </summary>
    Public Overrides Property ControlContext() As Object
        Get
            ControlContext = MyBase.ControlContext
        End Get
        Set(ByVal Value As Object)
            MyBase.ControlContext = Value
            RaiseEvent ControlContextChange()
        End Set
    End Property

    'blocks specific actions
    'combo box handler

    Private Sub cboOptions_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOptions.SelectedIndexChanged
        ' Nothing is written to the flowsheet while IsInitializing is true.
        If IsInitializing Then Exit Sub
        Dim Index As Short = cboOptions.GetIndex(eventSender)
        Try
            Me.fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            With cboOptions(Index)
                Dim var As Object = Flowsheet.Resolve(strName & "." & .Tag)
                ' The combo text is the Like pattern. The variable is written only when its value
                ' does not already match, ignoring case.
                If Not (var.Value Like .Text) Then
                    var.Value = .Text
                End If
                var = Nothing
            End With

            ' Validate_Options reads only combos 0 and 6, so only changes to those re-run it.
            Select Case Index
                Case 0, 6
                    'pde_method
                    Call Validate_Options()
            End Select
            Me.fraMain.Cursor = System.Windows.Forms.Cursors.Default
        Catch
            Me.fraMain.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Error during option change." & VbCrLf & Err.Description & VbCrLf & _
                "Number: " & Err.Number, MsgBoxStyle.Critical + _
                MsgBoxStyle.OKOnly, fraMain.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Records a help context for the combo gaining focus. An index with no case in the applicable
    ''' table leaves lLastHelpID as it was.
    ''' </summary>
    Private Sub cboOptions_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOptions_0.GotFocus, _cboOptions_9.GotFocus, _cboOptions_4.GotFocus, _cboOptions_3.GotFocus, _cboOptions_5.GotFocus, _cboOptions_6.GotFocus, _cboOptions_7.GotFocus, _cboOptions_10.GotFocus, _cboOptions_8.GotFocus
        Dim Index As Short = cboOptions.GetIndex(eventSender)

        Select Case VB.InStr(1, LCase(Me.ControlContext.TypeName), "chrom")
            Case 1
                Select Case Index
                    Case 0
                        lLastHelpID = 254
                    Case 9
                        lLastHelpID = 415
                    Case 3
                        lLastHelpID = 259
                    Case 4
                        lLastHelpID = 268
                    Case 5
                        lLastHelpID = 272
                    Case 6
                        lLastHelpID = 273
                    Case 7
                        lLastHelpID = 278
                    Case 10
                        lLastHelpID = 556
                    Case 8
                        lLastHelpID = 283
                End Select
            Case Else
                Select Case Index
                    Case 0
                        lLastHelpID = 299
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
                    Case 8
                        lLastHelpID = 328
                End Select
        End Select
    End Sub

    'buttons handler
    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        ' The action is chosen by the button's caption, as set by Load_Buttons, not by its index.
        Dim Index As Short = cmdButtons.GetIndex(eventSender)
        Try
            Me.fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim cMaterialBalance As Object, AA As Object
            Select Case cmdButtons(Index).Text

                Case "Specify"
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")

                Case "Presets/Initials"

                    If (strTypeName Like strColName Or strTypeName Like strIColName) Then
                        Simulation.LaunchFormView(ControlContext.GetPath & ".Initials_WC")

                    ElseIf strTypeName Like strCCCName Then
                        ' Variables are updated before the component loop reads their specs.
                        Flowsheet.UpdateVariables()
                        AA = ControlContext.ComponentList.components
                        For Each cMaterialBalance In AA
                            ' For every component in column 1, a spec other than "initial" or
                            ' "rateinitial" is replaced. Fixed beds set "Initial" on C and w at
                            ' index 2. Moving beds set "Rateinitial" on the liquid C(1) and the
                            ' first solid w(1).
                            If strBedType Like "fixed*" Then
                                If Not (ControlContext.Column_(1).C(2, cMaterialBalance).Spec Like "initial" Or _
                                        ControlContext.Column_(1).C(2, cMaterialBalance).Spec Like "rateinitial") Then
                                    ControlContext.Column_(1).C(2, cMaterialBalance).Spec = "Initial"
                                End If

                                If Not (ControlContext.Column_(1).w(2, cMaterialBalance).Spec Like "initial" Or _
                                        ControlContext.Column_(1).w(2, cMaterialBalance).Spec Like "rateinitial") Then
                                    ControlContext.Column_(1).w(2, cMaterialBalance).Spec = "Initial"
                                End If
                            ElseIf strBedType Like "moving*" Then
                                If Not (ControlContext.Column_(1).Material_Balance(cMaterialBalance).C(1).Spec Like "initial" Or _
                                    ControlContext.Column_(1).Material_Balance(cMaterialBalance).C(1).Spec Like "rateinitial") Then
                                    ControlContext.Column_(1).Material_Balance(cMaterialBalance).C(1).Spec = "Rateinitial"
                                End If
                                If Not (ControlContext.Column_(1).Solid_Material_Balance(1, cMaterialBalance).w(1).Spec Like "initial" Or _
                                    ControlContext.Column_(1).Solid_Material_Balance(1, cMaterialBalance).w(1).Spec Like "rateinitial") Then
                                    ControlContext.Column_(1).Solid_Material_Balance(1, cMaterialBalance).w(1).Spec = "Rateinitial"
                                End If
                            End If
                        Next
                        AA = Nothing

                        ' The form depends on both settings: dyn with fixed opens Initials_FCWP,
                        ' dyn with moving opens Initials_MCWP, instan with fixed opens
                        ' Initials_FCW, and instan with moving opens Initials_MCW. Any other pair
                        ' opens no form, but the spec changes above still stay.
                        If strPortType Like "dyn*" Then
                            If strBedType Like "fixed*" Then
                                Simulation.LaunchFormView(ControlContext.GetPath & ".Initials_FCWP")
                            ElseIf strBedType Like "moving*" Then
                                Simulation.LaunchFormView(ControlContext.GetPath & ".Initials_MCWP")
                            End If
                        ElseIf strPortType Like "instan*" Then
                            If strBedType Like "fixed*" Then
                                Simulation.LaunchFormView(ControlContext.GetPath & ".Initials_FCW")
                            ElseIf strBedType Like "moving*" Then
                                Simulation.LaunchFormView(ControlContext.GetPath & ".Initials_MCW")
                            End If
                        End If
                    End If
                Case "Initialize"
                    ControlContext.Initialize_Unit()
                Case "Results"
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Results")
                Case "Help"
                    ' OpenHelp uses HelpID, so the help shown follows the control or tab entered
                    ' last.
                    OpenHelp()
                Case "Open"
                    Open_Spec()
                Case "Save"
                    Save_Spec()
            End Select
            Me.fraMain.Cursor = System.Windows.Forms.Cursors.Default
        Catch
            Me.fraMain.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Error during button click." & VbCrLf & Err.Description & " " & VbCrLf & _
                "Number: " & Err.Number, MsgBoxStyle.Critical + _
                MsgBoxStyle.OKOnly, fraMain.Text)
        End Try
    End Sub

    'special tab events
    Private Sub stbOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles stbOption.SelectedIndexChanged
        Static lStaticLastTab As Short = stbOption.SelectedIndex

        With stbOption
            ' Sets lLastHelpID from the newly selected tab, using the same table HelpID falls back
            ' on. A tab with no case leaves it unchanged.
            Select Case VB.InStr(1, LCase(Me.ControlContext.TypeName), "chrom")
                Case 1
                    Select Case .SelectedIndex
                        Case 0
                            lLastHelpID = 253
                        Case 1
                            lLastHelpID = 258
                        Case 2
                            lLastHelpID = 271
                        Case 3
                            lLastHelpID = 282
                        Case 4
                    End Select
                Case Else
                    'Non-chrom types
                    Select Case .SelectedIndex
                        Case 0
                            lLastHelpID = 298
                        Case 1
                            lLastHelpID = 302
                        Case 2
                            lLastHelpID = 315
                        Case 3
                            lLastHelpID = 326
                    End Select
            End Select
        End With
        lStaticLastTab = stbOption.SelectedIndex
    End Sub

    'text box handler
    Private Sub txtOptions_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptions.Enter
        ' Records help contexts for the text boxes, using a separate table for types that do not
        ' start with "chrom".
        Dim Index As Short = txtOptions.GetIndex(eventSender)
        Select Case VB.InStr(1, LCase(Me.ControlContext.TypeName), "chrom")
            Case 1 'chrom block
                Select Case Index
                    Case 1
                        lLastHelpID = 255
                    Case 2
                        lLastHelpID = 256
                    Case 11
                        ' Zero makes HelpID fall back to the selected tab's value.
                        lLastHelpID = 0
                End Select
            Case Else 'non chrom block
                Select Case Index
                    Case 1
                        lLastHelpID = 300
                    Case 2
                        lLastHelpID = 301
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Escape restores the text from the variable. Enter checks the value for the box's range and
    ''' writes it if it changed. Both keys are swallowed. Any other key passes through to the box,
    ''' although the variable is still resolved on every keypress.
    ''' </summary>
    Private Sub txtOptions_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOptions.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtOptions.GetIndex(eventSender)
        On Error GoTo ValErr
        Dim var As Object
        Me.fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        With Me.txtOptions(Index)
            ' The variable is resolved up front so that Escape, Enter and the error path can all
            ' restore the text from it.
            var = Flowsheet.Resolve(strName & "." & .Tag)
            Select Case KeyAscii
                Case 27
                    .Text = var.Value
                    'escape key pressed
                    KeyAscii = 0
                Case 13
                    'enter pressed
                    If IsNumeric(.Text) Then
                        Select Case Index
                            Case 1 'layers
                                ' CShort raises an error above 32767, which goes to ValErr.
                                If CDbl(.Text) >= 4 And CShort(.Text) >= 4 Then
                                    If var.Value <> .Text Then
                                        var.Value = .Text
                                    End If
                                Else
                                    ' The flag is raised only while the message box is open, then
                                    ' cleared once the old value is restored.
                                    txtBoxLeaveHandled = True
                                    MsgBox("You must be 4 or more" & vbCrLf & _
                                        "nodes in a layer", MsgBoxStyle.Exclamation + _
                                        MsgBoxStyle.OKOnly, fraMain.Text)
                                    .Text = var.Value
                                    txtBoxLeaveHandled = False
                                End If
                            Case 2 'collocation points
                                ' Example: "5" is written, while "8" or "2" shows the message and
                                ' restores the variable's value.
                                If CDbl(.Text) >= 3 And CDbl(.Text) <= 7 Then
                                    If var.Value <> .Text Then
                                        var.Value = .Text
                                    End If
                                Else
                                    txtBoxLeaveHandled = True
                                    MsgBox("You must have between 3 and 7" & vbCrLf & _
                                        "collocation points", MsgBoxStyle.Exclamation + _
                                        MsgBoxStyle.OKOnly, fraMain.Text)
                                    .Text = var.Value
                                    txtBoxLeaveHandled = False
                                End If
                            Case 11 'npart
                                If CDbl(.Text) >= 4 And CShort(.Text) >= 4 Then
                                    If var.Value <> .Text Then
                                        var.Value = .Text
                                    End If
                                Else
                                    txtBoxLeaveHandled = True
                                    MsgBox("You must be 4 or more" & vbCrLf & _
                                        "nodes in a particle", MsgBoxStyle.Exclamation + _
                                        MsgBoxStyle.OKOnly, fraMain.Text)
                                    .Text = var.Value
                                    txtBoxLeaveHandled = False
                                End If
                            Case Else
                                ' Other boxes accept any numeric text without a range check.
                                If var.Value <> .Text Then
                                    var.Value = .Text
                                End If
                        End Select
                    Else
                        txtBoxLeaveHandled = True
                        MsgBox("The value you have entered is not numeric", MsgBoxStyle.Exclamation + _
                            MsgBoxStyle.OKOnly, fraMain.Text)
                        .Text = var.Value
                        txtBoxLeaveHandled = False
                    End If
                    'return key pressed
                    KeyAscii = 0
            End Select
            var = Nothing
        End With
        Me.fraMain.Cursor = System.Windows.Forms.Cursors.Default
        GoTo EventExitSub
ValErr:
        ' Reached on any error, including a failed Resolve or conversion. The text is restored
        ' only if the variable had been resolved.
        txtBoxLeaveHandled = True
        MsgBox("Error during value change." & VbCrLf & Err.Description & VbCrLf & _
            "Number: " & Err.Number, MsgBoxStyle.Critical + _
            MsgBoxStyle.OKOnly, fraMain.Text)
        If var IsNot Nothing Then txtOptions(Index).Text = var.Value
        txtBoxLeaveHandled = False
        Me.fraMain.Cursor = System.Windows.Forms.Cursors.Default
EventExitSub:
        ' Both the normal path and the error path end here. A KeyAscii of 0 becomes Handled, so
        ' the box never receives the Escape or Enter; other characters are passed back unchanged.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Leaving boxes 1, 2 or 11 acts like pressing Enter, so the entry is committed or reverted
    ''' even without the key. This is skipped while a validation message holds focus.
    ''' </summary>
    Private Sub txtOptions_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtOptions_1.LostFocus, _txtOptions_2.LostFocus, _txtOptions_11.LostFocus
        If txtBoxLeaveHandled Then Exit Sub
        Call txtOptions_KeyPress(eventSender, New System.Windows.Forms.KeyPressEventArgs(CChar(ChrW(13))))
    End Sub

    'generic
    Protected Overrides Sub UserControl_Show()
        ' Nothing is built without a context. StartUp must run first because the button layout,
        ' value loading and validation all read the fields it sets.
        If ControlContext Is Nothing Then Exit Sub

        Call StartUp()
        Call Load_Buttons()
        Call Load_Values()
        Call Validate_Options()
    End Sub

    ''' <summary>
    ''' Any failure in CallHelp2 is reported through DisplayError instead of being raised to the
    ''' caller.
    ''' </summary>
    Public Overrides Sub OpenHelp()
        Try
            CallHelp2(ControlContext, strHelpFile, HelpID, strHelpWin)
        Catch
            DisplayError("OpenHelp")
        End Try
    End Sub

End Class
