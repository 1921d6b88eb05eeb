' Builds a fixed-width Zengin bank transfer text from a requester record and a list of receiving
' accounts, then lets the user choose where to save it. outputZenginFormat calls the header, data,
' trailer and end builders in that order, because the data builder fills by reference the count
' and money totals that the trailer then writes. The flags choose whether each record ends with
' CRLF, whether an end-of-file character is appended, and whether the trailer's contract field
' holds zeros or spaces. saveFile writes the result in Shift_JIS and stores the chosen path in
' zengin.ini.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports zengin.clsConstantUtil

Public Class clsOutputZenginFormat

    ''' <summary>
    ''' 全銀フォーマットを作成し、ファイルに書き込み処理を行う関数
    ''' </summary>
    ''' <param name="paidRequest">振込依頼人情報</param>
    ''' <param name="receivingData">（データ形式式）口座一覧情報</param>
    Public Function outputZenginFormat(ByVal paidRequest As clsConstantUtil.paidRequest, ByVal receivingData As List(Of clsConstantUtil.receivingData), _
                                       ByVal eofFlg As Boolean, ByVal crlfFlg As Boolean, ByVal trailerFlg As Boolean) As Boolean
        Try
            Dim zenginRecord As String

            '振込合計件数
            Dim iTotalCount As Integer = 0
            '振込合計金額
            Dim iTotalMoney As Long = 0

            '（ヘッダレコード）作成
            Dim headerRecord As String = createHeaderRecord(paidRequest, crlfFlg)
            '（データレコード）作成
            Dim dataRecord As String = createDataRecord(receivingData, crlfFlg, iTotalCount, iTotalMoney, paidRequest)
            '（トレーラレコード）作成
            Dim trailerRecord As String = createTrailerRecord(crlfFlg, trailerFlg, iTotalCount, iTotalMoney)
            '（エンドレコード）作成
            Dim endRecord As String = createEndRecord(crlfFlg)

            '全行を結合する
            zenginRecord = headerRecord & dataRecord & trailerRecord & endRecord

            'EOF付与
            If (eofFlg) Then
                ' ChrW(&H1A) is the Ctrl-Z end-of-file character; it follows the end record's CRLF
                ' when both flags are set.
                zenginRecord += ChrW(&H1A)
            End If
            '(最後に)ファイル書き込み
            outputZenginFormat = saveFile(zenginRecord)

        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputZenginFormat.outputZenginFormat")
            Throw ex

        End Try

        Return outputZenginFormat

    End Function

    ''' <summary>
    ''' （ヘッダレコード）作成処理を行う関数
    ''' </summary>
    ''' <param name="paidRequest">振込依頼人情報</param>
    Private Function createHeaderRecord(ByVal paidRequest As clsConstantUtil.paidRequest, ByVal crlfFlg As Boolean) As String
        Try

            ' Numeric fields go through Long.Parse before AddZero, so a blank or non-digit code
            ' throws FormatException and aborts the whole output. strClass and strAccountItem are
            ' appended as they are, so their width is whatever the caller stored.
            Dim userHeadArea As String
            Dim headerRecord As String

            'ユーザー情報
            userHeadArea = clsTextUtil.AddSpace("", DUMMY_HEADER_LENGTH)

            'データ区分
            headerRecord = DATA_DIVISION_HEADER

            '種別
            headerRecord += paidRequest.strClass

            'コード区分
            headerRecord += CODE_DIVISION_JIS

            '委託者コード
            headerRecord += clsTextUtil.AddZero(Long.Parse(paidRequest.strPaidRequestCode), PAID_REQUEST_CODE_LENGTH)

            '委託者名（カナ）
            headerRecord += clsTextUtil.AddSpace(paidRequest.strPaidRequestNameKana, PAID_REQUEST_NAME_KANA_LENGTH)

            '振込指定日
            headerRecord += Convert.ToDateTime(paidRequest.strMatchDateView).ToString("MMdd")

            '仕向銀行情報
            '仕向銀行コード
            headerRecord += clsTextUtil.AddZero(Long.Parse(paidRequest.strSendingBankCode), SENDING_BANK_CODE_LENGTH)
            '仕向銀行名（カナ）
            headerRecord += clsTextUtil.AddSpace(paidRequest.strSendingBankNameKana, SENDING_BANK_NAME_KANA_LENGTH)
            '仕向支店情報
            '仕向支店コード
            headerRecord += clsTextUtil.AddZero(Long.Parse(paidRequest.strSendingBranchCode), SENDING_BRANCH_CODE_LENGTH)
            '仕向支店名
            headerRecord += clsTextUtil.AddSpace(paidRequest.strSendingBranchnameKana, SENDING_BRANCH_NAME_KANA_LENGTH)

            '口座種目
            headerRecord += paidRequest.strAccountItem

            '口座番号
            headerRecord += clsTextUtil.AddZero(Long.Parse(paidRequest.strBankAccountNumber), BANK_ACCOUNT_NUMBER_LENGTH)

            '上記のユーザーが定義できる欄も含め、1レコードあたり120byteに必要な に空白
            headerRecord += userHeadArea

            '1レコードあたり120byteを超えたらCRLF処理を行う
            If (crlfFlg) Then
                ' Without crlfFlg, nothing separates the records, and the whole output is one
                ' unbroken run of fixed-width records.
                headerRecord += vbCrLf
            End If

            createHeaderRecord = headerRecord

        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputZenginFormat.createHeaderRecord")
            Throw ex

        End Try
    End Function

    ''' <summary>
    ''' （データレコード）作成処理を行う関数
    ''' </summary>
    ''' <param name="receivingData">口座一覧情報</param>
    ''' <param name="iTotalCount">振込合計件数</param>
    ''' <param name="iTotalMoney">振込合計金額</param>
    Private Function createDataRecord(ByVal receivingData As List(Of clsConstantUtil.receivingData), ByVal crlfFlg As Boolean, ByRef iTotalCount As Integer, ByRef iTotalMoney As Long, ByVal paidRequest As clsConstantUtil.paidRequest) As String
        Try

            Dim userDataArea As String
            Dim dataRecord As String = ""

            'ユーザーデータ領域
            userDataArea = ""
            ' For 総合振込 with a division other than 指定なし, the user area is the division code
            ' followed by 8 spaces; otherwise it is DUMMY_DATA_LENGTH spaces. The same area is
            ' appended to every data record.
            If paidRequest.strClass = paidClass.総合振込 And paidRequest.strDivision <> paidDivision.指定なし Then
                userDataArea += paidRequest.strDivision
                userDataArea += clsTextUtil.AddSpace("", 8)
            Else
                userDataArea = clsTextUtil.AddSpace("", DUMMY_DATA_LENGTH)
            End If

            For iLoopCount As Integer = 0 To receivingData.Count - 1

                ' Rows flagged isErrorFlg are skipped, so they count toward neither the records
                ' nor the totals, which matches the rows the PDF prints. For example, two kept
                ' rows of 1000 and 2500 leave the count at 2 and the money at 3500.
                If (receivingData(iLoopCount).isErrorFlg = False) Then

                    Dim dataRecordLine As String = ""

                    'データ区分
                    dataRecordLine = DATA_DIVISION_DATA

                    '受取人情報
                    '受取人銀行コード
                    dataRecordLine += clsTextUtil.AddZero(Long.Parse(receivingData(iLoopCount).strReceivingBankCode), RECEIVING_BANK_CODE_LENGTH)
                    '受取人銀行名（カナ）
                    dataRecordLine += clsTextUtil.AddSpace(receivingData(iLoopCount).strReceivingBankName, RECEIVING_BANK_NAME_LENGTH)
                    '受取人支店コード
                    dataRecordLine += clsTextUtil.AddZero(Long.Parse(receivingData(iLoopCount).strReceivingBranchCode), RECEIVING_BRANCH_CODE_LENGTH)
                    '受取人支店名（カナ）
                    dataRecordLine += clsTextUtil.AddSpace(receivingData(iLoopCount).strReceivingBranchName, RECEIVING_BRANCH_NAME_LENGTH)

                    '手形交換所番号
                    dataRecordLine += clsTextUtil.AddSpace(receivingData(iLoopCount).strBillExchangeNumber, BILL_EXCHANGE_NUMBER_LENGTH)

                    '口座種目
                    dataRecordLine += receivingData(iLoopCount).strAccountItem

                    '口座番号
                    dataRecordLine += clsTextUtil.AddZero(Long.Parse(receivingData(iLoopCount).strBankAccountNumber), BANK_ACCOUNT_NUMBER_COLUMN_LENGTH)

                    '振込先預金者名（カナ）
                    dataRecordLine += clsTextUtil.AddSpace(receivingData(iLoopCount).strReceivingName, RECEIVING_NAME_LENGTH)

                    '振込金額
                    dataRecordLine += clsTextUtil.AddZero(Long.Parse(receivingData(iLoopCount).strPaidMoney), PAID_MONEY_LENGTH)

                    '新規コード
                    dataRecordLine += receivingData(iLoopCount).strNewCode

                    '顧客コード１
                    dataRecordLine += clsTextUtil.AddZero(Long.Parse(receivingData(iLoopCount).strEmployeeNumber), EMPLOYEE_NUMBER_LENGTH)

                    '顧客コード２
                    dataRecordLine += clsTextUtil.AddZero(Long.Parse(receivingData(iLoopCount).strBelongCode), BELONG_CODE_LENGTH)

                    '上記のユーザーが定義できる欄も含め、1レコードあたり120byteに必要な分の空白
                    dataRecordLine += userDataArea

                    '1レコードあたり120byteを超えたらCRLF処理を行う
                    If (crlfFlg) Then
                        dataRecordLine += vbCrLf
                    End If

                    'データレコードに１行文を追加
                    dataRecord = dataRecord & dataRecordLine

                    '振込合計件数カウントアップ
                    iTotalCount = iTotalCount + 1

                    '振込合計金額 = 今までの数値(iTotalMoney)と、"今回追加する行の金額"を足した数値を格納する
                    iTotalMoney = iTotalMoney + Integer.Parse(receivingData(iLoopCount).strPaidMoney)

                End If

            Next

            ' Records are joined in list order, so data rows appear in the file in the same order
            ' as the input.
            createDataRecord = dataRecord

        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputZenginFormat.createDataRecord")
            Throw ex

        End Try
    End Function

    ''' <summary>
    ''' （トレーラーレコード）作成処理を行う関数
    ''' </summary>
    ''' <param name="iTotalCount">振込合計件数</param>
    ''' <param name="iTotalMoney">振込合計金額</param>
    Private Function createTrailerRecord(ByVal crlfFlg As Boolean, ByVal trailerFlg As Boolean, ByVal iTotalCount As Integer, ByVal iTotalMoney As Long) As String
        Try

            Dim tmpUserContract As String
            Dim zenginTrailer As String

            ' trailerFlg chooses DUMMY_TRAILER_ZERO_LENGTH zeros or the same number of spaces for
            ' the contract field; the width is equal either way, so the record length does not
            ' change.
            If trailerFlg Then
                tmpUserContract = clsTextUtil.AddZero(0, DUMMY_TRAILER_ZERO_LENGTH)
            Else
                tmpUserContract = clsTextUtil.AddSpace("", DUMMY_TRAILER_ZERO_LENGTH)
            End If

            Dim userFooterArea = clsTextUtil.AddSpace("", DUMMY_TRAILER_SPACE_LENGTH)

            '1レコード<レコード最後にCRLF>
            zenginTrailer = DATA_DIVISION_TRAILER
            '合計件数
            zenginTrailer += clsTextUtil.AddZero(iTotalCount, TOTAL_COUNT_LENGTH)
            '合計金額
            zenginTrailer += clsTextUtil.AddZero(iTotalMoney, TOTAL_MONEY_LENGTH)
            '契約者取決め
            zenginTrailer += tmpUserContract
            'ダミー
            zenginTrailer += userFooterArea
            '最終行も、CRLFでしめる事が仕様書に書いている
            If (crlfFlg) Then
                zenginTrailer += vbCrLf
            End If

            createTrailerRecord = zenginTrailer

        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputZenginFormat.createTrailerRecord")
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' （エンドレコード）作成処理を行う関数
    ''' </summary>
    Private Function createEndRecord(ByVal crlfFlg As Boolean) As String
        Try
            Dim endRecord As String
            'userEndArea
            Dim userEndArea = clsTextUtil.AddSpace("", DUMMY_END_LENGTH)
            '終レコード
            endRecord = DATA_DIVISION_END
            'ダミー
            endRecord += userEndArea
            '最終行も、CRLFでしめる事が仕様書に書いている
            If (crlfFlg) Then
                endRecord += vbCrLf
            End If

            createEndRecord = endRecord

        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputZenginFormat.createEndRecord")
            Throw ex

        End Try
    End Function

    ''' <summary>
    ''' ファイルを保存する
    ''' </summary>
    ''' <param name="strZenginRecord">ファイル書き込み内容</param>
    ''' <returns>True：全銀データ出力成功、False：全銀データ出力失敗</returns>
    Private Function saveFile(ByVal strZenginRecord As String) As Boolean
        Try
            Dim fileName As String
            ' The last saved path is read from the OUTPUT section of zengin.ini, and an empty
            ' result falls back to zengin.txt as the dialog's default name.
            fileName = clsIniUtil.GetIni("OUTPUT", "ZENGIN_FILE_NAME", "", "zengin.ini")

            If (String.IsNullOrEmpty(fileName)) Then
                ' iniファイルがない場合 
                fileName = "zengin.txt"
            End If

            'ダイアログオブジェクトの作成
            Dim sfd As New SaveFileDialog()
            'デフォルトのファイル名
            sfd.FileName = fileName

            '[ファイルの種類]に表示するフィルタ
            sfd.Filter = "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"
            'フィルタの初期表示インデックス
            sfd.FilterIndex = 2
            'タイトルを設定する
            sfd.Title = "保存先を選択してください"
            '前回ボックスが閉じる前のディレクトリを復元するかどうか
            sfd.RestoreDirectory = True

            'ダイアログを表示する
            If sfd.ShowDialog() = DialogResult.OK Then
                ' The text is written in Shift_JIS, where each full-width character takes two
                ' bytes; False replaces any existing file rather than appending to it.
                Dim writer As New StreamWriter(sfd.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))

                'テキストファイル書き込み
                writer.Write(strZenginRecord)
                writer.Close()

                ' The full chosen path is stored back, so the next save dialog opens with it as
                ' the default name.
                clsIniUtil.PutIni("OUTPUT", "ZENGIN_FILE_NAME", sfd.FileName, "zengin.ini")

                saveFile = True

            Else
                ' Cancelling writes nothing and returns False without raising an error.
                saveFile = False

            End If


        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputZenginFormat.saveFile")
            Throw ex

        End Try

    End Function

End Class
