Partial Class Chrom_Layer2
	Inherits UserControlBase
	
	Friend WithEvents cboGlobalTemp As System.Windows.Forms.ComboBox
	Friend WithEvents txtGlobalTemp As System.Windows.Forms.TextBox
    Friend WithEvents _chkOpt_18 As System.Windows.Forms.CheckBox
    Friend WithEvents _cboOptions_17 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_16 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboOptions_15 As System.Windows.Forms.ComboBox
    Friend WithEvents _chkOpt_14 As System.Windows.Forms.CheckBox
    Friend WithEvents lblGlobalTemp As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_17 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_16 As System.Windows.Forms.Label
    Friend WithEvents _lblOptions_15 As System.Windows.Forms.Label
	Friend WithEvents _fraTab_4 As System.Windows.Forms.GroupBox
	Friend WithEvents _stbOption_TabPage4 As System.Windows.Forms.TabPage
	Friend WithEvents _cmdButtons_7 As System.Windows.Forms.Button
    Friend WithEvents _lstvProfiles_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _lstvProfiles_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstvProfiles As System.Windows.Forms.ListView
	Friend WithEvents _fraTab_5 As System.Windows.Forms.GroupBox
	Friend WithEvents _stbOption_TabPage5 As System.Windows.Forms.TabPage
	Friend WithEvents stbOption As System.Windows.Forms.TabControl
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents cboOptions As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Friend WithEvents chkOpt As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Friend WithEvents cmdAds As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Friend WithEvents cmdButtons As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Friend WithEvents fraTab As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Friend WithEvents lblOptions As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Friend WithEvents txtOptions As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
