Partial Class frmDiskList
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで必要です。"
    Public WithEvents lblAlreadyRegist As System.Windows.Forms.Label
    Public WithEvents lblAlreadyCreate As System.Windows.Forms.Label
    Public WithEvents lblSep1 As System.Windows.Forms.Label
    Public WithEvents lblSep2 As System.Windows.Forms.Label
    Public WithEvents lblSep3 As System.Windows.Forms.Label
    Public WithEvents lblTaisyouCount As System.Windows.Forms.Label
    Public WithEvents lblAlreadyRegistCount As System.Windows.Forms.Label
    Public WithEvents lblAlreadyCreateCount As System.Windows.Forms.Label
    Public WithEvents fraRegistCount As System.Windows.Forms.GroupBox
    Public WithEvents cmdList As System.Windows.Forms.Button
    Public WithEvents cboCreateKubun As System.Windows.Forms.ComboBox
    Public WithEvents fraCreateKubun As System.Windows.Forms.GroupBox
    Public WithEvents cboIdoCode As System.Windows.Forms.ComboBox
    Public WithEvents fraIdoType As System.Windows.Forms.GroupBox
    Public WithEvents lstSchoolNo As System.Windows.Forms.ListBox
    Public WithEvents cmdSelect As System.Windows.Forms.Button
    Public WithEvents fraSchoolNo As System.Windows.Forms.GroupBox
    Public WithEvents cmdCreate As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblDiskList2 As System.Windows.Forms.Label
    Public WithEvents lblDiskList1 As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
#End Region
End Class
