Option Strict Off
Option Explicit On

'起動画面（テーブル読込中に表示）
Partial Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
        Me.lblVersion.Text = GetAppVersion2()
    End Sub

End Class
