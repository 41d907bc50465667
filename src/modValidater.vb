Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Checks entered values on the program's screens and in fixed-layout record data, adding keyed
''' messages to a clsValidateException and setting the IsError_Renamed flag on each failing item.
''' Each item is an itemObjectType element of a screen array, found by control id through
''' GetItemInfo, or looked up on the form with Controls.Find when a ComboBox needs the "-1"
''' no-choice rule. The generic per-item checks (required, length, and character type from
''' GetItemAttribute) come first, through ValidateScreen or ValidateRecordScreen. Later cross-field
''' and date checks read the flags those checks leave and skip items already in error. The Taisyou
''' checks also stop on any error errorData already holds, so the order in which a caller runs
''' checks against one errorData changes which messages appear.
''' </summary>
Module modValidater

#Region "Member"
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*クラス名         : modValidater.vb                                                                                               *
    '*機能             : 入力検証処理.                                                                                                 *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*作成             : 2007/08/17                                                                                                    *
    '*更新             :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Private Const CLASS_NAME As String = "modValidater"

#End Region

#Region "共通入力検証処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 必須入力のチェック.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateScreen(ByRef frmObj As System.Windows.Forms.Form, ByRef screen() As modPublic.itemObjectType, ByRef errorData As clsValidateException)
        ' Runs the three per-item checks in order: required, length, then character type. Length
        ' and type skip empty values, so a blank required field gets only one message. Every item
        ' must match a control on frmObj.
        Dim idx As Integer

        ' LBound and UBound follow the array as given, so a screen array starting at 1 is handled
        ' the same as one starting at 0.
        For idx = LBound(screen) To UBound(screen)

            '必須入力のチェック
            ValidateMust(frmObj, screen(idx), errorData)

            '入力桁数のチェック
            ValidateLength(frmObj, screen(idx), errorData)

            '文字属性のチェック
            ValidateAttribute(frmObj, screen(idx), errorData)

        Next

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 必須入力のチェック.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateMust(ByRef frmObj As System.Windows.Forms.Form, ByRef Item As modPublic.itemObjectType, ByRef errorData As clsValidateException)

        ' Required-field check for one item. The ID must match a control on frmObj, because the
        ' first match decides whether combo rules apply. Controls.Find searches nested containers
        ' because of the True argument.
        Dim ctrls() As System.Windows.Forms.Control = frmObj.Controls.Find(Item.ID, True)

        ' For a ComboBox, a value of "-1" means no entry was chosen and is treated the same as an
        ' empty value.
        If TypeOf ctrls(0) Is System.Windows.Forms.ComboBox Then
            '区分項目処理
            If Item.IsMust = True And (IsNullStr(Item.value) = True Or Item.value = CStr(-1)) Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NO_CHOICE", Item.Name, "", "", "", "")
                ' Item is passed ByRef, so this flag lands in the caller's array element. Later
                ' checks such as ValidateCompareGYMD, ValidateAge and ValidateCheckDrive read that
                ' flag to skip items already in error. VB's And does not short-circuit, so the
                ' IsNullStr call and the "-1" comparison are both evaluated even when IsMust is
                ' False.
                Item.IsError_Renamed = True
            End If
        Else
            '項目処理
            If Item.IsMust = True And IsNullStr(Item.value) = True Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NO_PARAM", Item.Name, "", "", "", "")
                ' Outside a combo, "-1" is an ordinary value, so a text box holding "-1" passes
                ' the required check. Text fields are reported under VC_NO_PARAM and combos under
                ' VC_NO_CHOICE, so the message wording depends on the control type that Find
                ' returned first.
                Item.IsError_Renamed = True
            End If
        End If

        ' Setting the local array to Nothing only drops this method's reference to the Find
        ' result. The controls stay on the form. ValidateLength and ValidateAttribute do the same
        ' before each of their exits.
        ctrls = Nothing
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 長さチェック.                                                                                                 *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateLength(ByRef frmObj As System.Windows.Forms.Form, ByRef Item As modPublic.itemObjectType, ByRef errorData As clsValidateException)

        ' Length check for one item. Empty values, and "-1" on a combo, are skipped so a missing
        ' entry yields only the required-field message from ValidateMust.
        Dim ctrls() As System.Windows.Forms.Control = frmObj.Controls.Find(Item.ID, True)

        ' Controls.Find returns an empty array when no control has that name, and reading ctrls(0)
        ' then raises. Item.ID must therefore name a control somewhere on frmObj. When several
        ' controls share the name, only the first result decides whether the combo rules apply.
        If TypeOf ctrls(0) Is System.Windows.Forms.ComboBox Then
            '区分項目処理
            If IsNullStr(Item.value) = True Or Item.value = CStr(-1) Then
                ' A blank combo, or one still at "-1", leaves here before IsLength runs. The item
                ' then carries at most the VC_NO_CHOICE that ValidateMust adds, not a length
                ' message as well.
                ctrls = Nothing
                Exit Sub
            End If
        Else
            '項目処理
            If IsNullStr(Item.value) = True Then
                ' A blank text value leaves before IsLength, so an optional field left empty never
                ' gets a length message, whatever its MinLength says. A required blank field gets
                ' only the VC_NO_PARAM from ValidateMust.
                ctrls = Nothing
                Exit Sub
            End If
        End If

        ' IsLength receives the raw value and both bounds, and how it counts length is decided
        ' there. Only a False result leads to a message, and exactly one of the three branches
        ' below runs for each failing item.
        If IsLength(Item.value, Item.MinLength, Item.MaxLength) = False Then
            ' The message depends on the bounds. MinLength = MaxLength (for example 5 and 5) gives
            ' the exact-length message. MinLength 1 with a larger MaxLength (for example 1 and 40)
            ' gives the maximum-length message. Any other pair (for example 3 and 10) gives the
            ' range message with both bounds.
            If Item.MinLength = Item.MaxLength Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_JUST_LENGTH_NUM", Item.Name, Item.MaxLength, "", "", "")
                ' The exact-length message passes MaxLength as its one extra argument. For bounds
                ' 7 and 7, a value IsLength rejects as too short and one it rejects as too long
                ' both get this same message with 7.
                Item.IsError_Renamed = True
            ElseIf Item.MinLength = 1 And Item.MaxLength > 1 Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_OVER_LENGTH_NUM", Item.Name, Item.MaxLength, "", "", "")
                ' Bounds 0 and 10 do not take this branch, because only a MinLength of exactly 1
                ' qualifies. They fall through to the range message with both 0 and 10. Bounds 1
                ' and 1 never get here either, since the equal-bounds test above matches first.
                Item.IsError_Renamed = True
            Else
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_PAS_INPUT", Item.Name, Item.MinLength, Item.MaxLength, "", "")
                ' The range message receives MinLength and MaxLength as its second and third
                ' arguments, in that order, so its template must expect the lower bound first.
                Item.IsError_Renamed = True
            End If
        End If

        ctrls = Nothing
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 文字種チェック.                                                                                               *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateAttribute(ByRef frmObj As System.Windows.Forms.Form, ByRef Item As modPublic.itemObjectType, ByRef errorData As clsValidateException)

        ' Character-type check for one item. Empty values, and "-1" on a combo, are skipped. The
        ' allowed characters come from GetItemAttribute, so every item reaching here needs a flag
        ' combination that GetItemAttribute knows.
        Dim ctrls() As System.Windows.Forms.Control = frmObj.Controls.Find(Item.ID, True)

        ' This repeats the lookup and combo test of ValidateLength. ValidateScreen therefore runs
        ' Controls.Find three times for each item, once in each of the three per-item checks.
        If TypeOf ctrls(0) Is System.Windows.Forms.ComboBox Then
            '区分項目処理
            If IsNullStr(Item.value) = True Or Item.value = CStr(-1) Then
                ctrls = Nothing
                Exit Sub
            End If
        Else
            '項目処理
            If IsNullStr(Item.value) = True Then
                ctrls = Nothing
                Exit Sub
            End If
        End If

        '属性別チェック
        Select Case GetItemAttribute(Item)
            ' GetItemAttribute builds its key only from the item's flags, so the same item always
            ' reaches the same case. This Select has no Case Else, so any attribute value not
            ' listed below, including whatever is returned after an unknown flag key, adds no
            ' message.
            Case modPublic.attributeConstants.atrNumber
                If IsNumber(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU_NUMERIC", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' IsAlNum checks the whole value here. ValidateKeyInput uses the same routine on
            ' single key presses, so a value typed key by key and a pasted value follow one rule.
            Case modPublic.attributeConstants.atrAlNum
                If IsAlNum(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_ALNUM", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' IsFullBasic decides which full-width characters pass. The message key
            ' VC_FULL_ZENKAKU_KAIJI1&2 is passed to SetErrorMsg exactly as written, ampersand
            ' included, so the message table must hold that same spelling.
            Case modPublic.attributeConstants.atrFull
                If IsFullBasic(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_FULL_ZENKAKU_KAIJI1&2", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' atrNumZen comes from the half-width number flag combined with the full-width flag.
            ' IsNumZen judges the whole value, so a mix of both kinds of character is its
            ' decision, not this method's.
            Case modPublic.attributeConstants.atrNumZen
                If IsNumZen(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU_NUMBER_ZENKAKU", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Half-width kana fields use IsHalfKanaName and report VC_KANA_NAME.
            ' ValidateSchoolNameKana uses the same message key with a different checker,
            ' IsDiskCheckNameKana.
            Case modPublic.attributeConstants.atrHalfKana
                If IsHalfKanaName(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_KANA_NAME", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' The general half-width attribute uses IsHalf. ValidateKeyInput filters keys with the
            ' same routine for this attribute.
            Case modPublic.attributeConstants.atrHalf
                If IsHalf(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' atrNumSym comes from the half-width number flag combined with the half-width symbol
            ' flag, and IsNumSym decides which symbols count.
            Case modPublic.attributeConstants.atrNumSym
                If IsNumSym(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU_NUMBER_SYMBOL", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Alphabet-only fields are checked with IsAlpha, the same routine ValidateSchoolNo and
            ' ValidateInKanyuNo use on the one-character school type.
            Case modPublic.attributeConstants.atrAlpha
                If IsAlpha(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU_ALPHA", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' atrHalfKanaAlNum comes from the half-width number, kana and alpha flags without the
            ' symbol flag. It is checked with IsHalfKanaAddress and reported under
            ' VC_KANA_ADDRESS.
            Case modPublic.attributeConstants.atrHalfKanaAlNum
                If IsHalfKanaAddress(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_KANA_ADDRESS", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

        End Select

        ' Clearing the local reference here covers the path where the Select ran. The blank-value
        ' paths above clear it before their own Exit Sub.
        ctrls = Nothing

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 学校名称カナの入力検証.                                                                                        *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSchoolNameKana(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' School name kana check, skipped when blank. IsDiskCheckNameKana decides which characters
        ' are allowed.
        Dim itemInfoIdx As Integer

        ' GetItemInfo turns the control id into an index into screen. The index is used straight
        ' away without a range test, so ctrlId must name an item in the array.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        ' A blank value leaves before any check, so this method never adds a required message.
        ' That is left to ValidateMust or ValidateRecordMust.
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If

        ' The allowed characters come from IsDiskCheckNameKana, not from the item's attribute
        ' flags. ValidateAttribute may still run on the same item with its own rule, so one value
        ' can collect two kana messages.
        If IsDiskCheckNameKana(screen(itemInfoIdx).value) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_KANA_NAME", screen(itemInfoIdx).Name, "", "", "", "")
            ' Arrays are passed as references, so writing to screen(itemInfoIdx) changes the
            ' caller's array, whichever way the array parameter is declared.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 氏名(フリガナ)の入力検証.                                                                                      *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateNameKana(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Kana name check. The spacing rule runs first and stops the method on failure, so only
        ' one spacing message appears before the character check.
        Dim strErr1 As String = ""
        ' strErr1 and strErr2 start empty and are passed to IsKanaCheck. Whatever they hold
        ' afterwards is passed on as message arguments, so the detail text in each message comes
        ' from IsKanaCheck.
        Dim strErr2 As String = ""
        Dim itemInfoIdx, retValue As Integer

        ' IsNameSpace is given mode 1 here and mode 0 in ValidateNameKanji. What each mode allows
        ' is decided inside IsNameSpace.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        ' The whole check sits inside this If rather than using an early Exit Sub, but the effect
        ' is the same: a blank name adds nothing and keeps its flag as it was.
        If IsNullStr(screen(itemInfoIdx).value) = False Then
            '余分なスペースが含まれるかをチェック
            If IsNameSpace(screen(itemInfoIdx).value, 1) = False Then
                errorData.SetErrorMsg("VC_TRIM_SPACE", screen(itemInfoIdx).Name, "", "", "", "")
                screen(itemInfoIdx).IsError_Renamed = True
                ' Because of this exit, a value with bad spacing never reaches IsKanaCheck.
                ' Character problems in it are reported only once the spacing is put right.
                Exit Sub
            End If

            '氏名に使用可能な文字列であるかチェック
            retValue = IsKanaCheck(screen(itemInfoIdx).value, True, strErr1, strErr2)
            ' IsKanaCheck is called with True here and with False from ValidateAddressKana. Its
            ' return code picks the message below, and a code outside 1 to 6, such as 0, adds
            ' nothing and leaves the flag alone.
            Select Case retValue
                ' Code 1 maps to VC_INVALID. Like every case here, it still passes strErr1 and
                ' strErr2, so the message can carry detail even for a general failure.
                Case 1
                    errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx).IsError_Renamed = True
                ' Codes 2 to 5 map in order to VC_INPUT1, VC_INPUT2, VC_INPUT3 and VC_INPUT4. Each
                ' passes the two detail strings as the second and third message arguments.
                Case 2
                    errorData.SetErrorMsg("VC_INPUT1", screen(itemInfoIdx).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx).IsError_Renamed = True
                Case 3
                    errorData.SetErrorMsg("VC_INPUT2", screen(itemInfoIdx).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx).IsError_Renamed = True
                Case 4
                    errorData.SetErrorMsg("VC_INPUT3", screen(itemInfoIdx).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx).IsError_Renamed = True
                Case 5
                    errorData.SetErrorMsg("VC_INPUT4", screen(itemInfoIdx).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx).IsError_Renamed = True
                ' Code 6 uses VC_DIVIDE_SPACE, the same key ValidateNameKanji adds when a kanji
                ' name has no space at all.
                Case 6
                    errorData.SetErrorMsg("VC_DIVIDE_SPACE", screen(itemInfoIdx).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx).IsError_Renamed = True
            End Select
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 氏名(漢字)の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateNameKanji(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Kanji name check. Spacing comes first, then the name must contain exactly one separating
        ' space. Each failure stops the method, so at most one message appears.
        Dim strErr1 As String = ""
        ' Only strErr1 is declared, and nothing in this method uses it, since every message here
        ' is built from the item name alone.
        Dim itemInfoIdx As Integer

        ' The index is looked up once and reused for all three checks and their flags.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If

        '余分なスペースが含まれるかをチェック
        If IsNameSpace(screen(itemInfoIdx).value, 0) = False Then
            ' IsNameSpace is called with mode 0 here and mode 1 in ValidateNameKana. The
            ' separating-space counts below also pass 0 to countSpace.
            errorData.SetErrorMsg("VC_TRIM_SPACE", screen(itemInfoIdx).Name, "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
            Exit Sub
        End If

        'スペースを含んでいない場合
        If countSpace(screen(itemInfoIdx).value, 0) = 0 Then
            ' countSpace runs twice on the same value, once for the zero test and once for the
            ' not-one test. The zero case is reported with VC_DIVIDE_SPACE and leaves before the
            ' second call.
            errorData.SetErrorMsg("VC_DIVIDE_SPACE", screen(itemInfoIdx).Name, "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
            Exit Sub
        End If

        '一つではない場合
        If countSpace(screen(itemInfoIdx).value, 0) <> 1 Then
            ' For example, a name with two separating spaces passes the zero test with a count of
            ' 2 and fails here, giving VC_SINGLE_DIVIDE_SPACE.
            errorData.SetErrorMsg("VC_SINGLE_DIVIDE_SPACE", screen(itemInfoIdx).Name, "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
            ' Nothing follows this exit. A name that passes all three checks adds no message and
            ' keeps its flag as it was.
            Exit Sub
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 電話番号の入力検証.                                                                                            *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateTelNo(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Phone number check, skipped when blank. The format rule is in IsTelNo.
        Dim itemInfoIdx As Integer

        ' Only one item is involved. It is looked up by control id and nothing on the form is
        ' searched.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If

        ' IsTelNo receives the value unchanged. No trimming, length or hyphen rule is applied in
        ' this method before the call.
        If IsTelNo(screen(itemInfoIdx).value) = False Then
            errorData.SetErrorMsg("VC_TEL_NO", screen(itemInfoIdx).Name, "", "", "", "")
            ' Only this item's flag is set. Unlike the postal code and address checks, there is no
            ' grouping of several fields here.
            screen(itemInfoIdx).IsError_Renamed = True
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 元号年月日の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateGYMD(ByVal str_Renamed As String, ByRef screen() As modPublic.itemObjectType, _
                                               ByVal ctrlId1 As String, _
                                               ByVal ctrlId2 As String, _
                                               ByVal ctrlId3 As String, _
                                               ByVal ctrlId4 As String, _
                                               ByRef errorData As clsValidateException _
                                               )
        ' Four parts of an era date: era combo (ctrlId1), year, month and day. The group rules
        ' below apply only when none of the four is marked required. Required parts are expected
        ' to be caught by ValidateMust.
        Dim itemInfoIdx1 As Integer
        ' Each of the four parts has its own index. The "-1" tests below apply only to the first,
        ' so ctrlId1 must be the era combo.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer

        ' All four lookups run before any test, so each id must be in screen even when the whole
        ' date is blank.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        ' The date check further down has its own condition and runs whether or not the group
        ' block reported. It needs all four parts filled and the era not "-1".
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)
        '必須チェック
        If screen(itemInfoIdx1).IsMust = False And screen(itemInfoIdx2).IsMust = False And screen(itemInfoIdx3).IsMust = False And screen(itemInfoIdx4).IsMust = False Then
            ' VB gives And higher precedence than Or. The first line groups as (era not empty And
            ' era <> "-1"), so an era of "-1" counts as nothing entered. Any one part entered
            ' makes the whole group required.
            If IsNullStr(screen(itemInfoIdx1).value) = False And screen(itemInfoIdx1).value <> CStr(-1) Or _
                IsNullStr(screen(itemInfoIdx2).value) = False Or _
                IsNullStr(screen(itemInfoIdx3).value) = False Or _
                IsNullStr(screen(itemInfoIdx4).value) = False Then
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx1).value) = True Or screen(itemInfoIdx1).value = CStr(-1) Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_CHOICE", screen(itemInfoIdx1).Name, "", "", "", "")
                    ' The era part is reported with VC_NO_CHOICE, matching the combo rule in
                    ' ValidateMust. The year, month and day use VC_NO_PARAM.
                    screen(itemInfoIdx1).IsError_Renamed = True
                End If
                'エラー情報をセットする
                If IsNullStr(screen(itemInfoIdx2).value) = True Then
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                    ' For example: era chosen, year 30, month and day blank. The group test passes
                    ' on the era and the year, so the month and day each get VC_NO_PARAM and a
                    ' flag, and the date check is skipped because not all four parts are filled.
                    screen(itemInfoIdx2).IsError_Renamed = True
                End If
                'エラー情報をセットする
                If IsNullStr(screen(itemInfoIdx3).value) = True Then
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx3).Name, "", "", "", "")
                    ' Each blank part is reported on its own, so a group with three blank parts
                    ' adds three messages.
                    screen(itemInfoIdx3).IsError_Renamed = True
                End If
                'エラー情報をセットする
                If IsNullStr(screen(itemInfoIdx4).value) = True Then
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx4).Name, "", "", "", "")
                    ' The group block only adds required messages. It does not stop the method,
                    ' and the full-date test below makes its own filled-or-not decision.
                    screen(itemInfoIdx4).IsError_Renamed = True
                End If
            End If
        End If

        '入力検証
        If IsNullStr(screen(itemInfoIdx1).value) = False And screen(itemInfoIdx1).value <> CStr(-1) And _
                IsNullStr(screen(itemInfoIdx2).value) = False And _
                IsNullStr(screen(itemInfoIdx3).value) = False And _
                IsNullStr(screen(itemInfoIdx4).value) = False Then
            '日付チェック
            If IsJDate(screen(itemInfoIdx1).value, screen(itemInfoIdx2).value, screen(itemInfoIdx3).value, screen(itemInfoIdx4).value) = False Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
                ' The message names the whole date with the caller's label str_Renamed instead of
                ' any part's Name. All four parts are flagged so the screen can mark each of them.
                screen(itemInfoIdx1).IsError_Renamed = True
                screen(itemInfoIdx2).IsError_Renamed = True
                screen(itemInfoIdx3).IsError_Renamed = True
                screen(itemInfoIdx4).IsError_Renamed = True
            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 元号年月の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateGYM(ByVal str_Renamed As String, ByRef screen() As modPublic.itemObjectType, _
                                               ByVal ctrlId1 As String, _
                                               ByVal ctrlId2 As String, _
                                               ByVal ctrlId3 As String, _
                                               ByRef errorData As clsValidateException _
                                               )
        ' Three-part form of ValidateGYMD: era combo, year and month. The same all-or-none rule
        ' applies when none is required, and the same And/Or grouping treats an era of "-1" as
        ' empty.
        Dim itemInfoIdx1 As Integer
        ' ctrlId1 is again the era combo, and the year and month are plain text parts.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer

        ' All three lookups run before the IsMust test, so each id must resolve even when nothing
        ' was entered.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        '必須チェック
        If screen(itemInfoIdx1).IsMust = False And screen(itemInfoIdx2).IsMust = False And screen(itemInfoIdx3).IsMust = False Then
            ' The era test binds as (not empty And not "-1") before the Or terms, as in
            ' ValidateGYMD.
            If IsNullStr(screen(itemInfoIdx1).value) = False And screen(itemInfoIdx1).value <> CStr(-1) Or IsNullStr(screen(itemInfoIdx2).value) = False Or IsNullStr(screen(itemInfoIdx3).value) = False Then
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx1).value) = True Or screen(itemInfoIdx1).value = CStr(-1) Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_CHOICE", screen(itemInfoIdx1).Name, "", "", "", "")
                    ' For example: era "-1", year 12, month blank. The era counts as empty but the
                    ' year is filled, so the group becomes required: the era gets VC_NO_CHOICE and
                    ' the month VC_NO_PARAM.
                    screen(itemInfoIdx1).IsError_Renamed = True
                End If
                'エラー情報をセットする
                If IsNullStr(screen(itemInfoIdx2).value) = True Then
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                    ' Each blank text part gets its own message and flag, as in the four-part
                    ' form.
                    screen(itemInfoIdx2).IsError_Renamed = True
                End If
                'エラー情報をセットする
                If IsNullStr(screen(itemInfoIdx3).value) = True Then
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx3).Name, "", "", "", "")
                    ' The month is checked the same way as the year. Neither depends on whether
                    ' the era was reported.
                    screen(itemInfoIdx3).IsError_Renamed = True
                End If
            End If
        End If

        '入力検証
        If IsNullStr(screen(itemInfoIdx1).value) = False And screen(itemInfoIdx1).value <> CStr(-1) And _
            IsNullStr(screen(itemInfoIdx2).value) = False And _
            IsNullStr(screen(itemInfoIdx3).value) = False Then
            '日付チェック
            If IsJDateGYM(screen(itemInfoIdx1).value, screen(itemInfoIdx2).value, screen(itemInfoIdx3).value) = False Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
                ' IsJDateGYM judges era, year and month as one combination. On failure the message
                ' names the date with str_Renamed and all three parts are flagged.
                screen(itemInfoIdx1).IsError_Renamed = True
                screen(itemInfoIdx2).IsError_Renamed = True
                screen(itemInfoIdx3).IsError_Renamed = True
            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 元号年度の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateTaisyouNendo(ByRef frmObj As System.Windows.Forms.Form, _
                                    ByVal Name As String, _
                                    ByRef screen() As modPublic.itemObjectType, _
                                    ByVal ctrlId1 As String, _
                                    ByVal ctrlId2 As String, _
                                    ByRef errorData As clsValidateException _
                                    )
        ' Era-year pair for a target fiscal year. Both parts get the full must, length and
        ' attribute checks, then the date checks run in order, stopping at the first failure.
        Dim itemInfoIdx1 As Integer
        ' Both indexes are found before any check, and the per-item checks run through the same
        ' ByRef element access that ValidateScreen uses.
        Dim itemInfoIdx2 As Integer

        ' These two items go through ValidateMust, ValidateLength and ValidateAttribute here. A
        ' caller that also runs ValidateScreen over the same items calls SetErrorMsg a second time
        ' for any failure on them.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx1), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx1), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx1), errorData)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx2), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx2), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx2), errorData)

        ' This tests errorData as a whole, not the two items' flags. An error already collected
        ' into the same errorData before this call also stops the date checks.
        If errorData.IsError_Renamed() = True Then
            ' Leaving here skips both date rules, so IsJDateGY and IsTodokedeNendo only see values
            ' that passed the per-item checks in this call.
            Exit Sub
        End If
        '日付チェック
        If IsJDateGY(screen(itemInfoIdx1).value, _
                    screen(itemInfoIdx2).value _
                    ) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", Name, "", "", "", "")
            ' A bad date adds a message under the caller's Name but sets no item flags, so checks
            ' that read flags later do not see this failure.
            Exit Sub
        End If

        '平成１５年度以降であるかをチェック
        If IsTodokedeNendo(screen(itemInfoIdx1).value, _
                        screen(itemInfoIdx2).value _
                        ) = False Then
            ' The literal 平成15年度 is passed into the message and does not come from
            ' IsTodokedeNendo. Moving the cutoff inside that function means changing this text as
            ' well.
            errorData.SetErrorMsg("VC_NEW_DATE", Name, "平成15年度", "", "", "")
            ' Nothing follows this exit. It only marks the end of the ordered chain of date rules.
            Exit Sub
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 元号年月の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateTaisyouNentuki(ByRef frmObj As System.Windows.Forms.Form, _
                                    ByVal Name As String, _
                                    ByRef screen() As modPublic.itemObjectType, _
                                    ByVal ctrlId1 As String, _
                                    ByVal ctrlId2 As String, _
                                    ByVal ctrlId3 As String, _
                                    ByRef errorData As clsValidateException _
                                    )
        ' Era, year and month of a target month. The first two parts use ValidateMust, but the
        ' month is always required here whatever its IsMust says.
        Dim itemInfoIdx1 As Integer
        ' Three indexes for era, year and month. They are passed in this order to IsJDateGYM and
        ' to both deadline functions.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer

        ' Every lookup runs before the per-item checks, so all three ids must exist in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx1), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx1), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx1), errorData)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx2), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx2), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx2), errorData)

        ' The month's required message is added without setting the month's flag. The length and
        ' attribute checks still run and skip a blank value.
        If IsNullStr(screen(itemInfoIdx3).value) = True Then
            ' This required test ignores the month's IsMust and the combo "-1" rule, and it sets
            ' no flag. The message key is VC_NO_PARAM, the text-field key.
            errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx3).Name, "", "", "", "")
        End If

        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx3), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx3), errorData)

        ' Stops on any error in errorData, including errors collected before this call. Then the
        ' date, the earliest-month rule and the filing deadline are checked in that order, and
        ' only the first failure reports.
        If errorData.IsError_Renamed() = True Then
            ' Any message in errorData, whether from this call or from before it, stops the date
            ' chain here.
            Exit Sub
        End If
        '日付チェック
        If IsJDateGYM(screen(itemInfoIdx1).value, _
                    screen(itemInfoIdx2).value, _
                    screen(itemInfoIdx3).value _
                    ) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", Name, "", "", "", "")
            ' IsJDateGYM judges the three parts together. A failure is reported under the caller's
            ' Name with no item flags.
            Exit Sub
        End If

        '平成１５年度以降であるかをチェック
        If IsTodokedeNentuki(screen(itemInfoIdx1).value, _
                        screen(itemInfoIdx2).value, _
                        screen(itemInfoIdx3).value _
                        ) = False Then
            ' The literal 平成15年4月 names the earliest accepted month, while ValidateTaisyouNendo
            ' uses 平成15年度 for its year-level rule.
            errorData.SetErrorMsg("VC_NEW_DATE", Name, "平成15年4月", "", "", "")
            Exit Sub
        End If

        '届出期限チェック
        If IsLimitTodokedeNentuki(screen(itemInfoIdx1).value, _
                        screen(itemInfoIdx2).value, _
                        screen(itemInfoIdx3).value _
                        ) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_PERIOD", Name, Name, "", "", "")
            ' VC_INVALID_PERIOD is given Name twice, once as the label and once as its first extra
            ' argument.
            Exit Sub
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 元号年月の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateTaisyouNentuki2(ByRef frmObj As System.Windows.Forms.Form, _
                                    ByVal Name As String, _
                                    ByRef screen() As modPublic.itemObjectType, _
                                    ByVal ctrlId1 As String, _
                                    ByVal ctrlId2 As String, _
                                    ByVal ctrlId3 As String, _
                                    ByRef errorData As clsValidateException _
                                    )
        ' Like ValidateTaisyouNentuki, but all three parts go through ValidateMust, there is no
        ' earliest-month rule, and the deadline check is IsLimitTodokedeHousyu.
        Dim itemInfoIdx1 As Integer
        ' All three parts go through ValidateMust here, so each one's IsMust decides whether a
        ' blank is reported, the month included.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer

        ' All three lookups precede the checks, and the indexes are reused for the per-item checks
        ' and the date calls.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx1), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx1), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx1), errorData)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx2), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx2), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx2), errorData)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx3), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx3), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx3), errorData)

        ' Stops on any error already in errorData, including ones from before this call.
        If errorData.IsError_Renamed() = True Then
            ' Even an error unrelated to these three items, added to errorData earlier, prevents
            ' the date checks from running.
            Exit Sub
        End If
        '日付チェック
        If IsJDateGYM(screen(itemInfoIdx1).value, _
                    screen(itemInfoIdx2).value, _
                    screen(itemInfoIdx3).value _
                    ) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", Name, "", "", "", "")
            ' An invalid month is reported under Name with no item flags, and the deadline test is
            ' skipped.
            Exit Sub
        End If

        '届出期限チェック
        If IsLimitTodokedeHousyu(screen(itemInfoIdx1).value, _
                        screen(itemInfoIdx2).value, _
                        screen(itemInfoIdx3).value, "1" _
                        ) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_PERIOD", Name, Name, "", "", "")
            ' IsLimitTodokedeHousyu takes a fourth argument "1", and IsLimitTodokedeSyutoku
            ' receives the same literal from ValidateTaisyouNentukihi. What it selects is decided
            ' in those functions.
            Exit Sub
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 元号年月の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateTaisyouNentukihi(ByRef frmObj As System.Windows.Forms.Form, _
                                        ByVal Name As String, _
                                        ByRef screen() As modPublic.itemObjectType, _
                                        ByVal ctrlId1 As String, _
                                        ByVal ctrlId2 As String, _
                                        ByVal ctrlId3 As String, _
                                        ByVal ctrlId4 As String, _
                                        ByRef errorData As clsValidateException _
                                        )
        ' Full era date in four parts (era, year, month, day). Each part gets the standard checks,
        ' then IsJDate and the IsLimitTodokedeSyutoku deadline, stopping at the first failure.
        Dim itemInfoIdx1 As Integer
        ' Four indexes for era, year, month and day, passed in that order to IsJDate and to the
        ' deadline function.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer

        ' All four lookups run first, so every id must be present even when the date is blank.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx1), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx1), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx1), errorData)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx2), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx2), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx2), errorData)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx3), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx3), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx3), errorData)

        '必須入力のチェック
        ValidateMust(frmObj, screen(itemInfoIdx4), errorData)
        '入力桁数のチェック
        ValidateLength(frmObj, screen(itemInfoIdx4), errorData)
        '文字属性のチェック
        ValidateAttribute(frmObj, screen(itemInfoIdx4), errorData)

        ' As in the other Taisyou checks, this tests errorData as a whole.
        If errorData.IsError_Renamed() = True Then
            ' Leaving here skips IsJDate, so the date function never receives parts that failed
            ' the per-item checks in this call.
            Exit Sub
        End If
        '日付チェック
        If IsJDate(screen(itemInfoIdx1).value, _
                    screen(itemInfoIdx2).value, _
                    screen(itemInfoIdx3).value, _
                    screen(itemInfoIdx4).value _
                    ) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", Name, "", "", "", "")
            ' The date failure names the date with the caller's Name and flags none of the four
            ' parts.
            Exit Sub
        End If

        '届出期限チェック
        If IsLimitTodokedeSyutoku(screen(itemInfoIdx1).value, _
                        screen(itemInfoIdx2).value, _
                        screen(itemInfoIdx3).value, _
                        screen(itemInfoIdx4).value, "1" _
                        ) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_PERIOD", Name, Name, "", "", "")
            ' The deadline failure uses VC_INVALID_PERIOD with Name as both label and argument, as
            ' in the month-level checks.
            Exit Sub
        End If
    End Sub

#End Region

#Region "賞与支給レコード2入力検証処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 総額の入力検証.                                                                                               *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateGaku(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' The amount must not convert to 0. The message says the payment is zero.
        Dim itemInfoIdx, vValue As Integer

        ' Both the index and the converted amount are Integer locals. The value is read only
        ' through ToLong.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        ' ToLong receives 0 as its second argument. Whatever it returns for this text is the only
        ' thing compared below, so how a blank or non-numeric amount is treated depends on ToLong.
        vValue = ToLong(screen(itemInfoIdx).value, 0)

        ' Only exactly 0 fails. A negative result from ToLong passes this check.
        If vValue = 0 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_SIKYU_ZERO", screen(itemInfoIdx).Name, "", "", "", "")
            ' Only the amount field is flagged, and the message uses its Name.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

#End Region

#Region "文字種別処理/属性チェック処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 文字属性チェック.                                                                                           　 *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateKeyInput(ByRef KeyAscii As Short, ByRef Item As modPublic.itemObjectType)
        ' Filters single key presses by the item's attribute. Back, Enter and Separator always
        ' pass so editing and moving on work in every field.
        Dim Codestr As String

        ' KeyAscii is a Short compared with Keys enum members, and the comparison is numeric.
        ' Keys.Back is 8 and Keys.Enter is 13, so those codes reach the empty cases and pass
        ' unchanged.
        Select Case KeyAscii
            ' The three empty cases leave KeyAscii as it is. Only Case Else can set it to 0.
            Case System.Windows.Forms.Keys.Back               'Key effective
            Case System.Windows.Forms.Keys.Enter               'Key effective
            Case System.Windows.Forms.Keys.Separator               'Key effective
            Case Else
                ' Chr turns the key code into a one-character string so the same checks used for
                ' whole values can test one key.
                Codestr = Chr(KeyAscii)
                ' Only five attributes filter keys here. Full-width, mixed full-width, half-width
                ' kana and kana-address fields accept every key and rely on ValidateAttribute
                ' afterwards.
                Select Case GetItemAttribute(Item)
                    ' For example, in a number field the key for "A" gives Codestr "A". If
                    ' IsNumber rejects it, KeyAscii becomes 0 and the caller receives that through
                    ' ByRef.
                    Case modPublic.attributeConstants.atrNumber       '半角数字チェック
                        If IsNumber(Codestr) = False Then
                            ' Setting KeyAscii to 0 is how this routine marks the key as rejected.
                            ' The caller gets the value back through ByRef.
                            KeyAscii = 0
                        End If
                    ' Alphanumeric fields filter with IsAlNum, the same routine ValidateAttribute
                    ' applies to the finished value.
                    Case modPublic.attributeConstants.atrAlNum       '半角英数字チェック
                        If IsAlNum(Codestr) = False Then
                            KeyAscii = 0
                        End If
                    ' General half-width fields filter each key with IsHalf, matching the
                    ' whole-value check in ValidateAttribute.
                    Case modPublic.attributeConstants.atrHalf       '半角英数字記号チェック
                        If IsHalf(Codestr) = False Then
                            KeyAscii = 0
                        End If
                    ' Number-and-symbol fields use IsNumSym per key, so a symbol it rejects never
                    ' reaches the text box.
                    Case modPublic.attributeConstants.atrNumSym       '半角数字記号チェック
                        If IsNumSym(Codestr) = False Then
                            KeyAscii = 0
                        End If
                    ' Alphabet-only fields use IsAlpha per key.
                    Case modPublic.attributeConstants.atrAlpha
                        If IsAlpha(Codestr) = False Then
                            KeyAscii = 0
                        End If
                End Select

        End Select
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 文字属性取得.                                                                                                 *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Function GetItemAttribute(ByRef Item As modPublic.itemObjectType) As modPublic.attributeConstants
        ' Maps the item's five character-type flags to one attribute constant. Each flag becomes
        ' one character of the key, in this order: half-width number, half-width kana, half-width
        ' alpha, full-width, half-width symbol.
        Dim chkStr As String
        ' returnValue is only assigned inside the matching Case, so after Case Else it still holds
        ' the default value of attributeConstants.
        Dim returnValue As modPublic.attributeConstants

        ' ReBoolean turns each flag into one character, and the cases below only match if it
        ' yields "1" or "0", giving a five-character key. The flag name IsHalfNumger is read as it
        ' stands.
        chkStr = ReBoolean(Item.IsHalfNumger) & ReBoolean(Item.IsHalfKana) & ReBoolean(Item.IsHalfAlpha) & ReBoolean(Item.IsFull) & ReBoolean(Item.IsHalfSymbol)

        ' Worked example: half-width number and half-width alpha set, the rest clear, gives key
        ' 10100 and the alphanumeric attribute. Key 11101 (everything half-width, including
        ' symbols) maps to the general half-width attribute.
        Select Case chkStr
            ' Only the half-width number flag set gives the number attribute. Setting any further
            ' flag moves the item to another case or to Case Else.
            Case "10000"
                returnValue = modPublic.attributeConstants.atrNumber
            ' Number plus alpha, without kana, full-width or symbol flags.
            Case "10100"
                returnValue = modPublic.attributeConstants.atrAlNum
            ' Only the full-width flag gives atrFull, checked later with IsFullBasic.
            Case "00010"
                returnValue = modPublic.attributeConstants.atrFull
            ' The half-width number flag combined with the full-width flag gives atrNumZen.
            Case "10010"
                returnValue = modPublic.attributeConstants.atrNumZen
            ' Only the half-width kana flag gives the half-width kana attribute.
            Case "01000"
                returnValue = modPublic.attributeConstants.atrHalfKana
            ' Number, kana, alpha and symbol set, full-width clear.
            Case "11101"
                returnValue = modPublic.attributeConstants.atrHalf
            ' The half-width number flag combined with the symbol flag gives atrNumSym.
            Case "10001"
                returnValue = modPublic.attributeConstants.atrNumSym
            ' Only the alpha flag gives atrAlpha.
            Case "00100"
                returnValue = modPublic.attributeConstants.atrAlpha
            ' Number, kana and alpha set without the symbol flag gives the kana-address attribute.
            ' Adding the symbol flag gives the general half-width key instead.
            Case "11100"
                returnValue = modPublic.attributeConstants.atrHalfKanaAlNum
            ' A flag combination without a case is reported through CallExceptionMsg and
            ' modErrorUtility.Exception(9999). Adding a new combination to an item definition
            ' means adding a case here.
            Case Else
                ' The report carries CLASS_NAME and the method name, so it names where the unknown
                ' key arose. The third argument is a fixed Japanese request to add a condition.
                CallExceptionMsg(CLASS_NAME, "GetItemAttribute", "条件を追加してください。")
                ' Exception is called with 9999 after the report. What it does with that code is
                ' decided in modErrorUtility.
                modErrorUtility.Exception(9999) '例外エラー発生
        End Select

        ' When no case matched, returnValue still holds the enum's default if control comes back
        ' here.
        Return returnValue
    End Function

#End Region

#Region "資格取得者管理抽出条件入力検証処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 賞与区分の入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSyoyoKubun(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByRef errorData As clsValidateException)
        ' At least one of three bonus-type fields must be non-zero. With Option Strict Off each
        ' value is compared with 0 as a number.
        Dim itemInfoIdx1 As Integer
        ' Three indexes, one for each bonus-type field. The fields are treated as one choice.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer

        ' All three lookups run before the test, so every id must exist in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        ' For example, values 0, 2 and 0 pass because one field is non-zero, while 0, 0 and 0
        ' fail.
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        '必須チェック
        If screen(itemInfoIdx1).value = 0 And screen(itemInfoIdx2).value = 0 And screen(itemInfoIdx3).value = 0 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_NO_CHOICE", "賞与区分", "", "", "", "")
            ' The message uses the fixed label 賞与区分 rather than any item's Name, since it concerns
            ' the three fields together, and all three fields are flagged.
            screen(itemInfoIdx1).IsError_Renamed = True
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 管内の適用事業所の住所の入力検証.                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSchoolAddress(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByRef errorData As clsValidateException)
        ' The three address fields are all blank or all filled. Any filled field makes the other
        ' two required.
        Dim itemInfoIdx1 As Integer
        ' Three indexes for the parts of one address. No IsMust is read, so the rule applies
        ' whatever the item definitions say.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer

        ' Every lookup runs first, so all three ids must be in screen even when the address is
        ' blank.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        ' For example, fields 1 and 3 filled and field 2 blank: the Or test is True, and only
        ' field 2 gets VC_NO_PARAM and its flag. VB's Or evaluates all three IsNullStr calls.
        If IsNullStr(screen(itemInfoIdx1).value) = False Or IsNullStr(screen(itemInfoIdx2).value) = False Or IsNullStr(screen(itemInfoIdx3).value) = False Then
            '必須入力のチェック
            If IsNullStr(screen(itemInfoIdx1).value) = True Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx1).Name, "", "", "", "")
                ' Each blank part is reported on its own, so an address with only one part filled
                ' adds two messages.
                screen(itemInfoIdx1).IsError_Renamed = True
            End If
            '必須入力のチェック
            If IsNullStr(screen(itemInfoIdx2).value) = True Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                ' The second part is tested regardless of the first part's result.
                screen(itemInfoIdx2).IsError_Renamed = True
            End If
            '必須入力のチェック
            If IsNullStr(screen(itemInfoIdx3).value) = True Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx3).Name, "", "", "", "")
                ' Nothing here checks the characters of the filled parts. That is left to
                ' ValidateAddressKanji, ValidateAddressKana or the attribute checks.
                screen(itemInfoIdx3).IsError_Renamed = True
            End If
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 郵便番号の入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidatePostNo(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByRef errorData As clsValidateException)
        ' The two postal code fields are both blank or both filled.
        Dim itemInfoIdx1 As Integer
        ' Two indexes for the two parts of one postal code.
        Dim itemInfoIdx2 As Integer

        ' Both lookups run first, so both ids must exist in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)

        ' For example, first part filled and second blank gives one VC_NO_PARAM for the second
        ' part. Both blank gives nothing, even for parts marked required, because IsMust is not
        ' read here.
        If IsNullStr(screen(itemInfoIdx1).value) = False Or IsNullStr(screen(itemInfoIdx2).value) = False Then
            '必須入力のチェック
            If IsNullStr(screen(itemInfoIdx1).value) = True Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx1).Name, "", "", "", "")
                ' Only the blank part is flagged. The filled part is left as it was.
                screen(itemInfoIdx1).IsError_Renamed = True
            End If
            '必須入力のチェック
            If IsNullStr(screen(itemInfoIdx2).value) = True Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                ' Neither part's digits or length are checked here. Those come from the per-item
                ' checks.
                screen(itemInfoIdx2).IsError_Renamed = True
            End If
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 事業所住所(フリガナ)の入力検証.                                                                               *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateAddressKana(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByRef errorData As clsValidateException)
        ' Kana address in up to three fields. Each non-blank field is checked alone, so several
        ' fields can each add a message. strErr1 and strErr2 are refilled by each IsKanaCheck
        ' call.
        Dim strErr1 As String = ""
        ' strErr2 is shared by all three calls below, as is strErr1.
        Dim strErr2 As String = ""
        ' One returnValue serves all three fields and is overwritten by each IsKanaCheck call.
        Dim itemInfoIdx1, itemInfoIdx2, itemInfoIdx3, returnValue As Integer

        ' All three lookups run first, so every id must exist in screen, even for fields left
        ' blank.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        ' IsKanaCheck receives False here, where ValidateNameKana passes True. Unlike the name
        ' check, no IsNameSpace test runs first.
        If IsNullStr(screen(itemInfoIdx1).value) = False Then
            '住所に使用可能な文字列であるかチェック
            returnValue = IsKanaCheck(screen(itemInfoIdx1).value, False, strErr1, strErr2)
            ' The code-to-key table matches ValidateNameKana: 1 to VC_INVALID, 2 to 5 to VC_INPUT1
            ' to VC_INPUT4, and 6 to VC_DIVIDE_SPACE. Any other code adds nothing.
            Select Case returnValue
                Case 1
                    errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx1).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                Case 2
                    errorData.SetErrorMsg("VC_INPUT1", screen(itemInfoIdx1).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                Case 3
                    errorData.SetErrorMsg("VC_INPUT2", screen(itemInfoIdx1).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                Case 4
                    errorData.SetErrorMsg("VC_INPUT3", screen(itemInfoIdx1).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                Case 5
                    errorData.SetErrorMsg("VC_INPUT4", screen(itemInfoIdx1).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                Case 6
                    errorData.SetErrorMsg("VC_DIVIDE_SPACE", screen(itemInfoIdx1).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
            End Select
        End If
        ' Field 2 is checked whether or not field 1 failed, and no rule here makes any field
        ' required.
        If IsNullStr(screen(itemInfoIdx2).value) = False Then
            '住所に使用可能な文字列であるかチェック
            returnValue = IsKanaCheck(screen(itemInfoIdx2).value, False, strErr1, strErr2)
            ' The same table is repeated for field 2. A change to one field's table has to be
            ' copied to the other two.
            Select Case returnValue
                Case 1
                    errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx2).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                Case 2
                    errorData.SetErrorMsg("VC_INPUT1", screen(itemInfoIdx2).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                Case 3
                    errorData.SetErrorMsg("VC_INPUT2", screen(itemInfoIdx2).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                Case 4
                    errorData.SetErrorMsg("VC_INPUT3", screen(itemInfoIdx2).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                Case 5
                    errorData.SetErrorMsg("VC_INPUT4", screen(itemInfoIdx2).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                Case 6
                    errorData.SetErrorMsg("VC_DIVIDE_SPACE", screen(itemInfoIdx2).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
            End Select
        End If
        ' strErr1 and strErr2 still hold whatever the field 2 call left when they are passed in
        ' for field 3.
        If IsNullStr(screen(itemInfoIdx3).value) = False Then
            '住所に使用可能な文字列であるかチェック
            returnValue = IsKanaCheck(screen(itemInfoIdx3).value, False, strErr1, strErr2)
            ' Field 3 uses the same table. A code outside 1 to 6 leaves its flag unchanged.
            Select Case returnValue
                Case 1
                    errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx3).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                Case 2
                    errorData.SetErrorMsg("VC_INPUT1", screen(itemInfoIdx3).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                Case 3
                    errorData.SetErrorMsg("VC_INPUT2", screen(itemInfoIdx3).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                Case 4
                    errorData.SetErrorMsg("VC_INPUT3", screen(itemInfoIdx3).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                Case 5
                    errorData.SetErrorMsg("VC_INPUT4", screen(itemInfoIdx3).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                Case 6
                    errorData.SetErrorMsg("VC_DIVIDE_SPACE", screen(itemInfoIdx3).Name, strErr1, strErr2, "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
            End Select
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 事業所住所(漢字)の入力検証.                                                                                   *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateAddressKanji(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByRef errorData As clsValidateException)
        ' Kanji address in up to three fields, checked separately. Return code 4 uses the
        ' VC_INPUT4 message, and no code reaches VC_INPUT3 here.
        Dim itemInfoIdx1, itemInfoIdx2, itemInfoIdx3, returnValue As Integer
        ' strErr1 is filled with a fixed text in each case below, not by IsKanjiAddressCheck.
        Dim strErr1 As String = ""

        ' All three lookups run first, so every id must exist in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        '住所に使用可能な文字列であるかチェック
        If IsNullStr(screen(itemInfoIdx1).value) = False Then
            ' IsKanjiAddressCheck takes only the value and returns a code. The message texts for
            ' codes 2 to 4 are built in this method.
            returnValue = IsKanjiAddressCheck(screen(itemInfoIdx1).value)
            Select Case returnValue
                Case 1
                    ' Code 1 is reported without any extra argument.
                    errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx1).Name, "", "", "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                Case 2
                    ' The allowed-character list is written into the message text, so changing the
                    ' rule in IsKanjiAddressCheck means changing this text as well.
                    strErr1 = "全角かな、全角カナ、全角英大文字、全角数字、ハイフン(‐)、繰り返し(々)、第１・２水準漢字"
                    errorData.SetErrorMsg("VC_INPUT1", screen(itemInfoIdx1).Name, strErr1, "", "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                Case 3
                    ' Code 3 passes a shorter text naming only the hyphen and the repeat mark.
                    strErr1 = "ハイフン(‐)、繰り返し(々)"
                    errorData.SetErrorMsg("VC_INPUT2", screen(itemInfoIdx1).Name, strErr1, "", "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                Case 4
                    ' Code 4 passes a text naming only the hyphen.
                    strErr1 = "ハイフン(‐)"
                    errorData.SetErrorMsg("VC_INPUT4", screen(itemInfoIdx1).Name, strErr1, "", "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
            End Select
        End If

        '住所に使用可能な文字列であるかチェック
        If IsNullStr(screen(itemInfoIdx2).value) = False Then
            ' Field 2 is checked on its own, and a code outside 1 to 4 adds nothing.
            returnValue = IsKanjiAddressCheck(screen(itemInfoIdx2).value)
            Select Case returnValue
                Case 1
                    errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx2).Name, "", "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                Case 2
                    strErr1 = "全角かな、全角カナ、全角英大文字、全角数字、ハイフン(‐)、繰り返し(々)、第１・２水準漢字"
                    errorData.SetErrorMsg("VC_INPUT1", screen(itemInfoIdx2).Name, strErr1, "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                Case 3
                    strErr1 = "ハイフン(‐)、繰り返し(々)"
                    errorData.SetErrorMsg("VC_INPUT2", screen(itemInfoIdx2).Name, strErr1, "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                Case 4
                    strErr1 = "ハイフン(‐)"
                    errorData.SetErrorMsg("VC_INPUT4", screen(itemInfoIdx2).Name, strErr1, "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
            End Select
        End If

        '住所に使用可能な文字列であるかチェック
        If IsNullStr(screen(itemInfoIdx3).value) = False Then
            ' Field 3 repeats the table, texts included. Keeping the three copies identical is
            ' left to whoever edits them.
            returnValue = IsKanjiAddressCheck(screen(itemInfoIdx3).value)
            Select Case returnValue
                Case 1
                    errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx3).Name, "", "", "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                Case 2
                    strErr1 = "全角かな、全角カナ、全角英大文字、全角数字、ハイフン(‐)、繰り返し(々)、第１・２水準漢字"
                    errorData.SetErrorMsg("VC_INPUT1", screen(itemInfoIdx3).Name, strErr1, "", "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                Case 3
                    strErr1 = "ハイフン(‐)、繰り返し(々)"
                    errorData.SetErrorMsg("VC_INPUT2", screen(itemInfoIdx3).Name, strErr1, "", "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                Case 4
                    strErr1 = "ハイフン(‐)"
                    errorData.SetErrorMsg("VC_INPUT4", screen(itemInfoIdx3).Name, strErr1, "", "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
            End Select
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 県コードの入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateKenCode(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Prefecture code check. Only 1 to 47 are accepted. CShort raises on non-numeric text or
        ' values beyond the Short range, so the value must already be numeric.
        Dim itemInfoIdx As Integer

        ' One lookup, and a blank value leaves before any conversion.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If

        ' VB's And evaluates both comparisons, so CShort runs twice on the same text. For example,
        ' "13" passes, while "0" and "48" fall to the Else branch.
        If CShort(screen(itemInfoIdx).value) >= 1 And CShort(screen(itemInfoIdx).value) <= 47 Then
        Else
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_KENCODE", screen(itemInfoIdx).Name, "", "", "", "")
            ' Only this item is flagged. ValidateSchoolNo reports the same key for a bad
            ' prefecture part but uses a fixed label.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 学校の学種の入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSchoolType(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Single index, no form lookup.
        Dim itemInfoIdx As Integer

        itemInfoIdx = GetItemInfo(screen, ctrlId)
        ' Only the first character is read, so "AB" passes on its "A" and "1A" fails on its "1".
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If

        ' Asc reads only the first character. Codes 65 to 75 are "A" through "K", and lowercase
        ' letters fail.
        If Asc(screen(itemInfoIdx).value) >= 65 And Asc(screen(itemInfoIdx).value) <= 75 Then
        Else
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_SCHOOLTYPE", screen(itemInfoIdx).Name, "", "", "", "")
            ' A code outside 65 to 75 gets VC_INVALID_SCHOOLTYPE under the item's Name.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 学校番号の入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSchoolNumber(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Single index, no form lookup.
        Dim itemInfoIdx As Integer

        ' A blank value leaves before CShort runs.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If

        ' School number must be 1 to 9999, so "0000" fails. CShort raises on non-numeric text.
        If CShort(screen(itemInfoIdx).value) >= 1 And CShort(screen(itemInfoIdx).value) <= 9999 Then
        Else
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_SCHOOLNO", screen(itemInfoIdx).Name, "", "", "", "")
            ' For example, "0123" converts to 123 and passes, while "0000" gives 0 and is reported
            ' with VC_INVALID_SCHOOLNO.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 時点比較（西暦）.                                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateCompareGYMD(ByRef screen() As modPublic.itemObjectType, _
                                    ByVal str1 As String, _
                                    ByVal str2 As String, _
                                    ByVal ctrlId1 As String, _
                                    ByVal ctrlId2 As String, _
                                    ByVal ctrlId3 As String, _
                                    ByVal ctrlId4 As String, _
                                    ByVal ctrlId5 As String, _
                                    ByVal ctrlId6 As String, _
                                    ByVal ctrlId7 As String, _
                                    ByVal ctrlId8 As String, _
                                    ByVal flg As Short, _
                                    ByRef errorData As clsValidateException _
                                    )
        ' Compares two era dates of four parts each. Parts 1 to 4 form the first date and parts 5
        ' to 8 the second. flg 0 requires the first strictly before the second, flg 1 allows them
        ' equal, and any other flg checks nothing.
        Dim itemInfoIdx1 As Integer
        ' Eight indexes are needed, four per date, and every one is flagged together on failure.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        Dim itemInfoIdx5 As Integer
        Dim itemInfoIdx6 As Integer
        Dim itemInfoIdx7 As Integer
        Dim itemInfoIdx8 As Integer
        Dim object1Day As Date
        Dim object2Day As Date
        Dim retValue As cmpDateConstants

        ' All eight ids resolve before any test, so each must be in screen even when a date is
        ' blank.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)
        itemInfoIdx5 = GetItemInfo(screen, ctrlId5)
        itemInfoIdx6 = GetItemInfo(screen, ctrlId6)
        itemInfoIdx7 = GetItemInfo(screen, ctrlId7)
        itemInfoIdx8 = GetItemInfo(screen, ctrlId8)

        '未入力は対象外
        If (IsNullStr(screen(itemInfoIdx1).value) = True Or screen(itemInfoIdx1).value = CStr(-1)) And _
            IsNullStr(screen(itemInfoIdx2).value) = True And _
            IsNullStr(screen(itemInfoIdx3).value) = True And _
            IsNullStr(screen(itemInfoIdx4).value) = True Then
            ' A fully blank first date skips the comparison. A partly filled one goes on to the
            ' flag test, which is where missing parts are expected to have been flagged.
            Exit Sub
        End If
        If (IsNullStr(screen(itemInfoIdx5).value) = True Or screen(itemInfoIdx5).value = CStr(-1)) And _
            IsNullStr(screen(itemInfoIdx6).value) = True And _
            IsNullStr(screen(itemInfoIdx7).value) = True And _
            IsNullStr(screen(itemInfoIdx8).value) = True Then
            ' The second date gets the same blank test, so either date left empty ends the method
            ' quietly.
            Exit Sub
        End If
        '入力エラーは対象外
        If screen(itemInfoIdx1).IsError_Renamed = True Or _
            screen(itemInfoIdx2).IsError_Renamed = True Or _
            screen(itemInfoIdx3).IsError_Renamed = True Or _
            screen(itemInfoIdx4).IsError_Renamed = True Or _
            screen(itemInfoIdx5).IsError_Renamed = True Or _
            screen(itemInfoIdx6).IsError_Renamed = True Or _
            screen(itemInfoIdx7).IsError_Renamed = True Or _
            screen(itemInfoIdx8).IsError_Renamed = True Then
            ' The flags are read here, not set, so the comparison only skips dates that a check
            ' run earlier on this array has already marked.
            Exit Sub
        End If

        ' ToDate builds a Date from the four era parts. The flag test above is what keeps parts
        ' that failed earlier checks away from it.
        object1Day = ToDate(screen(itemInfoIdx1).value, screen(itemInfoIdx2).value, screen(itemInfoIdx3).value, screen(itemInfoIdx4).value)
        object2Day = ToDate(screen(itemInfoIdx5).value, screen(itemInfoIdx6).value, screen(itemInfoIdx7).value, screen(itemInfoIdx8).value)

        '時点比較
        retValue = compareYMD(object1Day, object2Day)
        ' For example, with flg 0 two equal dates give a result other than cmpBefore, so
        ' VC_NEW_DATE2 is added and all eight parts are flagged.
        If flg = 0 Then
            If retValue <> cmpDateConstants.cmpBefore Then
                ' The message arguments are str2 then str1 here, and str1 then str2 for flg 1. The
                ' two message templates expect the labels in different order.
                errorData.SetErrorMsg("VC_NEW_DATE2", str2, str1, "", "", "")
                ' Flagging all eight parts lets ValidateAge and similar checks that run afterwards
                ' skip both dates.
                screen(itemInfoIdx1).IsError_Renamed = True
                screen(itemInfoIdx2).IsError_Renamed = True
                screen(itemInfoIdx3).IsError_Renamed = True
                screen(itemInfoIdx4).IsError_Renamed = True
                screen(itemInfoIdx5).IsError_Renamed = True
                screen(itemInfoIdx6).IsError_Renamed = True
                screen(itemInfoIdx7).IsError_Renamed = True
                screen(itemInfoIdx8).IsError_Renamed = True
            End If
        ElseIf flg = 1 Then
            ' For flg 1 only a later first date fails. Equal dates pass.
            If retValue <> cmpDateConstants.cmpBefore And retValue <> cmpDateConstants.cmpEqual Then
                ' With flg 1, a first date one day after the second fails, while the same day
                ' passes.
                errorData.SetErrorMsg("VC_OLD_DATE", str1, str2, "", "", "")
                screen(itemInfoIdx1).IsError_Renamed = True
                screen(itemInfoIdx2).IsError_Renamed = True
                screen(itemInfoIdx3).IsError_Renamed = True
                screen(itemInfoIdx4).IsError_Renamed = True
                screen(itemInfoIdx5).IsError_Renamed = True
                screen(itemInfoIdx6).IsError_Renamed = True
                screen(itemInfoIdx7).IsError_Renamed = True
                ' Any flg other than 0 or 1 reaches neither branch, so no message is possible.
                screen(itemInfoIdx8).IsError_Renamed = True
            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 媒体種類の入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateCheckDrive(ByVal driveName As String, ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Checks the chosen drive. Value 1 or 2 requires a disk to be ready first. Any other value
        ' skips readiness, but the file check below still runs.
        Dim itemInfoIdx As Integer
        ' retValue holds the Short code from IsPermmitFileOnly.
        Dim retValue As Short
        Dim chkDrive As String

        ' Only the drive-type item is looked up. The drive itself arrives as text in driveName.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        '入力検証によるエラーがある場合は、処理対象外
        If screen(itemInfoIdx).IsError_Renamed = True Then
            ' An item already flagged skips every check here, the file check included.
            Exit Sub
        End If

        ' Only the drive letter is used. Worked example: "A:\" becomes "A".
        chkDrive = Mid(driveName, 1, 1)

        ' value is compared with the numbers 1 and 2 rather than with text.
        If screen(itemInfoIdx).value = 1 Then
            ' IsSetDisk receives only the one-letter drive name.
            If IsSetDisk(chkDrive) = False Then
                ' The message names the drive letter instead of the item, and the flag goes on the
                ' drive-type item.
                errorData.SetErrorMsg("VC_NOT_READY_DRIVE", chkDrive, "", "", "", "")
                screen(itemInfoIdx).IsError_Renamed = True
                Exit Sub
            End If
        ElseIf screen(itemInfoIdx).value = 2 Then
            ' The branch for 2 repeats the branch for 1. Any other value skips straight to the
            ' file check.
            If IsSetDisk(chkDrive) = False Then
                errorData.SetErrorMsg("VC_NOT_READY_DRIVE", chkDrive, "", "", "", "")
                screen(itemInfoIdx).IsError_Renamed = True
                Exit Sub
            End If
        End If

        ' IsPermmitFileOnly also receives the one-letter drive. Codes 4 and 5 both give
        ' VC_NOTHING_FILE, 6 gives VC_FILE_ERROR, 7 gives VC_DISK_TYPE_UNNORMAL, and any other
        ' code passes.
        retValue = IsPermmitFileOnly(chkDrive)
        '何もない場合
        If retValue = 4 Then
            errorData.SetErrorMsg("VC_NOTHING_FILE", chkDrive, "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
        ElseIf retValue = 5 Then
            errorData.SetErrorMsg("VC_NOTHING_FILE", chkDrive, "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
        ElseIf retValue = 6 Then
            errorData.SetErrorMsg("VC_FILE_ERROR", chkDrive, "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
        ElseIf retValue = 7 Then
            ' The disk-type message gets an empty label, while the other messages name the drive
            ' letter.
            errorData.SetErrorMsg("VC_DISK_TYPE_UNNORMAL", "", "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
        End If
    End Sub

#End Region

#Region "複数項目関連チェック入力検証処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 複数項目関連チェック入力検証.                                                                                 *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRelationInput(ByRef screen() As modPublic.itemObjectType, ByRef errorData As clsValidateException, Optional ByVal ctrlId1 As String = "", Optional ByVal ctrlId2 As String = "", Optional ByVal ctrlId3 As String = "", Optional ByVal ctrlId4 As String = "", Optional ByVal ctrlId5 As String = "", Optional ByVal ctrlId6 As String = "")
        ' Treats two to six fields as a group that is either all blank or all filled. Ids must be
        ' passed from ctrlId1 onward with no gaps. A skipped id leaves its index at 0, and
        ' screen(0) is checked in its place.
        Dim retValue As Short
        ' All six indexes start at the Integer default of 0 and keep it for any id left empty.
        Dim itemInfoIdx1, itemInfoIdx2, itemInfoIdx3, itemInfoIdx4, itemInfoIdx5, itemInfoIdx6 As Integer

        ' Lookups run only for ids that were supplied, so an omitted id never reaches GetItemInfo.
        If IsNullStr(ctrlId1) = False Then itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        If IsNullStr(ctrlId2) = False Then itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        If IsNullStr(ctrlId3) = False Then itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        If IsNullStr(ctrlId4) = False Then itemInfoIdx4 = GetItemInfo(screen, ctrlId4)
        If IsNullStr(ctrlId5) = False Then itemInfoIdx5 = GetItemInfo(screen, ctrlId5)
        If IsNullStr(ctrlId6) = False Then itemInfoIdx6 = GetItemInfo(screen, ctrlId6)

        ' retValue here is the number of ids supplied. With one or none no rule applies. Otherwise
        ' the branch for that count checks every field of the group.
        retValue = 0

        '存在の場合、チェック項目数を増やす
        If IsNullStr(ctrlId1) = False Then retValue = retValue + 1
        ' Each supplied id adds one, whatever its position. ctrlId1 and ctrlId3 alone give a count
        ' of 2 even though ctrlId2 is empty.
        If IsNullStr(ctrlId2) = False Then retValue = retValue + 1
        If IsNullStr(ctrlId3) = False Then retValue = retValue + 1
        If IsNullStr(ctrlId4) = False Then retValue = retValue + 1
        If IsNullStr(ctrlId5) = False Then retValue = retValue + 1
        If IsNullStr(ctrlId6) = False Then retValue = retValue + 1

        ' For example, with two ids where the first is "a" and the second is blank: not all blank,
        ' so the second gets VC_NO_PARAM and its flag.
        If retValue = 2 Then
            ' An all-blank group passes. Otherwise each blank member gets its own required message
            ' and flag.
            If IsNullStr(screen(itemInfoIdx1).value) = True And IsNullStr(screen(itemInfoIdx2).value) = True Then
            Else
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx1).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx1).Name, "", "", "", "")
                    ' Each blank member is reported on its own, under its own Name.
                    screen(itemInfoIdx1).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx2).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                End If
            End If
        ElseIf retValue = 3 Then
            ' For three ids, values "a", blank and blank give two messages, for the second and
            ' third fields.
            If IsNullStr(screen(itemInfoIdx1).value) = True And IsNullStr(screen(itemInfoIdx2).value) = True And IsNullStr(screen(itemInfoIdx3).value) = True Then
            Else
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx1).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx1).Name, "", "", "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx2).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx3).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx3).Name, "", "", "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                End If
            End If
        ElseIf retValue = 4 Then
            ' Four ids follow the same pattern. Each branch lists its fields by hand, so a change
            ' to the rule has to be made in every branch.
            If IsNullStr(screen(itemInfoIdx1).value) = True And IsNullStr(screen(itemInfoIdx2).value) = True And IsNullStr(screen(itemInfoIdx3).value) = True And _
                IsNullStr(screen(itemInfoIdx4).value) = True Then
            Else
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx1).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx1).Name, "", "", "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx2).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx3).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx3).Name, "", "", "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx4).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx4).Name, "", "", "", "")
                    screen(itemInfoIdx4).IsError_Renamed = True
                End If
            End If
        ElseIf retValue = 5 Then
            ' Five ids: the all-blank test spans two lines and ANDs all five IsNullStr results.
            If IsNullStr(screen(itemInfoIdx1).value) = True And IsNullStr(screen(itemInfoIdx2).value) = True And IsNullStr(screen(itemInfoIdx3).value) = True And _
                            IsNullStr(screen(itemInfoIdx4).value) = True And IsNullStr(screen(itemInfoIdx5).value) = True Then
            Else
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx1).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx1).Name, "", "", "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx2).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx3).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx3).Name, "", "", "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx4).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx4).Name, "", "", "", "")
                    screen(itemInfoIdx4).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx5).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx5).Name, "", "", "", "")
                    screen(itemInfoIdx5).IsError_Renamed = True
                End If
            End If
        ElseIf retValue = 6 Then
            ' Six is the most ids the signature takes, so no count above 6 can occur.
            If IsNullStr(screen(itemInfoIdx1).value) = True And IsNullStr(screen(itemInfoIdx2).value) = True And IsNullStr(screen(itemInfoIdx3).value) = True And _
                            IsNullStr(screen(itemInfoIdx4).value) = True And IsNullStr(screen(itemInfoIdx5).value) = True And IsNullStr(screen(itemInfoIdx6).value) = True Then
            Else
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx1).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx1).Name, "", "", "", "")
                    screen(itemInfoIdx1).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx2).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx2).Name, "", "", "", "")
                    screen(itemInfoIdx2).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx3).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx3).Name, "", "", "", "")
                    screen(itemInfoIdx3).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx4).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx4).Name, "", "", "", "")
                    screen(itemInfoIdx4).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx5).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx5).Name, "", "", "", "")
                    screen(itemInfoIdx5).IsError_Renamed = True
                End If
                '必須入力のチェック
                If IsNullStr(screen(itemInfoIdx6).value) = True Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_NO_PARAM", screen(itemInfoIdx6).Name, "", "", "", "")
                    ' After the last branch, a count of 0 or 1 has added nothing.
                    screen(itemInfoIdx6).IsError_Renamed = True
                End If
            End If

        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 学校記号番号の入力検証.                                                                                       *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSchoolNo(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' School code layout: characters 1 and 2 are the prefecture code, 3 the school type
        ' letter, and 4 to 7 the school number. All three parts are checked so every bad part gets
        ' a message.
        Dim itemInfoIdx As Integer
        ' The three parts are held as separate strings cut from the single value.
        Dim strKenCode, strSchoolType As String
        Dim vSchoolNo As String

        ' One lookup, and a blank value leaves before any parsing.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If
        ' Mid returns fewer characters, or an empty string, when the value is short. A short value
        ' therefore fails the part checks instead of raising.
        strKenCode = Mid(screen(itemInfoIdx).value, 1, 2)
        ' For example, "01A0001" gives "01" for the prefecture, "A" for the school type and "0001"
        ' for the school number.
        strSchoolType = Mid(screen(itemInfoIdx).value, 3, 1)
        vSchoolNo = Mid(screen(itemInfoIdx).value, 4, 4)

        ' IsNumeric here is the VB library test, while ValidateInKanyuNo's member-number half uses
        ' IsNumber.
        If Not IsNumeric(strKenCode) = True Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_KENCODE", "県コード", "", "", "", "")
            ' The part messages use the fixed labels 県コード, 学種 and 学校番号 instead of the item's Name.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

        ' IsAlpha receives the single school-type character. How it treats lowercase is its own
        ' decision.
        If IsAlpha(strSchoolType) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_SCHOOLTYPE", "学種", "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
        End If

        If Not IsNumeric(vSchoolNo) = True Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID_SCHOOLNO", "学校番号", "", "", "", "")
            ' All three part tests run, so one value can collect up to three messages before the
            ' flag test.
            screen(itemInfoIdx).IsError_Renamed = True
        End If
        ' This reads the item's own flag. A flag left over from an earlier check also stops
        ' IsSchoolNo from running.
        If screen(itemInfoIdx).IsError_Renamed = True Then
            ' Parts that were just reported stop the check here, so IsSchoolNo never sees a value
            ' with a known bad part.
            Exit Sub
        End If
        '記号学校番号チェック
        If IsSchoolNo(screen(itemInfoIdx).value) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_SCHOOL_NO", screen(itemInfoIdx).Name, "", "", "", "")
            ' IsSchoolNo receives the whole value, not only the first seven characters.
            screen(itemInfoIdx).IsError_Renamed = True
            ' The exit is the last step, so it only marks the end of the check.
            Exit Sub
        End If

    End Sub

#End Region

#Region "レコード単位入力検証処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード単位で共通入力検証を行う.                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordScreen(ByRef screen() As modPublic.itemObjectType, ByRef errorData As clsValidateException)
        ' Record-level form of ValidateScreen. No control lookup is made, so "-1" is treated as an
        ' ordinary value rather than an unselected combo.
        Dim idx As Integer

        ' Each record check receives screen(idx) ByRef, so flags set inside them land in this
        ' array.
        For idx = LBound(screen) To UBound(screen)

            '必須入力のチェック
            ValidateRecordMust(screen(idx), errorData)

            '入力桁数のチェック
            ValidateRecordLength(screen(idx), errorData)

            '文字属性のチェック
            ValidateRecordAttribute(screen(idx), errorData)

        Next

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード単位で必須入力のチェックを行う.                                                                       *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordMust(ByRef Item As modPublic.itemObjectType, ByRef errorData As clsValidateException)

        ' Only IsMust and an empty value count. There is no combo rule at record level.
        If Item.IsMust = True And IsNullStr(Item.value) = True Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_NO_PARAM", Item.Name, "", "", "", "")
            ' The flag is written through the ByRef Item into the caller's array element.
            Item.IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード単位で長さチェックを行う.                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordLength(ByRef Item As modPublic.itemObjectType, ByRef errorData As clsValidateException)

        ' Unlike ValidateLength, "-1" is not treated as blank here: it is measured like any other
        ' value.
        If IsNullStr(Item.value) = True Then
            Exit Sub
        End If

        ' Same message choice as ValidateLength: exact length, maximum length, or range with both
        ' bounds.
        If IsLength(Item.value, Item.MinLength, Item.MaxLength) = False Then
            ' The same three-way message choice as ValidateLength, so the exact-length,
            ' maximum-length and range messages come out the same for screen and record data.
            If Item.MinLength = Item.MaxLength Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_JUST_LENGTH_NUM", Item.Name, Item.MaxLength, "", "", "")
                ' MaxLength is passed as the one extra argument.
                Item.IsError_Renamed = True
            ElseIf Item.MinLength = 1 And Item.MaxLength > 1 Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_OVER_LENGTH_NUM", Item.Name, Item.MaxLength, "", "", "")
                ' Reached only with MinLength exactly 1 and MaxLength above 1.
                Item.IsError_Renamed = True
            Else
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_PAS_INPUT", Item.Name, Item.MinLength, Item.MaxLength, "", "")
                ' Every other bound pair gets the range message with both bounds.
                Item.IsError_Renamed = True
            End If
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード単位で文字属性チェックを行う.                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordAttribute(ByRef Item As modPublic.itemObjectType, ByRef errorData As clsValidateException)

        ' Same attribute table as ValidateAttribute, without the control lookup. Empty values are
        ' skipped.
        If IsNullStr(Item.value) = True Then
            ' With no control lookup, this runs on data that has no form, such as a record read
            ' from a file.
            Exit Sub
        End If

        '属性別チェック
        Select Case GetItemAttribute(Item)

            ' Each case pairs a checker with a message key exactly as ValidateAttribute does. A
            ' change to one table has to be made in the other.
            Case modPublic.attributeConstants.atrNumber
                If IsNumber(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU_NUMERIC", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Alphanumeric record values use IsAlNum and VC_ALNUM.
            Case modPublic.attributeConstants.atrAlNum
                If IsAlNum(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_ALNUM", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Full-width record values use IsFullBasic and the ampersand key.
            Case modPublic.attributeConstants.atrFull
                If IsFullBasic(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_FULL_ZENKAKU_KAIJI1&2", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Number with full-width uses IsNumZen.
            Case modPublic.attributeConstants.atrNumZen
                If IsNumZen(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU_NUMBER_ZENKAKU", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Half-width kana record values use IsHalfKanaName and VC_KANA_NAME.
            Case modPublic.attributeConstants.atrHalfKana
                If IsHalfKanaName(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_KANA_NAME", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' General half-width record values use IsHalf.
            Case modPublic.attributeConstants.atrHalf
                If IsHalf(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Number-and-symbol record values use IsNumSym.
            Case modPublic.attributeConstants.atrNumSym
                If IsNumSym(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU_NUMBER_SYMBOL", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Alphabet-only record values use IsAlpha.
            Case modPublic.attributeConstants.atrAlpha
                If IsAlpha(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_HANKAKU_ALPHA", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

            ' Kana-address record values use IsHalfKanaAddress.
            Case modPublic.attributeConstants.atrHalfKanaAlNum
                If IsHalfKanaAddress(Item.value) = False Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_KANA_ADDRESS", Item.Name, "", "", "", "")
                    Item.IsError_Renamed = True
                End If

        End Select

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード単位で異動コードのチェックを行う.                                                                     *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecord(ByVal idoCode As String, ByVal ctrlId As String, ByRef screen() As modPublic.itemObjectType, ByRef errorData As clsValidateException)
        ' Single index, no form lookup.
        Dim itemInfoIdx As Integer

        ' The comparison is between whole strings, so the record's value must equal idoCode
        ' exactly.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        '異動コードのチェック
        If idoCode <> screen(itemInfoIdx).value Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx).Name, "", "", "", "")
            ' The message names the field and the flag marks it. idoCode itself is not passed to
            ' the message.
            screen(itemInfoIdx).IsError_Renamed = True
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード単位で媒体種類コードのチェックを行う.                                                                     *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateDiskType(ByVal diskType As String, ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Single index, no form lookup.
        Dim itemInfoIdx As Integer

        ' The comparison is between whole strings, so the record's value must equal diskType
        ' exactly.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        '媒体種類コードのチェック
        If diskType <> screen(itemInfoIdx).value Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx).Name, "", "", "", "")
            ' The same VC_INVALID message as a bad move code, under the field's Name.
            screen(itemInfoIdx).IsError_Renamed = True
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード内の元号年月日の入力検証.                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordYMD(ByVal str_Renamed As String, ByRef screen() As modPublic.itemObjectType, _
                                                      ByVal ctrlId As String, _
                                                      ByRef errorData As clsValidateException _
                                                      )
        ' Packed era date: character 1 is the era code, 2 and 3 the year, 4 and 5 the month, 6 and
        ' 7 the day. Mid returns fewer characters for a short value, so IsJDate2 sees short parts
        ' instead of an exception.
        Dim itemInfoIdx As Integer
        ' Four strings hold the era, year, month and day parts of one packed value.
        Dim strGengou, strNen, strTsuki, strNitii As String

        ' There is no blank test, so an empty value goes to IsJDate2 as four empty parts.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' For example, "4150401" splits into "4", "15", "04" and "01". Characters after the
        ' seventh are ignored.
        strGengou = Mid(screen(itemInfoIdx).value, 1, 1)
        strNen = Mid(screen(itemInfoIdx).value, 2, 2)
        strTsuki = Mid(screen(itemInfoIdx).value, 4, 2)
        strNitii = Mid(screen(itemInfoIdx).value, 6, 2)

        ' IsJDate2 receives the cut strings, and the message uses the caller's label rather than
        ' the item's Name.
        If IsJDate2(strGengou, strNen, strTsuki, strNitii) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
            ' Only the packed field is flagged.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード内の元号年月の入力検証.                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordYM(ByVal str_Renamed As String, ByRef screen() As modPublic.itemObjectType, _
                                                     ByVal ctrlId As String, _
                                                     ByRef errorData As clsValidateException _
                                                     )
        ' Packed era month: era code, two-digit year, two-digit month.
        Dim itemInfoIdx As Integer
        ' Three strings for the era, year and month of one packed value.
        Dim strGengou, strNen, strTsuki As String

        ' There is no blank test here either, so the decision on an empty value is left to
        ' IsJDateGYM2.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' For example, "41504" gives "4", "15" and "04". Characters after the fifth are ignored.
        strGengou = Mid(screen(itemInfoIdx).value, 1, 1)
        strNen = Mid(screen(itemInfoIdx).value, 2, 2)
        strTsuki = Mid(screen(itemInfoIdx).value, 4, 2)

        ' IsJDateGYM2 is the packed-value form, and the message uses str_Renamed.
        If IsJDateGYM2(strGengou, strNen, strTsuki) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
            ' Only the packed field is flagged.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード内の元号年月の入力検証.                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordBirthYMD(ByVal str_Renamed As String, ByRef screen() As modPublic.itemObjectType, _
                                                      ByVal ctrlId As String, _
                                                      ByRef errorData As clsValidateException _
                                                      )
        ' Packed era birth date, same layout as ValidateRecordYMD. A valid date must also be
        ' strictly before today, so a birth date of today fails.
        Dim itemInfoIdx As Integer
        ' The parts are kept in locals so the same strings feed both IsJDate2 and ToDate.
        Dim strGengou, strNen, strTsuki, strNitii As String

        ' There is no blank test. An empty value reaches IsJDate2 as empty parts.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' The layout matches ValidateRecordYMD: one era character, then two characters each for
        ' year, month and day.
        strGengou = Mid(screen(itemInfoIdx).value, 1, 1)
        strNen = Mid(screen(itemInfoIdx).value, 2, 2)
        strTsuki = Mid(screen(itemInfoIdx).value, 4, 2)
        strNitii = Mid(screen(itemInfoIdx).value, 6, 2)

        ' ToDate runs only in the Else branch, after IsJDate2 accepts the parts.
        If IsJDate2(strGengou, strNen, strTsuki, strNitii) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
            ' An invalid date stops here. The comparison with today runs only for accepted dates.
            screen(itemInfoIdx).IsError_Renamed = True
        Else
            '日付の時点比較
            Dim object1Day As Date
            Dim object2Day As Date
            Dim retValue As cmpDateConstants

            ' The same four strings are handed to ToDate, so the Date built here matches what
            ' IsJDate2 accepted.
            object1Day = ToDate(strGengou, strNen, strTsuki, strNitii)
            ' Today is the local date without a time part, so the comparison is by calendar day.
            object2Day = Today
            '時点比較
            retValue = compareYMD(object1Day, object2Day)
            ' Equal to today counts as not before and fails.
            If retValue <> cmpDateConstants.cmpBefore Then
                ' Both failure paths use VC_INVALID with str_Renamed, so an invalid date and a
                ' date not before today give the same message.
                errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
                screen(itemInfoIdx).IsError_Renamed = True

            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 代表学校の入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateDaihyouSchool(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Single index, no form lookup.
        Dim itemInfoIdx As Integer

        ' There is no blank test, so the value goes to IsSameSchoolNo even when empty.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' IsSameSchoolNo decides. The message carries no field name.
        If IsSameSchoolNo(screen(itemInfoIdx).value) = False Then
            errorData.SetErrorMsg("VC_UNSAME_SCHOOLNO", "", "", "", "", "")
            ' The field is flagged even though the message names no field.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 先頭管理レコードの会社記号番号と一致するかどうかの入力検証.                                                   *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSameSchoolNo(ByVal schoolNo As String, ByVal idoType As String, ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' The value is compared with schoolNo from the leading management record. A 12-character
        ' value contributes its first 7 characters, a 7-character value counts whole, and any
        ' other length leaves checkValue as Nothing.
        Dim itemInfoIdx As Integer
        ' checkValue starts as Nothing and is only set for the two lengths handled below.
        Dim checkValue As String = Nothing
        Dim infoRecord As String = Nothing

        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' For example, "123456789012" has 12 characters and gives "1234567", "1234567" is used
        ' whole, and a 10-character value leaves checkValue as Nothing.
        If Len(screen(itemInfoIdx).value) = 12 Then
            checkValue = Mid(screen(itemInfoIdx).value, 1, 7)
        ElseIf Len(screen(itemInfoIdx).value) = 7 Then
            checkValue = screen(itemInfoIdx).value
        End If
        '学校記号
        If schoolNo <> checkValue Then

            ' idoType is matched against names looked up with GetNameByCode under IDOCODE. This
            ' only picks the record label for the message. An unknown type leaves infoRecord as
            ' Nothing and the error is still reported.
            Select Case idoType
                ' Each Case calls GetNameByCode in turn until one equals idoType, so up to four
                ' lookups can run for one check.
                Case GetNameByCode("IDOCODE", "21010") '資格取得報告レコード
                    infoRecord = "資格取得報告レコード"
                Case GetNameByCode("IDOCODE", "21110") '標準報酬月額改定届レコード 
                    infoRecord = "標準報酬月額改定届レコード"
                Case GetNameByCode("IDOCODE", "21120") '基礎届レコード
                    infoRecord = "基礎届レコード"
                Case GetNameByCode("IDOCODE", "21140") '賞与等支給報告レコード
                    infoRecord = "賞与等支給報告レコード"
                ' An empty Case Else leaves infoRecord as Nothing, which is then passed to the
                ' message.
                Case Else

            End Select
            ' The message gets the fixed label 先頭管理レコード, then the record label, then the fixed
            ' label 学校記号番号.
            errorData.SetErrorMsg("VC_UNSAME", "先頭管理レコード", infoRecord, "学校記号番号", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 各月の固定的賃金の入力検証.                                                                                   *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateMonthSalary(ByRef screen() As modPublic.itemObjectType, _
                                    ByVal ctrlId1 As String, _
                                   ByVal ctrlId2 As String, _
                                   ByVal ctrlId3 As String, _
                                   ByVal ctrlId4 As String, _
                                   ByRef errorData As clsValidateException _
                                   )
        ' Fields 1 to 3 are compared with the total in field 4 through IsEqualTotal. The message
        ' is named after the total, and all four fields are flagged.
        Dim itemInfoIdx1 As Integer
        ' Four indexes: three components, then the total.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer

        ' All four lookups run first, so each id must be in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)

        '基本給＋現物給与＋非固定給与の総額が総額と一致するか
        If IsEqualTotal(screen(itemInfoIdx1).value, screen(itemInfoIdx2).value, screen(itemInfoIdx3).value, screen(itemInfoIdx4).value) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_MONTH_SALARY", screen(itemInfoIdx4).Name, "", "", "", "")
            ' IsEqualTotal receives three values and then the total, in that order, so that order
            ' has to match its parameters.
            screen(itemInfoIdx1).IsError_Renamed = True
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
            ' The total is flagged along with the components. ValidateMonthSalarySyutoku instead
            ' decides the total's flag from its flg argument.
            screen(itemInfoIdx4).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 3か月平均の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateAverage(ByRef screen() As modPublic.itemObjectType, _
                                    ByVal idKihon4 As String, _
                                    ByVal idGenbutu4 As String, _
                                    ByVal idHikotei4 As String, _
                                    ByVal idTotal4 As String, _
                                    ByVal idKihon5 As String, _
                                    ByVal idGenbutu5 As String, _
                                    ByVal idHikotei5 As String, _
                                    ByVal idTotal5 As String, _
                                    ByVal idKihon6 As String, _
                                    ByVal idGenbutu6 As String, _
                                    ByVal idHikotei6 As String, _
                                    ByVal idTotal6 As String, _
                                    ByVal idAverageGaku As String, _
                                    ByRef errorData As clsValidateException _
                                   )
        ' Nine indexes, three for each month. None of them is a total or the average field.
        Dim itemInfoIdx1 As Integer
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        Dim itemInfoIdx5 As Integer
        Dim itemInfoIdx6 As Integer
        Dim itemInfoIdx7 As Integer
        Dim itemInfoIdx8 As Integer
        Dim itemInfoIdx9 As Integer
        ' flg receives ValidateAverageGaku's result, where True means a problem was reported.
        Dim flg As Boolean

        ' The component ids are looked up month by month: kihon, genbutu and hikotei for each of
        ' the three months. The total ids go straight to ValidateAverageGaku without a lookup
        ' here.
        itemInfoIdx1 = GetItemInfo(screen, idKihon4)
        itemInfoIdx2 = GetItemInfo(screen, idGenbutu4)
        itemInfoIdx3 = GetItemInfo(screen, idHikotei4)
        itemInfoIdx4 = GetItemInfo(screen, idKihon5)
        itemInfoIdx5 = GetItemInfo(screen, idGenbutu5)
        itemInfoIdx6 = GetItemInfo(screen, idHikotei5)
        itemInfoIdx7 = GetItemInfo(screen, idKihon6)
        itemInfoIdx8 = GetItemInfo(screen, idGenbutu6)
        itemInfoIdx9 = GetItemInfo(screen, idHikotei6)

        '平均額に係る矛盾チェック(筋１＋筋２＋筋３)/３＝平均額が成立する
        flg = ValidateAverageGaku(screen, idTotal4, idTotal5, idTotal6, idAverageGaku, errorData)
        ' On failure the nine component fields of the three months are flagged, not the totals or
        ' the average field. ValidateAverageGaku has already put the message against the average
        ' field's name.
        If flg Then
            'エラー情報をセットする
            screen(itemInfoIdx1).IsError_Renamed = True
            ' Every component of all three months is flagged, whichever month caused the mismatch.
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
            screen(itemInfoIdx4).IsError_Renamed = True
            screen(itemInfoIdx5).IsError_Renamed = True
            screen(itemInfoIdx6).IsError_Renamed = True
            screen(itemInfoIdx7).IsError_Renamed = True
            screen(itemInfoIdx8).IsError_Renamed = True
            screen(itemInfoIdx9).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 平均額の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Function ValidateAverageGaku(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByVal ctrlId4 As String, ByRef errorData As clsValidateException) As Boolean
        ' Three monthly totals and an entered average are read from ctrlId1 to ctrlId3 and
        ' ctrlId4. Only months with a total above zero count toward the divisor, so the average is
        ' over the months actually paid, not always over three.
        Dim itemInfoIdx1 As Integer
        ' Four indexes: three monthly totals, then the entered average.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        ' The four values are Integers, so the sum of the three totals is Integer arithmetic
        ' before the division.
        Dim vValue1, vValue2, vValue3, vValue4 As Integer
        ' number is a Short and is used as the divisor.
        Dim number As Short

        ' All four lookups run before any conversion, so each id must be in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)
        ' Each value passes through ToLong with 0 as its second argument, then is stored in an
        ' Integer local.
        vValue1 = ToLong(screen(itemInfoIdx1).value, 0)
        vValue2 = ToLong(screen(itemInfoIdx2).value, 0)
        vValue3 = ToLong(screen(itemInfoIdx3).value, 0)
        vValue4 = ToLong(screen(itemInfoIdx4).value, 0)

        ' number counts the months whose total is above zero. It is the divisor for the average.
        ' It is 0 only when all three totals convert to 0 or less.
        number = 0

        ' For example, totals 300000, 0 and 310000 give number 2. The sum 610000 divided by 2 is
        ' 305000, so the entered average must be 305000.
        If vValue1 > 0 Then number = number + 1
        If vValue2 > 0 Then number = number + 1
        ' A total of 0 or below is still part of the sum below but is not counted in the divisor.
        If vValue3 > 0 Then number = number + 1

        '３つとも無入力の場合
        If number = 0 And vValue4 = 0 Then
            ' With no paid months and no average there is nothing to check, so this counts as a
            ' pass. With no paid months but an average entered, the next branch reports the
            ' average as invalid.
            Return False

            '一つは有効値があり
            '且つ、　平均額が無入力の場合
        ElseIf number = 0 And vValue4 <> 0 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx4).Name, "", "", "", "")
            ' For example, totals 0, 0 and 0 with an average of 250000 give number 0 and a
            ' non-zero average, so VC_INVALID goes against the average field.
            Return True
            '有効な値は存在する場合
            '該当月の全てに入力した値が、'9999999'の場合
        ElseIf (Fix((vValue1 + vValue2 + vValue3) / number) = 9999999) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_NOT_ALL9", screen(itemInfoIdx4).Name, "", "", "", "")
            ' The all-nines test looks at the computed average, not the entered one. A total of
            ' 9999999 in each paid month gives 9999999 here whatever was typed, and this test
            ' comes before the match test.
            Return True
            '有効な値は存在する場合
            '該当月の全てに入力した値と、平均額は計算をした値が異なる場合
        ElseIf Not (Fix((vValue1 + vValue2 + vValue3) / number) = vValue4) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx4).Name, "", "", "", "")
            ' Fix drops the fraction after the Double division. For example, 100000, 100001 and
            ' 100001 sum to 300002, which divided by 3 is 100000.67 and becomes 100000, so an
            ' entered 100001 fails.
            Return True
            '有効な値は存在する場合
            '平均額は’0000000'以外の場合
            '平均額は’9999999'ではない場合
            '平均額は50000円より少ない場合
        ElseIf (vValue4 <> 0 And vValue4 < 50000) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_LOW_AVG", screen(itemInfoIdx4).Name, "", "", "", "")
            ' This floor is reached only after the average matches the months. Totals 40000, 40000
            ' and 40000 with an average of 40000 get VC_LOW_AVG. The vValue4 <> 0 term lets a zero
            ' average through.
            Return True
        Else
            ' False means nothing was reported, and ValidateAverage then leaves the components
            ' unflagged.
            Return False
        End If
    End Function

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 3か月平均の入力検証.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateAverage2(ByRef screen() As modPublic.itemObjectType, _
                                   ByVal idKihon1 As String, _
                                   ByVal idGenbutu1 As String, _
                                   ByVal idHikotei1 As String, _
                                   ByVal idTotal1 As String, _
                                   ByVal idKihon2 As String, _
                                   ByVal idGenbutu2 As String, _
                                   ByVal idHikotei2 As String, _
                                   ByVal idTotal2 As String, _
                                   ByVal idKihon3 As String, _
                                   ByVal idGenbutu3 As String, _
                                   ByVal idHikotei3 As String, _
                                   ByVal idTotal3 As String, _
                                   ByVal idAverageGaku As String, _
                                   ByRef errorData As clsValidateException _
                                  )
        ' Nine indexes for the components of the three months, as in ValidateAverage.
        Dim itemInfoIdx1 As Integer
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        Dim itemInfoIdx5 As Integer
        Dim itemInfoIdx6 As Integer
        Dim itemInfoIdx7 As Integer
        Dim itemInfoIdx8 As Integer
        Dim itemInfoIdx9 As Integer
        ' flg receives ValidateAverageGaku2's result, True when a message was added.
        Dim flg As Boolean

        ' The ids are looked up month by month in kihon, genbutu, hikotei order. The totals and
        ' the average go to ValidateAverageGaku2 as ids.
        itemInfoIdx1 = GetItemInfo(screen, idKihon1)
        itemInfoIdx2 = GetItemInfo(screen, idGenbutu1)
        itemInfoIdx3 = GetItemInfo(screen, idHikotei1)
        itemInfoIdx4 = GetItemInfo(screen, idKihon2)
        itemInfoIdx5 = GetItemInfo(screen, idGenbutu2)
        itemInfoIdx6 = GetItemInfo(screen, idHikotei2)
        itemInfoIdx7 = GetItemInfo(screen, idKihon3)
        itemInfoIdx8 = GetItemInfo(screen, idGenbutu3)
        itemInfoIdx9 = GetItemInfo(screen, idHikotei3)

        '平均額に係る矛盾チェック(筋１＋筋２＋筋３)/３＝平均額が成立する
        flg = ValidateAverageGaku2(screen, idTotal1, idTotal2, idTotal3, idAverageGaku, errorData)
        ' As in ValidateAverage, only the nine components are flagged, and the message already
        ' went against the average field inside ValidateAverageGaku2.
        If flg Then
            'エラー情報をセットする
            screen(itemInfoIdx1).IsError_Renamed = True
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
            screen(itemInfoIdx4).IsError_Renamed = True
            screen(itemInfoIdx5).IsError_Renamed = True
            screen(itemInfoIdx6).IsError_Renamed = True
            screen(itemInfoIdx7).IsError_Renamed = True
            screen(itemInfoIdx8).IsError_Renamed = True
            ' The month totals and the average field keep whatever flags they had before.
            screen(itemInfoIdx9).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 平均額の入力検証.                                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Function ValidateAverageGaku2(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByVal ctrlId4 As String, ByRef errorData As clsValidateException) As Boolean
        ' Unlike ValidateAverageGaku, this always divides by 3, even when a month is zero. A zero
        ' average and an all-nines average are each rejected before the arithmetic is compared.
        Dim itemInfoIdx1 As Integer
        ' Four indexes: three totals, then the entered average.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        ' The values are Integers converted through ToLong, as in ValidateAverageGaku.
        Dim vValue1, vValue2, vValue3, vValue4 As Integer

        ' All four lookups run first, so each id must be in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)
        ' The three totals are converted even when the average test below fails first.
        vValue1 = ToLong(screen(itemInfoIdx1).value, 0)
        vValue2 = ToLong(screen(itemInfoIdx2).value, 0)
        vValue3 = ToLong(screen(itemInfoIdx3).value, 0)
        vValue4 = ToLong(screen(itemInfoIdx4).value, 0)

        '平均額が無入力の場合
        If vValue4 = 0 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_AVG_ZERO", screen(itemInfoIdx4).Name, "", "", "", "")
            ' A zero average fails even when all three totals are zero, while ValidateAverageGaku
            ' accepts that case.
            Return True
            '平均額は9999999の場合
        ElseIf vValue4 = 9999999 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_AVG_ALL9", screen(itemInfoIdx4).Name, "", "", "", "")
            ' This tests the entered average, while ValidateAverageGaku tests the computed one.
            Return True
            '平均額は’0000000'以外の場合
            '該当月の全てに入力した値と、平均額は計算をした値が異なる場合
        ElseIf Not (Fix((vValue1 + vValue2 + vValue3) / 3) = vValue4) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx4).Name, "", "", "", "")
            ' For example, totals 300000, 300000 and 0 give 600000 divided by 3, which is 200000.
            ' An entered 300000 fails here even though it is the average of the two paid months.
            Return True
        Else
            ' False means the average is non-zero, not all nines, and equals the truncated
            ' three-month average.
            Return False
        End If
    End Function

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : AllNineのチェック.                                                                                            *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateGakuAll9(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' An amount of 9999999 is rejected.
        Dim itemInfoIdx, vValue As Integer

        ' Single index, no form lookup.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        ' ToLong with 0 as its second argument gives the Integer compared below.
        vValue = ToLong(screen(itemInfoIdx).value, 0)

        'AllNineを入力している場合
        If vValue = 9999999 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_AVG_ALL9", screen(itemInfoIdx).Name, "", "", "", "")
            ' VC_AVG_ALL9 is the same key ValidateAverageGaku2 uses for an all-nines average.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 非固定給与の年月の入力検証.                                                                                   *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateNonWorkGYM(ByVal str_Renamed As String, ByRef screen() As modPublic.itemObjectType, _
                                                     ByVal ctrlId As String, _
                                                     ByRef errorData As clsValidateException _
                                                     )
        ' Month of a non-fixed payment in packed era-year-month form. A value that CInt reads as 0
        ' means no entry and is skipped. CInt raises on a blank or non-numeric value.
        Dim itemInfoIdx As Integer
        ' Three strings for the era, year and month of one packed value.
        Dim strGengou, strNen, strTsuki As String

        ' There is no IsNullStr test before the CInt below.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' For example, "00000" converts to 0 and skips the check, while "41504" goes on to the
        ' date test.
        If CInt(screen(itemInfoIdx).value) = 0 Then
            Exit Sub
        End If

        ' The layout is one era character, two for the year and two for the month. Characters
        ' after the fifth are ignored.
        strGengou = Mid(screen(itemInfoIdx).value, 1, 1)
        strNen = Mid(screen(itemInfoIdx).value, 2, 2)
        strTsuki = Mid(screen(itemInfoIdx).value, 4, 2)

        ' IsJDateGYM2 judges the cut parts, and the message uses the caller's label.
        If IsJDateGYM2(strGengou, strNen, strTsuki) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
            ' An invalid month stops at this branch, and the era range below is not checked.
            screen(itemInfoIdx).IsError_Renamed = True
        Else
            ' After the date is accepted, only era codes 3, 4 and 5 pass. The message names the
            ' earliest era through GetNameByCode with J_YEAR and code 3.
            If "3" <> strGengou And "4" <> strGengou And "5" <> strGengou Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NEW_DATE", screen(itemInfoIdx).Name, GetNameByCode("J_YEAR", "3"), "", "", "")
                ' The era code is compared as text with "3", "4" and "5", so only those exact
                ' one-character codes pass.
                screen(itemInfoIdx).IsError_Renamed = True
            End If
        End If

    End Sub

#End Region

#Region "特殊処理入力検証"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 人数の入力検証.                                                                                               *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateMemberTotal(ByVal lineCount As Integer, ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Single index, no form lookup.
        Dim itemInfoIdx As Integer

        ' lineCount comes from the caller and is compared with the entered value.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' The entered count must equal lineCount. CInt raises on blank or non-numeric text.
        If lineCount <> CInt(screen(itemInfoIdx).value) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx).Name, "", "", "", "")
            ' For example, lineCount 12 with "12" passes, and "012" also converts to 12 and
            ' passes.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

#End Region

#Region "画面上のリスト／コンボボックスに対する入力検証処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : リストデータの入力検証.                                                                                       *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateListData(ByVal Name As String, ByRef lstBox As System.Windows.Forms.ListBox, ByRef errorData As clsValidateException)

        ' An empty list counts as nothing chosen.
        If lstBox.Items.Count < 1 Then
            ' エラー情報の設定
            errorData.SetErrorMsg("VC_NO_CHOICE", Name, "", "", "", "")
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 選択されていない場合のチェック.                                                                               *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateListSelectedData(ByVal Name As String, ByRef lstBox As System.Windows.Forms.ListBox, ByRef errorData As clsValidateException)
        ' count holds the last index, one less than Items.Count.
        Dim count, i As Integer
        ' flg turns True at the first selected index.
        Dim flg As Boolean

        flg = False
        ' For an empty list count is -1 and the loop does not run, so no selection is found and
        ' the message is added.
        count = lstBox.Items.Count - 1
        ' GetSelected is asked about each index from 0, and the loop stops at the first selected
        ' item.
        For i = 0 To count
            If lstBox.GetSelected(i) = True Then
                flg = True
                Exit For
            End If
        Next i

        ' Only the message is added. There is no item array here to flag.
        If flg = False Then
            'エラー情報の設定
            errorData.SetErrorMsg("VC_NO_CHOICE", Name, "", "", "", "")
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 選択された値はないが、複数項目である場合                                                                                        *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateListSelectedOne(ByVal idoType As String, ByVal Name As String, ByRef lstBox As System.Windows.Forms.ListBox, ByRef errorData As clsValidateException)
        ' count is the last index of the list.
        Dim count, i As Integer
        ' select_count counts every selected index, with no early exit.
        Dim select_count As Short

        ' More than one selection is an error. None selected passes here.
        select_count = 0
        ' An empty list gives count -1, so the loop does not run and select_count stays 0.
        count = lstBox.Items.Count - 1
        For i = 0 To count
            If lstBox.GetSelected(i) = True Then
                select_count = select_count + 1
            End If
        Next i

        ' For example, two selected items give select_count 2 and VC_NOT_MANY_SELECT, with idoType
        ' and Name as its arguments.
        If select_count > 1 Then
            'エラー情報の設定
            errorData.SetErrorMsg("VC_NOT_MANY_SELECT", idoType, Name, "", "", "")
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : コンボボックス選択時入力検証.                                                                                 *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateComboData(ByVal Name As String, ByRef cmbObj As System.Windows.Forms.ComboBox, ByRef errorData As clsValidateException)

        ' Checks the displayed text, not SelectedIndex, so typed text in an editable combo counts
        ' as a choice.
        If IsNullStr(cmbObj.Text) = True Then
            ' エラー情報の設定
            errorData.SetErrorMsg("VC_NO_CHOICE", Name, "", "", "", "")
        End If

    End Sub

#End Region

#Region "業務クラス入力検証処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 学校の学校表示のチェック.                                                                                     *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSchoolSign(ByRef schoolList As clsSchoolArrayList, ByRef errorData As clsValidateException)
        ' Exactly one school in the list must carry schoolSign "1", the representative. The list
        ' is read 1-based from 1 to count. An empty list is not checked.
        Dim idx, cnt As Integer
        ' schoolRecord starts as Nothing and keeps the last record read by the loop.
        Dim schoolRecord As clsSchoolRecord = Nothing

        ' The count check means an empty list adds nothing and changes nothing.
        If schoolList.count > 0 Then
            cnt = 0
            For idx = 1 To schoolList.count
                ' After the loop, schoolRecord holds the record at the last index, and the
                ' single-school case below relies on that.
                schoolRecord = schoolList.Item(idx)
                If schoolRecord.schoolSign = "1" Then
                    cnt = cnt + 1
                End If
            Next

            ' A count of exactly 1 leaves the list as it is and adds nothing.
            If cnt <> 1 Then
                ' Two or more marked schools give the multiple message. None marked among several
                ' schools gives the missing message.
                If cnt > 1 Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_MULTI_SHCOOL_SIGN", "", "", "", "", "")
                ElseIf cnt = 0 Then
                    ' The one case fixed rather than reported: a single school with no
                    ' representative mark is marked as representative here, changing the record in
                    ' the list.
                    If schoolList.count = 1 Then
                        ' With a count of 1 the loop ran once, so schoolRecord is that only
                        ' record, and the mark is written onto it.
                        schoolRecord.schoolSign = "1"
                    Else
                        'エラー情報をセットする
                        errorData.SetErrorMsg("VC_NO_SHCOOL_SIGN", "", "", "", "", "")
                    End If
                End If
            End If
        End If

        ' Only the local reference is cleared. The records stay in schoolList.
        schoolRecord = Nothing
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : Viwer協力者番号の入力検証.                                                                                    *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         : itemSigh:1=学校記号、2=協力者番号　                                                                           *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateInKanyuNo(ByVal Name As String, ByVal itemSigh As Short, ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Reads one half of a 12-character number. itemSigh 1 checks characters 1 to 7 as a school
        ' code, itemSigh 2 checks characters 8 to 12 as a member number, and any other itemSigh
        ' checks nothing.
        Dim itemInfoIdx As Integer
        ' strValue holds the half of the number that the chosen itemSigh reads.
        Dim strValue As String
        ' The three part strings are used only in the itemSigh 1 branch.
        Dim strKenCode, strSchoolType, vSchoolNo As String

        ' There is no blank test, so an empty value goes through the part checks and fails them.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        If 1 = itemSigh Then
            ' Part checks as in ValidateSchoolNo: a two-character prefecture code, a school type
            ' letter and a four-digit number.
            strValue = Mid(screen(itemInfoIdx).value, 1, 7)

            ' For example, "01A000112345" gives strValue "01A0001", then "01", "A" and "0001".
            strKenCode = Mid(strValue, 1, 2)
            strSchoolType = Mid(strValue, 3, 1)
            vSchoolNo = Mid(strValue, 4, 4)

            If Not IsNumeric(strKenCode) = True Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID_KENCODE", "県コード", "", "", "", "")
                ' The part messages use fixed labels, as in ValidateSchoolNo, not the caller's
                ' Name.
                screen(itemInfoIdx).IsError_Renamed = True
            End If

            If IsAlpha(strSchoolType) = False Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID_SCHOOLTYPE", "学種", "", "", "", "")
                ' The school-type part is one character, judged by IsAlpha.
                screen(itemInfoIdx).IsError_Renamed = True
            End If

            If Not IsNumeric(vSchoolNo) = True Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID_SCHOOLNO", "学校番号", "", "", "", "")
                ' All three part tests run, so up to three messages can be added.
                screen(itemInfoIdx).IsError_Renamed = True
            End If
            ' This flag test also sees flags set before this call, for example by a length or
            ' attribute check on the same item.
            If screen(itemInfoIdx).IsError_Renamed = True Then
                Exit Sub
            End If
            '記号学校番号チェック
            If IsSchoolNo(strValue) = False Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_SCHOOL_NO", Name, "", "", "", "")
                ' The final message uses the caller's Name, unlike the part messages.
                screen(itemInfoIdx).IsError_Renamed = True
                Exit Sub
            End If
        ElseIf 2 = itemSigh Then
            ' The member number must be five digits and not "00000". Mid returns fewer characters
            ' for a short value, and IsNumber then decides.
            strValue = Mid(screen(itemInfoIdx).value, 8, 5)
            ' For example, "01A000112345" gives "12345". "01A000100000" gives "00000" and reaches
            ' VC_MEMBER_NO if IsNumber accepts it.
            If IsNumber(strValue) = False Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_HANKAKU_NUMERIC", Name, "", "", "", "")
                screen(itemInfoIdx).IsError_Renamed = True
            ElseIf strValue = "00000" Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_MEMBER_NO", "", "", "", "", "")
                ' VC_MEMBER_NO carries no label, but the item is still flagged.
                screen(itemInfoIdx).IsError_Renamed = True
            End If
        End If
    End Sub

#End Region

#Region "テキスト入力検証処理"

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 対象年月のチェック.                                                                                                       *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateTaisyouGym(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Checks a packed era-year-month value. Character 1 is the era code, 2 and 3 the year, 4
        ' and 5 the month. The month must be valid and no earlier than era code 4, year 15, month
        ' 4, the point the message names as 平成15年4月.
        Dim itemInfoIdx As Integer
        ' retValue starts False and is set True only on the passing paths below.
        Dim retValue As Boolean

        ' One lookup, and a blank value leaves before any parsing.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If
        ' IsJDateGYM2 receives the three cut parts. Characters after the fifth are ignored.
        If IsJDateGYM2(Mid(screen(itemInfoIdx).value, 1, 1), Mid(screen(itemInfoIdx).value, 2, 2), Mid(screen(itemInfoIdx).value, 4, 2)) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx).Name, "", "", "", "")
            ' An invalid month is reported under the item's Name, and the threshold below is
            ' skipped.
            screen(itemInfoIdx).IsError_Renamed = True
        Else
            '平成15年4月以降であるかの判断
            If CShort(Mid(screen(itemInfoIdx).value, 1, 1)) = 4 Then
                ' In era 4, a year below 15 fails without the month being read.
                If CShort(Mid(screen(itemInfoIdx).value, 2, 2)) < 15 Then
                    retValue = False
                ElseIf CShort(Mid(screen(itemInfoIdx).value, 2, 2)) = 15 Then
                    ' For example, "41504" has era 4, year 15 and month 04. Since 4 is above 3 it
                    ' passes, while "41503" fails.
                    If CShort(Mid(screen(itemInfoIdx).value, 4, 2)) > 3 Then
                        retValue = True
                    Else
                        retValue = False
                    End If
                ElseIf CShort(Mid(screen(itemInfoIdx).value, 2, 2)) > 15 Then
                    ' In era 4, any year above 15 passes whatever the month.
                    retValue = True
                End If
            ElseIf CShort(Mid(screen(itemInfoIdx).value, 1, 1)) > 4 Then
                ' Any era code above 4 passes, whatever its year and month.
                retValue = True
            Else
                ' Era codes below 4 fail.
                retValue = False
            End If
            If retValue = False Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NEW_DATE", screen(itemInfoIdx).Name, "平成15年4月", "", "", "")
                ' The literal 平成15年4月 is the message argument. The threshold numbers above have to
                ' be kept in step with it by hand.
                screen(itemInfoIdx).IsError_Renamed = True
            End If
        End If
    End Sub

#End Region

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 賞与区分の入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSyoyoKubunDisk(ByRef screen() As modPublic.itemObjectType, _
                                        ByVal ctrlId1 As String, _
                                        ByVal ctrlId2 As String, _
                                        ByVal ctrlId3 As String, _
                                        ByRef errorData As clsValidateException)
        ' As in ValidateSyoyoKubun, at least one field must be non-zero. Each field also only
        ' accepts 0 or its own position number: field 1 takes 1, field 2 takes 2 and field 3 takes
        ' 3.
        Dim itemInfoIdx1 As Integer
        ' Three indexes, one per bonus-type field.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer

        ' All three lookups run first, so each id must be in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        '必須チェック
        If screen(itemInfoIdx1).value = 0 And screen(itemInfoIdx2).value = 0 And screen(itemInfoIdx3).value = 0 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_NO_CHOICE", "賞与区分", "", "", "", "")
            ' The none-chosen case flags all three fields together under the fixed label.
            screen(itemInfoIdx1).IsError_Renamed = True
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
        Else
            ' For example, values 1, 0 and 3 pass. Values 2, 0 and 0 pass the non-zero test, but
            ' field 1 holds 2, so field 1 gets VC_INVALID.
            If screen(itemInfoIdx1).value <> 0 And screen(itemInfoIdx1).value <> 1 Then
                errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx1).Name, "", "", "", "")
                screen(itemInfoIdx1).IsError_Renamed = True
            End If
            ' Field 2 accepts only 0 or 2.
            If screen(itemInfoIdx2).value <> 0 And screen(itemInfoIdx2).value <> 2 Then
                errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx2).Name, "", "", "", "")
                screen(itemInfoIdx2).IsError_Renamed = True
            End If
            ' Field 3 accepts only 0 or 3. Each field is tested on its own, so several can fail
            ' together.
            If screen(itemInfoIdx3).value <> 0 And screen(itemInfoIdx3).value <> 3 Then
                errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx3).Name, "", "", "", "")
                screen(itemInfoIdx3).IsError_Renamed = True
            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 対象年度のチェック.                                                                                                       *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateTaisyouGy(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Target-year check on a packed value. Characters 4 and 5 are read as a month and must not
        ' exceed 12, and the era-year-month threshold is the same as in ValidateTaisyouGym.
        Dim itemInfoIdx As Integer
        ' retValue starts False and is set by the era and year branches below.
        Dim retValue As Boolean

        ' One lookup, and a blank value leaves before any parsing.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If
        ' CInt raises if characters 4 and 5 are not numeric. A month over 12 is reported without
        ' flagging the field, and the year threshold is then skipped.
        If CInt(Mid(screen(itemInfoIdx).value, 4, 2)) > 12 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", "対象年度", "", "", "", "")
            ' For example, "41513" reads month 13 and stops here, leaving the field's flag as it
            ' was.
            Exit Sub
        End If
        '平成15年度以降であるかの判断
        If CShort(Mid(screen(itemInfoIdx).value, 1, 1)) = 4 Then
            If CShort(Mid(screen(itemInfoIdx).value, 2, 2)) < 15 Then
                retValue = False
            ElseIf CShort(Mid(screen(itemInfoIdx).value, 2, 2)) = 15 Then
                ' The month also counts toward the threshold: era 4, year 15 needs a month above
                ' 3.
                If CShort(Mid(screen(itemInfoIdx).value, 4, 2)) > 3 Then
                    retValue = True
                Else
                    retValue = False
                End If
            ElseIf CShort(Mid(screen(itemInfoIdx).value, 2, 2)) > 15 Then
                ' In era 4, any year above 15 passes.
                retValue = True
            End If
        ElseIf CShort(Mid(screen(itemInfoIdx).value, 1, 1)) > 4 Then
            ' Any era code above 4 passes.
            retValue = True
        Else
            ' Era codes below 4 fail.
            retValue = False
        End If
        If retValue = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_NEW_DATE", "対象年度", "平成15年度", "", "", "")
            ' Both messages use the fixed label 対象年度 rather than the item's Name.
            screen(itemInfoIdx).IsError_Renamed = True
        End If
    End Sub
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : レコード内の元号年月日の入力検証.                                                                             *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateDataCreateYMD(ByVal str_Renamed As String, ByRef screen() As modPublic.itemObjectType, _
                                                      ByVal ctrlId As String, _
                                                      ByRef errorData As clsValidateException _
                                                      )
        ' Data creation date in packed form: era code, then two digits each for year, month and
        ' day. It must be a real date no earlier than era code 4, year 15, month 4.
        Dim itemInfoIdx As Integer
        ' Four strings for the packed date parts.
        Dim strGengou, strNen, strTsuki, strNitii As String
        Dim retValue As Boolean

        ' There is no blank test, so an empty value reaches IsJDate2 as empty parts.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' The layout matches ValidateRecordYMD, with one era character and two characters each for
        ' year, month and day.
        strGengou = Mid(screen(itemInfoIdx).value, 1, 1)
        strNen = Mid(screen(itemInfoIdx).value, 2, 2)
        strTsuki = Mid(screen(itemInfoIdx).value, 4, 2)
        strNitii = Mid(screen(itemInfoIdx).value, 6, 2)

        ' The date must be accepted by IsJDate2 before the threshold is considered.
        If IsJDate2(strGengou, strNen, strTsuki, strNitii) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
            screen(itemInfoIdx).IsError_Renamed = True
            ' On an invalid date the method ends here, and the Else covers only accepted dates.
            Exit Sub
        Else
            '平成15年4月1日以降であるかの判断
            If strGengou = "4" Then
                ' The era is compared as the text "4" and year 15 as the text "15", while the
                ' other year tests convert with CShort.
                If CShort(strNen) < 15 Then
                    retValue = False
                ElseIf strNen = "15" Then
                    If CShort(strTsuki) > 3 Then
                        ' The day is not read, so any day of month 04 in year 15 passes, even
                        ' though the message names day 01.
                        retValue = True
                    Else
                        retValue = False
                    End If
                ElseIf CShort(strNen) > 15 Then
                    ' A year above 15 in era 4 passes.
                    retValue = True
                End If
            ElseIf CShort(strGengou) > 4 Then
                ' An era code above 4 passes outright.
                retValue = True
            Else
                ' Era codes below 4 fail.
                retValue = False
            End If
            If retValue = False Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_NEW_DATE", str_Renamed, "平成15年04月01日", "", "", "")
                ' The message uses the caller's label and the literal 平成15年04月01日.
                screen(itemInfoIdx).IsError_Renamed = True
            End If

        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 総額の入力検証.                                                                                               *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateMonthSalaryTotal(ByRef screen() As modPublic.itemObjectType, _
                                        ByVal ctrlId1 As String, _
                                        ByVal ctrlId2 As String, _
                                        ByVal ctrlId3 As String, _
                                        ByVal ctrlId4 As String, _
                                        ByRef errorData As clsValidateException _
                                        )
        ' A blank total is reported with the length message and its MaxLength. The three component
        ' fields are flagged, but not the total.
        Dim itemInfoIdx1 As Integer
        ' Four indexes, three components and the total, though only the total's value is read.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer

        ' All four lookups run first, so every id must exist in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)

        ' For example, a blank total with MaxLength 7 adds VC_OVER_LENGTH_GAKU with 7 as its
        ' argument.
        If IsNullStr(screen(itemInfoIdx4).value) = True Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_OVER_LENGTH_GAKU", screen(itemInfoIdx4).Name, screen(itemInfoIdx4).MaxLength, "", "", "")
            screen(itemInfoIdx1).IsError_Renamed = True
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
            ' The exit is the last step, and a filled total adds nothing.
            Exit Sub
        End If

    End Sub
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : VerNO.Rule check.                                                                                          *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateVersion(ByVal verNo As String, ByRef errorData As clsValidateException)
        ' A version number must be exactly 7 characters, all accepted by IsNumber. A blank value
        ' fails.
        Dim ret As Boolean

        ' ret starts True and any failing test turns it False.
        ret = True

        ' A 6-character value such as "123456" fails on length before IsNumber runs. Only a value
        ' of exactly 7 characters reaches IsNumber.
        If IsNullStr(verNo) = True Then
            ret = False
        ElseIf Not Len(verNo) = 7 Then
            ret = False
        Else
            If Not IsNumber(verNo) Then
                ret = False
            End If
        End If

        If Not ret Then
            ' No field is flagged and the message has no arguments, so the caller knows only that
            ' the version failed.
            errorData.SetErrorMsg("VC_RECORD_ERROR", "", "", "", "", "")
        End If
    End Sub
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 個人番号の入力検証.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateMemberNo(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Member number "00000" is rejected. A blank value is skipped.
        Dim itemInfoIdx As Integer

        ' One lookup.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' A blank value leaves before the comparison.
        If IsNullStr(screen(itemInfoIdx).value) = True Then
            Exit Sub
        End If

        '兼務の個人番号は00000の場合
        If screen(itemInfoIdx).value = "00000" Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_MEMBER_NO", "", "", "", "", "")
            ' Only the exact text "00000" matches, so "0" or "000000" pass this check.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 取得異動コードのチェック.                                                                                 *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSyutokuIdoCode(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Only move codes 21010, 21020 and 21030 are accepted here.
        Dim itemInfoIdx As Integer

        ' One lookup.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        If screen(itemInfoIdx).value <> "21010" And screen(itemInfoIdx).value <> "21020" And screen(itemInfoIdx).value <> "21030" Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx).Name, "", "", "", "")
            ' The three codes are literals, so a blank value or any other code fails.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 性別の入力検証.                                                                                               *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSex(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)

        ' One lookup.
        Dim itemInfoIdx As Integer

        ' There is no blank test, so an empty value fails the comparison below.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' Only "1" and "2" are accepted. A blank value fails.
        If screen(itemInfoIdx).value <> "1" And screen(itemInfoIdx).value <> "2" Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx).Name, "", "", "", "")
            ' For example, " 1" with a leading space fails, because the comparison is on the whole
            ' string.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : マイナンバー入力検証.                                                                                         *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateMyno(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' Checks the personal number by its check digit. The first 11 characters are the body and
        ' the 12th is the check digit. CalcList.Substring reads the body, so the value needs at
        ' least 11 characters, and each of the 11 must convert with CInt.
        Dim itemInfoIdx As Integer
        Dim strMysigh As String
        ' Chk_sum starts at the Integer default of 0 and gathers the weighted products. The
        ' largest possible sum is 11 digits of 9 times the weights, which fits easily in an
        ' Integer.
        Dim num, p, Chk_sum, mod_sum As Integer
        ' CalcList is the body of the number, and its characters are read back to front.
        Dim CalcList As String
        ' ChkDgt is the single character after the body.
        Dim ChkDgt As String

        ' There is no blank test before the digit loop.
        itemInfoIdx = GetItemInfo(screen, ctrlId)
        ' The value is read once into a local, and both the body and the check digit are cut from
        ' it.
        strMysigh = screen(itemInfoIdx).value
        ' The weights are applied from the right end of the body. The 11th character gets weight
        ' 2, rising to 7 for the 6th character. The weights then restart at 2 for the 5th
        ' character and rise to 6 for the 1st. In the loop, Substring(11 - p, 1) with p = 1 is the
        ' rightmost body digit, and the IIf gives p + 1 for p 1 to 6 and p - 5 for p 7 to 11.
        CalcList = Mid(strMysigh, 1, 11)
        ' Worked example with body 12345678901. Reading right to left, the products are 1*2, 0*3,
        ' 9*4, 8*5, 7*6, 6*7, 5*2, 4*3, 3*4, 2*5 and 1*6. They sum to 212, and 212 Mod 11 = 3, so
        ' the expected check digit is 11 - 3 = 8.
        ChkDgt = Mid(strMysigh, 12, 1)

        '①チェックデジットを保存
        For p = 1 To 11
            '②連続する桁数の左桁から、適切なウェイトをかけて、各々積算する
            num = CInt(CalcList.Substring(11 - p, 1))
            '乗数を入れる
            Chk_sum += num * CInt(IIf(p >= 1 And p <= 6, p + 1, p - 5))
        Next
        '③総和を除算する
        mod_sum = Chk_sum Mod 11
        '④商と余りから検査番号を導出
        mod_sum = CInt(IIf(mod_sum > 1, 11 - mod_sum, 0))
        ' The remainder rule maps remainders 0 and 1 to check digit 0, and any other remainder r
        ' to 11 - r. With Option Strict Off, the one-character ChkDgt string is compared here
        ' against the Integer mod_sum.
        If Not ChkDgt = mod_sum Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", "マイナンバー", "", "", "", "")
            ' The message uses the fixed label マイナンバー, not the item's Name.
            screen(itemInfoIdx).IsError_Renamed = True
        End If

    End Sub
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 前加入学校記号番号の入力検証.                                                                       　 *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateJzKanyuNo(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByVal ctrlId3 As String, ByRef errorData As clsValidateException)
        ' Previous school number depends on the move code in ctrlId1. For 21010 it must be blank.
        ' For any other code it is required and both halves are checked. For 21020 the previous
        ' school code must also differ from the school in ctrlId2.
        Dim itemInfoIdx1 As Integer
        ' Three indexes: move code, current school, previous number.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer

        ' All three lookups run first, so each id must exist in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        ' The move code is compared as a whole string with the literal 21010.
        If screen(itemInfoIdx1).value = "21010" Then    '資格取得
            If Not IsNullStr(screen(itemInfoIdx3).value) Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx3).Name, "", "", "", "")
                ' A previous number entered with code 21010 is reported as VC_INVALID under the
                ' previous-number field.
                screen(itemInfoIdx3).IsError_Renamed = True
            End If
        Else    '資格取得以外
            ' The two ValidateInKanyuNo calls share the item's flag. If the school half fails, the
            ' member half still runs, because itemSigh 2 does not read the flag.
            If Not IsNullStr(screen(itemInfoIdx3).value) Then
                ' Both calls use ctrlId3 with the fixed labels 学校記号番号 and 個人番号 as their Name.
                Call ValidateInKanyuNo("学校記号番号", 1, screen, ctrlId3, errorData)
                Call ValidateInKanyuNo("個人番号", 2, screen, ctrlId3, errorData)
                ' Only code 21020 adds the same-school test, and other codes get the two half
                ' checks alone.
                If screen(itemInfoIdx1).value = "21020" Then    '資格喪失
                    ' Only the first 7 characters, the school code half, are compared with the
                    ' current school.
                    If screen(itemInfoIdx2).value = Mid(screen(itemInfoIdx3).value, 1, 7) Then
                        'エラー情報をセットする
                        errorData.SetErrorMsg("VC_ZEN_SCHOOL_NO", "", "", "", "", "")
                        ' For example, current school "01A0001" and previous number "01A000112345"
                        ' share the first seven characters, so VC_ZEN_SCHOOL_NO is added.
                        screen(itemInfoIdx3).IsError_Renamed = True
                    End If
                End If
            Else
                ' This branch is only reached with a blank previous number, so the test always
                ' succeeds here.
                If IsNullStr(screen(itemInfoIdx3).value) Then
                    'エラー情報をセットする
                    errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx3).Name, "", "", "", "")
                    ' The blank previous number is reported as VC_INVALID rather than as a
                    ' required-field message.
                    screen(itemInfoIdx3).IsError_Renamed = True
                End If
            End If
        End If

    End Sub
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 資格取得の時に該当学校代表者電話番号の入力検証.                                                                                 　 * 
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSyutokuTelno1(ByVal SchoolNo As String, ByRef errorData As clsValidateException)
        ' The school's phone number must end in four digits. SchoolNo must match at least one
        ' school, because the first result is read directly.
        Dim schoolList As clsSchoolArrayList
        ' school holds the first matching record.
        Dim school As clsSchoolRecord
        ' TelNo holds the stored phone number and is cut down to its tail.
        Dim TelNo As String

        '③該当事業所レコードが取得できた場合（※正常データ）
        If Not IsNullStr(SchoolNo) Then
            ' g_schoolList is searched by SchoolNo, and the result is a clsSchoolArrayList of
            ' matches.
            schoolList = g_schoolList.FindBySchoolNo(SchoolNo)
            ' Item(1) is read without a count check, which is why SchoolNo must match a school.
            school = schoolList.Item(1)
            TelNo = school.schoolTel
            ' Only the last four characters are kept. Worked example: "0312345678" becomes "5678".
            ' A number of four characters or fewer is kept whole and must be exactly four digits
            ' to pass.
            If TelNo.Length > 4 Then
                ' Substring starts at Len minus 4, so exactly the last four characters are kept.
                TelNo = TelNo.Substring(Len(TelNo) - 4, 4)
            End If
            ' Only the message is added, with no arguments and no item flag. A blank SchoolNo
            ' skips the whole check.
            If TelNo.Length <> 4 Or IsNumber(TelNo) = False Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_SYUTOKU_TEL", "", "", "", "", "")
            End If
        End If
    End Sub
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 該当学校代表者電話番号の入力検証.                                                                                 　 * 
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSyutokuTelno2(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId1 As String, ByVal ctrlId2 As String, ByRef errorData As clsValidateException)
        ' The entered value must equal the last four characters of the school's phone number. An
        ' unknown school skips the check instead of reporting.
        Dim schoolList As clsSchoolArrayList
        Dim school As clsSchoolRecord
        Dim TelNo As String
        ' Two indexes: the school number field and the entered phone tail.
        Dim itemInfoIdx1 As Integer
        Dim itemInfoIdx2 As Integer

        ' Both lookups run before the search.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)

        ' The school is found by the entered value of ctrlId1 as it stands.
        schoolList = g_schoolList.FindBySchoolNo(screen(itemInfoIdx1).value)
        If schoolList.count = 0 Then
            Exit Sub
        Else
            ' Item(1) is read only after the count test, so the first match is used.
            school = schoolList.Item(1)
            TelNo = school.schoolTel
            ' The same trimming as ValidateSyutokuTelno1. A stored number of four characters or
            ' fewer is compared whole.
            If Len(TelNo) > 4 Then
                ' Substring keeps the last four characters of the stored number.
                TelNo = TelNo.Substring(Len(TelNo) - 4, 4)
            End If

            ' For example, a stored "0312345678" becomes "5678", so an entered "5678" passes and
            ' "05678" fails.
            If screen(itemInfoIdx2).value <> TelNo Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx2).Name, "", "", "", "")
                ' Only the entered field is flagged.
                screen(itemInfoIdx2).IsError_Renamed = True
            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 年齢の入力検証.                                                                                  　　　　　　  *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateAge(ByRef screen() As modPublic.itemObjectType, _
                                    ByVal ctrlId1 As String, _
                                    ByVal ctrlId2 As String, _
                                    ByVal ctrlId3 As String, _
                                    ByVal ctrlId4 As String, _
                                    ByVal ctrlId5 As String, _
                                    ByVal ctrlId6 As String, _
                                    ByVal ctrlId7 As String, _
                                    ByVal ctrlId8 As String, _
                                    ByRef errorData As clsValidateException _
                                   )
        ' Age range check between two dates, each given as four screen parts (era, year, month,
        ' day). Parts 1 to 4 form Day1 and parts 5 to 8 form Day2. Day2 must fall on or after Day1
        ' plus 15 years minus one day, and before Day1 plus 80 years minus one day.
        Dim itemInfoIdx1 As Integer
        ' Eight indexes, four per date, all flagged together on failure.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        Dim itemInfoIdx5 As Integer
        Dim itemInfoIdx6 As Integer
        Dim itemInfoIdx7 As Integer
        Dim itemInfoIdx8 As Integer
        Dim jDate1 As String
        Dim jDate2 As String

        ' All eight lookups run first, so every id must exist in screen.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)
        itemInfoIdx5 = GetItemInfo(screen, ctrlId5)
        itemInfoIdx6 = GetItemInfo(screen, ctrlId6)
        itemInfoIdx7 = GetItemInfo(screen, ctrlId7)
        itemInfoIdx8 = GetItemInfo(screen, ctrlId8)

        '入力エラーは対象外
        If screen(itemInfoIdx1).IsError_Renamed = True Or _
            screen(itemInfoIdx2).IsError_Renamed = True Or _
            screen(itemInfoIdx3).IsError_Renamed = True Or _
            screen(itemInfoIdx4).IsError_Renamed = True Or _
            screen(itemInfoIdx5).IsError_Renamed = True Or _
            screen(itemInfoIdx6).IsError_Renamed = True Or _
            screen(itemInfoIdx7).IsError_Renamed = True Or _
            screen(itemInfoIdx8).IsError_Renamed = True Then
            ' Any flagged part skips the whole check, so this relies on the per-item and date
            ' checks having run first.
            Exit Sub
        End If

        ' jDate1 and jDate2 hold the joined era dates. The comparison below uses only the Date
        ' values built by ToDate.
        jDate1 = JoinGYMD(screen(itemInfoIdx1).value, screen(itemInfoIdx2).value, screen(itemInfoIdx3).value, screen(itemInfoIdx4).value)
        ' JoinGYMD is still called for both dates, even though its results are not used
        ' afterwards.
        jDate2 = JoinGYMD(screen(itemInfoIdx5).value, screen(itemInfoIdx6).value, screen(itemInfoIdx7).value, screen(itemInfoIdx8).value)
        Dim Day1 As Date
        Dim Day2 As Date
        Dim Day3 As Date
        Dim Day4 As Date

        '日付変換
        Day1 = ToDate(screen(itemInfoIdx1).value, screen(itemInfoIdx2).value, screen(itemInfoIdx3).value, screen(itemInfoIdx4).value)
        ' ToDate runs only after the flag test, so parts that failed earlier checks never reach
        ' it.
        Day2 = ToDate(screen(itemInfoIdx5).value, screen(itemInfoIdx6).value, screen(itemInfoIdx7).value, screen(itemInfoIdx8).value)
        '日付処理
        Day3 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 15, Day1))
        ' For example, Day1 1990-04-01 gives Day3 2005-03-31 and Day4 2070-03-31, so Day2
        ' 2005-03-30 fails and 2070-03-31 fails. Adding years to 29 February lands on 28 February
        ' before the day is taken off.
        Day4 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 80, Day1))

        ' The lower bound is inclusive and the upper bound exclusive: Day2 equal to Day3 passes,
        ' and Day2 equal to Day4 fails. Any failure flags all eight parts so both dates show as in
        ' error.
        If Day2 < Day3 Or _
           Day2 >= Day4 Then
            errorData.SetErrorMsg("VC_INVALID_AGE", "", "", "", "", "")
            ' All eight parts are flagged, so both dates show as being in error.
            screen(itemInfoIdx1).IsError_Renamed = True
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
            screen(itemInfoIdx4).IsError_Renamed = True
            screen(itemInfoIdx5).IsError_Renamed = True
            screen(itemInfoIdx6).IsError_Renamed = True
            screen(itemInfoIdx7).IsError_Renamed = True
            screen(itemInfoIdx8).IsError_Renamed = True
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 年齢の入力検証.                                                                                  　　　　　　  *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordAge(ByRef screen() As modPublic.itemObjectType, _
                                 ByVal ctrlId1 As String, _
                                 ByVal ctrlId2 As String, _
                                 ByRef errorData As clsValidateException _
                                )
        ' Same age rule as ValidateAge, but each date arrives packed in one field. Character 1 is
        ' the era code, 2 and 3 the year, 4 and 5 the month, 6 and 7 the day. Both values need at
        ' least 7 characters or Substring raises.
        Dim itemInfoIdx1 As Integer
        ' Two indexes, one per packed date.
        Dim itemInfoIdx2 As Integer
        Dim value1 As String
        Dim value2 As String
        Dim Day1 As Date
        Dim Day2 As Date
        Dim Day3 As Date
        Dim Day4 As Date

        ' Both lookups run before the flag test.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)

        '入力エラーは対象外
        If screen(itemInfoIdx1).IsError_Renamed = True Or _
            screen(itemInfoIdx2).IsError_Renamed = True Then
            ' A flag on either field skips the check, so the packed values are expected to have
            ' passed their own date checks first.
            Exit Sub
        End If

        ' The packed strings are read into locals for the Substring calls.
        value1 = screen(itemInfoIdx1).value
        value2 = screen(itemInfoIdx2).value

        '日付変換
        Day1 = ToDate(value1.Substring(0, 1), value1.Substring(1, 2), value1.Substring(3, 2), value1.Substring(5, 2))
        ' Substring indexes from 0, so the positions (0,1), (1,2), (3,2) and (5,2) are characters
        ' 1, 2 to 3, 4 to 5 and 6 to 7.
        Day2 = ToDate(value2.Substring(0, 1), value2.Substring(1, 2), value2.Substring(3, 2), value2.Substring(5, 2))
        '≦データ作成年月日－15年　または　＞データ作成年月日－80年+1日

        '日付処理
        Day3 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 15, Day1))
        ' The bounds are the same as in ValidateAge: from Day1 plus 15 years minus one day,
        ' inclusive, up to Day1 plus 80 years minus one day, exclusive.
        Day4 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 80, Day1))

        If Day2 < Day3 Or _
           Day2 >= Day4 Then
            ' The message has no arguments.
            errorData.SetErrorMsg("VC_INVALID_AGE", "", "", "", "", "")
            screen(itemInfoIdx1).IsError_Renamed = True
            ' Only the two packed fields are flagged.
            screen(itemInfoIdx2).IsError_Renamed = True
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 算定対象年月の判断.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateSanteiGYM(ByVal str_Renamed As String, ByRef screen() As modPublic.itemObjectType, _
                                 ByVal ctrlId1 As String, _
                                 ByVal ctrlId2 As String, _
                                 ByVal ctrlId3 As String, _
                                 ByVal ctrlId4 As String, _
                                 ByVal kbn As Integer, _
                                 ByRef errorData As clsValidateException _
                                )
        ' The month entered in parts 2 to 4 (era, year, month) must be exactly kbn months before
        ' the month packed in the first field. Both dates are pinned to day 1, so only year and
        ' month matter.
        Dim itemInfoIdx1 As Integer
        ' Four indexes: the packed reference month and the three entered parts.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        ' Day1 is the reference month, Day2 the entered month, and Day3 the reference moved back
        ' by kbn months.
        Dim Day1 As Date
        Dim Day2 As Date
        Dim Day3 As Date

        ' All four lookups run before the date test.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)
        ' The packed first field is not validated here. It must already hold at least 5 characters
        ' in era, year, month order, or the Substring calls below raise.
        If IsJDateGYM(screen(itemInfoIdx2).value, screen(itemInfoIdx3).value, screen(itemInfoIdx4).value) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
            screen(itemInfoIdx4).IsError_Renamed = True
        Else
            ' Substring positions (0,1), (1,2) and (3,2) match the 1-based Mid layout used
            ' elsewhere, and the day is fixed to "1".
            Day1 = ToDate(screen(itemInfoIdx1).value.Substring(0, 1), screen(itemInfoIdx1).value.Substring(1, 2), screen(itemInfoIdx1).value.Substring(3, 2), "1")
            ' The entered parts go to ToDate separately, also with day "1".
            Day2 = ToDate(screen(itemInfoIdx2).value, screen(itemInfoIdx3).value, screen(itemInfoIdx4).value, "1")

            '日付処理
            Select Case kbn
                ' For example, kbn 2 with the reference at month 07 gives Day3 at month 05 of the
                ' same year, so the entered parts must name month 05.
                Case 1
                    Day3 = DateAdd(DateInterval.Month, -1, Day1)
                Case 2
                    Day3 = DateAdd(DateInterval.Month, -2, Day1)
                Case 3
                    ' DateAdd handles a year rollover: month 02 minus 3 gives month 11 of the
                    ' previous year. A kbn other than 1, 2 or 3 leaves Day3 at the Date default of
                    ' 1 January of year 1, which compareYMD then receives.
                    Day3 = DateAdd(DateInterval.Month, -3, Day1)
            End Select

            ' Only an exact match of year and month passes, since both dates are day 1. A mismatch
            ' flags the three entered parts, not the packed first field.
            If compareYMD(Day2, Day3) <> cmpDateConstants.cmpEqual Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID", str_Renamed, "", "", "", "")
                ' A mismatch flags only the three entered parts, under the caller's label.
                screen(itemInfoIdx2).IsError_Renamed = True
                screen(itemInfoIdx3).IsError_Renamed = True
                screen(itemInfoIdx4).IsError_Renamed = True
            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 算定対象年月の判断.                                                                                           *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         : 「月受定対象年月」＜「前月２月間の支払基礎日数の総和」　の場合　ー＞エラー　                                 *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordSanteiGYM(ByRef screen() As modPublic.itemObjectType, _
                                       ByVal TaisyouYM As String, _
                                     ByVal ctrlId1 As String, _
                                     ByVal ctrlId2 As String, _
                                     ByVal ctrlId3 As String, _
                                     ByRef errorData As clsValidateException _
                                    )
        ' The three fields must be the three months directly before the target month TaisyouYM.
        ' ctrlId1 must be three months earlier, ctrlId2 two and ctrlId3 one. Each check stands
        ' alone, so all three messages can appear together.
        Dim itemInfoIdx1 As Integer
        ' Three indexes for the three earlier months.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        ' Day01 is the target month, and Day11 to Day13 are the entered months.
        Dim Day01 As Date
        Dim Day11 As Date
        Dim Day12 As Date
        Dim Day13 As Date
        ' Day14 is reused for each shifted comparison.
        Dim Day14 As Date

        '空の場合、何もない
        If TaisyouYM Is Nothing Then
            ' Only Nothing skips the check. Any other TaisyouYM must have at least five
            ' characters, or the Substring calls raise.
            Exit Sub
        End If
        ' All three lookups run after the Nothing test.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)

        '日付処理
        Day01 = ToDate(TaisyouYM.Substring(0, 1), TaisyouYM.Substring(1, 2), TaisyouYM.Substring(3, 2), "1")
        '該当年月の判断
        If IsJDateGYM2(screen(itemInfoIdx1).value.Substring(0, 1), screen(itemInfoIdx1).value.Substring(1, 2), screen(itemInfoIdx1).value.Substring(3, 2)) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx1).Name, "", "", "", "")
        Else
            ' For example, target month 09 gives Day01 at month 09. A first field at month 06 plus
            ' three months is month 09 and passes.
            Day11 = ToDate(screen(itemInfoIdx1).value.Substring(0, 1), screen(itemInfoIdx1).value.Substring(1, 2), screen(itemInfoIdx1).value.Substring(3, 2), "1")
            '日付処理
            Day14 = DateAdd(DateInterval.Month, 3, Day11)
            ' compareYMD must report the two month starts as equal.
            If compareYMD(Day01, Day14) <> cmpDateConstants.cmpEqual Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx1).Name, "", "", "", "")
                ' The invalid-format branch above adds a message without setting this flag. Only
                ' the shift mismatch flags the field.
                screen(itemInfoIdx1).IsError_Renamed = True
            End If
        End If
        '前月２月間の支払基礎日数の総和
        If IsJDateGYM2(screen(itemInfoIdx2).value.Substring(0, 1), screen(itemInfoIdx2).value.Substring(1, 2), screen(itemInfoIdx2).value.Substring(3, 2)) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx2).Name, "", "", "", "")
        Else
            ' The second field is shifted forward two months, so for a target of month 09 it must
            ' hold month 07.
            Day12 = ToDate(screen(itemInfoIdx2).value.Substring(0, 1), screen(itemInfoIdx2).value.Substring(1, 2), screen(itemInfoIdx2).value.Substring(3, 2), "1")
            '日付処理
            Day14 = DateAdd(DateInterval.Month, 2, Day12)
            ' Each field is compared against the same Day01.
            If compareYMD(Day01, Day14) <> cmpDateConstants.cmpEqual Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx2).Name, "", "", "", "")
                ' Only the shift mismatch flags the second field.
                screen(itemInfoIdx2).IsError_Renamed = True
            End If
        End If

        ' The Substring calls run before IsJDateGYM2 can judge the value, so each field needs at
        ' least five characters.
        If IsJDateGYM2(screen(itemInfoIdx3).value.Substring(0, 1), screen(itemInfoIdx3).value.Substring(1, 2), screen(itemInfoIdx3).value.Substring(3, 2)) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx3).Name, "", "", "", "")
        Else
            ' The third field is shifted forward one month, so for a target of month 09 it must
            ' hold month 08.
            Day13 = ToDate(screen(itemInfoIdx3).value.Substring(0, 1), screen(itemInfoIdx3).value.Substring(1, 2), screen(itemInfoIdx3).value.Substring(3, 2), "1")
            '日付処理
            Day14 = DateAdd(DateInterval.Month, 1, Day13)
            If compareYMD(Day01, Day14) <> cmpDateConstants.cmpEqual Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx3).Name, "", "", "", "")
                ' Only the shift mismatch flags the third field.
                screen(itemInfoIdx3).IsError_Renamed = True
            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 各月の固定的賃金の入力検証.                                                                                   *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateMonthSalarySyutoku(ByRef screen() As modPublic.itemObjectType, _
                                            ByVal ctrlId1 As String, _
                                           ByVal ctrlId2 As String, _
                                           ByVal ctrlId3 As String, _
                                           ByVal ctrlId4 As String, _
                                           ByVal flg As Boolean, _
                                           ByRef errorData As clsValidateException _
                                           )
        ' Checks a salary row. Fields 1 to 3 are the components and field 4 the reported total.
        ' The rules run in order and only the first failing rule reports. On every path but the
        ' first, flg decides whether the total field itself ends up flagged.
        Dim itemInfoIdx1 As Integer
        ' Four indexes: three components and the total.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        Dim value1 As Integer = 0
        Dim value2 As Integer = 0
        Dim value3 As Integer = 0
        Dim value4 As Integer = 0
        ' total is the sum of the components that IsNumeric accepted.
        Dim total As Integer = 0
        ' result records which branch reported: 0 for none, 1 for the first-component rule, 2 for
        ' the total rules.
        Dim result As Integer = 0

        ' All four lookups run first.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)

        '未入力の場合ゼロとする
        If IsNumeric(screen(itemInfoIdx1).value) Then
            ' IsNumeric decides whether Integer.Parse runs, and a field it rejects stays 0 and
            ' adds nothing to total.
            value1 = Integer.Parse(screen(itemInfoIdx1).value)
            total += value1
        End If
        '未入力の場合ゼロとする
        If IsNumeric(screen(itemInfoIdx2).value) Then
            ' Field 2 is added only when numeric.
            value2 = Integer.Parse(screen(itemInfoIdx2).value)
            total += value2
        End If
        '未入力の場合ゼロとする
        If IsNumeric(screen(itemInfoIdx3).value) Then
            ' Field 3 is added only when numeric.
            value3 = Integer.Parse(screen(itemInfoIdx3).value)
            total += value3
        End If
        '未入力の場合ゼロとする
        If IsNumeric(screen(itemInfoIdx4).value) Then
            ' The total field is parsed but not added to total. total is the sum of fields 1 to 3
            ' only, compared against value4 below.
            value4 = Integer.Parse(screen(itemInfoIdx4).value)
        End If

        '資格取得報告の筋１（基本給・現物給与・非固定的給与）が無入力の場合、
        If value1 = 0 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_KIHON_ZERO", screen(itemInfoIdx1).Name, "資格取得報告", "", "", "")
            ' For example, a first component of 0 with the others filled fires this rule first.
            ' Only field 1 is flagged, and the total is not checked at all.
            result = 1
            '資格取得報告の総額は未入力の場合、
        ElseIf (IsNullStr(screen(itemInfoIdx4).value) = True) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_OVER_LENGTH_GAKU", screen(itemInfoIdx4).Name, screen(itemInfoIdx4).MaxLength, "", "", "")
            ' The blank test reads the raw text of the total, separately from value4.
            result = 2
            '資格取得報告の総額は88000未満の場合、
        ElseIf value4 < 88000 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_LOW_GAKU", screen(itemInfoIdx4).Name, "88000", "", "", "")
            ' For example, components 50000, 20000 and 10000 with a total of 80000 match, but
            ' 80000 is below 88000, so VC_LOW_GAKU comes before the sum test.
            result = 2
            '資格取得報告の総額が(資格取得報告の筋1（基本給・現物給与・非固定的給与）+資格取得報告の筋2（基本給・現物給与・非固定的給与）+資格取得報告の筋3（基本給・現物給与・非固定的給与）)と異なる場合、
        ElseIf (value4 <> total) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_MONTH_SALARY", screen(itemInfoIdx4).Name, "", "", "", "")
            ' For example, components 100000, 0 and 5000 make total 105000, so an entered 104000
            ' gives VC_MONTH_SALARY.
            result = 2
        End If
        If result = 2 Then
            ' result 2 covers the blank, floor and mismatch rules alike, so all three flag the
            ' same fields.
            screen(itemInfoIdx1).IsError_Renamed = True
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
            ' This assigns flg rather than setting True. Passing False clears any flag an earlier
            ' check left on the total field.
            screen(itemInfoIdx4).IsError_Renamed = flg
        ElseIf result = 1 Then
            ' result 1 flags only the first component.
            screen(itemInfoIdx1).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 各月の固定的賃金の入力検証.                                                                                   *
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateMonthSalaryHousyu(ByRef screen() As modPublic.itemObjectType, _
                                            ByVal ctrlId1 As String, _
                                           ByVal ctrlId2 As String, _
                                           ByVal ctrlId3 As String, _
                                           ByVal ctrlId4 As String, _
                                           ByVal flg As Boolean, _
                                           ByRef errorData As clsValidateException _
                                           )
        ' Same rules and order as ValidateMonthSalarySyutoku, without the 88000 floor on the
        ' total. Here the first-component message is labelled with the string 改定.
        Dim itemInfoIdx1 As Integer
        ' Four indexes: three components and the total.
        Dim itemInfoIdx2 As Integer
        Dim itemInfoIdx3 As Integer
        Dim itemInfoIdx4 As Integer
        Dim value1 As Integer = 0
        Dim value2 As Integer = 0
        Dim value3 As Integer = 0
        Dim value4 As Integer = 0
        Dim total As Integer = 0
        ' result records which rule fired, as in ValidateMonthSalarySyutoku.
        Dim result As Integer = 0

        ' All four lookups run first.
        itemInfoIdx1 = GetItemInfo(screen, ctrlId1)
        itemInfoIdx2 = GetItemInfo(screen, ctrlId2)
        itemInfoIdx3 = GetItemInfo(screen, ctrlId3)
        itemInfoIdx4 = GetItemInfo(screen, ctrlId4)

        '未入力の場合ゼロとする
        If IsNumeric(screen(itemInfoIdx1).value) Then
            ' A component IsNumeric rejects stays 0 and is left out of total.
            value1 = Integer.Parse(screen(itemInfoIdx1).value)
            total += value1
        End If
        '未入力の場合ゼロとする
        If IsNumeric(screen(itemInfoIdx2).value) Then
            ' Field 2 is added only when numeric.
            value2 = Integer.Parse(screen(itemInfoIdx2).value)
            total += value2
        End If
        '未入力の場合ゼロとする
        If IsNumeric(screen(itemInfoIdx3).value) Then
            ' Field 3 is added only when numeric.
            value3 = Integer.Parse(screen(itemInfoIdx3).value)
            total += value3
        End If
        '未入力の場合ゼロとする
        If IsNumeric(screen(itemInfoIdx4).value) Then
            ' The total is parsed but kept out of total.
            value4 = Integer.Parse(screen(itemInfoIdx4).value)
        End If

        '標準報酬月額改定届の筋１（基本給・現物給与・非固定的給与）が無入力の場合、
        If value1 = 0 Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_KIHON_ZERO", screen(itemInfoIdx1).Name, "改定", "", "", "")
            ' The first-component message here gets 改定 as its extra argument.
            result = 1
            '標準報酬月額改定届の総額が未入力の場合、
        ElseIf (IsNullStr(screen(itemInfoIdx4).value) = True) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_OVER_LENGTH_GAKU", screen(itemInfoIdx4).Name, screen(itemInfoIdx4).MaxLength, "", "", "")
            ' The blank test reads the raw text of the total.
            result = 2
            '標準報酬月額改定届の総額が(標準報酬月額改定届の筋1（基本給・現物給与・非固定的給与）+標準報酬月額改定届の筋2（基本給・現物給与・非固定的給与）+標準報酬月額改定届の筋3（基本給・現物給与・非固定的給与）)と異なる場合、
        ElseIf (value4 <> total) Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_MONTH_SALARY", screen(itemInfoIdx4).Name, "", "", "", "")
            ' For example, components 200000, 0 and 0 with an entered total of 199000 give
            ' VC_MONTH_SALARY. With no floor rule, any matching total passes.
            result = 2
        End If
        If result = 2 Then
            ' The total rules share one flagging step.
            screen(itemInfoIdx1).IsError_Renamed = True
            screen(itemInfoIdx2).IsError_Renamed = True
            screen(itemInfoIdx3).IsError_Renamed = True
            ' As in ValidateMonthSalarySyutoku, the total field's flag is overwritten with flg,
            ' which can clear an earlier flag.
            screen(itemInfoIdx4).IsError_Renamed = flg
        ElseIf result = 1 Then
            ' result 1 flags only the first component.
            screen(itemInfoIdx1).IsError_Renamed = True
        End If

    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 画面上の資格取得報告レコード種別としての元号年月日と
    '*                 再涌レコード種別としての元号年月日が一致するかどうかの入力検証.												*
    '*補足             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Sub ValidateRecordSyutokuYMD(ByRef screen() As modPublic.itemObjectType, ByVal TaisyouYMD As String, ByVal ctrlId As String, ByRef errorData As clsValidateException)
        ' The packed date in the field must be a real date and equal to TaisyouYMD. Only Nothing
        ' skips the check. compareYMD2 compares the packed strings.
        Dim itemInfoIdx As Integer
        ' Four strings for the packed date parts.
        Dim strGengou, strNen, strTsuki, strNitii As String

        '空の場合、何もない
        If TaisyouYMD Is Nothing Then
            ' Only Nothing skips the check. Any other TaisyouYMD goes to compareYMD2.
            Exit Sub
        End If
        ' The lookup runs after the Nothing test.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' The layout matches ValidateRecordYMD.
        strGengou = Mid(screen(itemInfoIdx).value, 1, 1)
        strNen = Mid(screen(itemInfoIdx).value, 2, 2)
        strTsuki = Mid(screen(itemInfoIdx).value, 4, 2)
        strNitii = Mid(screen(itemInfoIdx).value, 6, 2)

        If IsJDate2(strGengou, strNen, strTsuki, strNitii) = False Then
            'エラー情報をセットする
            errorData.SetErrorMsg("VC_INVALID", screen(itemInfoIdx).Name, "", "", "", "")
            ' An invalid date is flagged and the consistency test is skipped.
            screen(itemInfoIdx).IsError_Renamed = True
        Else
            '取得して年月日チェック
            If compareYMD2(screen(itemInfoIdx).value, TaisyouYMD) <> cmpDateConstants.cmpEqual Then
                'エラー情報をセットする
                errorData.SetErrorMsg("VC_SYUTOKU_CONSISTENCY", screen(itemInfoIdx).Name, "", "", "", "")
                ' A valid date that differs from TaisyouYMD gets VC_SYUTOKU_CONSISTENCY.
                screen(itemInfoIdx).IsError_Renamed = True
            End If
        End If
    End Sub

    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能             : 字が含まれているかどうかの確認.                                                                               *
    '*補足             : 含まれている場合、True、含まれていない場合、Falseを返却する。                                                 *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*返値             : なし                                                                                                          *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    '*機能説明         :                                                                                                               *
    '*----------------------------------------------------------------------------------------------------------------------------------*
    Public Function ValidateAzaSearch(ByRef screen() As modPublic.itemObjectType, ByVal ctrlId As String) As Boolean
        ' Returns True if the value contains the character 字 anywhere.
        Dim itemInfoIdx As Integer
        ' idx holds the 1-based position that InStr returns.
        Dim idx As Integer

        ' One lookup. No flag or message comes from this function, only its return value.
        itemInfoIdx = GetItemInfo(screen, ctrlId)

        ' The binary comparison matches only that exact character. InStr returns 0 when it is
        ' absent or the value is empty.
        idx = InStr(1, screen(itemInfoIdx).value, "字", CompareMethod.Binary)

        If idx > 0 Then
            ' Any position from 1 upward means the character was found.
            Return True

        Else
            ' InStr returned 0.
            Return False

        End If
    End Function

End Module
