' Wires tooltip behaviour for the form's input controls and fills date or year lists according to
' the selected transfer code. SetEvent uses GetAllControls to collect every nested control, then
' hooks the form and selected control types to the shared MouseMove and MouseLeave handlers. The
' MouseMove handler shows a control's tooltip once, and the f_ToolTip flag holds that state until
' MouseLeave or a non-input control resets it. SetYMD runs independently.
Partial Class frmDiskList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' コントロールにマウスポインタが入ったときにツールチップを表示する
    ''' </summary>
    Private Sub SetEvent()

        'フォーム上の全コントロールを取得
        Dim fca() As Control = GetAllControls(Me)

        ' The form itself is hooked too, so moves over a control that receives no events of its
        ' own can still be resolved through GetChildAtPoint.
        AddHandler MouseMove, AddressOf Control_MouseMove
        AddHandler MouseLeave, AddressOf Control_MouseLeave

        'すべてのコントロールにイベントハンドラを追加する
        For Each c As Control In fca
            ' GroupBox is hooked but never shows a tip itself; it only lets the handler find the
            ' child under the pointer.
            If TypeOf c Is TextBox OrElse _
                TypeOf c Is ComboBox OrElse _
                TypeOf c Is ListBox OrElse _
                TypeOf c Is CheckBox OrElse _
                TypeOf c Is GroupBox Then

                AddHandler c.MouseMove, AddressOf Control_MouseMove
                AddHandler c.MouseLeave, AddressOf Control_MouseLeave
            End If
        Next
    End Sub

    'フォーム内の全てのコントロールを配列で返す
    Public Function GetAllControls(ByVal top As Control) As Control()
        Dim al As New ArrayList()
        Dim ctl As Control
        ' Depth-first, parent before children, and top is excluded: a form holding a GroupBox with
        ' one TextBox yields [GroupBox, TextBox].
        For Each ctl In top.Controls
            al.Add(ctl) '自分自身を追加
            al.AddRange(GetAllControls(ctl)) '子要素を追加
        Next
        Return CType(al.ToArray(GetType(Control)), Control())
    End Function

    ''' <summary>
    ''' コントロール上で移動時にツールチップをだす
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>マウスポインタの真下にコントロールがある場合は重なっている時も表示する</remarks>
    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim sToolTip As String = ""

        Dim p As New Point(e.X, e.Y)

        '指定座標にコントロールが存在している場合はそのコントロールで表示する
        Dim c As Control = sender.GetChildAtPoint(p)
        Dim t As Control
        ' When no child lies under the pointer, the sender itself is the tooltip target.
        If c Is Nothing Then
            t = CType(sender, Control)
        Else
            t = c
        End If

        ' Relative to t, so the tip appears just below the control's bottom-left corner.
        Dim p2 As New Point(0, t.Height)

        If TypeOf t Is TextBox OrElse _
           TypeOf t Is ComboBox OrElse _
           TypeOf t Is ListBox OrElse _
           TypeOf t Is CheckBox Then

            sToolTip = ToolTip1.GetToolTip(t)

            If sToolTip <> "" AndAlso sToolTip.Length > 0 Then

                ' This flag keeps each mouse move from showing the tooltip again; it is cleared
                ' when the pointer is over something other than an input control or leaves a control.
                If f_ToolTip = False Then
                    ToolTip1.Show(sToolTip, t, p2, 5000)
                    f_ToolTip = True
                End If
            End If
        Else
            f_ToolTip = False
        End If
    End Sub

    ''' <summary>
    ''' コントロールからマウスポインタが離れた時にツールチップを消す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>一旦非表示にしてから再表示</remarks>
    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Switching Active off and on hides any tip being shown while keeping the tooltip usable
        ' afterward.
        ToolTip1.Active = False
        ToolTip1.Active = True
        f_ToolTip = False
    End Sub
    ''' <summary>
    ''' 「異動処理区分・発行年月日」に選択
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetYMD()

        ' With no school numbers listed, nothing is filled or cleared.
        If Me.lstSchoolNo.Items.Count > 0 Then
            Select Case GetComboValue(cboIdoCode)
                Case "21010"
                    SetNentukiList1(Me.lstGetYMD)
                Case "21110"
                    SetNentukiList2(Me.lstKaiteiYM)
                Case "21120"
                    SetNendoList((Me.cboTaisyouNendo))    '対象年度
                Case "21140"
                    SetNentukiList3(Me.lstSikyuYM)
                ' Unrecognised codes clear all four lists, so no stale dates remain from an
                ' earlier code.
                Case Else
                    Me.lstGetYMD.Items.Clear()
                    Me.lstKaiteiYM.Items.Clear()
                    Me.cboTaisyouNendo.Items.Clear()
                    Me.lstSikyuYM.Items.Clear()
            End Select
        End If
    End Sub
End Class
