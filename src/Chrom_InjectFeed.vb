' Provides the editor panel for a batch injection chromatography feed. When the control is shown,
' it checks the flowsheet's topology and then loads the feed specification list into a combo box.
' The topology check may switch the global Reporting flag off, and that flag decides whether the
' accumulation button is enabled. Selecting a combo entry writes the choice back to FeedSpec. The
' three open buttons each launch a form view at the context path plus a fixed suffix.
Option Compare Text
<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_InjectFeed"), System.Drawing.ToolboxBitmap(GetType(Chrom_InjectFeed), "Chrom_InjectFeed.ToolboxBitmap")> Partial Public Class Chrom_InjectFeed
    Inherits UserControlBase

    Public Event ControlContextChange()

    Private blReporting As Boolean

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            ' InStr returning 1 means TypeName starts with "chrom", compared case-insensitively.
            ' For example, "ChromColumn" gives 149, while "InjectColumn" gives 219.
            If InStr(1, LCase(ControlContext.TypeName), "chrom", CompareMethod.Text) = 1 Then
                Return 149
            Else
                Return 219
            End If
        End Get
    End Property

    Private Sub Load_Values()
        ' Reads the flag after Check_Topology has run, so a failed check always leaves the
        ' accumulation button disabled.
        blReporting = CBool(ControlContext.Application.Simulation.Flowsheet.Global.Reporting.Value)
        Dim obj As Object

        obj = Me.ControlContext
        With obj
            ' Clearing first stops entries from piling up when the control is shown again.
            cboFeedSpec.Items.Clear()
            For Each o In .FeedSpec.ValidValues
                cboFeedSpec.Items.Add(o)
            Next
            cboFeedSpec.Text = .FeedSpec.Value
        End With
        obj = Nothing

        cmdOpenAcc.Enabled = blReporting
    End Sub

    Private Sub Check_Topology()
        With ControlContext.Application.Simulation.Flowsheet
            ' A flowsheet with three or more streams is rejected outright, and the per-stream
            ' connection check is skipped.
            If .Streams.Count > 2 Then
                MsgBox("This flowsheet is not suitable for" & vbCrLf & _
                "batch injection chromatography", MsgBoxStyle.Critical, fraMain.Text)
                ' Under Option Compare Text this Like test ignores case, so "FALSE" is left
                ' untouched and only a truthy value is rewritten.
                If Not .Global.Reporting.Value Like "false" Then .Global.Reporting.Value = "False"
            Else
                For Each stm In .Streams
                    If stm.InputConnected And stm.OutputConnected Then

                    Else
                        MsgBox("Stream " & stm.Name & " has either an unconnected" & vbCrLf & "source or destination", MsgBoxStyle.Critical, fraMain.Text)
                        If Not .Global.Reporting.Value Like "false" Then .Global.Reporting.Value = "False"
                        ' Only the first unconnected stream is reported.
                        Exit For
                    End If
                Next
            End If
        End With
        ' Runs whether or not the checks above passed.
        BaseGlobalCheck(ControlContext.Application.Simulation.Flowsheet)
    End Sub

    Public Overrides Property ControlContext() As Object
        Get
            ControlContext = MyBase.ControlContext
        End Get
        Set(ByVal Value As Object)
            MyBase.ControlContext() = Value
            ' Raised after the base value is stored, so handlers read the new context.
            RaiseEvent ControlContextChange()
        End Set
    End Property

    Private Sub cboFeedSpec_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFeedSpec.SelectedIndexChanged
        If IsInitializing Then Return
        fraMain.Cursor = Cursors.WaitCursor
        ' Writes only on a change, which avoids a redundant assignment when the combo is loaded
        ' with the current value.
        If Not ControlContext.FeedSpec.Value Like cboFeedSpec.Text Then
            ControlContext.FeedSpec.Value = cboFeedSpec.Text
        End If
        fraMain.Cursor = Cursors.Default
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        OpenHelp()
    End Sub
    Private Sub cmdOpenAcc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpenAcc.Click

        fraMain.Cursor = Cursors.WaitCursor

        ControlContext.Application.Simulation.LaunchFormView(ControlContext.GetPath & ".Accumulation")
        fraMain.Cursor = Cursors.Default
    End Sub
    Private Sub cmdOpenResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpenResults.Click


        fraMain.Cursor = Cursors.WaitCursor

        ControlContext.Application.Simulation.LaunchFormView(ControlContext.GetPath & ".Results")
        fraMain.Cursor = Cursors.Default
    End Sub

    Private Sub cmdOpenSpecify_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpenSpecify.Click


        fraMain.Cursor = Cursors.WaitCursor

        ControlContext.Application.Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
        fraMain.Cursor = Cursors.Default
    End Sub



    Protected Overrides Sub UserControl_Show()
        If ControlContext Is Nothing Then Exit Sub
        ' Check_Topology must come before Load_Values so that any Reporting reset is visible when
        ' blReporting is read.
        Call Check_Topology()
        Load_Values()
    End Sub

    Private Structure AMVar
        Dim Value As Double
        Dim Units As String
    End Structure

End Class
