' Loads a saved configuration from a binary file and applies its values to the flowsheet objects
' under this control's path, and also maps the selected tab to a help ID. Open_Spec checks the
' header and version records, then reads the saved component names and value records into CompList
' and PassVar. It logs every record before writing changed values back. Refresh_Values runs only
' if something changed. Option Compare Text makes the = and Like comparisons here
' case-insensitive.
Option Compare Text

Imports ChromShared
Imports ChromShared.SupportedDataHandling
Imports System.Math
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Chrom_Layer2
	Inherits UserControlBase

	'****************************************************************************************
	'* File Name:			Chrom_Layer2.vb
	'* Purpose:				This file contains the general input data functionality
	'*						for the chromatographic control.
	'****************************************************************************************

	'Required by the Component Designer

#Region " Control Context Change handling "

    '*** Don't change this string, it used to save and load configurations

    'Must define these as context changes go

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            ' A stored help ID takes precedence over the tab mapping.
            If lLastHelpID <> 0 Then Return lLastHelpID
            ' An index outside 0 to 5 matches no case, so the property returns the Integer default
            ' of 0.
            Select Case stbOption.SelectedIndex
                Case 0
                    Return 253
                Case 1
                    Return 258
                Case 2
                    Return 271
                Case 3
                    Return 282
                Case 4 'support for mixer
                    Return 1004
                Case 5
                    Return 1
            End Select
        End Get
    End Property


