Partial Class IonX_CCCSep2
    Inherits UserControlBase

    Friend WithEvents cboOption As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Friend WithEvents lblIn As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents lblOption As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents lblOut As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents lblPort As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents txtOption As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
