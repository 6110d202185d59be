' Partial definition of a user control, holding its child controls, fixed strings, working state
' and lifetime hooks. The constructor builds the controls while the inherited IsInitializing flag
' is raised. Dispose runs UserControl_Terminate, then releases the designer's component container,
' then calls the base class's Dispose.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing
Imports ChromatographyDAL
Imports ChromatographyCommon
Imports ChromatographyBLL
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports VALDETOR.VALDETORFunctions
Imports Microsoft.VisualBasic.Compatibility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmap(GetType(Chrom_CCCSep2), "Chrom_CCCSep2.ToolboxBitmap"), Global.System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_CCCSep2")> _
Partial Public Class Chrom_CCCSep2
    Inherits UserControlBase

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Option controls carry an index suffix in their names, and WithEvents lets any method in the
    ''' class attach to their events with a Handles clause.
    ''' </summary>
    Friend WithEvents _cboOption_4 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOption_2 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOption_2 As System.Windows.Forms.TextBox
    Friend WithEvents _lblOption_4 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_2 As System.Windows.Forms.Label
    Friend WithEvents fraRecycle As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSpec As System.Windows.Forms.Button
    Friend WithEvents _cboOption_8 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOption_6 As System.Windows.Forms.ComboBox
    Friend WithEvents txtNumLayers As System.Windows.Forms.TextBox
    Friend WithEvents _cboOption_3 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOption_8 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_6 As System.Windows.Forms.Label
    Friend WithEvents lblLimitLayers As System.Windows.Forms.Label
    Friend WithEvents lblNumLayers As System.Windows.Forms.Label
    Friend WithEvents _lblOption_3 As System.Windows.Forms.Label
    Friend WithEvents fraLayer As System.Windows.Forms.GroupBox
    Friend WithEvents _cboOption_7 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOption_5 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOption_1 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOption_1 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOption_7 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_5 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_1 As System.Windows.Forms.Label
    Friend WithEvents fraFlow As System.Windows.Forms.GroupBox
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid

    Private Const strHelpFile As String = "chmref"

    ''' <summary>
    ''' Registry subkey prefix, ending in a backslash so a value or subkey name can be appended
    ''' directly.
    ''' </summary>
    Private Const sAspenRegKey As String = "Software\BelneLia\AMSystem\"
    Private Const sSep As String = " - "
    Private Const sIn As String = "In"
    Private Const sOut As String = "Out"
    Private Const sUnConnected As String = "Unconnected"

    ''' <summary>
    ''' Dynamic arrays with no bounds, so they stay Nothing until given a size by ReDim or by
    ''' assignment.
    ''' </summary>
    Dim sarrInletStreams() As String
    Dim sarrOutletStreams() As String


    ''' <summary>
    ''' Short fields are 16-bit, so counts and indexes kept here stay within -32768 to 32767.
    ''' </summary>
    Dim iNumIn As Short
    Dim iNumOut As Short
    Dim bTMB As Boolean
    Dim bRecycle As Boolean
    Dim lMouseX As Integer
    Dim lMouseY As Integer
    Dim iPort As Short
    Dim iPortS As Short
    Dim iNumLayers As Short
    Dim iLayerOS As Short
    Dim lSigFigs As Integer
    Dim bUpdate As Boolean
    Dim EndY As Single
    Dim StartY As Single
    Dim StartX As Single
    Dim EndX As Single
    Dim IncY As Single
    ''' <summary>
    ''' Only this flag starts True; every other Boolean field starts False.
    ''' </summary>
    Private _saveChange As Boolean = True
    Private txtNumLayersLeaveHandled As Boolean

    Dim txtOptionLeft As Boolean
    Private IsLoadingCmbValue As Boolean

    ''' <summary>
    ''' Win32 call that injects a synthetic keystroke from a virtual-key code, scan code, flags and
    ''' extra info.
    ''' </summary>
    Private Declare Unicode Sub keybd_event Lib "user32.dll" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' The flag reads True only while InitializeComponent sets control properties, which can
        ' raise change events, and False afterwards.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

    'Chrom_CCCSep2 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True on an explicit Dispose call, so managed cleanup is skipped when a
        ' finalizer triggers this.
        If Disposing Then

            ' Terminate logic runs before the component container is disposed, so child components
            ' still exist while it runs.
            Call UserControl_Terminate()

            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class is disposed on both paths, whatever the value of Disposing.
        MyBase.Dispose(Disposing)
    End Sub

End Class
