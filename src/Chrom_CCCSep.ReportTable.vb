' Fills two report grids for the printing class with accumulation results read from the flowsheet.
' It makes two passes over BlockInfo with the same filter. The first pass writes one row per block
' into UltraGridRepTotal, holding accumulated volume, total material and their units. The second
' pass writes per-component values into UltraGridRepComp. Option buttons choose which result
' variables are shown, and each variable is refreshed through Flowsheet.UpdateVariables before it
' is read. Rows are addressed by index rather than added, so both grids must already have enough
' rows.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports VALDETOR.Unit_Conversion
Imports System.Windows.Forms
Imports System
Imports Microsoft
Imports Infragistics.Win.UltraWinDataSource
Imports System.Math


Partial Public Class Chrom_CCCSep
    Inherits UserControlBase

#Region "Private routines"
	Private Sub BuildReportTable()
        'This section builds the information tables for the printing class.
        Dim b As Block
        Dim i As Short
        Dim Q As Short
        Dim vntComp As Object

        ' !!! This sub only built to function for systems with a 
        '   a single components list (i.e. the same components are present in 
        '   all streams

        i = 0

        For Each b In BlockInfo
            ' Like with a wildcard on each side matches when the block's type name appears
            ' anywhere in AccumTypes, and Option Compare Text makes the match case-insensitive.
            ' Blocks without streams are skipped, so i counts only the rows actually filled.
            If BlockInfo.AccumTypes Like "*" & b.TypeName_Renamed & "*" And b.Streams.Count > 0 Then
                UltraGridRepTotal.Rows(i).Cells("Block").Value = b.Name
                ' When optRepTotal(0) is checked, VolAccum and TotCompAccum are used; otherwise
                ' the C-prefixed variables are used. The same test repeats in each block below, so
                ' the values and their units always come from the same variable.
                If optRepTotal(0).Checked Then
                    ' The variable is refreshed before Value("CurrentUnits") is read. The
                    ' "0.0000e-0" format gives four decimals in scientific form, so 12345.6 shows
                    ' as 1.2346e4.
                    Flowsheet.UpdateVariables(Flowsheet.Blocks(b.Name).VolAccum.ToString)
                    UltraGridRepTotal.Rows(i).Cells("Volume").Value = _
                    VB6.Format(Flowsheet.Blocks(b.Name).VolAccum.Value("CurrentUnits"), "0.0000e-0")
                Else
                    Flowsheet.UpdateVariables(Flowsheet.Blocks(b.Name).CVolAccum.ToString)
                    UltraGridRepTotal.Rows(i).Cells("Volume").Value = _
                    VB6.Format(Flowsheet.Blocks(b.Name).CVolAccum.Value("CurrentUnits"), "0.0000e-0")
                End If
                If optRepTotal(0).Checked Then
                    ' Columns 2 and 4 are addressed by position and hold the units that follow the
                    ' Volume and Material columns.
                    UltraGridRepTotal.Rows(i).Cells(2).Value = _
                        Flowsheet.Blocks(b.Name).VolAccum.Units
                Else
                    UltraGridRepTotal.Rows(i).Cells(2).Value = _
                        Flowsheet.Blocks(b.Name).CVolAccum.Units
                End If
                If optRepTotal(0).Checked Then
                    Flowsheet.UpdateVariables(Flowsheet.Blocks(b.Name).TotCompAccum.ToString)
                    UltraGridRepTotal.Rows(i).Cells("Material").Value = _
                    VB6.Format(Flowsheet.Blocks(b.Name).TotCompAccum.Value("CurrentUnits"), "0.0000e-0")
                Else
                    Flowsheet.UpdateVariables(Flowsheet.Blocks(b.Name).CTotCompAccum.ToString)
                    UltraGridRepTotal.Rows(i).Cells("Material").Value = _
                    VB6.Format(Flowsheet.Blocks(b.Name).CTotCompAccum.Value("CurrentUnits"), "0.0000e-0")
                End If
                If optRepTotal(0).Checked Then
                    UltraGridRepTotal.Rows(i).Cells(4).Value = _
                        Flowsheet.Blocks(b.Name).TotCompAccum.Units
                Else
                    UltraGridRepTotal.Rows(i).Cells(4).Value = _
                        Flowsheet.Blocks(b.Name).CTotCompAccum.Units
                End If

                i = i + 1
            End If
        Next

        'Now build the component output
        i = 0
        ' This pass repeats the first pass's filter, so rows in both grids follow the same block
        ' order.
        For Each b In BlockInfo
            If BlockInfo.AccumTypes Like "*" & b.TypeName_Renamed & "*" Then
                If b.Streams.Count > 0 Then
                    UltraGridRepComp.Rows(i).Cells(0).Value = b.Name
                    ' Column 0 holds the block name and the last column holds units, so Q covers
                    ' only the columns in between. For example, a grid with 5 columns gives Q = 1
                    ' to 3.
                    For Q = 1 To UltraGridRepComp.DisplayLayout.Bands(0).Columns.Count - 1 - 1
                        ' loop through components
                        Dim Q2 As Short
                        Q2 = 0
                        ' The component list is walked until the Q-th entry is reached. If the
                        ' list is shorter than the number of component columns, the remaining
                        ' cells are left unchanged.
                        For Each vntComp In ControlContext.ComponentList.components
                            Q2 = Q2 + 1
                            If Not Q2 = Q Then Continue For
                            ' The two option buttons pick one of four variables. With both checked
                            ' it uses CompConcAccum, with only optRepComp(0) CompFraction, with
                            ' only optRepType(0) CCompConcAccum, and with neither CCompFraction.
                            If optRepComp(0).Checked And optRepType(0).Checked Then
                                Flowsheet.UpdateVariables(Flowsheet.Blocks(b.Name).CompConcAccum(vntComp).ToString)

                                UltraGridRepComp.Rows(i).Cells(Q).Value = _
                                    VB6.Format(Flowsheet.Blocks(b.Name).CompConcAccum(vntComp).Value("CurrentUnits"), "0.0000e-0")

                                ' The units cell is rewritten for every component, so it ends up
                                ' holding the units of the last component written.
                                UltraGridRepComp.Rows(i).Cells(UltraGridRepComp.DisplayLayout.Bands(0).Columns.Count - 1).Value = _
                                    Flowsheet.Blocks(b.Name).CompConcAccum(vntComp).Units
                            ElseIf optRepComp(0).Checked Then
                                Flowsheet.UpdateVariables(Flowsheet.Blocks(b.Name).CompFraction(vntComp).ToString)
                                ' Fractions are read in base units and formatted as percentages,
                                ' so 0.123456 shows as 12.3456%.
                                UltraGridRepComp.Rows(i).Cells(Q).Value = _
                                    VB6.Format(Flowsheet.Blocks(b.Name).CompFraction(vntComp).Value("BaseUnits"), "0.0000%")
                                UltraGridRepComp.Rows(i).Cells(UltraGridRepComp.DisplayLayout.Bands(0).Columns.Count - 1).Value = _
                                    Flowsheet.Blocks(b.Name).CompFraction(vntComp).Units
                            ElseIf optRepType(0).Checked Then

                                Flowsheet.UpdateVariables(Flowsheet.Blocks(b.Name).CCompConcAccum(vntComp).ToString)

                                UltraGridRepComp.Rows(i).Cells(Q).Value = _
                                    VB6.Format(Flowsheet.Blocks(b.Name).CCompConcAccum(vntComp).Value("CurrentUnits"), "0.0000e-0")

                                UltraGridRepComp.Rows(i).Cells(UltraGridRepComp.DisplayLayout.Bands(0).Columns.Count - 1).Value = _
                                    Flowsheet.Blocks(b.Name).CCompConcAccum(vntComp).Units
                            Else
                                Flowsheet.UpdateVariables(Flowsheet.Blocks(b.Name).CCompFraction(vntComp).ToString)
                                UltraGridRepComp.Rows(i).Cells(Q).Value = _
                                    VB6.Format(Flowsheet.Blocks(b.Name).CCompFraction(vntComp).Value("BaseUnits"), "0.0000%")
                                UltraGridRepComp.Rows(i).Cells(UltraGridRepComp.DisplayLayout.Bands(0).Columns.Count - 1).Value = _
                                    Flowsheet.Blocks(b.Name).CCompFraction(vntComp).Units
                            End If
                            ' After the matching component has been written, the rest of the list
                            ' is not walked.
                            Exit For
                        Next
                    Next
                    i = i + 1
                End If
            End If
        Next

        'Resize Reports to Fit
        ResizeGrid(UltraGridRepTotal)
        ResizeGrid(UltraGridRepComp)

    End Sub

#End Region
End Class
