Partial Class Chrom_CCCSep
    Inherits UserControlBase

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        BlockInfo = New Blocks
        'This call is required by the Windows  Form Designer.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False

    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            UserControl_Terminate()
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Friend WithEvents tmrRunMode As System.Windows.Forms.Timer
    Friend WithEvents _lblOut_0 As System.Windows.Forms.Label
    Friend WithEvents _lblPort_0 As System.Windows.Forms.Label
    Friend WithEvents lblArrowUp As System.Windows.Forms.Label
    Friend WithEvents _lblIn_0 As System.Windows.Forms.Label
    Friend WithEvents _cboOption_4 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOption_3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtNumLayers As System.Windows.Forms.TextBox
    Friend WithEvents _lblOption_4 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_3 As System.Windows.Forms.Label
    Friend WithEvents lblNumLayers As System.Windows.Forms.Label
    Friend WithEvents lblLimitLayers As System.Windows.Forms.Label
    Friend WithEvents fraLayer As System.Windows.Forms.GroupBox
    Friend WithEvents _cboOption_5 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOption_1 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOption_1 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOption_2 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOption_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOption_0 As System.Windows.Forms.TextBox
    Friend WithEvents _txtOption_2 As System.Windows.Forms.TextBox
    Friend WithEvents _lblOption_1 As System.Windows.Forms.Label
    Friend WithEvents lblPortBal As System.Windows.Forms.Label
    Friend WithEvents _lblOptionUOM_0 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_0 As System.Windows.Forms.Label
    Friend WithEvents _lblOptionUOM_2 As System.Windows.Forms.Label
    Friend WithEvents _lblOption_2 As System.Windows.Forms.Label
    Friend WithEvents _lblOptionUOM_1 As System.Windows.Forms.Label
    Friend WithEvents fraFlow As System.Windows.Forms.GroupBox
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents pbxSMB As System.Windows.Forms.PictureBox
    Friend WithEvents _cmdHelp_0 As System.Windows.Forms.Button
    Friend WithEvents _stbMain_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents cboCompList As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompList As System.Windows.Forms.Label
    Friend WithEvents fraComp As System.Windows.Forms.GroupBox
    Friend WithEvents _cmdHelp_1 As System.Windows.Forms.Button
    Friend WithEvents cmdFPSepc As System.Windows.Forms.Button
    Friend WithEvents _chkPSpec_20 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_0 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_4 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_5 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_6 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_7 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_8 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_9 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_10 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_11 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_12 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_13 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_14 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_15 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_16 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_17 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_18 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkPSpec_19 As System.Windows.Forms.CheckBox
    Friend WithEvents fraPSpec As System.Windows.Forms.GroupBox
    Friend WithEvents _chkFSpec_19 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkFSpec_18 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkFSpec_17 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkFSpec_16 As System.Windows.Forms.CheckBox
End Class
