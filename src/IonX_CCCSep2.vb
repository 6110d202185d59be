' Backs a Windows Forms user control built on UserControlBase by declaring its child controls,
' text constants, per-instance state fields and a native keyboard-input import. The constructor
' wraps InitializeComponent in the inherited IsInitializing flag, and Dispose runs
' UserControl_Terminate before releasing the components container. The state fields hold stream
' names, inlet and outlet counts, port indexes, layer counts, mouse coordinates and drawing
' extents for the rest of the class to share.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmap(GetType(IonX_CCCSep2), "IonX_CCCSep2.ToolboxBitmap")> _
<Global.System.Runtime.InteropServices.ProgId("VALDETOR380.IonX_CCCSep2")> _
Partial Public Class IonX_CCCSep2
    Inherits UserControlBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _cboOption_2 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOption_2 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOption_4 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOption_2 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_4 As System.Windows.Forms.Label
    Friend WithEvents fraRecycle As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSpec As System.Windows.Forms.Button
    Friend WithEvents txtNumLayers As System.Windows.Forms.TextBox
    Friend WithEvents _cboOption_3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblLimitLayers As System.Windows.Forms.Label
    Friend WithEvents lblNumLayers As System.Windows.Forms.Label
    Friend WithEvents _lblOption_3 As System.Windows.Forms.Label
    Friend WithEvents fraLayer As System.Windows.Forms.GroupBox
    Friend WithEvents _cboOption_7 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOption_1 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOption_1 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOption_7 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_1 As System.Windows.Forms.Label
    Friend WithEvents fraFlow As System.Windows.Forms.GroupBox
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents pbxSMB As System.Windows.Forms.PictureBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents tmrRunMode As System.Windows.Forms.Timer
    Friend WithEvents lblArrowUp As System.Windows.Forms.Label
    Friend WithEvents _lblOut_0 As System.Windows.Forms.Label
    Friend WithEvents _lblPort_0 As System.Windows.Forms.Label
    Friend WithEvents _lblIn_0 As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The grid control and data source come from the Infragistics UltraWinGrid and
    ''' UltraWinDataSource libraries.
    ''' </summary>
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource

    ''' <summary>
    ''' The trailing backslash lets a further key name be appended directly to form a full registry
    ''' subkey path.
    ''' </summary>
    Private Const sAspenRegKey As String = "Software\BelneLia\AMSystem\"

    Private Const sSep As String = " - "

    Private Const sIn As String = "In"
    Private Const sOut As String = "Out"
    Private Const sUnConnected As String = "Unconnected"

    ' value arrays
    Private sarrInletStreams() As String
    ''' <summary>
    ''' Paired with the inlet array above, one string per stream name.
    ''' </summary>
    Private sarrOutletStreams() As String

    Private iNumIn As Short
    Private iNumOut As Short

    Private bRecycle As Boolean
    Private bTMB As Boolean
    Private lMouseX As Integer
    Private lMouseY As Integer
    Private iPort As Short
    Private iPortS As Short

    Private iNumLayers As Short
    Private iLayerOS As Short

    Private lSigFigs As Integer
    Private EndY As Single
    Private StartY As Single
    Private StartX As Single
    Private EndX As Single
    Private IncY As Single

    ''' <summary>
    ''' The empty body is required by the DllImport pattern, because calls are routed to the user32
    ''' keybd_event export, which synthesizes a keystroke. ExactSpelling stops the runtime from
    ''' trying A or W suffixed names.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="keybd_event", ExactSpelling:=True, CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Int32, ByVal dwExtraInfo As Int32)

    End Sub

    Private _saveChange As Boolean = True

    Dim txtNumLayersLeaveHandled As Boolean

    Dim txtOptionLeft As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' The flag is raised while InitializeComponent creates and configures the child controls
        ' and cleared afterwards. Code reading IsInitializing can then tell construction-time
        ' changes from later ones.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' UserControl_Terminate and the component disposal run only on an explicit Dispose call,
        ' not on the finalizer path.
        If Disposing Then
            UserControl_Terminate()
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class is always disposed last, after this control's own cleanup, on both the
        ' explicit and finalizer paths.
        MyBase.Dispose(Disposing)
    End Sub

End Class
