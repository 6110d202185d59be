Namespace TriangleTheory
Partial Class MainView
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents cboRaffinateStream As System.Windows.Forms.ComboBox
    Friend WithEvents lblRaffinateStream As System.Windows.Forms.Label
    Friend WithEvents fraFeedConditions As System.Windows.Forms.GroupBox
    Friend WithEvents tpgExternal As System.Windows.Forms.TabPage
    Friend WithEvents tpgColumnConfig As System.Windows.Forms.TabPage
    Friend WithEvents fraIsotherm As System.Windows.Forms.GroupBox
    Friend WithEvents cboIsothermType As System.Windows.Forms.ComboBox
    Friend WithEvents lblIsothermType As System.Windows.Forms.Label
    Friend WithEvents fraColumn As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlIsotherm As System.Windows.Forms.Panel
    Friend WithEvents btnUpdatePlane As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboLowKeyComp As System.Windows.Forms.ComboBox
    Friend WithEvents txtLowKeyCompConc As System.Windows.Forms.TextBox
    Friend WithEvents cboHighKeyComp As System.Windows.Forms.ComboBox
    Friend WithEvents cboHighKeyCompConcUOM As System.Windows.Forms.ComboBox
    Friend WithEvents txtHighKeyCompConc As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtColumnL As System.Windows.Forms.TextBox
    Friend WithEvents txtColumnDia As System.Windows.Forms.TextBox
    Friend WithEvents txtColumnEi As System.Windows.Forms.TextBox
    Friend WithEvents txtColumnEp As System.Windows.Forms.TextBox
    Friend WithEvents txtColumnRHOp As System.Windows.Forms.TextBox
    Friend WithEvents cboColumnLUOM As System.Windows.Forms.ComboBox
    Friend WithEvents cboColumnDiaUOM As System.Windows.Forms.ComboBox
    Friend WithEvents cboColumnRHOpUOM As System.Windows.Forms.ComboBox
    Friend WithEvents tpgOpCond As System.Windows.Forms.TabPage
    Friend WithEvents cboLowKeyCompConcUOM As System.Windows.Forms.ComboBox
    Friend WithEvents chkMassBased As System.Windows.Forms.CheckBox
    Friend WithEvents pnlOpCond As System.Windows.Forms.Panel
    Friend WithEvents optOPCondPoint As System.Windows.Forms.RadioButton
    Friend WithEvents optOPCondCond As System.Windows.Forms.RadioButton
    Friend WithEvents lblSwitchTime As System.Windows.Forms.Label
    Friend WithEvents lblRecRate As System.Windows.Forms.Label
    Friend WithEvents lblZoneFlow1 As System.Windows.Forms.Label
    Friend WithEvents lblZoneFlow2 As System.Windows.Forms.Label
    Friend WithEvents lblZoneFlow3 As System.Windows.Forms.Label
    Friend WithEvents lblZoneFlow4 As System.Windows.Forms.Label
    Friend WithEvents btnTransfer As System.Windows.Forms.Button
    Friend WithEvents lblSolPlaneM1LimitH As System.Windows.Forms.Label
    Friend WithEvents cmdLoadData As System.Windows.Forms.Button
    Friend WithEvents lblColumnRHOp As System.Windows.Forms.Label
    Friend WithEvents cmdCommitData As System.Windows.Forms.Button
    Friend WithEvents btnUpdatePlane2 As System.Windows.Forms.Button
    Friend WithEvents BtnCalcOpPoint As System.Windows.Forms.Button
End Class
End Namespace
