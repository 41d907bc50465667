' Holds the shared definitions and global state used across the application's screens: enums and
' constants for edit modes, return codes, data file paths, floppy check results and report kinds,
' plus the itemObjectType structure that describes one input item. Module-level arrays of that
' structure hold each screen's layout. Single shared list, record and collection objects hold the
' loaded data and the floppy-creation work. Key structures pass search values from one screen to
' the next. Every field is Public and module-wide, so any screen that reads a global sees whatever
' another screen last wrote to it.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Module modPublic
    Private Const CLASS_NAME As String = "modPublic"
    '処理ステータス定数（編集状態）
    Enum actionConstants
        ''' <summary>
        ''' The edit state a screen is in. It is checked by the screens that use this module to
        ''' decide between inserting and updating.
        ''' </summary>
        actNew = 0          '新規
        actEdit = 1         '編集
        actLoad = 2
    End Enum

    'ディスク状態定数
    Enum diskTypeConstants
        diskInExistFile = 0         '標準ファイルあり
        diskUnFormat = 1            'フォーマットされていない
        diskFileNothing = 2         '標準ファイルが無い
    End Enum

    'ファイル属性定数
    Enum fileTypeConstants
        diskNothing = 0         'ファイル無し
        diskNormal = 1          '標準ファイル
        diskReadOnly = 2        '読み取り専用ファイル
        diskHidden = 3          '隠しファイル
    End Enum

    '処理区分の定数
    Enum initProcConstants
        initLoad = 0       '初期表示
        initClear = 1       'クリアー表示
    End Enum

    '終了処理区分の定数
    Enum endProcConstants
        endExit = 0        '終了
        endQuit = 1       '中断
    End Enum

    'リストボックスの変数
    Enum listConstants
        lstShow = 0       '表示
        lstClear = 1       'クリアー
    End Enum

    'リターンコード定数（ルーチンの処理結果）
    Enum rtnCodeConstants
        ''' <summary>
        ''' The codes are not consecutive (rcSystemError is 9), so callers must compare against the
        ''' named members rather than test ranges or counts.
        ''' </summary>
        rcNormal = 0       '通常処理
        rcNormalError = 1   '通常エラー（マジック）
        rcSystemError = 9    '異常（システムエラー）
    End Enum

    'エラーオブジェクト構造体（ロックエラーが発生した場合の原因）
    Structure errObjType
        ''' <summary>
        ''' Copies of the Err object's properties, held in a plain value so an error's details can
        ''' be kept and passed on.
        ''' </summary>
        Public Number As Integer   'エラー番号
        Public description As String       'Err.Description
        Public source As String            'Err.Source
        Public helpFile As String          'Err.HelpFile
        Public helpContext As Integer      'Err.HelpContext
    End Structure

    '属性定数
    Enum attributeConstants
        atrNumber = 0               '数値のみ
        atrAlNum = 1            '英数字
        atrFull = 2             '全角
        atrNumZen = 3           '数値と全角のみ
        atrHalfKana = 4         '半角カナのみ
        atrHalf = 5             '半角のみ
        atrNumSym = 6           '数値と半角記号のみ
        atrAlpha = 7            '半角英字のみ
        atrHalfKanaAlNum = 8          '半角カナ英数のみ
    End Enum

    '比較結果定数
    Enum cmpDateConstants
        ''' <summary>
        ''' Before, equal and after follow the usual -1/0/1 sign convention. cmpError is set well
        ''' apart at 9 so an invalid input can never be read as an ordering.
        ''' </summary>
        cmpBefore = -1    '前
        cmpEqual = 0      '同一
        cmpAfter = 1      '後
        cmpError = 9         '不正な値
    End Enum

    '時点比較区分の定数
    Enum CompareGymdConstants
        compareGE = 0       '前（同一は不可）
        compareLE = 1       '以前（同一も可）
    End Enum

    'エラー番号定数
    Enum errConstants
        ''' <summary>
        ''' Shares the value 9999 with APP_ERR_NO.
        ''' </summary>
        errExist = 9999     '既に存在する
    End Enum

    'ドライブ種別（GetDriveType）
    Enum API_DriveType
        ''' <summary>
        ''' These are the Win32 GetDriveType return codes. Codes 1, 4 and 6 have no member here, so
        ''' those results match none of these names.
        ''' </summary>
        DRIVE_UNKNOWN = 0
        DRIVE_REMOVABLE = 2
        DRIVE_FIXED = 3
        DRIVE_CDROM = 5
    End Enum

    'エラーモード（SetErrorMode）
    Enum API_ErrorMode
        SEM_NORMAL = 0
        ''' <summary>
        ''' Passed to the Win32 SetErrorMode so that, for example, reading an empty drive returns an
        ''' error code instead of showing a system dialog.
        ''' </summary>
        SEM_FAILCRITICALERRORS = 1
    End Enum

    'エラーコード（Err.LastDllError）
    Enum API_ErrorCode
        ''' <summary>
        ''' Win32 error numbers as read from Err.LastDllError after a Declare call fails.
        ''' </summary>
        ERROR_NOT_READY = 21
        ERROR_GEN_FAILURE = 31
    End Enum

    'データファイルのパス
    Public Const DIR_PATH_TABLE As String = "data"
    ''' <summary>
    ''' Relative paths under DIR_PATH_TABLE. They resolve against the process's current directory,
    ''' so they break if that directory changes away from the application folder.
    ''' </summary>
    Public Const TABLE_PATH_SCHOOL As String = "data\SchoolTable.dat"
    Public Const TABLE_PATH_MEMBER As String = "data\MemberTable.dat"
    Public Const TABLE_PATH_SYUTOKU As String = "data\SyutokuTable.dat"
    Public Const TABLE_PATH_HOUSYU As String = "data\HousyuTable.dat"
    Public Const TABLE_PATH_KISO As String = "data\KisoTable.dat"
    Public Const TABLE_PATH_SYOYO As String = "data\SyoyoTable.dat"

    'メッセージボックスのタイトル
    Public Const TITLE_QUESTION As String = "問い合わせ"
    Public Const TITLE_INFORMATION As String = "情報"
    Public Const TITLE_EXCLAMATION As String = "注意"
    Public Const TITLE_CRITICAL As String = "システムエラー"

    'エラーメッセージに置換えるエラー番号
    Public Const APP_ERR_NO As Short = 9999

    '■■■ 各種コンスタント定義（全画面共通）■■■
    Public Const LEN_POST_NO As Short = 8                       '郵便番号の桁数
    Public Const MIN_ROW_CNT As Short = 50                     '１ページに表示するリスト件数
    Public Const MAX_SCROLL_ROW_CNT As Short = 14              '１画面に表示できるスクロールの行数
    Public Const NEW_RECORD As Short = 0                       'レコード新規追加
    '日付比較演算
    Public Const COMPARE_YMD_SMALL As Short = 0        '前のレコードの開始日付≦後のレコードの開始日付
    Public Const COMPARE_YMD_OVER As Short = 1         '前のレコードの開始日付≦後のレコードの終了日付

    '■■■ 画面毎の定数 ■■■
    'まずがっこうフロッピーチェックの表示内容番号
    Public Const DISK_FILE_SYUTOKU As Short = 0          '所属内容一覧
    Public Const DISK_FILE_HOUSYU As Short = 1           '報酬額一覧
    Public Const DISK_FILE_KISO As Short = 2             '基礎内容一覧
    Public Const DISK_FILE_SYOYO As Short = 3            '奨学内容一覧
    Public Const DISK_FILE_NOTHING As Short = 4          'なし
    Public Const DISK_FILE_ANY As Short = 5              '上記以外のファイルがある場合
    Public Const DISK_FILE_INCLUDE As Short = 6          '直下にないことをチェック
    Public Const DISK_FILE_INVALID As Short = 7          'ファイルそのものが無効

    '空白の種別
    Public Const SPACE_ZENKAKU As Short = 0              '全角空白
    Public Const SPACE_HANKAKU As Short = 1              '半角空白

    '全和暦対応
    Public Const J_YEAR_G As Short = 1     '元号
    Public Const J_YEAR_Y As Short = 2     '年
    Public Const J_YEAR_M As Short = 3     '月
    Public Const J_YEAR_D As Short = 4     '日

    'ファイル名称定数類
    Public Const DISKFILE_SYUTOKU As String = "SYUTOKU.CSV"              '所属csvファイル名称
    Public Const DISKFILE_HOUSYU As String = "HOUSYU.CSV"                '報酬額csvファイル名称
    Public Const DISKFILE_KISO As String = "KISO.CSV"                    '基礎csvファイル名称
    Public Const DISKFILE_SYOYO As String = "SYOYO.CSV"                  '奨学csvファイル名称

    'Format定数類
    Public Const FORMAT_FRONTZERO_DELETE As String = "{0:#0}"           '先頭のゼロを削除する
    Public Const FORMAT_CAMMA As String = "{0:#,0}"                     'カンマ編集

    ''' <summary>
    ''' Holds the process started for the help file, so that it can be found again later.
    ''' </summary>
    Public hProcess As System.Diagnostics.Process           'ヘルプファイル用

    'リストビューItem項目追加条件定数
    Public Const LISTITEM_ALL_MOVE As Short = 0      '全移動
    Public Const LISTITEM_SELECT_MOVE As Short = 1   '選択移動
    Public Const LISTITEM_SELECT_REVERCE As Short = 2  '選択反転
    Public Const LISTITEM_ALL_REVERCE As Short = 3   '全反転


    'データテーブルの構造体
    Public Structure itemObjectType
        Public ID As String                          '項目ID（KEY）
        Public Name As String                        '項目名
        Public value As String                       'データ値
        Public IsReadOnly As Boolean                   'Readonly属性
        Public Alignment As Short                    '入力属性
        Public TabIndex As Short                     'タブ順序
        Public ImeMode As Short                      'IME
        Public ToolTip As String                     'tooltiptext
        Public IsError_Renamed As Boolean              '項目単位のエラーフラグ
        Public IsMust As Boolean                       '必須
        Public MinLength As Short                    '最少文字数
        Public MaxLength As Short                    '最大文字数
        Public IsHalfNumger As Boolean                 '半角数字
        Public IsHalfKana As Boolean                   '半角カナ
        Public IsHalfAlpha As Boolean                 '半角英字
        Public IsFull As Boolean                       '全角
        Public IsHalfSymbol As Boolean                 '半角記号
    End Structure


    '各画面レイアウト情報
    '学校の項目
    Public g_schoolScreen() As itemObjectType
    '教職員の項目
    Public g_memberScreen() As itemObjectType
    '教職員一覧の項目
    Public g_memberListScreen() As itemObjectType
    '所属一覧の項目
    Public g_todokedeListScreen() As itemObjectType
    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until it is ReDim'd. Indexing
    ''' one before that throws.
    ''' </summary>
    Public g_syutokuScreen() As itemObjectType
    Public g_housyuScreen() As itemObjectType
    Public g_kisoScreen() As itemObjectType
    Public g_syoyoScreen() As itemObjectType
    'まずがっこうフロッピーの項目
    Public g_diskListScreen() As itemObjectType
    Public g_diskScreen() As itemObjectType
    'まずがっこうフロッピーチェックの項目
    Public g_diskCheckScreen() As itemObjectType
    Public g_daihyouRecordScreen() As itemObjectType
    '所属一覧の最終日付の最新ｵﾌﾞｼﾞｪｸﾄ作業用
    Public g_topSyutokuRecordScreen() As itemObjectType
    Public g_topHousyuRecordScreen() As itemObjectType
    Public g_topKisoRecordScreen() As itemObjectType
    Public g_topSyoyoRecordScreen() As itemObjectType
    Public g_syutokuRecordScreen() As itemObjectType
    Public g_housyuRecordScreen() As itemObjectType
    Public g_kisoRecordScreen() As itemObjectType
    Public g_syoyoRecordScreen() As itemObjectType

    '所属一覧の各項目の最終レコードｵﾌﾞｼﾞｪｸﾄ作業用
    Public g_lastRecordScreen() As itemObjectType

    ''' <summary>
    ''' An array of strings held for a label image, left unsized here like the screen arrays.
    ''' </summary>
    Public g_labelImageData() As String

    'まずがっこうフロッピー一覧画面からの遷移かどうか
    Public g_fromDiskCreate As Boolean
    'まずがっこうフロッピー一覧画面から値の伝達用
    Public g_AlreadyDiskCreateData As Object
    ''' <summary>
    ''' Travels with g_AlreadyDiskCreateData, which is typed Object and so accessed late-bound.
    ''' </summary>
    Public g_AlreadyDiskCreateIdoType As String

    '教職員一覧画面への値の伝達用変数
    Structure keyMemberScreenType
        ''' <summary>
        ''' Structures are value types, so a local copy of a key does not update the global it was
        ''' copied from.
        ''' </summary>
        Public schoolNo As String
    End Structure

    '所属一覧画面への値の伝達用変数
    Structure keyTodokedeScreenType
        Public schoolNo As String
        Public idoCode As String
        Public selectYear As String
    End Structure

    '一覧画面から値の伝達用変数
    Structure keyDiskListScreenType
        ''' <summary>
        ''' Unlike the String fields, these three hold clsArray objects, which Initialize must
        ''' create before use.
        ''' </summary>
        Public schoolNo As clsArray
        Public idoCode As String
        Public nendo As String
        Public nentuki As clsArray
        Public nentukihi As clsArray
        Public createKubun As String

        ''' <summary>
        ''' Resets the three string keys to Nothing and gives each array field a new clsArray. The
        ''' entries held before are replaced rather than emptied in place.
        ''' </summary>
        Public Sub Initialize()
            idoCode = Nothing
            nendo = Nothing
            createKubun = Nothing
            schoolNo = New clsArray
            nentuki = New clsArray
            nentukihi = New clsArray
        End Sub
    End Structure

    'フロッピー作成対象のコレクションクラス
    Public g_diskListData As New Collection
    'フロッピー作成用のコレクションクラス
    Public g_diskCreateData As New Collection
    '選択学校番号格納用コレクションクラス
    Public g_selectSchoolNo As New Collection
    'フロッピー読み込み時のエラー内容を格納するコレクションクラス
    Public g_diskCheckErrorData As New Collection

    '処理年月
    Public g_createGymd As String
    ''' <summary>
    ''' The school number read from the floppy.
    ''' </summary>
    Public g_readerSchoolNo As String

    ''' <summary>
    ''' Each list and record object is created once, when the module is first touched, and is shared
    ''' by every screen for the life of the program.
    ''' </summary>
    Public g_schoolList As New clsSchoolArrayList            '学校情報用リストクラス
    Public g_memberList As New clsMemberArrayList            '教職員情報用リストクラス
    Public g_syutokuList As New clsSyutokuArrayList          '所属情報用リストクラス
    Public g_housyuList As New clsHousyuArrayList            '報酬額情報用リストクラス
    Public g_kisoList As New clsKisoArrayList                '基礎情報用リストクラス
    Public g_syoyoList As New clsSyoyoArrayList              '奨学情報用リストクラス
    ''' <summary>
    ''' Collects rows for the report being built; it is one instance shared by all report kinds.
    ''' </summary>
    Public g_reportData As New Collection                   '帳票データ用コレクション

    Public g_schoolRecord As New clsSchoolRecord            '学校情報親クラス
    Public g_memberRecord As New clsMemberRecord            '教職員情報親クラス
    Public g_syutokuRecord As New clsSyutokuRecord          '所属情報親クラス
    Public g_housyuRecord As New clsHousyuRecord            '報酬額情報親クラス
    Public g_kisoRecord As New clsKisoRecord                '基礎情報親クラス
    Public g_syoyoRecord As New clsSyoyoRecord              '奨学情報親クラス
    ''' <summary>
    ''' Writing to a field of these globals directly updates the shared value. Assigning one to a
    ''' local variable and editing the copy does not.
    ''' </summary>
    Public g_keyMemberScreen As keyMemberScreenType '教職員一覧の学校番号
    Public g_keyTodokedeScreen As keyTodokedeScreenType       '所属一覧の学校番号
    Public g_keyDiskListScreen As keyDiskListScreenType '一覧画面の検索キー

    '定数

    'ディスク
    Public Const DISK_RECORD_MAX As Integer = 7000

    '各レコード数
    Public Const SCHOOL_RECORD_MAX As Integer = 50

    ''' <summary>
    ''' The 1-based positions of the school number and the staff number inside a related key value.
    ''' </summary>
    Public Const SCHOOLNO_IN_KANYUNO As Short = 1		 '関連付く所属情報のKEY項目の学校番号としてのセット位置
    Public Const MEMBERNO_IN_KANYUNO As Short = 2		 '関連付く所属情報のKEY項目の教職員番号としてのセット位置

    'ディスクドライブ列挙定数宣言
    Public Const FD_DRIVE As Short = 1
    ''' <summary>
    ''' FD_DRIVE and HD_DRIVE are selector values for choosing a floppy or a hard disk drive.
    ''' </summary>
    Public Const HD_DRIVE As Short = 2

    '帳票の定数
    Public Const MY_XLLANDSCAPE As Integer = 2           '帳票印刷用、横印刷の定数

    Public Const MY_XLLEFT As Double = 61405
    Public Const MY_XLCENTER As Double = 61428
    Public Const MY_XLRIGHT As Double = 61384

    ''' <summary>
    ''' Lower and upper limits for the prefecture code, the school type code and the school number.
    ''' SCHOOLNO_MAX, 9999, is the largest four-digit number.
    ''' </summary>
    Public Const KENCODE_MIN As Short = 1
    Public Const KENCODE_MAX As Short = 47
    Public Const SCHOOLTYPE_MIN As Short = 65
    Public Const SCHOOLTYPE_MAX As Short = 75
    Public Const SCHOOLNO_MIN As Integer = 1
    Public Const SCHOOLNO_MAX As Integer = 9999

    ''' <summary>
    ''' Matches ComboBox.SelectedIndex when no entry is selected.
    ''' </summary>
    Public Const COMBO_BLANK As Integer = -1

    ''' <summary>
    ''' Marker texts shown in lists for the representative school and the registration kinds.
    ''' </summary>
    Public Const DAIHYOU_SCHOOL_SIGH As String = "代表校⇒"
    Public Const REGIST_SIN As String = "新"
    Public Const REGIST_KEI As String = "継"
    Public Const REGIST_SAI As String = "再"
    Public Const REGIST_SIGH As String = "登"

    Public Const SYOYOKUBUN_SIGH As String = "○"

    '帳票用定数
    Public Const REPORT_SCHOOLLIST As String = "1"         '学校一覧作成
    ''' <summary>
    ''' Report kinds are strings "1" to "6", not numbers, so comparisons must use the string values.
    ''' </summary>
    Public Const REPORT_MEMBERLIST As String = "2"         '教職員一覧作成
    Public Const REPORT_SYUTOKULIST As String = "3"        '所属一覧（所属）作成
    Public Const REPORT_HOUSYULIST As String = "4"         '所属一覧（報酬額）作成
    Public Const REPORT_KISOLIST As String = "5"           '所属一覧（基礎）作成
    Public Const REPORT_SYOYOLIST As String = "6"         '所属一覧（奨学）作成

    '処理状態用定数
    Public Const ALL_RECORD As String = "*"                 '全てのレコード指定

    ''' <summary>
    ''' Single instances shared by all forms, so a tooltip or help setting made on one form's
    ''' control goes through the same component.
    ''' </summary>
    Public g_toolTipText As New ToolTip                       'ツールチップ用
    Public g_helpProvider As New HelpProvider                   'Help用
    Public g_saveDialog As New SaveFileDialog

    '/****************************************************************************/
    '/* ヘルプファイル表示用定数                                                 */
    '/****************************************************************************/
    Public Const HH_DISPLAY_TOPIC As Integer = &H0          'ヘルプ表示
    ''' <summary>
    ''' HH_CLOSE_ALL closes every help window that HTMLHelp has opened.
    ''' </summary>
    Public Const HH_CLOSE_ALL As Integer = &H12             'すべてのヘルプを閉じる
    ''' <summary>
    ''' The ANSI HTML Help entry point. wCommand takes an HH_ constant, and dwData is the command's
    ''' extra argument.
    ''' </summary>
    Public Declare Function HTMLHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hWnd As Integer, ByRef lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer
    ''' <summary>
    ''' The help file path, which is passed to HTMLHelp.
    ''' </summary>
    Public HelpFilePath As String
End Module
