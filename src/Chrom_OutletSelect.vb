' Lets the user choose whether a unit includes dead volume and opens its form views from a row of
' buttons. On show, it syncs the dropdown from the unit's setting and renumbers outlet stream
' indexes that are not exactly 1 to n. Option Compare Text makes every Like test here
' case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_OutletSelect")> <System.Drawing.ToolboxBitmap(GetType(Chrom_OutletSelect), "Chrom_OutletSelect.ToolboxBitmap")> Public Class Chrom_OutletSelect
	Inherits VALDETOR.UserControlBase

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		' Raising this flag keeps cboMain_SelectedIndexChanged from writing back while the
		' designer fills the controls.
		IsInitializing = True
		InitializeComponent()
		IsInitializing = False
	End Sub

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            ' A type name starting with "chrom" or "ionx" in any case gets its own help ID;
            ' anything else falls back to the base help.
            If Me.ControlContext.TypeName Like "chrom*" Then
                Return 362
            ElseIf Me.ControlContext.TypeName Like "ionx*" Then
                Return 370
            Else
                Return MyBase.HelpID
            End If
        End Get
    End Property

	Protected Overrides Sub UserControl_Show()

		If (Me.ControlContext Is Nothing) Then Exit Sub
		System.Windows.Forms.Application.DoEvents()

		'Code that makes this work *well* in a global flowsheet.
        Misc.BaseGlobalCheck(Me.ControlContext.Application.Simulation.Flowsheet)

		Dim icstream As Object
		Dim NumStreams As Short
		Dim ind As Short
		Dim TestInd As Short
		Dim NewInd As Short

		'Check the "include deadspace if baselining is ON.
		cboMain.Text = Me.ControlContext.Include_Dead_Volume.Value

		'Set the initials button enabled/disabled
		cmdButtons(3).Enabled = cboMain.Text Like "yes"

		'Check the indexes for the material streams coming out.
		ind = 0
		' The indexes should be 1..n, so their sum should equal 1+2+...+n; for 3 streams ind
		' reaches 1+2+3 = 6.
		TestInd = 0
		NumStreams = 0
		For	Each icstream In Me.ControlContext.Process_Out.ConnectionSet.Value
			NumStreams = NumStreams + 1
			ind = ind + NumStreams	'should be n*(n+1)/2
			TestInd = TestInd + Me.ControlContext.Stream_Index(icstream).Value
		Next icstream
		' On a mismatch, streams are renumbered 1..n in connection-set order.
		If Not TestInd = ind Then
			'We need to redo the indices
            Application.Msg("Stream indexes for " & Me.ControlContext.GetPath & " will be automatically reindexed.")
			NumStreams = 0
			For	Each icstream In Me.ControlContext.Process_Out.ConnectionSet.Value
				NumStreams = NumStreams + 1
				Me.ControlContext.Stream_Index(icstream).Value = NumStreams
			Next icstream
        End If


    End Sub

	Private Sub cboMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMain.SelectedIndexChanged
		If IsInitializing Then Exit Sub
		' Writing only on a real change avoids resetting the value to itself.
		If Not Me.ControlContext.Include_Dead_Volume.Value Like cboMain.Text Then
			Me.ControlContext.Include_Dead_Volume.Value = cboMain.Text
			'Set the initials button enabled/disabled
			cmdButtons(3).Enabled = cboMain.Text Like "yes"
		End If
	End Sub

	Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
		Dim Index As Short = cmdButtons.GetIndex(eventSender)


		Dim FViewName As String
		FViewName = String.Empty
		fraMain.Cursor = Cursors.WaitCursor

		' Button 2 opens help and leaves FViewName empty, so the next Select launches nothing for
		' it.
		Select Case Index
			Case 0
				FViewName = "Specify"
			Case 1
				FViewName = "Results"
			Case 2
				Call OpenHelp()
			Case 3
				FViewName = "Initials"
			Case Else
				'Nothing right now
		End Select


		Select Case Index
			Case 0, 1, 3
                ' The view path is the unit path plus the view name, such as "<path>.Specify".
                Simulation.LaunchFormView(Me.ControlContext.GetPath & "." & FViewName)
			Case Else
				'Nothing right now
		End Select

		fraMain.Cursor = Cursors.Default
	End Sub
End Class
