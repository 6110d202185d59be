' Declares the fields of a user control: a tooltip, file open and save dialogs, help and
' file-filter constants, and arrays, strings and flags holding its working state. Option Strict
' Off lets the class use late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Infragistics.Win.UltraWinGrid
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Drawing.ToolboxBitmap(GetType(Chrom_Layer2), "Chrom_Layer2.ToolboxBitmap")> _
<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Layer2")> _
Partial Public Class Chrom_Layer2
	Inherits UserControlBase

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public cdgMainOpen As System.Windows.Forms.OpenFileDialog
    Public cdgMainSave As System.Windows.Forms.SaveFileDialog
#End Region

    Private Const strHelpFile As String = "chmref"

    ''' <summary>
    ''' Uses the description|pattern form that file dialogs accept, so only files ending in .crs are
    ''' listed.
    ''' </summary>
    Private Const strFilter As String = "Aspen Chromatography Configuration (*.crs)|*.crs"

    Private Const strCCCName As String = "chrom_ccc_separator"
    Private Const bCheckPP As Boolean = False
    ''' <summary>
    ''' Starts at 0 until a help ID is stored.
    ''' </summary>
    Dim lLastHelpID As Integer

    Private PassVar() As VarInfo


    Private CompList() As String

    Private strName As String
    Private strBedType As String
    Private bBiDirect As Boolean

    Private bLoading As Boolean

    Private txtBoxLeaveHandled As Boolean

    Private txtGlobalTempLeft As Boolean

    Public Event ControlContextChange As ControlContextChangeEventHandler

End Class
