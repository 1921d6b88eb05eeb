' Collects the shared definitions for building a fixed-width bank transfer file from Excel rows:
' code enums, two record structures, field widths, ini section and key names with default column
' letters, and the user-facing message texts. The only running logic is the shared constructor,
' which fills SERIAL_NO_LIST once, before that list is first used. Const members are compiled into
' the code that reads them, so reading a constant never runs that constructor. Message constants
' containing {0} expect one argument through String.Format.
Imports Microsoft.Office.Interop

Public Class clsConstantUtil

#Region "メンバー変数"

    ''' <summary>
    ''' Account item codes for the requester's own account; only 1 and 2 exist here, while
    ''' accountItemTo also allows 4 and 9, so a value valid for a recipient need not have a name in
    ''' this enum.
    ''' </summary>
    Public Enum accountItem
        普通預金 = 1
        当座預金 = 2
    End Enum

    ''' <summary>
    ''' Gaps in the values (3 and 5 to 8) are not members; casting such a number to this enum still
    ''' compiles but matches no name.
    ''' </summary>
    Public Enum accountItemTo
        普通預金 = 1
        当座預金 = 2
        貯蓄預金 = 4
        その他 = 9
    End Enum

    ''' <summary>
    ''' Every member is two digits, so its decimal text is always exactly two characters long.
    ''' </summary>
    Public Enum paidClass
        給与振込 = 11
        賞与振込 = 12
        総合振込 = 21
    End Enum

    ''' <summary>
    ''' 指定なし is 0, which is also the value of any paidDivision variable that is never assigned.
    ''' </summary>
    Public Enum paidDivision
        指定なし = 0
        電信振込 = 7
        文書振込 = 8
    End Enum

    ''' <summary>
    ''' Excel設定の項目（入力補助リスト lstColumn の並び順）
    ''' </summary>
    Public Enum EXCEL_SETTING
        ''' <summary>
        ''' Values run from 0 to 11 without gaps, so each can index a 12-item list directly;
        ''' inserting a member in the middle shifts every later index, and the list order must move
        ''' with it.
        ''' </summary>
        RECEIVING_BANK_CODE = 0
        RECEIVING_BANK_NAME = 1
        RECEIVING_BRANCH_BANK_CODE = 2
        RECEIVING_BRANCH_BANK_NAME = 3
        ''' <summary>
        ''' BILL_EXCHANGE_NUMBER sits between the branch name and the account item here, although
        ''' the default column letters skip it and go straight from D (branch name) to E (account
        ''' item).
        ''' </summary>
        BILL_EXCHANGE_NUMBER = 4
        ACCOUNT_ITEM = 5
        BANK_ACCOUNT_NUMBER_COLUMN = 6
        RECEIVING_NAME = 7
        PAID_MONEY = 8
        NEW_CODE = 9
        EMPLOYEE_NUMBER = 10
        BELONG_CODE = 11
    End Enum

    ''' <summary>
    ''' 受取人の預金種目コード（値は accountItemTo）。Convert.ToString で数字になるよう定数で持つ。
    ''' </summary>
    Public Class ACCOUNT_ITEM
        ''' <summary>
        ''' Each Const takes an accountItemTo member; an enum widens implicitly to its Integer
        ''' underlying type, so these are the plain numbers 1, 2, 4 and 9.
        ''' </summary>
        Public Const SAVINGS_ACCOUNT As Integer = accountItemTo.普通預金
        Public Const CURRENT_ACCOUNT As Integer = accountItemTo.当座預金
        Public Const DEPOSITS As Integer = accountItemTo.貯蓄預金
        Public Const OTHER As Integer = accountItemTo.その他
    End Class

    ''' <summary>
    ''' Holds one requester's settings; most string fields have a matching INI_ key name below, for
    ''' example strPaidRequestCode and INI_PAID_REQUEST_CODE. As a Structure it is copied on
    ''' assignment, so changing a copy leaves the original untouched, and a new instance starts with
    ''' every String as Nothing and every Boolean as False.
    ''' </summary>
    Public Structure paidRequest
        Public strDataDivision As String
        Public strClass As String
        Public strCodeDivision As String
        Public strPaidRequestCode As String
        Public strPaidRequestNameKanji As String
        Public strPaidRequestNameKana As String
        Public strMatchDateView As String
        Public strSendingBankCode As String
        Public strSendingBankNameKanji As String
        Public strSendingBankNameKana As String
        Public strSendingBranchCode As String
        Public strSendingBranchNameKanji As String
        Public strSendingBranchnameKana As String
        Public strAccountItem As String
        Public strBankAccountNumber As String
        Public strDivision As String
        Public blEOF As Boolean
        Public blNewLine As Boolean
        Public blZeroFill As Boolean
    End Structure

    ''' <summary>
    ''' One recipient row with every field, the amount included, kept as String, so numeric checks
    ''' and padding to the *_LENGTH widths must happen wherever the row is used; isErrorFlg lets a
    ''' row carry a failed state alongside its values.
    ''' </summary>
    Public Structure receivingData
        Public strDataDivision As String
        Public strReceivingBankCode As String
        Public strReceivingBankName As String
        Public strReceivingBranchCode As String
        Public strReceivingBranchName As String
        Public strBillExchangeNumber As String
        Public strAccountItem As String
        Public strBankAccountNumber As String
        Public strReceivingName As String
        Public strPaidMoney As String
        Public strNewCode As String
        Public strEmployeeNumber As String
        Public strBelongCode As String
        Public isErrorFlg As Boolean
    End Structure

    ''' <summary>
    ''' Single-character codes that distinguish the header, data, trailer and end records.
    ''' </summary>
    Public Const DATA_DIVISION_HEADER As String = "1"
    Public Const DATA_DIVISION_DATA As String = "2"
    Public Const DATA_DIVISION_TRAILER As String = "8"
    Public Const DATA_DIVISION_END As String = "9"

    Public Const CODE_DIVISION_JIS As String = "0"

    Public Const PDF_DISP_COUNT As Integer = 20

    ''' <summary>
    ''' Yes/no settings are kept as the strings "0" and "1", so reading one back from the ini file
    ''' means comparing text, not converting to Boolean.
    ''' </summary>
    Public Const CHECK_NO As String = "0"
    Public Const CHECK_YES As String = "1"

    Public Const CODE_KEY As String = "<CODE_KEY>"

    ''' <summary>
    ''' Shared by every caller in the process and filled only by the shared constructor; because it
    ''' is a public mutable List, anything added or removed elsewhere is seen everywhere.
    ''' </summary>
    Public Shared SERIAL_NO_LIST As New List(Of String)

    ''' <summary>
    ''' When this bare name is passed to clsIniUtil.GetIni or PutIni, it is joined to the
    ''' application's startup folder, so the file sits next to the executable.
    ''' </summary>
    Public Const INI_FILE_NAME As String = "zengin.ini"
    Public Const INI_SEC_OUTPUT As String = "OUTPUT"
    Public Const INI_ZENGIN_FILE_NAME As String = "ZENGIN_FILE_NAME"
    Public Const INI_SEC_EXCEL As String = "EXCEL"
    Public Const INI_EXCEL_START_LINE As String = "EXCEL_START_LINE"
    Public Const INI_EXCEL_END_LINE As String = "EXCEL_END_LINE"
    Public Const INI_EXCEL_RECEIVING_BANK_CODE As String = "EXCEL_RECEIVING_BANK_CODE"
    Public Const INI_EXCEL_RECEIVING_BANK_NAME As String = "EXCEL_RECEIVING_BANK_NAME"
    Public Const INI_EXCEL_RECEIVING_BRANCH_CODE As String = "EXCEL_RECEIVING_BRANCH_CODE"
    Public Const INI_EXCEL_RECEIVING_BRANCH_NAME As String = "EXCEL_RECEIVING_BRANCH_NAME"
    Public Const INI_EXCEL_BILL_EXCHANGE_NUMBER As String = "EXCEL_BILL_EXCHANGE_NUMBER"
    Public Const INI_EXCEL_ACCOUNT_ITEM As String = "EXCEL_ACCOUNT_ITEM"
    Public Const INI_EXCEL_BANK_ACCOUNT_NUMBER_COLUMN As String = "EXCEL_BANK_ACCOUNT_NUMBER_COLUMN"
    Public Const INI_EXCEL_RECEIVING_NAME As String = "EXCEL_RECEIVING_NAME"
    Public Const INI_EXCEL_PAID_MONEY As String = "EXCEL_PAID_MONEY"
    Public Const INI_EXCEL_NEW_CODE As String = "EXCEL_NEW_CODE"
    Public Const INI_EXCEL_EMPLOYEE_NUMBER As String = "EXCEL_EMPLOYEE_NUMBER"
    Public Const INI_EXCEL_BELONG_CODE As String = "EXCEL_BELONG_CODE"
    ''' <summary>
    ''' Defaults are text, the same form the ini file stores: data from row 2 and the first eight
    ''' Excel fields in columns A to H. EXCEL_END_LINE has no default, and neither do the bill
    ''' exchange, new code, employee number and belong code columns.
    ''' </summary>
    Public Const INI_EXCEL_START_LINE_VAL As String = "2"
    Public Const INI_EXCEL_RECEIVING_BANK_CODE_VAL As String = "A"
    Public Const INI_EXCEL_RECEIVING_BANK_NAME_VAL As String = "B"
    Public Const INI_EXCEL_RECEIVING_BRANCH_CODE_VAL As String = "C"
    Public Const INI_EXCEL_RECEIVING_BRANCH_NAME_VAL As String = "D"
    Public Const INI_EXCEL_ACCOUNT_ITEM_VAL As String = "E"
    Public Const INI_EXCEL_BANK_ACCOUNT_NUMBER_COLUMN_VAL As String = "F"
    Public Const INI_EXCEL_RECEIVING_NAME_VAL As String = "G"
    Public Const INI_EXCEL_PAID_MONEY_VAL As String = "H"
    Public Const INI_EXCEL_FILE_NAME As String = "EXCEL_FILE_NAME"
    Public Const INI_SEC_OPTION As String = "OPTION"
    ''' <summary>
    ''' Unlike INI_SEC_OPTION, this value ends in an underscore, so a section name built from it
    ''' plus a suffix stays distinct from the plain OPTION section; INI_SEC_PAID_REQUEST_X differs
    ''' from INI_SEC_PAID_REQUEST in the same way.
    ''' </summary>
    Public Const INI_SEC_OPTION_X As String = "OPTION_"
    Public Const INI_CHECK_EOF As String = "CHECK_EOF"
    Public Const INI_CHECK_CRLF As String = "CHECK_CRLF"
    Public Const INI_CHECK_ZERO_FILL As String = "CHECK_ZERO_FILL"
    Public Const INI_SEC_PAID_REQUEST As String = "PAID_REQUEST"
    Public Const INI_SEC_PAID_REQUEST_X As String = "PAID_REQUEST_"
    Public Const INI_PAID_REQUEST_TITLE As String = "PAID_REQUEST_TITLE"
    Public Const INI_PAID_REQUEST_CODE As String = "PAID_REQUEST_CODE"
    Public Const INI_PAID_REQUEST_NAME_KANJI As String = "PAID_REQUEST_NAME_KANJI"
    Public Const INI_PAID_REQUEST_NAME_KANA As String = "PAID_REQUEST_NAME_KANA"
    Public Const INI_SENDING_BANK_CODE As String = "SENDING_BANK_CODE"
    Public Const INI_SENDING_BANK_NAME_KANJI As String = "SENDING_BANK_NAME_KANJI"
    Public Const INI_SENDING_BANK_NAME_KANA As String = "SENDING_BANK_NAME_KANA"
    Public Const INI_SENDING_BRANCH_CODE As String = "SENDING_BRANCH_CODE"
    Public Const INI_SENDING_BRANCH_NAME_KANJI As String = "SENDING_BRANCH_NAME_KANJI"
    Public Const INI_SENDING_BRANCH_NAME_KANA As String = "SENDING_BRANCH_NAME_KANA"
    Public Const INI_ACCOUNT_ITEM As String = "ACCOUNT_ITEM"
    Public Const INI_BANK_ACCOUNT_NUMBER As String = "BANK_ACCOUNT_NUMBER"
    Public Const INI_PAID_CLASS As String = "PAID_CLASS"
    Public Const INI_SEC_SERIAL As String = "SERIAL"
    Public Const INI_SERIAL_NO As String = "SERIAL_NO"

    ''' <summary>
    ''' Widths in characters of the fixed-length fields; each value must be padded or cut to exactly
    ''' this many characters so that every later field stays at its position.
    ''' </summary>
    Public Const PAID_REQUEST_CODE_LENGTH As Integer = 10
    Public Const PAID_REQUEST_NAME_KANJI_LENGTH As Integer = 60
    Public Const PAID_REQUEST_NAME_KANA_LENGTH As Integer = 40
    Public Const SENDING_BANK_CODE_LENGTH As Integer = 4
    Public Const SENDING_BANK_NAME_KANJI_LENGTH As Integer = 15
    Public Const SENDING_BANK_NAME_KANA_LENGTH As Integer = 15
    Public Const SENDING_BRANCH_CODE_LENGTH As Integer = 3
    Public Const SENDING_BRANCH_NAME_KANJI_LENGTH As Integer = 25
    Public Const SENDING_BRANCH_NAME_KANA_LENGTH As Integer = 15
    Public Const BANK_ACCOUNT_NUMBER_LENGTH As Integer = 7
    Public Const RECEIVING_BANK_CODE_LENGTH As Integer = 4
    Public Const RECEIVING_BANK_NAME_LENGTH As Integer = 15
    Public Const RECEIVING_BRANCH_CODE_LENGTH As Integer = 3
    Public Const RECEIVING_BRANCH_NAME_LENGTH As Integer = 15
    Public Const BILL_EXCHANGE_NUMBER_LENGTH As Integer = 4
    ''' <summary>
    ''' Same width as BANK_ACCOUNT_NUMBER_LENGTH; this one is for the recipient's account number
    ''' column from Excel, the other for the requester's own account.
    ''' </summary>
    Public Const BANK_ACCOUNT_NUMBER_COLUMN_LENGTH As Integer = 7
    Public Const RECEIVING_NAME_LENGTH As Integer = 30
    Public Const PAID_MONEY_LENGTH As Integer = 10
    Public Const EMPLOYEE_NUMBER_LENGTH As Integer = 10
    Public Const BELONG_CODE_LENGTH As Integer = 10
    ''' <summary>
    ''' For a trailer built from the division character, the count and the total, the widths add up
    ''' to 1 + 6 + 12 + 36 + 65 = 120, the same as an end record of 1 + 119 = 120.
    ''' </summary>
    Public Const TOTAL_COUNT_LENGTH As Integer = 6
    Public Const TOTAL_MONEY_LENGTH As Integer = 12
    Public Const DUMMY_HEADER_LENGTH As Integer = 17
    Public Const DUMMY_DATA_LENGTH As Integer = 9
    Public Const DUMMY_TRAILER_ZERO_LENGTH As Integer = 36
    Public Const DUMMY_TRAILER_SPACE_LENGTH As Integer = 65
    Public Const DUMMY_END_LENGTH As Integer = 119
    Public Const PAID_REQUEST_MAX As Integer = 20

    ''' <summary>
    ''' Only INFOMATION_0001, WARNING_0015, ERROR_0001 and QUESTION_0002 contain {0} and need
    ''' String.Format with one argument; the rest are shown as they stand. A vbCrLf inside a
    ''' constant splits that message onto two lines.
    ''' </summary>
    Public Const INFOMATION_0001 As String = "振込依頼人情報「{0}」を保存しました。"
    Public Const INFOMATION_0002 As String = "Excelの設定を保存しました。"
    Public Const INFOMATION_0003 As String = "全銀フォーマット出力が完了しました。"
    Public Const INFOMATION_0004 As String = "認証に成功しました。"
    Public Const INFOMATION_0005 As String = "振込依頼人情報を削除しました。"
    Public Const WARNING_0001 As String = "振込依頼人情報に未入力項目があります。" & vbCrLf & "値を入力してください。"
    Public Const WARNING_0002 As String = "銀行営業日ではありません。" & vbCrLf & "振込日を変更してください。"
    Public Const WARNING_0003 As String = "Excelファイル設定の入力に誤りがあります。" & vbCrLf & "正しい値に修正してください。"
    Public Const WARNING_0004 As String = "Excelファイルを選択してください。"
    Public Const WARNING_0005 As String = "Excelを修正し、再度データ読込を行ってください。"
    Public Const WARNING_0006 As String = "振込依頼人コードは半角数字以外を入力できません。"
    Public Const WARNING_0007 As String = "振込依頼人名（半角カナ・半角英数）は半角カナ・半角英数以外を入力できません。"
    Public Const WARNING_0008 As String = "仕向銀行番号は半角数字以外を入力できません。"
    Public Const WARNING_0009 As String = "仕向銀行名（半角カナ・半角英数）は半角カナ・半角英数以外を入力できません。"
    Public Const WARNING_0010 As String = "仕向支店番号は半角数字以外を入力できません。"
    Public Const WARNING_0011 As String = "仕向支店名（半角カナ・半角英数）は半角カナ・半角英数以外を入力できません。"
    Public Const WARNING_0012 As String = "依頼人口座番号は半角数字以外を入力できません。"
    Public Const WARNING_0013 As String = "データ開始行を先に入力してください。"
    Public Const WARNING_0014 As String = "データ開始行が1行目の場合は、この機能は使用できません。"
    Public Const WARNING_0015 As String = "{0}が保存されていない為、追加できません。"
    Public Const WARNING_0016 As String = "これ以上削除はできません。"
    Public Const WARNING_0017 As String = "振込依頼人情報に未入力項目があります。" & vbCrLf & "振込依頼人情報設定タブで入力してください。"
    Public Const WARNING_0018 As String = "これ以上追加はできません。"
    Public Const ERROR_0001 As String = "エラー！！" & vbCrLf & "{0}"
    Public Const ERROR_0002 As String = "エラー！！" & vbCrLf & "セル編集中はデータを読込めません。"
    Public Const ERROR_0003 As String = "パスワードが間違っています。"
    Public Const ERROR_0004 As String = "認証番号に誤りがあります。"
    Public Const QUESTION_0001 As String = "Excelファイルに不正なデータがあります。" & vbCrLf & "エラー行を無視して続行しますか？"
    Public Const QUESTION_0002 As String = "保存していないデータがありますが、{0}してもよろしいですか？"
    Public Const QUESTION_0003 As String = "選択されたタブを削除してもよろしいですか？"

#End Region

    ''' <summary>
    ''' Runs once per application domain, before SERIAL_NO_LIST is first touched, and appends the 50
    ''' entries in the order written, so index 0 holds the first Add. Each entry is a run of
    ''' numbers, each followed by "/", so String.Split on "/" yields one trailing empty element.
    ''' </summary>
    Shared Sub New()
        SERIAL_NO_LIST.Add("-119/-8/118/-10/85/-125/88/-19/11/-63/-103/-60/60/-105/10/116/-125/88/107/-46/90/104/-103/-70/")
        SERIAL_NO_LIST.Add("105/-44/63/-118/-106/-90/-69/87/30/82/-123/53/-82/17/118/45/48/-28/-113/70/-2/-97/26/-40/")
        SERIAL_NO_LIST.Add("-43/-45/-20/-32/-104/11/112/-25/-61/-110/115/-87/-114/30/-53/1/-87/31/-87/99/117/40/-79/101/")
        SERIAL_NO_LIST.Add("-17/104/-57/-110/35/50/-37/-62/70/-9/-50/-92/33/111/116/46/107/-35/-6/-18/54/-72/23/81/")
        SERIAL_NO_LIST.Add("-1/-9/-7/68/62/38/-108/122/-34/-64/-7/-74/-29/-53/-126/57/48/102/35/43/-53/-64/-56/117/")
        SERIAL_NO_LIST.Add("117/93/119/-126/93/-5/122/52/-26/-32/55/71/-2/-32/-11/46/-98/100/-35/-128/-50/-105/93/-20/")
        SERIAL_NO_LIST.Add("-71/-107/-44/92/-99/-126/120/19/-107/56/-52/89/-91/84/-1/-11/-47/74/37/110/80/111/-20/3/")
        SERIAL_NO_LIST.Add("-126/-71/81/74/65/-10/62/-55/-86/67/-28/-92/30/-7/106/14/-43/-123/122/64/34/-95/-58/22/")
        SERIAL_NO_LIST.Add("18/-19/-92/-4/89/-35/40/39/-4/-84/-14/-90/-43/-53/114/-83/-31/52/-32/23/124/86/-113/98/")
        SERIAL_NO_LIST.Add("-99/87/-103/-64/54/23/20/48/64/120/-76/-35/29/-26/53/-26/87/114/-27/36/-65/-79/-17/77/")
        SERIAL_NO_LIST.Add("-113/39/18/5/-6/-120/96/54/7/-128/-98/95/87/-51/-45/42/110/119/53/125/13/113/66/-94/")
        SERIAL_NO_LIST.Add("83/-71/-53/-106/55/110/-58/-40/-99/-24/67/86/24/5/104/-23/30/118/-3/-17/62/-81/76/-111/")
        SERIAL_NO_LIST.Add("33/58/-84/-50/106/-114/93/-107/-45/-26/71/-50/-13/-43/70/15/-60/18/-49/80/99/-67/51/47/")
        SERIAL_NO_LIST.Add("107/79/-78/81/-98/-42/-86/-120/-70/126/-12/-2/15/15/-35/41/124/42/-83/40/67/38/-103/-41/")
        SERIAL_NO_LIST.Add("-107/12/39/-14/-114/-18/-58/76/69/-114/64/-49/126/86/-50/-22/-117/127/-105/-19/-76/-57/-77/-5/")
        SERIAL_NO_LIST.Add("14/80/2/-41/78/-45/33/-66/42/3/-68/-19/68/-87/-45/-24/124/67/-106/105/-82/-120/-22/88/")
        SERIAL_NO_LIST.Add("-33/-110/101/99/-57/75/38/1/25/108/123/106/-79/-58/-51/94/38/-105/-91/2/112/-36/-53/-107/")
        SERIAL_NO_LIST.Add("-122/17/23/-43/108/-118/85/1/-111/30/-124/65/-48/74/-9/79/112/71/-47/13/-1/-65/50/22/")
        SERIAL_NO_LIST.Add("-109/52/-120/80/76/59/91/-95/-63/123/-63/115/46/-74/-15/125/55/1/-12/0/124/-33/9/106/")
        SERIAL_NO_LIST.Add("12/-92/-13/51/-93/123/61/-97/-48/-127/-69/47/33/64/-60/67/-124/60/-64/-31/-88/-76/-83/45/")
        SERIAL_NO_LIST.Add("-61/-81/-13/116/122/-25/-96/111/31/-70/124/14/-56/-69/2/-23/-128/-21/84/117/-100/119/-95/-69/")
        SERIAL_NO_LIST.Add("-69/-25/54/29/-75/99/-95/-51/50/-82/60/-17/-13/73/-112/79/-52/80/-101/86/79/-28/-31/-8/")
        SERIAL_NO_LIST.Add("-101/-49/88/121/58/-24/70/-120/68/-14/33/22/95/-59/100/-91/7/127/-107/-110/22/13/-114/0/")
        SERIAL_NO_LIST.Add("-69/-31/76/11/-112/33/71/-8/-87/-81/92/121/-60/-107/-85/96/90/-119/-35/-28/-45/-104/-30/127/")
        SERIAL_NO_LIST.Add("-15/5/-108/-112/-77/-55/-92/-68/-77/-64/-108/-32/113/-86/-49/-78/-96/-122/-73/7/2/116/81/66/")
        SERIAL_NO_LIST.Add("-69/-23/54/-10/-109/43/-42/105/0/-101/-97/27/-72/-66/-88/-6/-76/24/-74/9/-29/39/-97/-78/")
        SERIAL_NO_LIST.Add("13/104/-119/5/75/-46/-12/-70/75/-17/59/77/117/87/-88/44/-97/-78/-72/-124/28/-5/95/1/")
        SERIAL_NO_LIST.Add("40/-15/9/11/-12/96/-99/27/122/-107/-56/103/-63/-28/-8/71/110/31/-37/57/-92/40/-71/126/")
        SERIAL_NO_LIST.Add("-98/-19/75/-116/34/-65/-2/-8/30/-120/-31/-14/-72/-2/-50/-74/-119/98/36/-107/53/-15/60/-2/")
        SERIAL_NO_LIST.Add("-49/-120/119/-63/-30/86/-81/-46/29/93/-85/87/87/88/18/38/3/27/-50/-123/127/122/-113/109/")
        SERIAL_NO_LIST.Add("-18/36/0/22/92/126/115/51/96/-117/-112/97/-4/-67/31/9/17/-42/56/116/-95/108/95/-60/")
        SERIAL_NO_LIST.Add("-115/72/-123/53/46/124/79/-52/-121/-107/87/-78/66/-50/-79/49/-14/37/-128/-102/111/15/21/13/")
        SERIAL_NO_LIST.Add("-120/-128/-20/8/32/26/122/9/-58/-83/-35/-48/58/-64/124/-29/-122/125/-48/-69/10/11/-91/40/")
        SERIAL_NO_LIST.Add("-79/-109/-56/27/-7/20/6/67/-27/61/-116/108/-109/-89/2/92/108/-43/-108/-86/101/-83/47/-20/")
        SERIAL_NO_LIST.Add("45/120/110/-5/-35/113/-31/-121/-70/31/-44/57/35/82/40/83/-50/6/44/-83/11/29/-24/18/")
        SERIAL_NO_LIST.Add("-12/53/-66/51/-100/-47/33/32/-77/74/-56/-122/61/42/-62/-59/-92/2/-5/16/11/113/-114/17/")
        SERIAL_NO_LIST.Add("-50/75/85/-8/-5/-13/-33/-94/-71/42/4/-7/59/-18/17/61/4/26/76/-128/-10/-78/-115/100/")
        SERIAL_NO_LIST.Add("17/25/72/3/78/39/113/122/-48/-30/45/37/-116/-44/-63/-67/-24/108/-120/-114/57/91/25/-122/")
        SERIAL_NO_LIST.Add("-27/107/-47/-1/105/6/-95/68/96/-58/-49/-105/82/-117/-13/-7/89/6/6/6/-8/-122/-16/118/")
        SERIAL_NO_LIST.Add("35/-7/-28/3/32/120/41/-44/125/-67/-81/-87/-115/6/-37/-30/-29/101/45/-14/5/-71/-35/25/")
        SERIAL_NO_LIST.Add("-97/-10/102/62/-12/-6/-65/-66/-6/-42/-76/75/36/-73/-36/-44/34/35/100/96/13/62/-74/41/")
        SERIAL_NO_LIST.Add("-83/-118/-15/43/63/-59/-33/-42/105/101/-22/-44/92/-112/-94/-98/107/61/-107/-73/47/-8/-16/-20/")
        SERIAL_NO_LIST.Add("127/48/-4/112/86/-67/54/-7/68/5/-127/109/-16/-20/-61/59/-125/-113/86/-54/-110/-31/-107/-42/")
        SERIAL_NO_LIST.Add("-68/55/-7/111/5/-20/-117/31/-127/108/10/51/17/-89/-92/-113/19/-19/114/99/-5/-56/90/-23/")
        SERIAL_NO_LIST.Add("-9/-67/-17/71/-73/-51/73/-99/67/116/12/-29/37/104/114/32/-119/-17/-92/-69/18/89/-108/-11/")
        SERIAL_NO_LIST.Add("114/3/120/96/-34/-84/29/-18/26/72/110/65/-53/-3/58/-102/-53/-127/126/6/-22/-109/100/-103/")
        SERIAL_NO_LIST.Add("64/-57/66/28/1/28/-99/61/74/-17/30/-11/-120/3/65/73/101/104/-120/63/62/92/63/-72/")
        SERIAL_NO_LIST.Add("117/-35/1/-82/-29/-87/-51/-103/-111/-44/-12/-21/-104/6/-45/88/18/-37/124/-106/102/-121/-63/16/")
        SERIAL_NO_LIST.Add("87/23/13/-12/-40/37/-94/92/7/-118/-34/39/33/-101/39/85/80/-39/119/117/-44/-47/110/98/")
        SERIAL_NO_LIST.Add("-5/-65/79/103/75/59/125/21/99/-78/-71/34/1/-66/-108/-108/82/84/15/-67/-30/10/-77/1/")
    End Sub

End Class
