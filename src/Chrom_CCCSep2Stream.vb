Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports ChromShared.General

''' <summary>
''' Lets the user pick a port number for each column direction and, for rotary valves, a rotary
''' port, then opens that item's configuration view.
''' </summary>
<ProgId("VALDETOR380.Chrom_CCCSep2Stream"), _
 System.Drawing.ToolboxBitmap(GetType(Chrom_CCCSep2Stream), "Chrom_CCCSep2Stream.ToolboxBitmap")> _
Public Class Chrom_CCCSep2Stream
    Inherits UserControlBase

    Private Const strHelpFile As String = "chmref"

    ''' <summary>
    ''' Rebuilds every port dropdown from the context's port count; clearing first stops repeated
    ''' calls from showing and visibility changes from adding duplicate entries.
    ''' </summary>
    Private Sub Load_Values()
        Try
            cboColumn(0).Items.Clear()
            cboColumn(1).Items.Clear()
            cboRotary(0).Items.Clear()

            Dim i As Integer
            For i = 1 To ControlContext.Number_Ports.Value
                cboColumn(0).Items.Add(CStr(i))
                cboColumn(1).Items.Add(CStr(i))
            Next i
            ' The text is set to "1" even when the port count is zero and no items were added.
            cboColumn(0).Text = "1"
            cboColumn(1).Text = "1"

            ' Case-insensitive substring test, so a valve type such as "Rotary Valve" enables the
            ' rotary controls.
            If ControlContext.Valve_Type.Value.ToString.ToLower.Contains("rotary") = False Then
                fraRotary.Enabled = False
                lblRotary(0).Enabled = False
                cboRotary(0).Text = "n/a"
                cboRotary(0).Enabled = False
                cmdRotary(0).Enabled = False
            Else
                fraRotary.Enabled = True
                lblRotary(0).Enabled = True
                cboRotary(0).Enabled = True
                cmdRotary(0).Enabled = True

                For i = 1 To ControlContext.Number_Ports.Value
                    cboRotary(0).Items.Add(CStr(i))
                Next i
                cboRotary(0).Text = "1"
            End If

        Catch
            ' On any failure, shows the error with its number under the main frame's title and
            ' skips the remaining steps.
            MsgBox("Error occured during value load." & vbCrLf & Err.Description & vbCrLf & "Number: " & Err.Number, vbOKOnly + vbCritical, fraMain.Text)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns quietly until a context is attached, since every value comes from it.
    ''' </summary>
    Protected Overrides Sub UserControl_Show()
        If ControlContext Is Nothing Then Exit Sub
        Application.DoEvents()
        Load_Values()
    End Sub
    Private Sub Chrom_CCCSep2Stream_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True AndAlso ControlContext IsNot Nothing Then Load_Values()

    End Sub
    Private Sub cmdColumn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColumn.Click
        Dim Index As Short = cmdColumn.GetIndex(eventSender)
        If Index = 0 Then
            ' With a path of "Sys" and port "3" selected, this opens
            ' "Sys.Port_Column(3).Configure"; index 1 builds the same path with Column_Port
            ' instead.
            Simulation.LaunchFormView(ControlContext.GetPath & "." & CStr("Port_Column") & "(" & cboColumn(Index).Text & ").Configure")
        ElseIf Index = 1 Then
            Simulation.LaunchFormView(ControlContext.GetPath & "." & CStr("Column_Port") & "(" & cboColumn(Index).Text & ").Configure")
        End If
    End Sub
    Private Sub cmdRotary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRotary.Click
        Dim Index As Short = cmdRotary.GetIndex(eventSender)
        If Index = 0 Then
            Dim ControlName As String = "Rotary_Port"
            ' Uses the same path pattern as the column buttons, keyed by the rotary dropdown's
            ' text, which reads "n/a" only when this button is disabled.
            Simulation.LaunchFormView(ControlContext.GetPath & "." & CStr(ControlName) & "(" & cboRotary(Index).Text & ").Configure")
        End If
    End Sub

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            Return 1055
        End Get
    End Property
    Public Overrides Sub OpenHelp()

        Try
            ' Passes the fixed help ID and file name to the help routine; any failure is reported
            ' through DisplayError under the name OpenHelp.
            CallHelp2(ControlContext, strHelpFile, HelpID, strHelpWin)
        Catch
            DisplayError("OpenHelp")
        End Try
    End Sub
End Class
