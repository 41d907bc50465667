Option Strict Off
Option Explicit On

'バージョン情報画面
Partial Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Filled at Load rather than in the designer, so the label shows whatever GetAppVersion2
        ' returns when the form opens.
        Me.lblVersion.Text = GetAppVersion2()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' OK simply closes this form.
        Me.Close()
    End Sub

End Class
