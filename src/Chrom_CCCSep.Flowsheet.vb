' Gathers the blocks of the surrounding flowsheet and this unit's inlet and outlet connections
' into BlockInfo, then uses that collection to drive the port editor list, the flow and pressure
' spec check boxes, the port-assignment checks and the transfer of port numbers to and from the
' unit's variables. Examine_Flowsheet must run first, because it sets sMyName, the type filters
' and each block's streams, and every other routine except Reset_Accumulation reads these. Each
' stream carries an initial port, which is checked, corrected and written back, and a current
' port, which is read from the unit's port maps. Option Compare Text makes every Like and = on
' strings here case-insensitive.
Option Compare Text
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class Chrom_CCCSep
    Inherits UserControlBase

    'Required by the Control Designer

    Private Sub Reset_Accumulation()
        ' Zeroes the running totals of every feed or product block: the plain and C-prefixed
        ' material, energy and per-component totals, and both average compositions for each
        ' component in the block's component list.
        Dim objBlock, objComp As Object

        'Reset all accumulators
        For Each objBlock In Flowsheet.Blocks
            ' The type name is lowercased before matching, and the Select Case comparison is also
            ' case-insensitive under Option Compare Text.
            Select Case LCase(objBlock.TypeName)
                Case sProdUnitType, sFeedUnitType
                    objBlock.Total_Material.Value = 0                            ' reset totalization accumulator
                    objBlock.Total_Energy.Value = 0                         ' reset totalization accumulator
                    objBlock.CTotal_Material.Value = 0                            ' reset totalization accumulator
                    objBlock.CTotal_Energy.Value = 0                         ' reset totalization accumulator
                    For Each objComp In objBlock.ComponentList.components       ' reset total component variable values
                        objBlock.Total_Component(objComp).Value = 0           ' reset totalization accumulator
                        objBlock.CTotal_Component(objComp).Value = 0           ' reset totalization accumulator
                        objBlock.Average_Composition(objComp).Value = 0       ' reset totalization accumulator
                        objBlock.CAverage_Composition(objComp).Value = 0       ' reset totalization accumulator
                    Next
            End Select
        Next
    End Sub

    Private Sub Display_External_Spec()
        ' lngTag counts fixed flow specs, lngP counts fixed pressure specs, lngIndex is the next
        ' free check-box slot, and lngUnPrtCnt counts blocks that get no check box.
        Dim lngTag, lngP, lngIndex, lngUnPrtCnt As Short
        Dim chkBox As Windows.Forms.CheckBox
        Dim objBlock As Block

        'turn off all check-boxes
        For Each chkBox In chkFSpec
            chkBox.Visible = False
        Next chkBox
        For Each chkBox In chkPSpec
            chkBox.Visible = False
        Next chkBox

        lngP = 0
        lngTag = 0
        lngIndex = 0
        lngUnPrtCnt = 0
        ' ExternalTypes is set by Examine_Flowsheet, so this listing depends on that routine
        ' having run first.
        For Each objBlock In BlockInfo                                         ' find all units that can be spec'd
            ' Matches the type name as a substring of the external-types list; matching blocks
            ' take consecutive slots, so a non-matching block leaves no gap.
            If BlockInfo.ExternalTypes Like "*" & objBlock.TypeName_Renamed & "*" Then
                With chkFSpec.Item(lngIndex)                                   ' show flow spec item
                    .Visible = True
                    .Text = objBlock.Name
                    If objBlock.FlowSpec Like "fixed" Then   'set check state
                        .CheckState = CheckState.Checked
                        lngTag = lngTag + 1
                    Else
                        .CheckState = CheckState.Unchecked
                    End If
                End With
                With chkPSpec.Item(lngIndex)                                   ' show press spec item
                    .Visible = True
                    .Text = objBlock.Name
                    If objBlock.PressSpec Like "fixed" Then  'set check state
                        .CheckState = CheckState.Checked
                        lngP = lngP + 1
                    Else
                        .CheckState = CheckState.Unchecked
                    End If
                End With
                ' Flow and pressure boxes share one index, so slot n of both arrays belongs to the
                ' same block.
                lngIndex = lngIndex + 1
            Else
                lngUnPrtCnt = lngUnPrtCnt + 1
            End If
        Next

        'Special pump case - outlet press spec
        With chkPSpec.Item(20)
            .Text = "Recycle pump outlet"
            .Visible = True
            If ControlContext.Recycle_Pressure.Spec Like "fixed" Then  'set check state
                .CheckState = CheckState.Checked
                lngP = lngP + 1
            Else
                .CheckState = CheckState.Unchecked
            End If
        End With

        'Display appropriate tab
        If lngTag < BlockInfo.Count - lngUnPrtCnt - 2 Then
            If stbMain.SelectedIndex <> 1 Then stbMain.SelectedIndex = 1
        ElseIf lngTag < BlockInfo.Count - lngUnPrtCnt - 1 Then
            If stbMain.SelectedIndex <> 1 Then stbMain.SelectedIndex = 1
        ElseIf lngTag = BlockInfo.Count - lngUnPrtCnt Then
            If stbMain.SelectedIndex <> 1 Then stbMain.SelectedIndex = 1
        End If

        'Display appropriate tab
        If lngP < 1 Then
            If stbMain.SelectedIndex <> 1 Then stbMain.SelectedIndex = 1
        ElseIf lngP = 2 Then
            If stbMain.SelectedIndex <> 1 Then stbMain.SelectedIndex = 1
        ElseIf lngP > 2 Then
            If stbMain.SelectedIndex <> 1 Then stbMain.SelectedIndex = 1
        End If
    End Sub

    Private Sub Examine_Flowsheet()
        ' Collect every other block of the flowsheet, with its specs and the streams that join it
        ' to this unit, and offer those streams in the port editor
        Try
            Dim oBlock As Object
            Dim sStream As Object
            Dim blk As Block
            Dim str As Stream

            ' sMyName prefixes every variable path resolved later, as in Name.IniIn("stream").
            sMyName = ControlContext.Name
            BlockInfo.Clear()
            BlockInfo.AccumTypes = sAccumTypes
            BlockInfo.ExternalTypes = sExternalTypes
            For Each oBlock In Flowsheet.Blocks
                ' Paths are compared rather than names, so only this unit itself is left out of
                ' BlockInfo.
                If oBlock.GetPath <> ControlContext.GetPath Then
                    ' Only the external units have the flow and pressure specs of the specs tab
                    If sExternalTypes Like "*" & oBlock.TypeName & "*" Then
                        BlockInfo.Add(oBlock.Name, oBlock.TypeName, oBlock.flowrate.Spec, oBlock.Pressure.Spec)
                    Else
                        BlockInfo.Add(oBlock.Name, oBlock.TypeName, "", "")
                    End If
                End If
            Next oBlock

            ' Inlet streams belong to the block at their source, outlet streams to the block at
            ' their destination
            iNumIn = ControlContext.Process_In.ConnectionSet.Value.Count
            For Each sStream In ControlContext.Process_In.ConnectionSet.Value
                ' Each stream is stored with its name, direction, the value of this unit's
                ' initial-port variable and the value of its current-port variable for that
                ' stream, and then its name again.
                BlockInfo.Item(Flowsheet.Streams(sStream).InputBlockName).Streams.Add(sStream, sIn, _
                    Flowsheet.Resolve(sMyName & "." & sIniIn & "(""" & sStream & """)").Value, _
                    Flowsheet.Resolve(sMyName & "." & sCurIn & "(""" & sStream & """)").Value, sStream)
            Next sStream
            iNumOut = ControlContext.Process_Out.ConnectionSet.Value.Count
            For Each sStream In ControlContext.Process_Out.ConnectionSet.Value
                BlockInfo.Item(Flowsheet.Streams(sStream).OutputBlockName).Streams.Add(sStream, sOut, _
                    Flowsheet.Resolve(sMyName & "." & sIniOut & "(""" & sStream & """)").Value, _
                    Flowsheet.Resolve(sMyName & "." & sCurOut & "(""" & sStream & """)").Value, sStream)
            Next sStream

            ' The port editor offers these streams; it is refilled only while closed, and the
            ' refill is no choice of the user's
            If Not cboPort.Visible Then
                ' The flag is cleared before the list is rebuilt; the existing comment above
                ' explains that this refill is not treated as a user's choice.
                raiseCboPortSelectedIndexChanged = False
                cboPort.Items.Clear()
                ' The unconnected entry always comes first, followed by one entry per stream made
                ' from its block name, sSep and direction.
                cboPort.Items.Add(sUnCon)
                For Each blk In BlockInfo
                    For Each str In blk.Streams
                        cboPort.Items.Add(blk.Name & sSep & str.Direction)
                    Next str
                Next blk
            End If
        Catch ex As Exception
            ' Inside the Catch the Err object holds the exception's description and number, which
            ' the message shows.
            MsgBox("Error occured during flowsheet examination." & vbCrLf & _
            Err.Description & vbCrLf & _
            "Number: " & CStr(Err.Number), vbCritical, fraMain.Text)
        End Try
    End Sub

    Private Sub Check_For_Port_1()
        ' The first port of the unit must take an inlet stream
        Dim objBlock As Block
        Dim objStream As Stream

        For Each objBlock In BlockInfo
            For Each objStream In objBlock.Streams
                ' Only the initial port is checked, so a stream whose current port is 1 does not
                ' satisfy this test; the direction test is case-insensitive.
                If objStream.Direction Like sIn And objStream.InitialPort = 1 Then Exit Sub
            Next objStream
        Next objBlock
        ' Reaching this line means no stream matched, and the message only warns; nothing is
        ' changed.
        MsgBox("No inlet stream is" & vbNewLine & "connected to port 1!" & vbNewLine & vbNewLine & _
            "Please correct.", MsgBoxStyle.Exclamation, "Check Port 1")
    End Sub

    Private Sub Check_Port_Assignment()
        'Run some sanity checks on the port assignments
        Try
            Dim bCheck, bChange As Boolean
            Dim lngCntr As Short
            Dim objBlock1, objBlock2 As Block
            Dim objStream1, objStream2 As Stream

            bChange = False
            'First check for inlet or outlet port assignments > number of layers
            For Each objBlock1 In BlockInfo
                For Each objStream1 In objBlock1.Streams
                    ' A port above iNumLayers is moved to the highest port that no stream of
                    ' either direction uses.
                    If objStream1.InitialPort > iNumLayers Then
                        bChange = True
                        ' Example: with iNumLayers = 4, a stream on port 6, and ports 4 and 3
                        ' taken, the search skips 4 and 3 and assigns port 2.
                        For lngCntr = iNumLayers To 1 Step -1
                            bCheck = True
                            For Each objBlock2 In BlockInfo                       'test for any available cavity
                                For Each objStream2 In objBlock2.Streams
                                    If objStream2.InitialPort = lngCntr Then
                                        bCheck = False
                                        Exit For
                                    End If
                                Next objStream2
                                If Not bCheck Then Exit For
                            Next objBlock2
                            If bCheck Then                                        'assign open port 
                                objStream1.InitialPort = lngCntr
                                Exit For
                            ElseIf Not bCheck And lngCntr = 1 Then
                                objStream1.InitialPort = 0                        'reset stream port on error
                                MsgBox("There are no free ports" & vbCrLf & "to connect with", vbCritical, fraMain.Text)
                            End If
                        Next lngCntr
                    End If
                Next objStream1
            Next objBlock1

            'Then check for duplicate assignments
            For Each objBlock1 In BlockInfo
                For Each objStream1 In objBlock1.Streams
                    For Each objBlock2 In BlockInfo
                        For Each objStream2 In objBlock2.Streams
                            ' Skips comparing a stream with itself, judged by both the block name
                            ' and the stream name.
                            If Not (objBlock1.Name Like objBlock2.Name And _
                            objStream1.Name Like objStream2.Name) Then
                                ' Port 0 means unassigned and is never counted as a duplicate; two
                                ' streams clash only when both direction and port match.
                                If objStream1.InitialPort <> 0 And _
                                objStream2.InitialPort = objStream1.InitialPort And _
                                objStream2.Direction = objStream1.Direction Then
                                    ' The stream met later in BlockInfo order loses its port, and
                                    ' because its port is then 0, it cannot later clear the stream
                                    ' that kept the port.
                                    objStream2.InitialPort = 0                'reset stream port on error
                                    bChange = True
                                End If
                            End If
                        Next objStream2
                    Next objBlock2
                Next objStream1
            Next objBlock1

            ' Corrections are applied to the unit and reported only after both passes have
            ' finished, so the user gets a single message.
            If bChange Then
                Call BuildPortTable()
                Call Transmit_Port_Positions()
                MsgBox("Invalid port assignments where found." & vbCrLf & _
                    "Corrective action was taken." & vbCrLf & vbCrLf & _
                    "Please check new port assignments!", vbInformation, fraMain.Text)
            End If
        Catch ex As Exception
            MsgBox("Error occured during assignment check." & vbCrLf & _
            Err.Description & vbCrLf & _
            "Number: " & CStr(Err.Number), vbCritical, fraMain.Text)
        End Try
    End Sub

    Private Sub Transmit_Port_Positions()
        Try
            Dim objBlock As Block 'working reference to block
            Dim objStream As Stream 'working reference to stream
            Dim strName As String 'temp string
            Dim objVar As Object 'working reference to variable

            For Each objBlock In BlockInfo
                For Each objStream In objBlock.Streams
                    If objStream.Direction Like sIn Then
                        strName = sIniIn
                    ElseIf objStream.Direction Like sOut Then
                        strName = sIniOut
                    Else
                        ' A stream that is neither inlet nor outlet ends the whole transfer, so
                        ' streams after it are not written.
                        Exit Sub
                    End If
                    objVar = Flowsheet.Resolve(sMyName & "." & strName & "(""" & objStream.Name & """)")
                    With objVar
                        ' Only values that differ from the stream's initial port are written;
                        ' equal values are left alone.
                        If .Value <> objStream.InitialPort Then .Value = objStream.InitialPort
                    End With
                Next objStream
            Next objBlock
        Catch ex As Exception
            MsgBox("Error occured during port position transfer." & vbCrLf & _
            Err.Description & vbCrLf & _
            "Number: " & CStr(Err.Number), vbCritical, fraMain.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Reads each stream's current port from the unit's inlet or outlet port map and stores it in
    ''' the stream's CurrentPort.
    ''' </summary>
    Private Sub Update_Current_Ports()
        Try
            Dim objBlock As Block 'working reference to block (CCC vessel)
            Dim objStream As Stream 'working reference to CCC stream
            Dim objVar As Object 'working reference to existing Var

            For Each objBlock In BlockInfo
                For Each objStream In objBlock.Streams
                    If objStream.Direction Like sIn Then
                        ' The map entry is updated before it is resolved, so the value read
                        ' reflects the flowsheet's latest state.
                        Flowsheet.UpdateVariables(sMyName & _
                            ".Inlet_Port_Map(""" & objStream.Name & """)")
                        objVar = Flowsheet.Resolve(sMyName & _
                            ".Inlet_Port_Map(""" & objStream.Name & """)")
                    ElseIf objStream.Direction Like sOut Then
                        Flowsheet.UpdateVariables(sMyName & _
                            ".Outlet_Port_Map(""" & objStream.Name & """)")
                        objVar = Flowsheet.Resolve(sMyName & _
                            ".Outlet_Port_Map(""" & objStream.Name & """)")
                    Else
                        ' A stream with an unknown direction raises an exception, which ends the
                        ' loop and leads to the error message below; ports already read keep their
                        ' new values.
                        Throw New System.ArgumentNullException("objVar")
                    End If
                    objStream.CurrentPort = objVar.Value
                Next objStream
            Next objBlock
            objVar = Nothing
        Catch ex As Exception
            MsgBox("Error occured during port update." & vbCrLf & _
            Err.Description & vbCrLf & _
            "Number: " & CStr(Err.Number), vbCritical, fraMain.Text)
        End Try
    End Sub
End Class
