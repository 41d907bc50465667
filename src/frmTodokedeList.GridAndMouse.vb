' Drives part of the member-list form: it switches the month and day boxes of the target date on
' or off to match the selected change type, turns the grid selection into a list key, and shows
' tooltips as the pointer moves. SetCurListKey and SetPreListKey both map a grid row index n to
' m_screenList.Item(n + 1) and pass the result, or an empty key, to SetListKey. SetEvent must run
' once before tooltips work: it attaches Control_MouseMove and Control_MouseLeave, and those two
' handlers share the f_ToolTip flag.
Imports System.Drawing
Imports VB = Microsoft.VisualBasic

Partial Class frmTodokedeList
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"
    '要素名オブジェクト配列
#End Region

    '異動タイプ選択処理
    Private Sub SelectIdoType()
        ' Codes 21140 and 21110 leave only the month editable and clear and lock the day; 21120
        ' clears and locks both; any other value unlocks both. A locked box gets the Control back
        ' color and an editable one gets Window, so the state is also visible. Text is cleared
        ' before a box is locked so that no hidden value is left in it.
        Select Case modItemControler.GetComboValue(cboIdoType)
            Case "21140"
                '休業期間_月
                lblTaisyouYearM.Enabled = True
                txtTaisyouYearM.Enabled = True
                txtTaisyouYearM.ReadOnly = False
                txtTaisyouYearM.BackColor = System.Drawing.SystemColors.Window
                '休業期間_日
                txtTaisyouYearD.Text = ""
                lblTaisyouYearD.Enabled = False
                txtTaisyouYearD.Enabled = False
                txtTaisyouYearD.ReadOnly = True
                txtTaisyouYearD.BackColor = System.Drawing.SystemColors.Control

            Case "21120"
                '休業期間_月
                txtTaisyouYearM.Text = ""
                lblTaisyouYearM.Enabled = False    '2010/03/25
                txtTaisyouYearM.Enabled = False
                txtTaisyouYearM.ReadOnly = True
                txtTaisyouYearM.BackColor = System.Drawing.SystemColors.Control
                '休業期間_日
                txtTaisyouYearD.Text = ""
                lblTaisyouYearD.Enabled = False
                txtTaisyouYearD.Enabled = False
                txtTaisyouYearD.ReadOnly = True
                txtTaisyouYearD.BackColor = System.Drawing.SystemColors.Control

            Case "21110"
                '休業期間_月
                lblTaisyouYearM.Enabled = True
                txtTaisyouYearM.Enabled = True
                txtTaisyouYearM.ReadOnly = False
                txtTaisyouYearM.BackColor = System.Drawing.SystemColors.Window
                '休業期間_日
                txtTaisyouYearD.Text = ""
                lblTaisyouYearD.Enabled = False
                txtTaisyouYearD.Enabled = False
                txtTaisyouYearD.ReadOnly = True
                txtTaisyouYearD.BackColor = System.Drawing.SystemColors.Control

                ' その他
            Case Else
                '休業期間_月
                lblTaisyouYearM.Enabled = True    '2010/03/25
                txtTaisyouYearM.Enabled = True
                txtTaisyouYearM.ReadOnly = False
                txtTaisyouYearM.BackColor = System.Drawing.SystemColors.Window
                '休業期間_日
                lblTaisyouYearD.Enabled = True    '2010/03/25
                txtTaisyouYearD.Enabled = True
                txtTaisyouYearD.ReadOnly = False
                txtTaisyouYearD.BackColor = System.Drawing.SystemColors.Window
        End Select

    End Sub

    ''' <summary>
    ''' Reads the entry for the last row in SelectedRows, which is 1-based in m_screenList. For
    ''' example, a last selected row at index 2 gives i = 3 and Item(3). With no selection it uses
    ''' the first entry, and a position past the end of the list gives an empty key.
    ''' </summary>
    Private Sub SetCurListKey()
        Dim i As Integer
        Dim key As String

        If Me.msgMemberList.SelectedRows.Count > 0 Then
            i = Me.msgMemberList.SelectedRows(Me.msgMemberList.SelectedRows.Count - 1).Index + 1
        Else
            i = 1
        End If

        If i < 1 Then
            key = ""
        ElseIf m_screenList.count < i Then
            key = ""
        Else
            key = m_screenList.Item(i).GetPrimaryKey
        End If

        SetListKey(key)
    End Sub

    Private Sub SetPreListKey()
        Dim i As Integer
        Dim key As String

        If Me.msgMemberList.SelectedRows.Count > 0 Then
            ' Comparing the first and last entries of SelectedRows finds whichever of the two has
            ' the smaller index, which is the upper row whichever way the selection was dragged.
            If Me.msgMemberList.SelectedRows(Me.msgMemberList.SelectedRows.Count - 1).Index > Me.msgMemberList.SelectedRows(0).Index Then
                '下にスクロールして選択している場合
                i = Me.msgMemberList.SelectedRows(0).Index + 1
            Else
                '上にスクロールして選択している場合
                i = Me.msgMemberList.SelectedRows(Me.msgMemberList.SelectedRows.Count - 1).Index + 1
            End If
        Else
            i = 1
        End If

        If i < 1 Then
            key = ""
        ElseIf i = 1 Then
            key = ""
        ElseIf m_screenList.count < i Then
            key = ""
        Else
            ' Takes the entry one position before the selected one. For example, selected rows at
            ' indexes 4 to 6 give i = 5 and Item(4), which is grid row 3, the row just above the
            ' selection.
            key = m_screenList.Item(i - 1).GetPrimaryKey
        End If

        SetListKey(key)

    End Sub
    Private Sub msgMemberList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles msgMemberList.DoubleClick
        ' A double-click anywhere on the grid runs the same path as Regist called with the grid's
        ' name.
        Call Regist("msgMemberList")
    End Sub

    Private Sub msgMemberList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msgMemberList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking Enter as handled stops the DataGridView from moving the current cell down a
            ' row.
            e.Handled = True
        End If
    End Sub

    Private Sub msgMemberList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles msgMemberList.RowPrePaint
        If Me.cmdList.Enabled = True Then
            ' While cmdList is enabled, clearing CurrentCell on every row paint keeps the grid
            ' from showing a current cell.
            Me.msgMemberList.CurrentCell = Nothing
        End If
        ' Removes the focus rectangle from every row, whatever the state of cmdList.
        e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus
    End Sub

#Region "フォーカスLOST時 ０付加処理"
    ''' <summary>
    ''' Runs the lost-focus handling for the year, month and day boxes, each with the value
    ''' MakeFrontZeroAddFormat builds from m_screen.
    ''' </summary>
    Private Sub FrontZeroAddFormat()

        '届出年月日
        DoLostFocus(Me, m_screen, "txtTaisyouYearY", MakeFrontZeroAddFormat(m_screen, "txtTaisyouYearY"))
        DoLostFocus(Me, m_screen, "txtTaisyouYearM", MakeFrontZeroAddFormat(m_screen, "txtTaisyouYearM"))
        DoLostFocus(Me, m_screen, "txtTaisyouYearD", MakeFrontZeroAddFormat(m_screen, "txtTaisyouYearD"))

    End Sub
#End Region


#Region "ツールチップ"

    Private Sub SetEvent()
        Dim controls() As Control
        controls = GetAllControls(Me)

        'フォームで MouseMoveイベントを捕捉できるようにする
        AddHandler Me.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf Control_MouseMove)
        AddHandler Me.MouseLeave, New System.EventHandler(AddressOf Control_MouseLeave)

        'すべてのコントロールで MouseMoveイベントを捕捉できるようにする
        For Each ctrl As Control In controls
            ' A GroupBox is hooked so that pointer moves over its children can be caught there
            ' through GetChildAtPoint, but a GroupBox itself never shows a tooltip in
            ' Control_MouseMove.
            If (TypeOf ctrl Is TextBox OrElse TypeOf ctrl Is ComboBox OrElse TypeOf ctrl Is ListBox OrElse TypeOf ctrl Is CheckBox) OrElse TypeOf ctrl Is GroupBox Then
                AddHandler ctrl.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf Control_MouseMove)
                AddHandler ctrl.MouseLeave, New System.EventHandler(AddressOf Control_MouseLeave)
            End If
        Next
    End Sub

    'すべてのコントロールを取得
    Public Function GetAllControls(ByVal top As Control) As Control()
        ' Walks the tree depth-first, so each control comes before its own descendants and the
        ' array holds every nested level.
        Dim controls As ArrayList = New ArrayList()

        'すべての子コントロールを取得
        For Each ctrl As Control In top.Controls
            controls.Add(ctrl)
            controls.AddRange(GetAllControls(ctrl))
        Next ctrl

        Return DirectCast(controls.ToArray(GetType(Control)), Control())
    End Function

    '制約： GroupBox(だけ)は子コントロールのToolTip表示が優先されます
    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim sToolTip As String
        sToolTip = ""
        'e.X, e.Y の位置にあるコントロールを取得
        Dim pt As Point = New Point(e.X, e.Y)
        ' Late-bound call on sender. It returns the child under the pointer, or Nothing when the
        ' pointer is over the sender's own surface.
        Dim c As Control = DirectCast(sender.GetChildAtPoint(pt), Control)
        Dim target As Control, bPoint As Point
        If c Is Nothing Then
            target = DirectCast(sender, Control)
        Else
            target = c
        End If
        ' The tip is placed at the control's bottom-left corner, just below it.
        bPoint = New Point(0, target.Height)
        If (TypeOf target Is TextBox OrElse TypeOf target Is ComboBox OrElse TypeOf target Is ListBox) OrElse TypeOf target Is CheckBox Then
            sToolTip = ToolTip1.GetToolTip(target)
            If sToolTip <> "" AndAlso sToolTip.Length > 0 Then
                ' The flag keeps Show from running on every mouse move, which would restart the
                ' 5000 ms display. It is cleared when the pointer leaves a control or is over
                ' something other than an input control.
                If f_ToolTip = False Then
                    ToolTip1.Show(sToolTip, target, bPoint, 5000)
                    f_ToolTip = True
                End If
            End If
        Else
            ' Over the form or a GroupBox background the flag is reset, so the next input control
            ' shows its tip again.
            f_ToolTip = False
        End If
    End Sub

    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Switching Active off and back on hides any tip on display without removing the tip texts
        ' set on the controls.
        ToolTip1.Active = False
        ToolTip1.Active = True
        f_ToolTip = False
    End Sub
#End Region

End Class
