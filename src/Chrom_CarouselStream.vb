''' <summary>
''' Lets the user pick a column in two drop-downs and open a configuration view for the transfer
''' between the rotary valve and that column, in either direction. Whenever the control is shown or
''' becomes visible with a context set, both lists are refilled with 1 through the context's column
''' count and reset to "1". Each button's index chooses the direction and the list that supplies the
''' column.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(Chrom_CarouselStream), "Chrom_CarouselStream.ToolboxBitmap"), System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_CarouselStream")> Public Class Chrom_CarouselStream
    Inherits UserControlBase

    Private Sub Load_Values()
        Try
            cboColumn(0).Items.Clear()
            cboColumn(1).Items.Clear()

            Dim nColumn As Integer
            ' If Number_Columns is zero or less, the loop adds nothing, yet both texts are still
            ' set to "1".
            For nColumn = 1 To ControlContext.Number_Columns.Value
                cboColumn(0).Items.Add(CStr(nColumn))
                cboColumn(1).Items.Add(CStr(nColumn))
            Next

            cboColumn(0).Text = "1"
            cboColumn(1).Text = "1"

        Catch ex As Exception
            MsgBox("Error occured during value load." & vbNewLine & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
            Exit Sub
        End Try
    End Sub

    Protected Overrides Sub UserControl_Show()
        If ControlContext Is Nothing Then Exit Sub

        System.Windows.Forms.Application.DoEvents()

        Load_Values()
    End Sub

    Private Sub Chrom_CarouselStream_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible = True AndAlso ControlContext IsNot Nothing Then
            Load_Values()
        End If
    End Sub

    Private Sub cmdColumn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColumn.Click
        ' Index 0 pairs with cboColumn(0) for valve-to-column, index 1 with cboColumn(1) for
        ' column-to-valve; any other index returns without action.
        Dim Index As Short = cmdColumn.GetIndex(eventSender)
        Dim FromTo As String

        Select Case Index
            Case 0
                FromTo = "S_RotaryValve_Column"
            Case 1
                FromTo = "S_Column_RotaryValve"
            Case Else
                Exit Sub
        End Select

        ' With path "X", index 1 and list text "3", this opens
        ' "X.S_Column_RotaryValve(3).Configure".
        Simulation.LaunchFormView((ControlContext.GetPath & "." & FromTo & "(" & cboColumn.Item(Index).Text & ").Configure"))
    End Sub

    Public Overrides Sub OpenHelp()
    End Sub
End Class
