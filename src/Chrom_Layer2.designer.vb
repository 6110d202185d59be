Partial Class Chrom_Layer2
    Inherits UserControlBase
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        IsInitializing = True

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        IsInitializing = False
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            Call UserControl_Terminate()
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Friend WithEvents picMeasure As System.Windows.Forms.PictureBox
    Friend WithEvents _cmdButtons_6 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_5 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_4 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_3 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_2 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_0 As System.Windows.Forms.Button
    Friend WithEvents _cmdButtons_1 As System.Windows.Forms.Button
    Friend WithEvents _txtOptions_1 As System.Windows.Forms.TextBox
    Friend WithEvents _cboOptions_0 As System.Windows.Forms.ComboBox
    Friend WithEvents lstNAds As System.Windows.Forms.ListBox
    Friend WithEvents lstAds As System.Windows.Forms.ListBox
    Friend WithEvents _cmdAds_0 As System.Windows.Forms.Button
    Friend WithEvents _cmdAds_1 As System.Windows.Forms.Button
    Friend WithEvents _cmdAds_2 As System.Windows.Forms.Button
    Friend WithEvents _cmdAds_3 As System.Windows.Forms.Button
    Friend WithEvents lblNAds As System.Windows.Forms.Label
    Friend WithEvents lblAds As System.Windows.Forms.Label
    Friend WithEvents fraAds As System.Windows.Forms.GroupBox
    Friend WithEvents _lblOptions_1 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_0 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblSolid As System.Windows.Forms.Label
    Friend WithEvents _fraTab_0 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents _chkOpt_28 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_27 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_26 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_25 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_24 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_23 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_22 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOpt_13 As System.Windows.Forms.CheckBox
    Friend WithEvents _cboOptions_3 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOptions_3 As System.Windows.Forms.Label
    Friend WithEvents _fraTab_1 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents _cboOptions_5 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_7 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_21 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_20 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_18 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_10 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtOptions_11 As System.Windows.Forms.TextBox
    Friend WithEvents _lblOptions_21 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_20 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_18 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_10 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_11 As System.Windows.Forms.Label
    Friend WithEvents fraKinetic As System.Windows.Forms.GroupBox
    Friend WithEvents _lblOptions_5 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_6 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_7 As System.Windows.Forms.Label
    Friend WithEvents _fraTab_2 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents _cboOptions_19 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_12 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_8 As System.Windows.Forms.ComboBox
    Friend WithEvents _lblOptions_19 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_12 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_8 As System.Windows.Forms.Label
    Friend WithEvents _fraTab_3 As System.Windows.Forms.GroupBox
    Friend WithEvents _stbOption_TabPage3 As System.Windows.Forms.TabPage
#End Region
End Class
