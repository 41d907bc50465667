Option Strict Off
Option Explicit On

'起動画面（テーブル読込中に表示）
Partial Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    '題名と版はフォーム自身に描く（main の Refresh ですぐに表示されるように）
    Private Sub frmSplash_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' With center alignment and rectangles as wide as the client area, both strings are
        ' centered horizontally.
        Dim center As New StringFormat With {.Alignment = StringAlignment.Center}
        ' The bold 18-point title font is created on each paint and disposed by Using, while the
        ' version line uses the form's own font.
        Using titleFont As New Font(Me.Font.FontFamily, 18.0!, FontStyle.Bold)
            eventArgs.Graphics.DrawString("私学事業団用　異動届入力メニュー", titleFont, SystemBrushes.Highlight, New RectangleF(0, 110, ClientSize.Width, 40), center)
        End Using
        ' The version sits below the title, at y 170.
        eventArgs.Graphics.DrawString(GetAppVersion2(), Me.Font, SystemBrushes.ControlText, New RectangleF(0, 170, ClientSize.Width, 20), center)
    End Sub

End Class
