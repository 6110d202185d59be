Partial Class Chrom_CCCSep2
    Inherits UserControlBase
#Region "Windows Form Designer generated code "
    Friend WithEvents pbxSMB As System.Windows.Forms.PictureBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents tmrRunMode As System.Windows.Forms.Timer
    Friend WithEvents lblArrowUp As System.Windows.Forms.Label
	Friend WithEvents _lblOut_0 As System.Windows.Forms.Label
	Friend WithEvents _lblPort_0 As System.Windows.Forms.Label
	Friend WithEvents _lblIn_0 As System.Windows.Forms.Label
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents cboOption As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Friend WithEvents lblIn As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Friend WithEvents lblOption As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Friend WithEvents lblOut As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Friend WithEvents lblPort As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Friend WithEvents txtOption As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region 
End Class
