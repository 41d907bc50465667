' Shared helper for the application's forms. It keeps one item table (an array of itemObjectType)
' per screen, built from a named property definition, and copies values between those tables and
' the controls whose Name equals each item's ID. Data usually flows from a record object into a
' table through a Set...Screen routine, then to the controls through SetScreenValue, and back from
' the controls through GetScreenValue. Common key, change and focus handling, menu states, minimum
' sizes, the wait cursor and the help process are handled here too. The module-level flags below
' are shared by every form, so each form sets and resets them around its own work.
Option Strict Off
Option Explicit On

''' <summary>
''' Every member is module-level, so each field below holds one value for the whole application, not
''' one per form. For example, the screen-change flag is raised by DoChange for any editable item on
''' any form and is cleared by FrmClose.
''' </summary>
Module modFormControler
    'クラス名
    Private Const CLASS_NAME As String = "modFormControler"
    '画面変更フラグ
    Private m_IsScreenChange As Boolean
    '初期起動中かどうかのチェック
    Private m_isInitRun As Boolean
    'コマンドのロール状態
    Private m_cmdLocked As Boolean
    '編集モード(省略:EDIT_MODE_NOMAL)
    Private m_actMode As actionConstants
    ''' <summary>
    ''' Holds whatever string SetListKey last stored. It is Nothing until SetListKey is first
    ''' called, and GetListkey returns it unchanged.
    ''' </summary>
    Private m_listkey As String

    '===========================================================================
    ' 処理概要  : 画面をモーダルで表示する
    ' 引数      : frmTarger         [i  ]   表示する画面オブジェクト
    '             frmOwner          [i  ]   親画面オブジェクト
    ' 戻り値    :
    '===========================================================================
    Sub Forward(ByRef frmTarger As Form, ByRef frmOwner As Form)
        ' Keeps the modal dialog from getting its own taskbar button, so only the owner appears
        ' there while the dialog is open.
        frmTarger.ShowInTaskbar = False
        ' ShowDialog blocks until the dialog is closed, so the caller's next statement and the
        ' owner re-enable below run only after that.
        frmTarger.ShowDialog(frmOwner)
        ' Mono does not always enable the owner again when the modal form closes.
        frmOwner.Enabled = True
    End Sub

    '===========================================================================
    ' 処理概要  : 画面を閉じる
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    ' 戻り値    :
    '===========================================================================
    Sub FrmClose(ByRef frmObj As Form)
        ' Closing before disposing ends ShowDialog and enables the owner again. Close raises the
        ' form's FormClosing once more, so its changes are settled first.
        Call ResetScreenChange()
        frmObj.Close()
        ' After Dispose this form instance must not be shown again. A caller that reopens the
        ' screen needs a new instance.
        frmObj.Dispose()
    End Sub

    '===========================================================================
    '  機能      : 画面のアクションモードを設定する。
    '  引数      : newActMode    [i  ]  アクションモード
    '===========================================================================
    Sub SetActionMode(ByVal newActMode As actionConstants)
        ' The value is stored as given, with no check. It stays in effect for every form until the
        ' next call replaces it.
        m_actMode = newActMode
    End Sub

    '===========================================================================
    '  機能      : 画面のアクションモードを取得する。
    '  引数      :   なし
    '===========================================================================
    Function GetActionMode() As actionConstants
        ' Returns the mode last passed to SetActionMode.
        GetActionMode = m_actMode
    End Function

    '===========================================================================
    '  機能      : 画面変更フラグを設定する。
    '  引数      :
    '===========================================================================
    Sub SetScreenChange()
        ' DoChange calls this for every change on an item that is not read-only, so any edit marks
        ' the screen as changed.
        m_IsScreenChange = True
    End Sub

    '===========================================================================
    '  機能      : 画面変更フラグをリセットする。
    '  引数      :
    '===========================================================================
    Sub ResetScreenChange()
        ' FrmClose calls this before it closes a form, so the flag never carries over from one
        ' closed form to the next.
        m_IsScreenChange = False
    End Sub

    '===========================================================================
    '  機能      : 画面変更フラグをチェックする
    '  引数      :
    '===========================================================================
    Function IsScreenChange() As Boolean
        ' Stays True from the first editable change until ResetScreenChange or FrmClose runs.
        IsScreenChange = m_IsScreenChange
    End Function

    '===========================================================================
    '  機能      : 初期実行中フラグをセットする
    '  引数      :
    '===========================================================================
    Sub SetInitRun()
        ' Only sets the flag. Nothing in this module reads it; callers check it through IsInitRun.
        m_isInitRun = True
    End Sub

    '===========================================================================
    '  機能      : 初期実行中フラグをリセットする
    '  引数      :
    '===========================================================================
    Sub ResetInitRun()
        ' Clears the flag set by SetInitRun. Being module-level, it affects every form that checks
        ' IsInitRun.
        m_isInitRun = False
    End Sub

    '===========================================================================
    '  機能      : 初期化実行中かどうかチェックする
    '  引数      :
    '===========================================================================
    Function IsInitRun() As Boolean
        ' Reports the flag last set or cleared by SetInitRun and ResetInitRun.
        IsInitRun = m_isInitRun
    End Function

    '===========================================================================
    '  機能      : コマンドのロールフラグを設定する
    '  引数      :
    '===========================================================================
    Sub SetCmdLocked()
        ' Only sets the flag. The routines in this module do not consult it; callers read it
        ' through IsCmdLocked.
        m_cmdLocked = True
    End Sub

    '===========================================================================
    '  機能      : コマンドのロールフラグをリセットする
    '  引数      :
    '===========================================================================
    Sub ResetCmdLocked()

        ' Clears the flag raised by SetCmdLocked for every form at once.
        m_cmdLocked = False
    End Sub

    '===========================================================================
    '  機能      : コマンドのロール状態をチェックする
    '  引数      :
    '===========================================================================
    Function IsCmdLocked() As Boolean
        ' Reports the state last set by SetCmdLocked or ResetCmdLocked.
        IsCmdLocked = m_cmdLocked
    End Function

    '===========================================================================
    ' 処理概要  : 全画面の項目定義情報をそれぞれテーブル変数にロードする
    ' 引数      :
    ' 戻り値    :
    '===========================================================================
    Sub LoadScreenInfo()
        ' Each call rebuilds the target global array from the named definition and resets every
        ' item's value to an empty string. Running this again therefore discards any values the
        ' tables held. The definition name is the only link to the array, so each name must be
        ' paired with its own table.
        SetScreenInfo("PROPERTIE_SCHOOL", g_schoolScreen)
        SetScreenInfo("PROPERTIE_MEMBERLIST", g_memberListScreen)
        SetScreenInfo("PROPERTIE_MEMBER", g_memberScreen)
        SetScreenInfo("PROPERTIE_TODOKEDELIST", g_todokedeListScreen)
        SetScreenInfo("PROPERTIE_SYUTOKU", g_syutokuScreen)
        SetScreenInfo("PROPERTIE_HOUSYU", g_housyuScreen)
        SetScreenInfo("PROPERTIE_KISO", g_kisoScreen)
        SetScreenInfo("PROPERTIE_SYOYO", g_syoyoScreen)
        SetScreenInfo("PROPERTIE_DISKLIST", g_diskListScreen)
        SetScreenInfo("PROPERTIE_DISK", g_diskScreen)
        SetScreenInfo("PROPERTIE_DISKCHECK", g_diskCheckScreen)


        SetScreenInfo("PROPERTIE_DAIHYOU_RECORD", g_daihyouRecordScreen)
        SetScreenInfo("PROPERTIE_TOP_SYUTOKU_RECORD", g_topSyutokuRecordScreen)
        SetScreenInfo("PROPERTIE_TOP_HOUSYU_RECORD", g_topHousyuRecordScreen)
        SetScreenInfo("PROPERTIE_TOP_KISO_RECORD", g_topKisoRecordScreen)
        SetScreenInfo("PROPERTIE_TOP_SYOYO_RECORD", g_topSyoyoRecordScreen)
        SetScreenInfo("PROPERTIE_SYUTOKU_RECORD", g_syutokuRecordScreen)
        SetScreenInfo("PROPERTIE_HOUSYU_RECORD", g_housyuRecordScreen)
        SetScreenInfo("PROPERTIE_KISO_RECORD", g_kisoRecordScreen)
        SetScreenInfo("PROPERTIE_SYOYO_RECORD", g_syoyoRecordScreen)
        SetScreenInfo("PROPERTIE_LAST_RECORD", g_lastRecordScreen)
    End Sub

    '===========================================================================
    ' 処理概要  : 項目定義情報をテーブル変数にロードする
    ' 引数      : propertieName     [i  ]   プロパティ情報の名称
    '             screen            [  o]   プロパティ情報（モジュール変数）
    ' 戻り値    :
    '===========================================================================
    Sub SetScreenInfo(ByVal propertieName As String, ByRef screen() As itemObjectType)

        ' This empty collection is replaced on the next line by the one LoadPropertieInfo returns.
        Dim colScrInf As New Collection
        ' LoadPropertieInfo returns one entry per item. Each entry is read by position 0 to 14
        ' below, in this order: ID, name, read-only, alignment, tab index, IME mode, tooltip,
        ' must, minimum length, maximum length, then five character-class flags.
        colScrInf = LoadPropertieInfo(propertieName)

        ' Late-bound on purpose: with Option Strict Off, itemCol(n) indexes whatever each
        ' collection entry holds.
        Dim itemCol As Object

        '使用されていない領域を圧縮するためReDimをする。
        ReDim screen(colScrInf.Count - 1)
        'Propertie_info なので key = "ITEM", "Name".....
        '０番目にカラムタイトルが入る為0から順に読み込む
        Dim LoopCount As Short
        ' The ReDim above sizes the array to exactly Count items, without Preserve, so earlier
        ' entries are lost. With 3 entries the array runs 0 to 2 and reads collection items 1 to
        ' 3. With an empty collection the ReDim gives a zero-length array and this loop does not
        ' run.
        For LoopCount = 0 To colScrInf.Count - 1
            'コレクションは１からはじまる
            'よって１足して取得
            itemCol = colScrInf(LoopCount + 1)
            ' The ID must equal a control's Name on the form. SetScreenValue, GetScreenValue and
            ' the focus routines locate controls by searching for this text.
            screen(LoopCount).ID = itemCol(0)
            screen(LoopCount).Name = itemCol(1)
            ' Every item starts with an empty value and, below, no error mark. Only the definition
            ' columns carry over from the loaded data.
            screen(LoopCount).value = ""
            screen(LoopCount).IsReadOnly = ToBoolean(itemCol(2), False)
            screen(LoopCount).Alignment = ToInteger(itemCol(3), 0)
            ' ToInteger is given 9999 for TabIndex, while the other integer columns are given 0
            ' and the Boolean columns False.
            screen(LoopCount).TabIndex = ToInteger(itemCol(4), 9999)
            screen(LoopCount).ImeMode = ToInteger(itemCol(5), 0)
            ' The tooltip text is copied without conversion, unlike the other columns.
            screen(LoopCount).ToolTip = itemCol(6)
            screen(LoopCount).IsError_Renamed = False
            screen(LoopCount).IsMust = ToBoolean(itemCol(7), False)
            screen(LoopCount).MinLength = ToInteger(itemCol(8), 0)
            screen(LoopCount).MaxLength = ToInteger(itemCol(9), 0)
            screen(LoopCount).IsHalfNumger = ToBoolean(itemCol(10), False)
            screen(LoopCount).IsHalfKana = ToBoolean(itemCol(11), False)
            screen(LoopCount).IsHalfAlpha = ToBoolean(itemCol(12), False)
            screen(LoopCount).IsFull = ToBoolean(itemCol(13), False)
            screen(LoopCount).IsHalfSymbol = ToBoolean(itemCol(14), False)
        Next
        ' Drops the reference to the loaded collection; the array now holds everything needed.
        colScrInf = Nothing

    End Sub

    '===========================================================================
    ' 処理概要  : 引数項目プロパティ情報と一致した配列番号を返す
    ' 引数      : ItemId        [i  ]   対象項目のコントロールID
    ' 戻り値    : 項目のインデックス番号
    '===========================================================================
    Public Function GetItemInfo(ByRef screen() As itemObjectType, ByVal itemId As String) As Integer

        ' Linear search by ID. The first match wins, so if two items share an ID the later one can
        ' never be found here.
        Dim i As Integer
        ' LBound and UBound make the loop follow the array's actual bounds. An empty table skips
        ' straight to the not-found report below.
        For i = LBound(screen) To UBound(screen)
            If screen(i).ID = itemId Then
                GetItemInfo = i
                Exit Function
            End If
        Next

        ' A miss is reported with the module name, routine name and the missing ID before
        ' Exception(9999) is called. If control comes back, the function returns the Integer
        ' default 0.
        Call CallExceptionMsg(CLASS_NAME, "GetItemInfo", "オブジェクト名(" & itemId & ")は見つかりませんでした。")
        Call Exception(9999)
    End Function

    '===========================================================================
    ' 処理概要  : 引数項目プロパティ情報と一致した項目の値を返す
    ' 引数      : ItemId        [i  ]   対象項目のコントロールID
    ' 戻り値    : 項目の値
    '===========================================================================
    Function GetItemValue(ByRef screen() As itemObjectType, ByVal itemId As String) As String

        ' Same first-match search as GetItemInfo, but it returns the stored value instead of the
        ' index.
        Dim i As Integer
        For i = LBound(screen) To UBound(screen)
            If screen(i).ID = itemId Then
                ' This is the table's copy, last written by SetItemValue, GetScreenValue or
                ' ClearScreenValue, not the live control text.
                GetItemValue = screen(i).value
                Exit Function
            End If
        Next

        ' Reports the missing ID the same way as GetItemInfo. If control returns, the result is
        ' Nothing.
        Call CallExceptionMsg(CLASS_NAME, "GetItemValue", "オブジェクト名(" & itemId & ")は見つかりませんでした。")
        Call Exception(9999)
        GetItemValue = Nothing
    End Function

    '===========================================================================
    ' 処理概要  : テーブル変数の項目データに値をセットする
    ' 引数      : ItemId        [i  ]   対象項目のコントロールID
    '             val_Renamed   [i  ]   セットする値
    ' 戻り値    :
    '===========================================================================
    Function SetItemValue(ByRef screen() As itemObjectType, ByVal itemId As String, ByVal val_Renamed As String)

        ' Writes only into the table. The control shows the new value after SetScreenValue or one
        ' of the Init routines pushes the table to the form.
        Dim i As Integer
        For i = LBound(screen) To UBound(screen)
            ' Only the first item with this ID is updated, matching GetItemInfo and GetItemValue.
            If screen(i).ID = itemId Then
                screen(i).value = val_Renamed
                Exit Function
            End If
        Next

        ' An unknown ID writes nothing, reports through CallExceptionMsg and calls
        ' Exception(9999).
        Call CallExceptionMsg(CLASS_NAME, "SetItemValue", "オブジェクト名(" & itemId & ")は見つかりませんでした。")
        Call Exception(9999)
        SetItemValue = Nothing
    End Function

    '===========================================================================
    ' 処理概要  : 画面データ全体の初期化を行う
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '           : screen()          [i  ]   対象画面の項目テーブル
    '           : ToolTipText       [i  ]   ツールチップ
    ' 戻り値    :
    '===========================================================================
    Sub InitNewScreen(ByRef frmObj As Form, ByRef screen() As itemObjectType, ByRef ToolTipText As ToolTip)

        ' Order matters here. Editable values are cleared and error marks reset first, then
        ' control properties are applied, and the values are pushed to the controls last, so the
        ' form shows the cleared table.
        Call ClearScreenValue(screen)
        Call ClearScreenError(screen)
        Call SetScreenPropertie(frmObj, screen, ToolTipText)
        ' Read-only items keep whatever value they held, because ClearScreenValue skips them.
        Call SetScreenValue(frmObj, screen)

    End Sub

    '===========================================================================
    ' 処理概要  : 編集画面データの初期化を行う
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '           : screen()          [i  ]   対象画面の項目テーブル
    '           : ToolTipText       [i  ]   ツールチップ
    ' 戻り値    :
    '===========================================================================
    Sub InitEditScreen(ByRef frmObj As Form, ByRef screen() As itemObjectType, ByRef ToolTipText As ToolTip)

        ' Unlike InitNewScreen, values are not cleared. Whatever a Set...Screen routine put into
        ' the table is shown on the form.
        Call ClearScreenError(screen)
        Call SetScreenPropertie(frmObj, screen, ToolTipText)
        ' Values go to the controls after SetScreenPropertie, so they appear under the properties
        ' just applied.
        Call SetScreenValue(frmObj, screen)
    End Sub

    '===========================================================================
    ' 処理概要  : 項目データをクリアする
    ' 引数      : screen()          [i  ]   対象画面の項目テーブル
    ' 戻り値    :
    '===========================================================================
    Sub ClearScreenValue(ByRef screen() As itemObjectType)
        Dim i As Integer
        For i = LBound(screen) To UBound(screen)
            ' Read-only items keep their values. For example, an item loaded by SetMemberScreen
            ' and marked read-only still shows that value after a new-screen reset.
            If screen(i).IsReadOnly = False Then
                screen(i).value = ""
            End If
        Next

    End Sub

    '===========================================================================
    ' 処理概要  : 項目データのエラー状態をクリアする
    ' 引数      : screen()          [i  ]   対象画面の項目テーブル
    ' 戻り値    :
    '===========================================================================
    Sub ClearScreenError(ByRef screen() As itemObjectType)
        ' Clears every item's error mark, read-only or not, so SetFocusErrItem finds nothing until
        ' errors are set again.
        Dim i As Integer

        For i = LBound(screen) To UBound(screen)
            screen(i).IsError_Renamed = False
        Next
    End Sub

    '===========================================================================
    ' 処理概要  : コントロールを探し宣言型に応じた値をテーブルからコントロールに戻す
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '           : screen()          [i  ]   対象画面の項目テーブル
    ' 戻り値    :
    '===========================================================================
    Sub SetScreenValue(ByRef frmObj As Form, ByRef screen() As itemObjectType)

        Dim objControl() As Control = Nothing
        Dim i As Integer
        For i = LBound(screen) To UBound(screen)
            ' Controls.Find with True also searches controls nested inside containers. Only the
            ' first match is used.
            objControl = frmObj.Controls.Find(screen(i).ID, True)
            ' SetControlValue receives the control and the table's text value, and applies it
            ' according to the control type.
            SetControlValue(objControl(0), screen(i).value)
            ' Check boxes get no background handling; every other control gets SetControlBackColor
            ' with its full item definition.
            If TypeOf objControl(0) Is CheckBox Then
                '処理なし
            Else
                Call SetControlBackColor(objControl(0), screen(i))
            End If
            ' Clears the array between items so each pass works only with the control found for
            ' that item.
            objControl = Nothing
        Next
        objControl = Nothing

    End Sub

    '===========================================================================
    ' 処理概要  : コントロールのプロパティを項目プロパティ情報から設定する
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '           : screen()          [i  ]   対象画面の項目テーブル
    '           : ToolTipText       [i  ]   ツールチップ
    ' 戻り値    :
    '===========================================================================
    Sub SetScreenPropertie(ByRef frmObj As Form, ByRef screen() As itemObjectType, ByRef ToolTipText As ToolTip)

        Dim objControl() As Control = Nothing
        Dim LoopCount As Integer
        For LoopCount = LBound(screen) To UBound(screen)
            ' Looks up each item's control by ID in the same way as SetScreenValue.
            objControl = frmObj.Controls.Find(screen(LoopCount).ID, True)
            ' Each control receives its own item definition and the one ToolTip component shared
            ' by the form.
            Call SetControlPropertie(objControl(0), screen(LoopCount), ToolTipText)
            objControl = Nothing
        Next
        objControl = Nothing

    End Sub

    '===========================================================================
    ' 処理概要  : 画面上のコントロールからデータを読み込む
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '           : screen()          [  o]   対象画面の項目テーブル
    ' 戻り値    :
    '===========================================================================
    Sub GetScreenValue(ByRef frmObj As Form, ByRef screen() As itemObjectType)

        ' Reverse of SetScreenValue: control contents flow back into the table.
        Dim objControl() As Control = Nothing
        Dim i As Integer
        For i = LBound(screen) To UBound(screen)
            objControl = frmObj.Controls.Find(screen(i).ID, True)
            ' Every item is overwritten, read-only ones included, with whatever GetControlValue
            ' returns for its control.
            screen(i).value = GetControlValue(objControl(0))
            objControl = Nothing
        Next
        objControl = Nothing

    End Sub

    '===========================================================================
    ' 処理概要  : メニューのカスタム処理
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    ' 戻り値    :
    '===========================================================================
    Sub SetMenu(ByRef frmObj As Form)

        ' Is compares object identity, so frmObj must be the very instance held by the matching
        ' My.Forms property. Any other form is left untouched. In every branch, RenderMode is set
        ' to System and Close, Exit, HelpContents and Version are enabled.
        If (frmObj Is My.Forms.m_frmSchoolList) Then
            CType(frmObj, frmSchoolList).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmSchoolList).mnuSave.Enabled = True
            CType(frmObj, frmSchoolList).mnuPrint.Enabled = True
            CType(frmObj, frmSchoolList).mnuClose.Enabled = True
            CType(frmObj, frmSchoolList).mnuExit.Enabled = True
            CType(frmObj, frmSchoolList).mnuCut.Enabled = False
            CType(frmObj, frmSchoolList).mnuCopy.Enabled = False
            CType(frmObj, frmSchoolList).mnuPaste.Enabled = False
            CType(frmObj, frmSchoolList).mnuClear.Enabled = False
            CType(frmObj, frmSchoolList).mnuHelpContents.Enabled = True
            CType(frmObj, frmSchoolList).mnuVersion.Enabled = True
        ElseIf (frmObj Is My.Forms.m_frmSchoolRegist) Then
            CType(frmObj, frmSchoolRegist).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmSchoolRegist).mnuSave.Enabled = False
            CType(frmObj, frmSchoolRegist).mnuPrint.Enabled = False
            CType(frmObj, frmSchoolRegist).mnuClose.Enabled = True
            CType(frmObj, frmSchoolRegist).mnuExit.Enabled = True
            CType(frmObj, frmSchoolRegist).mnuCut.Enabled = True
            CType(frmObj, frmSchoolRegist).mnuCopy.Enabled = True
            CType(frmObj, frmSchoolRegist).mnuPaste.Enabled = True
            CType(frmObj, frmSchoolRegist).mnuClear.Enabled = True
            CType(frmObj, frmSchoolRegist).mnuHelpContents.Enabled = True
            CType(frmObj, frmSchoolRegist).mnuVersion.Enabled = True
        ElseIf (frmObj Is My.Forms.m_frmMemberList) Then
            CType(frmObj, frmMemberList).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmMemberList).mnuSave.Enabled = True
            CType(frmObj, frmMemberList).mnuPrint.Enabled = True
            CType(frmObj, frmMemberList).mnuClose.Enabled = True
            CType(frmObj, frmMemberList).mnuExit.Enabled = True
            CType(frmObj, frmMemberList).mnuCut.Enabled = False
            CType(frmObj, frmMemberList).mnuCopy.Enabled = False
            CType(frmObj, frmMemberList).mnuPaste.Enabled = False
            CType(frmObj, frmMemberList).mnuClear.Enabled = True
            CType(frmObj, frmMemberList).mnuHelpContents.Enabled = True
            CType(frmObj, frmMemberList).mnuVersion.Enabled = True
        ElseIf (frmObj Is My.Forms.m_frmMemberRegist) Then
            CType(frmObj, frmMemberRegist).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmMemberRegist).mnuSave.Enabled = False
            CType(frmObj, frmMemberRegist).mnuPrint.Enabled = False
            CType(frmObj, frmMemberRegist).mnuClose.Enabled = True
            CType(frmObj, frmMemberRegist).mnuExit.Enabled = True
            CType(frmObj, frmMemberRegist).mnuCut.Enabled = True
            CType(frmObj, frmMemberRegist).mnuCopy.Enabled = True
            CType(frmObj, frmMemberRegist).mnuPaste.Enabled = True
            CType(frmObj, frmMemberRegist).mnuClear.Enabled = True
            CType(frmObj, frmMemberRegist).mnuHelpContents.Enabled = True
            CType(frmObj, frmMemberRegist).mnuVersion.Enabled = True
        ElseIf (frmObj Is My.Forms.m_frmTodokedeList) Then
            CType(frmObj, frmTodokedeList).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmTodokedeList).mnuSave.Enabled = True
            CType(frmObj, frmTodokedeList).mnuPrint.Enabled = True
            CType(frmObj, frmTodokedeList).mnuClose.Enabled = True
            CType(frmObj, frmTodokedeList).mnuExit.Enabled = True
            CType(frmObj, frmTodokedeList).mnuCut.Enabled = True
            CType(frmObj, frmTodokedeList).mnuCopy.Enabled = True
            CType(frmObj, frmTodokedeList).mnuPaste.Enabled = True
            CType(frmObj, frmTodokedeList).mnuClear.Enabled = True
            CType(frmObj, frmTodokedeList).mnuHelpContents.Enabled = True
            CType(frmObj, frmTodokedeList).mnuVersion.Enabled = True
        ElseIf (frmObj Is My.Forms.m_frmTodokedeSyutoku) Then
            CType(frmObj, frmTodokedeSyutoku).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmTodokedeSyutoku).mnuSave.Enabled = False
            CType(frmObj, frmTodokedeSyutoku).mnuPrint.Enabled = False
            CType(frmObj, frmTodokedeSyutoku).mnuClose.Enabled = True
            CType(frmObj, frmTodokedeSyutoku).mnuExit.Enabled = True
            CType(frmObj, frmTodokedeSyutoku).mnuCut.Enabled = True
            CType(frmObj, frmTodokedeSyutoku).mnuCopy.Enabled = True
            CType(frmObj, frmTodokedeSyutoku).mnuPaste.Enabled = True
            CType(frmObj, frmTodokedeSyutoku).mnuClear.Enabled = True
            CType(frmObj, frmTodokedeSyutoku).mnuHelpContents.Enabled = True
            CType(frmObj, frmTodokedeSyutoku).mnuVersion.Enabled = True
        ElseIf (frmObj Is My.Forms.m_frmTodokedeHousyu) Then
            CType(frmObj, frmTodokedeHousyu).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmTodokedeHousyu).mnuSave.Enabled = False
            CType(frmObj, frmTodokedeHousyu).mnuPrint.Enabled = False
            CType(frmObj, frmTodokedeHousyu).mnuClose.Enabled = True
            CType(frmObj, frmTodokedeHousyu).mnuExit.Enabled = True
            CType(frmObj, frmTodokedeHousyu).mnuCut.Enabled = True
            CType(frmObj, frmTodokedeHousyu).mnuCopy.Enabled = True
            CType(frmObj, frmTodokedeHousyu).mnuPaste.Enabled = True
            CType(frmObj, frmTodokedeHousyu).mnuClear.Enabled = True
            CType(frmObj, frmTodokedeHousyu).mnuHelpContents.Enabled = True
            CType(frmObj, frmTodokedeHousyu).mnuVersion.Enabled = True
        ElseIf (frmObj Is My.Forms.m_frmTodokedeKiso) Then
            CType(frmObj, frmTodokedeKiso).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmTodokedeKiso).mnuSave.Enabled = False
            CType(frmObj, frmTodokedeKiso).mnuPrint.Enabled = False
            CType(frmObj, frmTodokedeKiso).mnuClose.Enabled = True
            CType(frmObj, frmTodokedeKiso).mnuExit.Enabled = True
            CType(frmObj, frmTodokedeKiso).mnuCut.Enabled = True
            CType(frmObj, frmTodokedeKiso).mnuCopy.Enabled = True
            CType(frmObj, frmTodokedeKiso).mnuPaste.Enabled = True
            CType(frmObj, frmTodokedeKiso).mnuClear.Enabled = True
            CType(frmObj, frmTodokedeKiso).mnuHelpContents.Enabled = True
            CType(frmObj, frmTodokedeKiso).mnuVersion.Enabled = True
        ElseIf (frmObj Is My.Forms.m_frmTodokedeSyoyo) Then
            CType(frmObj, frmTodokedeSyoyo).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmTodokedeSyoyo).mnuSave.Enabled = False
            CType(frmObj, frmTodokedeSyoyo).mnuPrint.Enabled = False
            CType(frmObj, frmTodokedeSyoyo).mnuClose.Enabled = True
            CType(frmObj, frmTodokedeSyoyo).mnuExit.Enabled = True
            CType(frmObj, frmTodokedeSyoyo).mnuCut.Enabled = True
            CType(frmObj, frmTodokedeSyoyo).mnuCopy.Enabled = True
            CType(frmObj, frmTodokedeSyoyo).mnuPaste.Enabled = True
            CType(frmObj, frmTodokedeSyoyo).mnuClear.Enabled = True
            CType(frmObj, frmTodokedeSyoyo).mnuHelpContents.Enabled = True
            CType(frmObj, frmTodokedeSyoyo).mnuVersion.Enabled = True
            '添付書類一覧画面
        ElseIf (frmObj Is My.Forms.m_frmDiskList) Then
            CType(frmObj, frmDiskList).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmDiskList).mnuSave.Enabled = False
            CType(frmObj, frmDiskList).mnuPrint.Enabled = False
            CType(frmObj, frmDiskList).mnuClose.Enabled = True
            CType(frmObj, frmDiskList).mnuExit.Enabled = True
            CType(frmObj, frmDiskList).mnuCut.Enabled = False
            CType(frmObj, frmDiskList).mnuCopy.Enabled = False
            CType(frmObj, frmDiskList).mnuPaste.Enabled = False
            CType(frmObj, frmDiskList).mnuClear.Enabled = True
            CType(frmObj, frmDiskList).mnuHelpContents.Enabled = True
            CType(frmObj, frmDiskList).mnuVersion.Enabled = True
            '添付ディスク作成画面
        ElseIf (frmObj Is My.Forms.m_frmDiskCreate) Then
            CType(frmObj, frmDiskCreate).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmDiskCreate).mnuSave.Enabled = False
            CType(frmObj, frmDiskCreate).mnuPrint.Enabled = False
            CType(frmObj, frmDiskCreate).mnuClose.Enabled = True
            CType(frmObj, frmDiskCreate).mnuExit.Enabled = True
            CType(frmObj, frmDiskCreate).mnuCut.Enabled = False
            CType(frmObj, frmDiskCreate).mnuCopy.Enabled = False
            CType(frmObj, frmDiskCreate).mnuPaste.Enabled = False
            CType(frmObj, frmDiskCreate).mnuClear.Enabled = True
            CType(frmObj, frmDiskCreate).mnuHelpContents.Enabled = True
            CType(frmObj, frmDiskCreate).mnuVersion.Enabled = True
            '添付ディスクチェック画面
        ElseIf (frmObj Is My.Forms.m_frmDiskCheck) Then
            CType(frmObj, frmDiskCheck).MainMenu1.RenderMode = ToolStripRenderMode.System
            CType(frmObj, frmDiskCheck).mnuSave.Enabled = False
            CType(frmObj, frmDiskCheck).mnuPrint.Enabled = False
            CType(frmObj, frmDiskCheck).mnuClose.Enabled = True
            CType(frmObj, frmDiskCheck).mnuExit.Enabled = True
            CType(frmObj, frmDiskCheck).mnuCut.Enabled = False
            CType(frmObj, frmDiskCheck).mnuCopy.Enabled = False
            CType(frmObj, frmDiskCheck).mnuPaste.Enabled = False
            CType(frmObj, frmDiskCheck).mnuClear.Enabled = True
            CType(frmObj, frmDiskCheck).mnuHelpContents.Enabled = True
            CType(frmObj, frmDiskCheck).mnuVersion.Enabled = True

        End If

    End Sub

    '===========================================================================
    ' 処理概要  : 画面をリサイズし最小サイズとする
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    ' 戻り値    :
    '===========================================================================
    Sub ResizeForm(ByRef frmObj As Form)
        ' Both sizes stay 0 for any form not listed below, so neither size check can enlarge such
        ' a form.
        Dim height As Integer
        Dim width As Integer

        '親メニュー
        If (frmObj Is My.Forms.m_frmMain) Then
            ' Each branch gives the minimum height and width for one form, matched by instance
            ' identity as in SetMenu.
            height = 261
            width = 447
            '学校台帳一覧画面
        ElseIf (frmObj Is My.Forms.m_frmSchoolList) Then
            height = 432
            width = 706
            '学校台帳登録画面
        ElseIf (frmObj Is My.Forms.m_frmSchoolRegist) Then
            height = 445
            width = 674
            '会員台帳一覧画面
        ElseIf (frmObj Is My.Forms.m_frmMemberList) Then
            height = 438
            width = 708
            '会員台帳登録画面
        ElseIf (frmObj Is My.Forms.m_frmMemberRegist) Then
            height = 455
            width = 690
            '届書一覧画面
        ElseIf (frmObj Is My.Forms.m_frmTodokedeList) Then
            height = 509
            width = 708
            '届書詳細（取得）画面
        ElseIf (frmObj Is My.Forms.m_frmTodokedeSyutoku) Then
            height = 580
            width = 685
            '届書詳細（被扶養者）画面
        ElseIf (frmObj Is My.Forms.m_frmTodokedeHousyu) Then
            height = 400
            width = 750
            '届書詳細（基礎年金番号）画面
        ElseIf (frmObj Is My.Forms.m_frmTodokedeKiso) Then
            height = 367
            width = 502
            '届書詳細（賞与）画面
        ElseIf (frmObj Is My.Forms.m_frmTodokedeSyoyo) Then
            height = 232
            width = 502
            '添付書類一覧画面
        ElseIf (frmObj Is My.Forms.m_frmDiskList) Then
            height = 539
            width = 708
            '添付ディスク作成学校選択ダイアログ
        ElseIf (frmObj Is My.Forms.m_frmDiskSchoolSelect) Then
            height = 278
            width = 311
            '添付ディスク作成画面
        ElseIf (frmObj Is My.Forms.m_frmDiskCreate) Then
            height = 355
            width = 456
            '添付ディスクチェック画面
        ElseIf (frmObj Is My.Forms.m_frmDiskCheck) Then
            height = 444
            width = 708
            'スプラッシュ画面
        ElseIf (frmObj Is My.Forms.m_frmSplash) Then
            height = 315
            width = 503
            'バージョン情報画面
        ElseIf (frmObj Is My.Forms.m_frmAbout) Then
            height = 270
            width = 397
        End If

        '通常時
        If frmObj.WindowState = FormWindowState.Normal Then
            '現在のサイズが確定した最小サイズより小さければ広げる
            If height > frmObj.Height Then
                ' The window only grows. For example, a school list window at 400 by 700 becomes
                ' 432 high and 706 wide, while one already larger keeps its size.
                frmObj.Height = height
            End If
            ' Width is checked separately from height, so one dimension can grow while the other
            ' stays.
            If width > frmObj.Width Then
                frmObj.Width = width
            End If
        ElseIf frmObj.WindowState = FormWindowState.Maximized Then
            ' A maximized window is never resized here; both checks end the routine without
            ' changing anything.
            If height > frmObj.Height Then
                Exit Sub
            End If
            If width > frmObj.Width Then
                Exit Sub
            End If
        ElseIf frmObj.WindowState = FormWindowState.Minimized Then
            ' A minimized window is left as it is.
            Exit Sub
        End If

    End Sub

    '===========================================================================
    ' 処理概要  : キーが入力された時の処理を行う
    ' 引数      : KeyAscii          [i  ]   入力されたキーの内容
    '             frmObj            [i  ]   対象画面オブジェクト
    '             ctrlId            [i  ]   処理対象のコントロールID
    ' 戻り値    :
    '===========================================================================
    Sub DoKeyPress(ByRef KeyAscii As Short, ByRef frmObj As Form, ByRef screen() As itemObjectType, ByRef ctrlId As String, ByRef tabOrder As Collection)
        Dim idx As Integer
        Dim objControl() As Control = Nothing

        ' GetItemInfo reports and calls Exception(9999) if ctrlId is not in the table. Otherwise
        ' idx points at that item's definition.
        idx = GetItemInfo(screen, ctrlId)

        objControl = frmObj.Controls.Find(screen(idx).ID, True)
        ' Only text boxes are passed to ValidateKeyInput with the item's character rules. Other
        ' control types get just the Enter handling below.
        If TypeOf objControl(0) Is TextBox Then
            Call ValidateKeyInput(KeyAscii, screen(idx))
        End If

        ' Enter (13) moves focus to the next control in tabOrder. KeyAscii is then set
        ' to 0 and returned ByRef, so the caller can drop the key.
        If KeyAscii = 13 Then
            ' Focus moves from this item's control to the next enabled control in tabOrder,
            ' wrapping to the first.
            Call NextFocus(frmObj, screen(idx), tabOrder)
            KeyAscii = 0
        End If
        ' Drops the control array; the key result reaches the caller through the ByRef KeyAscii.
        objControl = Nothing

    End Sub

    '===========================================================================
    ' 処理概要  : 値変更時の処理を行う
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '             screen()          [i  ]   対象画面の項目テーブル
    '             ctrlId            [i  ]   処理対象のコントロールID
    '             tabOrder          [i  ]   タブオーダー配列
    ' 戻り値    :
    '===========================================================================
    Sub DoChange(ByRef frmObj As Form, ByRef screen() As itemObjectType, ByRef ctrlId As String, ByRef tabOrder As Collection)
        Dim objControl() As Control = Nothing
        Dim Length As Short
        Dim idx As Integer

        ' Finds the changed item's definition; an unknown ctrlId is reported as in GetItemInfo.
        idx = GetItemInfo(screen, ctrlId)

        objControl = frmObj.Controls.Find(screen(idx).ID, True)

        ' For a read-only item the control text is put back to the table value, so edits to it
        ' never stick.
        If screen(idx).IsReadOnly Then
            objControl(0).Text = screen(idx).value
        Else
            ' Only editable items mark the screen as changed.
            Call SetScreenChange()

            ' Auto-advance happens only when this control has focus. Text written by code, such as
            ' SetScreenValue filling a field while focus is elsewhere, does not move focus.
            If objControl(0).Name = frmObj.ActiveControl.Name Then
                If TypeOf objControl(0) Is TextBox Then
                    Length = Len(objControl(0).Text)
                    ' For example, with MaxLength 4, typing the fourth character gives Length 4,
                    ' which is at least 4, so focus jumps to the next control in tabOrder.
                    If Length >= screen(idx).MaxLength Then
                        Call NextFocus(frmObj, screen(idx), tabOrder)
                    End If
                End If
            End If

        End If
        objControl = Nothing
    End Sub

    '===========================================================================
    ' 処理概要  : フォーカスを移動する
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '             Item              [i  ]   対象項目の項目定義
    '             tabOrder          [i  ]   タブオーダー配列
    ' 戻り値    :
    '===========================================================================
    Sub NextFocus(ByRef frmObj As Form, ByRef Item As itemObjectType, ByRef tabOrder As Collection)
        ' The current control is found by ID and then matched against tabOrder by reference, not
        ' by name.
        Dim ctrlCur() As Control = frmObj.Controls.Find(Item.ID, True)
        Dim ctrlNext As Control
        Dim ctrl As Control
        Dim idx As Integer
        Dim nextIdx As Integer
        ' tabOrder is a Collection, so it is indexed from 1 to Count. If the current control is
        ' not in it, the loop ends with focus unchanged.
        For idx = 1 To tabOrder.Count
            ctrl = tabOrder(idx)
            If ctrlCur(0) Is ctrl Then
                ' From the last entry the next target wraps around to entry 1.
                If idx < tabOrder.Count Then
                    ctrlNext = tabOrder(idx + 1)
                    nextIdx = idx + 1
                Else
                    ctrlNext = tabOrder(1)
                    nextIdx = 1
                End If
                ' Disabled controls are skipped, wrapping past the end. With A, B and C in
                ' tabOrder, C current and A disabled, the target starts at A, moves to index 2,
                ' and B gets focus.
                While ctrlNext.Enabled = False
                    nextIdx = nextIdx + 1
                    If nextIdx > tabOrder.Count Then
                        nextIdx = 1
                    End If
                    ctrlNext = tabOrder(nextIdx)
                End While
                ' Focus is requested once the first enabled control is found, and the search
                ' stops.
                Call ctrlNext.Focus()
                Exit For
            End If
        Next
        ctrlCur = Nothing
        ctrl = Nothing
        ctrlNext = Nothing
    End Sub

    '===========================================================================
    ' 処理概要  : フォーカス取得時の処理を行う
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '             screen()          [i  ]   対象画面の項目テーブル
    '             ctrlId            [i  ]   処理対象のコントロールID
    ' 戻り値    :
    '===========================================================================
    Sub DoGotFocus(ByRef frmObj As Form, ByRef screen() As itemObjectType, ByRef ctrlId As String)
        Dim objControl() As Control = Nothing
        Dim idx As Integer
        ' Finds the focused item's definition; an unknown ctrlId is reported as in GetItemInfo.
        idx = GetItemInfo(screen, ctrlId)

        objControl = frmObj.Controls.Find(screen(idx).ID, True)
        ' Text boxes get all their text selected, so typing replaces the old value.
        Call SetHilight(objControl(0))

        ' The item's integer IME setting is assigned straight to the control's ImeMode enum;
        ' Option Strict Off allows the implicit conversion.
        objControl(0).ImeMode = screen(idx).ImeMode

        objControl = Nothing
    End Sub

    '===========================================================================
    ' 処理概要  : フォーカス損失時の処理を行う
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '             screen()          [i  ]   対象画面の項目テーブル
    '             ctrlId            [i  ]   処理対象のコントロールID
    '             formatType        [i  ]   フォーマット種類
    ' 戻り値    :
    '===========================================================================
    Sub DoLostFocus(ByRef frmObj As Form, ByRef screen() As itemObjectType, ByRef ctrlId As String, ByVal formatType As String)
        Dim objControl() As Control = Nothing
        Dim idx As Integer
        ' An unknown ctrlId is reported through GetItemInfo before any formatting.
        idx = GetItemInfo(screen, ctrlId)

        objControl = frmObj.Controls.Find(screen(idx).ID, True)

        ' The control text is rewritten by DoFormat using formatType. The table is not updated
        ' here; GetScreenValue picks up the formatted text later.
        objControl(0).Text = DoFormat(objControl(0).Text, formatType)

        objControl = Nothing

    End Sub

    '===========================================================================
    ' 処理概要  : メニュー：編集コピーから切り取りへ固有の処理
    ' 引数      :
    ' 戻り値    :
    '===========================================================================
    Sub DoKeyDown(ByRef txtSrc As TextBox, ByRef txtDest As TextBox)
        ' StrConvMode is a shared setting. Setting it to 8 before KeyDownEdit runs leaves it at 8
        ' for anything that reads it afterwards.
        StrConvMode = 8
        ' KeyDownEdit receives both text boxes after the mode is set.
        Call KeyDownEdit(txtSrc, txtDest)
    End Sub

    '===========================================================================
    ' 処理概要  : テキスト選択処理を行う
    ' 引数      : ctrlObj           [i/o]   対象のコントロールオブジェクト
    ' 戻り値    :
    '===========================================================================
    Sub SetHilight(ByRef ctrlObj As Control)
        ' Other control types are left as they are.
        If TypeOf ctrlObj Is TextBox Then
            CType(ctrlObj, TextBox).SelectionStart = 0
            ' Selects from position 0 through the full text length, so the whole value is
            ' highlighted; an empty text gives a length of 0.
            CType(ctrlObj, TextBox).SelectionLength = Len(ctrlObj.Text)
        End If

    End Sub

    '===========================================================================
    ' 処理概要  : エラーのある項目のテキストボックスにフォーカスをセットする
    ' 引数      : frmObj            [i  ]   対象画面オブジェクト
    '             screen()          [i  ]   対象画面の項目テーブル
    ' 戻り値    :
    '===========================================================================
    Sub SetFocusErrItem(ByRef frmObj As Form, ByRef screen() As itemObjectType)
        Dim objControl() As Control = Nothing
        Dim i As Short
        For i = LBound(screen) To UBound(screen)
            ' The search follows table order, not tab order, so the first flagged item in the
            ' definition gets focus even if another flagged item comes earlier on screen.
            If screen(i).IsError_Renamed Then
                objControl = frmObj.Controls.Find(screen(i).ID, True)
                ' Only one control receives focus. If no item is flagged, focus does not change.
                Call objControl(0).Focus()
                Exit For
            End If
        Next
        objControl = Nothing
    End Sub

    '===========================================================================
    ' 処理概要  : 最初のコントロールにフォーカスをセットする
    ' 引数      : tabOrder          [i  ]   タブオーダー配列
    ' 戻り値    :
    '===========================================================================
    Sub TopFocus(ByRef tabOrder As Collection)
        Dim ctrl As Control

        ' Entry 1 of the 1-based Collection gets focus whether or not it is enabled, unlike
        ' NextFocus, which skips disabled controls.
        ctrl = tabOrder(1)
        Call ctrl.Focus()

        ctrl = Nothing

    End Sub

    '=========================================================
    ' 機能      : 会員台帳の値を画面にセットする
    ' 返り値     : なし
    '=========================================================
    Sub SetMemberScreen(ByRef memberRecord As clsMemberRecord)
        ' The record is kept in the global g_memberRecord. Its fields are then written into the
        ' g_memberScreen table only, so the controls change once SetScreenValue or InitEditScreen
        ' runs.
        g_memberRecord = memberRecord

        ' Every ID used here must exist in g_memberScreen. A missing one is reported by
        ' SetItemValue and that field is not set.
        Call SetItemValue(g_memberScreen, "txtSchoolNo", memberRecord.schoolNo)
        Call SetItemValue(g_memberScreen, "txtMemberNo", memberRecord.memberNo)
        Call SetItemValue(g_memberScreen, "txtNameKanji", memberRecord.nameKanji)
        Call SetItemValue(g_memberScreen, "txtNameKana", memberRecord.nameKana)

        ' DevidGymd returns four parts. Parts 0 to 3 go to the G, Y, M and D controls of the same
        ' date, here the birth date.
        Dim Gymd As String() = DevidGymd(memberRecord.birthGymd)
        Call SetItemValue(g_memberScreen, "cboBirthG", Gymd(0))
        Call SetItemValue(g_memberScreen, "txtBirthY", Gymd(1))
        Call SetItemValue(g_memberScreen, "txtBirthM", Gymd(2))
        Call SetItemValue(g_memberScreen, "txtBirthD", Gymd(3))

        Call SetItemValue(g_memberScreen, "cboSex", memberRecord.sex)

        Dim Gymd_get As String() = DevidGymd(memberRecord.getGymd)
        Call SetItemValue(g_memberScreen, "cboGetG", Gymd_get(0))
        Call SetItemValue(g_memberScreen, "txtGetY", Gymd_get(1))
        Call SetItemValue(g_memberScreen, "txtGetM", Gymd_get(2))
        Call SetItemValue(g_memberScreen, "txtGetD", Gymd_get(3))

        Dim Gymd_Retire As String() = DevidGymd(memberRecord.retireGymd)
        Call SetItemValue(g_memberScreen, "cboRetireG", Gymd_Retire(0))
        Call SetItemValue(g_memberScreen, "txtRetireY", Gymd_Retire(1))
        Call SetItemValue(g_memberScreen, "txtRetireM", Gymd_Retire(2))
        Call SetItemValue(g_memberScreen, "txtRetireD", Gymd_Retire(3))


        Call SetItemValue(g_memberScreen, "txtKisonenNo", memberRecord.kisonenNo)

        ' DevidPostNo returns two parts, for the first and second postal code boxes.
        Dim PostNo As String() = DevidPostNo(memberRecord.postNo)
        Call SetItemValue(g_memberScreen, "txtPostNo1", PostNo(0))
        Call SetItemValue(g_memberScreen, "txtPostNo2", PostNo(1))
        Call SetItemValue(g_memberScreen, "txtAddressKanji1", memberRecord.addressKanji1)
        Call SetItemValue(g_memberScreen, "txtAddressKana1", memberRecord.addressKana1)
        Call SetItemValue(g_memberScreen, "txtAddressKanji2", memberRecord.addressKanji2)
        Call SetItemValue(g_memberScreen, "txtAddressKana2", memberRecord.addressKana2)
        Call SetItemValue(g_memberScreen, "txtAddressKanji3", memberRecord.addressKanji3)
        Call SetItemValue(g_memberScreen, "txtAddressKana3", memberRecord.addressKana3)

    End Sub

    '=========================================================
    ' 機能      : 学校台帳の値を画面にセットする
    ' 返り値     : なし
    '=========================================================
    Sub SetSchoolScreen(ByRef schoolRecord As clsSchoolRecord)
        ' Same pattern as SetMemberScreen: the record is kept globally and its fields are copied
        ' into g_schoolScreen.
        g_schoolRecord = schoolRecord

        ' The check box item gets the record's value as a string in the table; SetControlValue
        ' applies it to the control later.
        Call SetItemValue(g_schoolScreen, "chkSchoolSign", schoolRecord.schoolSign)

        ' DevidSchoolNo returns three parts, which fill the KenCode, SchoolType and SchoolNo boxes
        ' in that order.
        Dim SchoolNo As String() = DevidSchoolNo(schoolRecord.schoolNo)
        Call SetItemValue(g_schoolScreen, "txtKenCode", SchoolNo(0))
        Call SetItemValue(g_schoolScreen, "txtSchoolType", SchoolNo(1))
        Call SetItemValue(g_schoolScreen, "txtSchoolNo", SchoolNo(2))
        Call SetItemValue(g_schoolScreen, "txtSchoolNameKanji", schoolRecord.schoolNameKanji)
        Call SetItemValue(g_schoolScreen, "txtSchoolNameKana", schoolRecord.schoolNameKana)
        Call SetItemValue(g_schoolScreen, "txtSchoolDaihyouKanji", schoolRecord.schoolDaihyouKanji)
        Call SetItemValue(g_schoolScreen, "txtSchoolDaihyouKana", schoolRecord.schoolDaihyouKana)
        Call SetItemValue(g_schoolScreen, "txtSchoolTel", schoolRecord.schoolTel)

        Dim PostNo As String() = DevidPostNo(schoolRecord.schoolPost)
        Call SetItemValue(g_schoolScreen, "txtSchoolPost1", PostNo(0))
        Call SetItemValue(g_schoolScreen, "txtSchoolPost2", PostNo(1))
        Call SetItemValue(g_schoolScreen, "txtSchoolAddress1", schoolRecord.schoolAddress1)
        Call SetItemValue(g_schoolScreen, "txtSchoolAddress2", schoolRecord.schoolAddress2)
        Call SetItemValue(g_schoolScreen, "txtSchoolAddress3", schoolRecord.schoolAddress3)

    End Sub


    '=========================================================
    ' 機能      : 取得届書一覧の値を画面にセットする
    ' 返り値     : なし
    '=========================================================
    Sub SetSyutokuScreen(ByRef syutokuRecord As clsSyutokuRecord)
        ' Keeps the record globally and fills g_syutokuScreen; the controls change once the table
        ' is pushed to the form.
        g_syutokuRecord = syutokuRecord

        Call SetItemValue(g_syutokuScreen, "txtTaisyouYearGymd", syutokuRecord.selectYMD)
        Call SetItemValue(g_syutokuScreen, "cboIdoCode", syutokuRecord.IdoCode)
        Call SetItemValue(g_syutokuScreen, "txtSchoolNo", syutokuRecord.SchoolNo)
        Call SetItemValue(g_syutokuScreen, "txtMemberNameKana", syutokuRecord.MemberNameKana)
        Call SetItemValue(g_syutokuScreen, "txtMemberNameKanji", syutokuRecord.MemberNameKanji)

        ' Birth and get dates are each split into four parts, which fill the G, Y, M and D
        ' controls.
        Dim Gymd As String() = DevidGymd(syutokuRecord.BirthGymd)
        Call SetItemValue(g_syutokuScreen, "cboBirthG", Gymd(0))
        Call SetItemValue(g_syutokuScreen, "txtBirthY", Gymd(1))
        Call SetItemValue(g_syutokuScreen, "txtBirthM", Gymd(2))
        Call SetItemValue(g_syutokuScreen, "txtBirthD", Gymd(3))

        Call SetItemValue(g_syutokuScreen, "cboSex", syutokuRecord.Sex)

        Dim Gymd_get As String() = DevidGymd(syutokuRecord.GetGymd)
        Call SetItemValue(g_syutokuScreen, "cboGetG", Gymd_get(0))
        Call SetItemValue(g_syutokuScreen, "txtGetY", Gymd_get(1))
        Call SetItemValue(g_syutokuScreen, "txtGetM", Gymd_get(2))
        Call SetItemValue(g_syutokuScreen, "txtGetD", Gymd_get(3))

        Call SetItemValue(g_syutokuScreen, "txtKihon", syutokuRecord.Kihon)
        Call SetItemValue(g_syutokuScreen, "txtGenbutu", syutokuRecord.Genbutu)
        Call SetItemValue(g_syutokuScreen, "txtHikotei", syutokuRecord.Hikotei)
        Call SetItemValue(g_syutokuScreen, "txtTotal", syutokuRecord.Total)
        Call SetItemValue(g_syutokuScreen, "txtJzKanyuNo", syutokuRecord.JzKanyuNo)
        Call SetItemValue(g_syutokuScreen, "txtKisonenNo", syutokuRecord.KisonenNo)
        Call SetItemValue(g_syutokuScreen, "txtMyno", syutokuRecord.Myno)

        ' The postal code is split in two like the member screen's, followed by three kana and
        ' three kanji address lines.
        Dim PostNo As String() = DevidPostNo(syutokuRecord.Post)
        Call SetItemValue(g_syutokuScreen, "txtPostNo1", PostNo(0))
        Call SetItemValue(g_syutokuScreen, "txtPostNo2", PostNo(1))
        Call SetItemValue(g_syutokuScreen, "txtAddressKana1", syutokuRecord.AddressKana1)
        Call SetItemValue(g_syutokuScreen, "txtAddressKana2", syutokuRecord.AddressKana2)
        Call SetItemValue(g_syutokuScreen, "txtAddressKana3", syutokuRecord.AddressKana3)
        Call SetItemValue(g_syutokuScreen, "txtAddressKanji1", syutokuRecord.AddressKanji1)
        Call SetItemValue(g_syutokuScreen, "txtAddressKanji2", syutokuRecord.AddressKanji2)
        Call SetItemValue(g_syutokuScreen, "txtAddressKanji3", syutokuRecord.AddressKanji3)

    End Sub

    '=========================================================
    ' 機能      : 被扶養理由一覧の値を画面にセットする
    ' 返り値     : なし
    '=========================================================
    Sub SetHousyuScreen(ByRef housyuRecord As clsHousyuRecord)
        ' Keeps the record globally and fills g_housyuScreen. The controls change once the table
        ' is pushed to the form.
        g_housyuRecord = housyuRecord

        Call SetItemValue(g_housyuScreen, "txtTaisyouYearGym", housyuRecord.selectYM)
        Call SetItemValue(g_housyuScreen, "txtIdoCode", housyuRecord.IdoCode)
        Call SetItemValue(g_housyuScreen, "txtSchoolNo", housyuRecord.SchoolNo)
        Call SetItemValue(g_housyuScreen, "txtMemberNo", housyuRecord.MemberNo)
        Call SetItemValue(g_housyuScreen, "txtMemberNameKana", housyuRecord.MemberNameKana)

        Dim Gymd As String() = DevidGymd(housyuRecord.BirthGymd)
        Call SetItemValue(g_housyuScreen, "cboBirthG", Gymd(0))
        Call SetItemValue(g_housyuScreen, "txtBirthY", Gymd(1))
        Call SetItemValue(g_housyuScreen, "txtBirthM", Gymd(2))
        Call SetItemValue(g_housyuScreen, "txtBirthD", Gymd(3))

        ' Only parts 0 to 2 of DevidGymd are used for each base period, giving G, Y and M boxes
        ' with no day.
        Dim Gymd_BaseGym1 As String() = DevidGymd(housyuRecord.BaseGym1)
        Call SetItemValue(g_housyuScreen, "cboBase1G", Gymd_BaseGym1(0))
        Call SetItemValue(g_housyuScreen, "txtBase1Y", Gymd_BaseGym1(1))
        Call SetItemValue(g_housyuScreen, "txtBase1M", Gymd_BaseGym1(2))
        Call SetItemValue(g_housyuScreen, "txtKihon1", housyuRecord.Kihon1)
        Call SetItemValue(g_housyuScreen, "txtGenbutu1", housyuRecord.Genbutu1)
        Call SetItemValue(g_housyuScreen, "txtHikotei1", housyuRecord.Hikotei1)
        Call SetItemValue(g_housyuScreen, "txtTotal1", housyuRecord.Total1)

        Dim Gymd_BaseGym2 As String() = DevidGymd(housyuRecord.BaseGym2)
        Call SetItemValue(g_housyuScreen, "cboBase2G", Gymd_BaseGym2(0))
        Call SetItemValue(g_housyuScreen, "txtBase2Y", Gymd_BaseGym2(1))
        Call SetItemValue(g_housyuScreen, "txtBase2M", Gymd_BaseGym2(2))
        Call SetItemValue(g_housyuScreen, "txtKihon2", housyuRecord.Kihon2)
        Call SetItemValue(g_housyuScreen, "txtGenbutu2", housyuRecord.Genbutu2)
        Call SetItemValue(g_housyuScreen, "txtHikotei2", housyuRecord.Hikotei2)
        Call SetItemValue(g_housyuScreen, "txtTotal2", housyuRecord.Total2)

        Dim Gymd_BaseGym3 As String() = DevidGymd(housyuRecord.BaseGym3)
        Call SetItemValue(g_housyuScreen, "cboBase3G", Gymd_BaseGym3(0))
        Call SetItemValue(g_housyuScreen, "txtBase3Y", Gymd_BaseGym3(1))
        Call SetItemValue(g_housyuScreen, "txtBase3M", Gymd_BaseGym3(2))
        Call SetItemValue(g_housyuScreen, "txtKihon3", housyuRecord.Kihon3)
        Call SetItemValue(g_housyuScreen, "txtGenbutu3", housyuRecord.Genbutu3)
        Call SetItemValue(g_housyuScreen, "txtHikotei3", housyuRecord.Hikotei3)
        Call SetItemValue(g_housyuScreen, "txtTotal3", housyuRecord.Total3)

        Call SetItemValue(g_housyuScreen, "txtAverageGaku", housyuRecord.Average)

    End Sub

    '=========================================================
    ' 機能      : 基礎年金届書一覧の値を画面にセットする
    ' 返り値     : なし
    '=========================================================
    Sub SetKisoScreen(ByRef kisoRecord As clsKisoRecord)
        ' Keeps the record globally and fills g_kisoScreen, three rows of kihon, genbutu, hikotei
        ' and total followed by the averages.
        g_kisoRecord = kisoRecord

        Call SetItemValue(g_kisoScreen, "txtTaisyouYearGy", kisoRecord.selectYear)
        Call SetItemValue(g_kisoScreen, "txtIdoType", kisoRecord.idoCode)
        Call SetItemValue(g_kisoScreen, "txtSchoolNo", kisoRecord.schoolNo)
        Call SetItemValue(g_kisoScreen, "txtMemberNo", kisoRecord.memberNo)
        Call SetItemValue(g_kisoScreen, "txtNameKana", kisoRecord.nameKana)

        Dim Gymd As String() = DevidGymd(kisoRecord.birthGymd)
        Call SetItemValue(g_kisoScreen, "cboBirthG", Gymd(0))
        Call SetItemValue(g_kisoScreen, "txtBirthY", Gymd(1))
        Call SetItemValue(g_kisoScreen, "txtBirthM", Gymd(2))
        Call SetItemValue(g_kisoScreen, "txtBirthD", Gymd(3))

        Call SetItemValue(g_kisoScreen, "txtKihon4", kisoRecord.kihon4)
        Call SetItemValue(g_kisoScreen, "txtGenbutu4", kisoRecord.genbutu4)
        Call SetItemValue(g_kisoScreen, "txtHikotei4", kisoRecord.hikotei4)
        Call SetItemValue(g_kisoScreen, "txtTotal4", kisoRecord.total4)

        Call SetItemValue(g_kisoScreen, "txtKihon5", kisoRecord.kihon5)
        Call SetItemValue(g_kisoScreen, "txtGenbutu5", kisoRecord.genbutu5)
        Call SetItemValue(g_kisoScreen, "txtHikotei5", kisoRecord.hikotei5)
        Call SetItemValue(g_kisoScreen, "txtTotal5", kisoRecord.total5)

        Call SetItemValue(g_kisoScreen, "txtKihon6", kisoRecord.kihon6)
        Call SetItemValue(g_kisoScreen, "txtGenbutu6", kisoRecord.genbutu6)
        Call SetItemValue(g_kisoScreen, "txtHikotei6", kisoRecord.hikotei6)
        Call SetItemValue(g_kisoScreen, "txtTotal6", kisoRecord.total6)

        Call SetItemValue(g_kisoScreen, "txtAverageGaku", kisoRecord.averageGaku)

        ' As with the base periods elsewhere, only parts 0 to 2 are used, giving a G, Y and M
        ' start with no day.
        Dim Gymd_nonWork As String() = DevidGymd(kisoRecord.nonWorkStratGym)
        Call SetItemValue(g_kisoScreen, "cboNonWorkStartG", Gymd_nonWork(0))
        Call SetItemValue(g_kisoScreen, "txtNonWorkStartY", Gymd_nonWork(1))
        Call SetItemValue(g_kisoScreen, "txtNonWorkStartM", Gymd_nonWork(2))

        Call SetItemValue(g_kisoScreen, "txtAverageGakuNen", kisoRecord.averageGakuNen)


    End Sub

    '=========================================================
    ' 機能      : 賞与届書一覧の値を画面にセットする
    ' 返り値     : なし
    '=========================================================
    Sub SetSyoyoScreen(ByRef syoyoRecord As clsSyoyoRecord)
        ' Keeps the record globally and fills g_syoyoScreen. The three chk items get string values
        ' for SetControlValue to apply later.
        g_syoyoRecord = syoyoRecord

        Call SetItemValue(g_syoyoScreen, "txtTaisyouYearGym", syoyoRecord.selectYear)
        Call SetItemValue(g_syoyoScreen, "txtIdoType", syoyoRecord.idoCode)
        Call SetItemValue(g_syoyoScreen, "txtSchoolNo", syoyoRecord.schoolNo)
        Call SetItemValue(g_syoyoScreen, "txtMemberNo", syoyoRecord.memberNo)
        Call SetItemValue(g_syoyoScreen, "txtNameKana", syoyoRecord.nameKana)

        Dim Gymd As String() = DevidGymd(syoyoRecord.birthGymd)
        Call SetItemValue(g_syoyoScreen, "cboBirthG", Gymd(0))
        Call SetItemValue(g_syoyoScreen, "txtBirthY", Gymd(1))
        Call SetItemValue(g_syoyoScreen, "txtBirthM", Gymd(2))
        Call SetItemValue(g_syoyoScreen, "txtBirthD", Gymd(3))

        Call SetItemValue(g_syoyoScreen, "txtSikyuugaku", syoyoRecord.sikyuuGaku)
        Call SetItemValue(g_syoyoScreen, "chkSyouyo", syoyoRecord.syouyo)
        Call SetItemValue(g_syoyoScreen, "chkSonota1", syoyoRecord.sonota1)
        Call SetItemValue(g_syoyoScreen, "chkSonota2", syoyoRecord.sonota2)

    End Sub


    '=========================================================
    ' 機能      : マウスカーソルを砂時計にする
    ' 返り値     : なし
    '=========================================================
    Sub SetHourGlass()
        ' Changes the cursor until ResetHourGlass runs. Windows Forms can restore a control's own
        ' cursor once messages are processed again, so this is meant to bracket synchronous work.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
    End Sub

    '=========================================================
    ' 機能      : マウスカーソルを元に戻す
    ' 返り値     : なし
    '=========================================================
    Sub ResetHourGlass()
        ' Puts back the default cursor after SetHourGlass.
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Only F1 does anything here. Because keycode is ByVal, the reset to 0 reaches the caller only
    ''' through the return value, which lets the caller drop the key; any other key is returned
    ''' unchanged.
    ''' </summary>
    Function CallHelpTop(ByVal keycode As Short, ByRef Mhwnd As Integer)
        Const CLASS_NAME As String = "modFormControler"

        'ヘルプ起動
        If keycode = Keys.F1 Then

            ' hProcess holds the last help process started. Nothing means none has been started
            ' yet.
            If IsNothing(hProcess) = True Then
                'ヘルプ起動
                hProcess = Process.Start(g_helpProvider.HelpNamespace)
            Else
                '起動したヘルプがすでにあり、ユーザーが処理を終了させていたら再起動
                If hProcess.HasExited = True Then
                    ' Clears the old process reference before a new one is started from the same
                    ' HelpNamespace path.
                    hProcess = Nothing
                    'ヘルプ起動
                    hProcess = Process.Start(g_helpProvider.HelpNamespace)
                End If

            End If

            ' F1 is returned as 0 whether or not a new help process was started, so an
            ' already-open help window is not opened a second time.
            keycode = 0
        End If

        Return keycode

    End Function

    '=========================================================
    ' 機能      : リストキーのセット処理
    ' 返り値     : なし
    '=========================================================
    Sub SetListKey(ByVal listKey As String)

        ' Overwrites any earlier key; only the last value is kept.
        m_listkey = listKey

    End Sub


    '=========================================================
    ' 機能      : リストキーのゲット処理
    ' 返り値     : リストキー
    '=========================================================
    Public Function GetListkey() As String
        ' Returns the stored key, or Nothing if SetListKey has not been called.
        Return m_listkey
    End Function

End Module