#End Region


    Private Sub Open_Spec()
        ' Any runtime error jumps to error_handler, which closes the file if a handle was
        ' assigned, restores the cursor and reports the error number.
        On Error GoTo error_handler
        Dim lCount As Integer
        Dim l, lhandle As Integer
        Dim CycleNum As Integer
        Dim GotOne2 As Object
        Dim vPropName As String
        Dim vStreamName As String
        ' Each string record is read as exactly 75 characters, so values are padded and must be
        ' trimmed before comparison.
        Dim FixStr As New VB6.FixedLengthString(75)
        Dim GotOne, ChangesMade1, ChangesMade2 As Boolean

        'added 3/6/07
        With cdgMainOpen
            .Title = "Open Configuration"
            .Filter = strFilter
            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True
            .CheckPathExists = True
            ' Nothing is read or changed when the user cancels the dialog.
            If .ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

                vStreamName = .FileName
                ' The control's context path is the prefix used to resolve each saved variable
                ' name.
                vPropName = ControlContext.GetPath

                lhandle = FreeFile()
                ReDim PassVar(1)

                'Open the file for reading.
                FileOpen(lhandle, vStreamName, OpenMode.Binary, OpenAccess.Read)
                'First check to see if we opened the correct type of file
                FileGet(lhandle, FixStr.Value)
                ' The first record must match the application name, or the file is rejected before
                ' anything is changed.
                If Not (Trim(FixStr.Value) Like Application.Name) Then
                    MsgBox("The Saved information was created" & vbCrLf & "by a different application." & vbCrLf & vbCrLf & "Open terminated!", MsgBoxStyle.Exclamation, fraMain.Text)
                    FileClose(lhandle)
                    Exit Sub
                End If
                'Next, check the version of saved document
                FileGet(lhandle, FixStr.Value)
                ' A version record matching "10.0-*" is refused.
                If Trim(FixStr.Value) Like "10.0-*" Then
                    MsgBox("The Saved information was created by a" & vbCrLf & "different version of the application." & vbCrLf & vbCrLf & "Open terminated!", MsgBoxStyle.Exclamation, fraMain.Text)
                    FileClose(lhandle)
                    Exit Sub
                End If

                ' Records must be read in the order written: header, version, component count and
                ' names, then value count and value records.
                FileGet(lhandle, CycleNum)

                ' CompList and PassVar are used from index 1, so index 0 stays unused and a count
                ' of 0 skips each loop.
                ReDim CompList(CycleNum)

                For l = 1 To CycleNum
                    'Fill array CompList with names of components saved in file
                    FileGet(lhandle, FixStr.Value)
                    CompList(l) = FixStr.Value
                Next

                ' A component missing from the current list only raises a warning, and loading
                ' continues.
                For l = 1 To CycleNum
                    GotOne = False
                    For Each GotOne2 In ControlContext.ComponentList.components
                        If Trim(CompList(l)) Like GotOne2 Then
                            GotOne = True
                        End If
                    Next
                    If Not GotOne Then
                        MsgBox("The current component list does" & vbCrLf & "not contain: " _
                        & Trim(CompList(l)) & "!", MsgBoxStyle.Exclamation, fraMain.Text)

                    End If
                Next
                FileGet(lhandle, lCount)
                ReDim PassVar(lCount)
                For l = 1 To lCount
                    FileGet(lhandle, PassVar(l))
                Next
                ' The file is closed before any flowsheet value is touched.
                FileClose(lhandle)

                ' Every loaded record is logged, changed or not, before values are applied.
                For l = 1 To lCount
                    If Not PassVar(l).IsParameter Then
                        Application.Msg("Name: " & Trim(PassVar(l).Name_Renamed) & " / Is parameter: " & PassVar(l).IsParameter & " / Numerical value: " & PassVar(l).NumericValue & " / UOM: " & Trim(PassVar(l).UOM))
                    Else
                        Application.Msg("Name: " & Trim(PassVar(l).Name_Renamed) & " / Is parameter: " & PassVar(l).IsParameter & " / String value: " & PassVar(l).StringValue)
                    End If
                Next l

                Application.Msg(" ")
                ChangesMade2 = False

                For l = 1 To lCount
                    With PassVar(l)

                        'Reset the found flag...
                        ChangesMade1 = False

                        ' The object is found by joining the context path and the trimmed saved
                        ' name with a dot, for example "path.pde_method".
                        GotOne2 = Flowsheet.Resolve(vPropName & "." & Trim(.Name_Renamed))
                        If Not ChangesMade1 Then
                            ' Numeric records update only visible objects, and hidden ones are
                            ' skipped silently.
                            If Not .IsParameter And Not GotOne2.IsHidden Then
                                ' The current value is read in the saved unit, so the comparison
                                ' is made in the same unit as the stored number.
                                If GotOne2.Value(Trim(.UOM)) <> .NumericValue Then
                                    GotOne2.Value(Trim(.UOM)) = .NumericValue
                                    If Not (GotOne2.Units = Trim(.UOM)) Then
                                        GotOne2.Units = Trim(.UOM)
                                    End If
                                    ChangesMade2 = True
                                    Application.Msg("Resolved modified variable " & Trim(.Name_Renamed) & " is: " & GotOne2.GetPath & " / Value: " & CStr(.NumericValue) & " " & Trim(.UOM))
                                End If
                            Else
                                If Not GotOne2.IsHidden Then
                                    ' The object's current value serves as the Like pattern, so an
                                    ' equal string causes no write.
                                    If Not Trim(.StringValue) Like GotOne2.Value Then
                                        ' For a moving bed, a saved pde_method that neither starts
                                        ' with CDS nor ends with UDS1 is replaced by UDS1. For
                                        ' example, "ABC" becomes "UDS1", while "CDS2" is kept.
                                        If ((Not Trim(.StringValue) Like "CDS*") And _
                                            (Not Trim(.StringValue) Like "*UDS1")) And _
                                            (strBedType Like "moving*") And _
                                            (Trim(.Name_Renamed) Like "pde_method") Then
                                            .StringValue = "UDS1"
                                        End If 'in order to support CDS selection for moving bed
                                        GotOne2.Value = Trim(.StringValue)
                                        ChangesMade2 = True
                                        Application.Msg("Resolved modified parameter " & Trim(.Name_Renamed) & " is: " & GotOne2.GetPath & " / Value: " & Trim(.StringValue))
                                    End If
                                End If
                            End If

                        End If
                    End With
                    ' The resolved object reference is released before the next record is
                    ' processed.
                    GotOne2 = Nothing
                Next l
                ' A blank log line separates the change messages only when at least one value was
                ' written.
                If ChangesMade2 Then
                    Application.Msg(" ")
                End If
                If ChangesMade2 Then
                    ' Displayed values are reloaded only after an actual change, avoiding a
                    ' refresh when the file matches the current state.
                    Refresh_Values()
                End If
                fraMain.Cursor = System.Windows.Forms.Cursors.Default
            End If

        End With
        Exit Sub

error_handler:
        ' Closes the file if a handle had been assigned.
        If lhandle <> 0 Then FileClose(lhandle)
        fraMain.Cursor = System.Windows.Forms.Cursors.Default

        MsgBox("Serious error in file handling." & vbCrLf & Err.Description _
         & " " & vbCrLf & "Number: " & Err.Number, MsgBoxStyle.Critical, _
        "Open Configuration")

    End Sub


End Class
