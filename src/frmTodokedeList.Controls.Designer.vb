Partial Class frmTodokedeList
    Inherits System.Windows.Forms.Form

    Public WithEvents txtTaisyouYearY As System.Windows.Forms.TextBox
    Public WithEvents cboTaisyouYearG As System.Windows.Forms.ComboBox
    Public WithEvents lblTaisyouYearM As System.Windows.Forms.Label
    Public WithEvents lblTaisyouYearY As System.Windows.Forms.Label
    Public WithEvents fraTaishyouNendo As System.Windows.Forms.GroupBox
    Public WithEvents cboIdoType As System.Windows.Forms.ComboBox
    Public WithEvents fraIdoType As System.Windows.Forms.GroupBox
    Public WithEvents cboSchoolNo As System.Windows.Forms.ComboBox
    Public WithEvents fraSchoolNo As System.Windows.Forms.GroupBox
    Public WithEvents cmdList As System.Windows.Forms.Button
    Public WithEvents lblAllCount As System.Windows.Forms.Label
    Public WithEvents lblAlreadyRegist As System.Windows.Forms.Label
    Public WithEvents lblAlreadyCreate As System.Windows.Forms.Label
    Public WithEvents lblSep1 As System.Windows.Forms.Label
    Public WithEvents lblSep2 As System.Windows.Forms.Label
    Public WithEvents lblSep3 As System.Windows.Forms.Label
    Public WithEvents lblAlreadyRegistCount As System.Windows.Forms.Label
    Public WithEvents lblTaisyouCount As System.Windows.Forms.Label
    Public WithEvents lblAlreadyCreateCount As System.Windows.Forms.Label
    Public WithEvents fraRegistCount As System.Windows.Forms.GroupBox
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdRegist As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdSaveEnd As System.Windows.Forms.Button
    Public WithEvents lblTodokedeList2 As System.Windows.Forms.Label
    Public WithEvents lblTodokedeList1 As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
End Class
