' Reads transfer rows from a chosen Excel workbook into the form's receivingDataList and the
' dgReceivingData grid when the read button is clicked. The handler first binds the form-level
' Excel fields (xlApp, xlBooks, xlBook, xlSheets, xlSheet) to the workbook. It reuses the instance
' that already holds the file or starts a new one, then picks the sheet from cmbWorksheet and
' fills that list on the first read. Each column setting is converted by convertA1toR1C1 and used
' as a numeric column index, and every row with a non-zero amount is normalised, shown and checked
' field by field. Totals cover only rows without errors, and the two export buttons are enabled
' from the outcome and the user's answer.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "データ読込"

    ''' <summary>
    ''' データ読込
    ''' </summary>
    Private Sub btnDataRead_Click(sender As Object, e As EventArgs) Handles btnDataRead.Click
        ' Two Try levels are used. This outer one catches failures while opening Excel, finding
        ' the last row or converting column settings. The inner one wraps only the row loop, so
        ' partial results can still be shown and totalled.
        Try
            Dim blnIsFileOpen As Boolean

            ' The path label must point at an existing file, otherwise nothing else, including
            ' Excel, is touched.
            If System.IO.File.Exists(Me.lblExcelFilePathView.Text) = False Then
                MessageBox.Show(Me, "Excelファイルを選択してください。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Column settings are read as text before validation, and each is later replaced by
            ' its convertA1toR1C1 result. For the optional ones (bill exchange number, new code,
            ' employee number, belong code), the loop tests the converted value for empty to
            ' decide whether that column is read at all.
            Dim dataStartLine As String = Me.txtDataStartLine.Text                                      'データ開始行
            Dim receivingBankCode As String = Me.txtReceivingBankCode.Text                              '[A]仕向銀行コードA(R1C1式で取得する)
            Dim receivingBankName As String = Me.txtReceivingBankName.Text                              '[B]仕向銀行名
            Dim receivingBranchCode As String = Me.txtReceivingBranchCode.Text                          '[C]仕向支店コード
            Dim receivingBranchName As String = Me.txtReceivingBranchName.Text                          '[D]仕向支店名
            Dim billExchangeNumber As String = Me.txtBillExchangeNumber.Text                            '[E]手形交換枚数用
            Dim accountItem As String = Me.txtAccountItem.Text                                          '[F]科目
            Dim bankAccountNumber As String = Me.txtBankAccountNumberColumn.Text                        '[G]口座番号
            Dim receivingName As String = Me.txtReceivingName.Text                                      '[H]受取人名
            Dim paidMoney As String = Me.txtPaidMoney.Text                                              '[I]支払金額
            Dim newCode As String = Me.txtNewCode.Text                                                  '[J]新規コード
            Dim employeeNumber As String = Me.txtEmployeeNumber.Text                                    '[K]従業員番号
            Dim belongCode As String = Me.txtBelongCode.Text                                            '[L]所属コード

            ' validationExcelFileSetting returns True when a setting is wrong. The user is then
            ' sent to TabPage3 to correct it before any workbook is opened.
            If validationExcelFileSetting() = True Then
                Me.TabControl.SelectedTab = Me.TabPage3
                MessageBox.Show(Me, "Excelファイル設定の入力に誤りがあります。" & vbCrLf & "正しい値に修正してください。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' First look in the Excel instance already held in xlApp. A match by full path means
            ' the workbook is open there, and the For Each variable leaves xlBook referring to it.
            blnIsFileOpen = False
            xlBooks = xlApp.Workbooks
            For Each xlBook In xlBooks
                If xlBook.FullName = Me.lblExcelFilePathView.Text Then
                    blnIsFileOpen = True
                    Exit For
                End If
            Next

            '別Excel.exeで開かれていれば操作対象を変更する
            If blnIsFileOpen = False Then
                ' Otherwise check the running Excel instance that GetObject returns, which can be
                ' a different Excel process from the one in xlApp.
                Dim xlAppRunning As Excel.Application     'Excel操作アプリケーション
                Dim targetXlBook As Excel.Workbook = Nothing

                xlAppRunning = CType(GetObject(Nothing, "Excel.Application"), Excel.Application)
                Dim xlBooksRunning = xlAppRunning.Workbooks
                For Each targetXlBook In xlBooksRunning
                    If targetXlBook.FullName = Me.lblExcelFilePathView.Text Then
                        '最後にいつアクセスしたかしらべずに操作対象を入れ替えているが問題があるか？＝＞とくになし
                        releaseComObject(targetXlBook)
                        releaseComObject(xlBooksRunning)
                        releaseComObject(xlAppRunning)
                        targetXlBook = Nothing
                        xlBooksRunning = Nothing
                        xlAppRunning = Nothing
                        blnIsFileOpen = True

                        xlBook = CType(GetObject(Me.lblExcelFilePathView.Text), Excel.Workbook)
                        xlApp = xlBook.Application
                        xlBooks = xlApp.Workbooks
                        xlSheets = xlBook.Worksheets
                        xlSheet = xlBook.ActiveSheet

                        Exit For
                    End If
                Next
            End If

            ' No instance has the file open, so a new Excel instance is created and the file is
            ' opened in it. An automation instance starts hidden until Visible is set.
            If blnIsFileOpen = False Then
                xlApp = New Excel.ApplicationClass     'Excel操作アプリケーション 
                xlBooks = xlApp.Workbooks

                Try
                    xlBook = xlBooks.Open(Me.lblExcelFilePathView.Text)
                Catch ex As Exception
                    ' A wrong password is recognised only by the start of Excel's Japanese message
                    ' text. Any other open failure is rethrown, so the outer Catch logs and shows it.
                    ' The new instance is shown, so that it is not left running hidden.
                    xlApp.Visible = True
                    If ex.Message.StartsWith("入力したパスワードは間違っています") Then
                        MessageBox.Show(Me, "パスワードが間違っています。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        Throw
                    End If
                    Exit Sub
                End Try
                xlSheets = xlBook.Worksheets
            Else
                xlSheets = xlBook.Worksheets
            End If

            Dim sheetIndex As Integer
            Dim isErrorFind As Boolean = False

            ' cmbWorksheet holds zero-based positions, while Excel's Worksheets collection is
            ' one-based, hence sheetIndex + 1. With no selection (index -1) the first sheet is
            ' read; for example, a selected index of 2 reads xlSheets(3).
            If Me.cmbWorksheet.SelectedIndex = -1 Then
                sheetIndex = 0
            Else
                sheetIndex = Me.cmbWorksheet.SelectedIndex
            End If
            xlSheet = DirectCast(xlSheets(sheetIndex + 1), Excel.Worksheet)
            xlSheet.Activate()

            ' No selection means this is the first read of the workbook. The combo is rebuilt with
            ' KeyValuePair items of one-based sheet position and name, shown by Value. It is set
            ' to the sheet just activated, whose Index is one-based, so Index - 1 is its combo
            ' position.
            If Me.cmbWorksheet.SelectedIndex = -1 Then
                Me.cmbWorksheet.Items.Clear()
                Dim sheetNames As New Dictionary(Of Integer, String)()
                For sheetIndex = 1 To xlSheets.Count
                    Dim wsheet As Excel.Worksheet = DirectCast(xlSheets(sheetIndex), Excel.Worksheet)
                    sheetNames.Add(sheetIndex, wsheet.Name)
                Next
                For Each p In sheetNames
                    Me.cmbWorksheet.Items.Add(p)
                Next p
                Me.cmbWorksheet.ValueMember = "Key"
                Me.cmbWorksheet.DisplayMember = "Value"
                Me.cmbWorksheet.SelectedIndex = xlSheet.Index - 1
                Me.cmbWorksheet.Enabled = True
            End If

            ' The last used row is found by searching UsedRange backwards by rows for any value or
            ' formula, which returns the bottom-most non-empty cell. On a sheet with no content
            ' Find returns Nothing, so reading .Row raises and the outer Catch shows the message.
            Dim finalRow As Long = Me.xlSheet.UsedRange.Find(What:="*",
                                                     LookIn:=Excel.XlFindLookIn.xlFormulas,
                                                     SearchOrder:=Excel.XlSearchOrder.xlByRows,
                                                     SearchDirection:=Excel.XlSearchDirection.xlPrevious).Row
            ' Each column setting becomes the text of a column number, which is later passed to
            ' Convert.ToInt32 for Cells(row, column).
            receivingBankCode = convertA1toR1C1(receivingBankCode)
            receivingBankName = convertA1toR1C1(receivingBankName)
            receivingBranchCode = convertA1toR1C1(receivingBranchCode)
            receivingBranchName = convertA1toR1C1(receivingBranchName)
            billExchangeNumber = convertA1toR1C1(billExchangeNumber)
            accountItem = convertA1toR1C1(accountItem)
            bankAccountNumber = convertA1toR1C1(bankAccountNumber)
            receivingName = convertA1toR1C1(receivingName)
            paidMoney = convertA1toR1C1(paidMoney)
            newCode = convertA1toR1C1(newCode)
            employeeNumber = convertA1toR1C1(employeeNumber)
            belongCode = convertA1toR1C1(belongCode)

            ' isFindInvalidData records that at least one row failed a check. totalCount and
            ' totalMoney add only rows that pass every check.
            Dim isFindInvalidData As Boolean = False
            Dim totalCount As Integer = 0
            Dim totalMoney As Long = 0
            Dim receivingData = New clsConstantUtil.receivingData()

            ' Both the list and the grid are cleared, so a repeat read replaces the previous
            ' results and the two stay in step, with one entry per read row.
            Me.receivingDataList.Clear()
            Me.dgReceivingData.Rows.Clear()

            ' An exception on any row stops reading the remaining rows. Rows already added stay in
            ' the grid and the totals below count them, but isErrorFind keeps both export buttons
            ' disabled, so an incomplete read cannot be exported.
            Try
                'セルの値が編集中の場合へんな値が取得されるため対応が必要
                For i As Integer = Convert.ToInt32(Me.txtDataStartLine.Text) To finalRow
                    ' Rows run from the configured start row to finalRow, and if the start is past
                    ' finalRow nothing is read. The amount cell's displayed Text is taken,
                    ' thousands separators are removed and full-width characters are narrowed, so
                    ' "１,２００" becomes "1200".
                    Dim paidMoneyString As String = xlSheet.Cells(i, Convert.ToInt32(paidMoney)).Text 'Stringへ明示的な型変換を行わないと不正なデータが取得されてしまうことがある
                    paidMoneyString = paidMoneyString.Replace(",", "")
                    paidMoneyString = StrConv(paidMoneyString, VbStrConv.Narrow)
                    ' An amount that parses to zero is rewritten as "0", so forms like "000" or
                    ' "-0" are caught by the skip test below. A non-numeric amount is kept as it
                    ' is and flagged later.
                    Dim paidMoneyInteger As Integer
                    If Integer.TryParse(paidMoneyString, paidMoneyInteger) Then
                        If paidMoneyInteger = 0 Then
                            paidMoneyString = Convert.ToString(paidMoneyInteger)
                        End If
                    End If
                    ' Rows with an empty or zero amount are skipped entirely: they are neither
                    ' shown nor added to the list, so their Excel row numbers never appear in the
                    ' grid header.
                    If ((String.IsNullOrEmpty(paidMoneyString)) Or (paidMoneyString = "0")) = True Then
                        Continue For '読み込み対象は金額が入力されている行のみ
                    End If
                    ' A new receivingData is needed per row because each instance is added to
                    ' receivingDataList. Fields not set below, such as the bill exchange number
                    ' when its column is not configured, keep the new instance's defaults.
                    receivingData = New clsConstantUtil.receivingData()             '毎回NEW
                    receivingData.isErrorFlg = False
                    ' Code fields follow one pattern: trimSpace, narrow to half-width, then
                    ' AddZero with the field's constant length when the value is not longer than
                    ' that length. A value longer than the constant is left unchanged and later
                    ' fails the length check.
                    receivingData.strReceivingBankCode = clsTextUtil.trimSpace(xlSheet.Cells(i, Convert.ToInt32(receivingBankCode)).Text)
                    receivingData.strReceivingBankCode = StrConv(receivingData.strReceivingBankCode, VbStrConv.Narrow)
                    If receivingData.strReceivingBankCode.Length <= clsConstantUtil.RECEIVING_BANK_CODE_LENGTH Then
                        receivingData.strReceivingBankCode = clsTextUtil.AddZero(receivingData.strReceivingBankCode, clsConstantUtil.RECEIVING_BANK_CODE_LENGTH)
                    End If
                    ' Name fields are uppercased, narrowed and converted from hiragana to katakana
                    ' by StrConv. They are then passed through StrConv2 with SmallToLarge and cut
                    ' by substringByLength to the field's constant length before the pattern
                    ' check.
                    receivingData.strReceivingBankName = clsTextUtil.substringByLength(clsTextUtil.StrConv2(StrConv(xlSheet.Cells(i, Convert.ToInt32(receivingBankName)).Text, VbStrConv.Uppercase Or VbStrConv.Narrow Or VbStrConv.Katakana), clsTextUtil.ChangeType.SmallToLarge), clsConstantUtil.RECEIVING_BANK_NAME_LENGTH)
                    receivingData.strReceivingBranchCode = clsTextUtil.trimSpace(xlSheet.Cells(i, Convert.ToInt32(receivingBranchCode)).Text)
                    receivingData.strReceivingBranchCode = StrConv(receivingData.strReceivingBranchCode, VbStrConv.Narrow)
                    If receivingData.strReceivingBranchCode.Length <= clsConstantUtil.RECEIVING_BRANCH_CODE_LENGTH Then
                        receivingData.strReceivingBranchCode = clsTextUtil.AddZero(receivingData.strReceivingBranchCode, clsConstantUtil.RECEIVING_BRANCH_CODE_LENGTH)
                    End If
                    receivingData.strReceivingBranchName = clsTextUtil.substringByLength(clsTextUtil.StrConv2(StrConv(xlSheet.Cells(i, Convert.ToInt32(receivingBranchName)).Text, VbStrConv.Uppercase Or VbStrConv.Narrow Or VbStrConv.Katakana), clsTextUtil.ChangeType.SmallToLarge), clsConstantUtil.RECEIVING_BRANCH_NAME_LENGTH)
                    ' The bill exchange column is optional. When it is not configured the field is
                    ' not set here, and its check below is skipped because that check only runs on
                    ' a non-empty value.
                    If String.IsNullOrEmpty(billExchangeNumber) = False Then
                        receivingData.strBillExchangeNumber = clsTextUtil.trimSpace(xlSheet.Cells(i, Convert.ToInt32(billExchangeNumber)).Text)
                        receivingData.strBillExchangeNumber = StrConv(receivingData.strBillExchangeNumber, VbStrConv.Narrow)
                        If receivingData.strBillExchangeNumber.Length <= clsConstantUtil.BILL_EXCHANGE_NUMBER_LENGTH Then
                            receivingData.strBillExchangeNumber = clsTextUtil.AddZero(receivingData.strBillExchangeNumber, clsConstantUtil.BILL_EXCHANGE_NUMBER_LENGTH)
                        End If
                    End If
                    ' The account item is only trimmed and narrowed, not padded, so it must match
                    ' one of the ACCOUNT_ITEM values exactly as text.
                    receivingData.strAccountItem = clsTextUtil.trimSpace(xlSheet.Cells(i, Convert.ToInt32(accountItem)).Text)
                    receivingData.strAccountItem = StrConv(receivingData.strAccountItem, VbStrConv.Narrow)
                    receivingData.strBankAccountNumber = clsTextUtil.trimSpace(xlSheet.Cells(i, Convert.ToInt32(bankAccountNumber)).Text)
                    receivingData.strBankAccountNumber = StrConv(receivingData.strBankAccountNumber, VbStrConv.Narrow)
                    If receivingData.strBankAccountNumber.Length <= clsConstantUtil.BANK_ACCOUNT_NUMBER_COLUMN_LENGTH Then
                        receivingData.strBankAccountNumber = clsTextUtil.AddZero(receivingData.strBankAccountNumber, clsConstantUtil.BANK_ACCOUNT_NUMBER_COLUMN_LENGTH)
                    End If

                    receivingData.strReceivingName = clsTextUtil.substringByLength(clsTextUtil.StrConv2(StrConv(xlSheet.Cells(i, Convert.ToInt32(receivingName)).Text, VbStrConv.Uppercase Or VbStrConv.Narrow Or VbStrConv.Katakana), clsTextUtil.ChangeType.SmallToLarge), clsConstantUtil.RECEIVING_NAME_LENGTH)
                    receivingData.strPaidMoney = paidMoneyString
                    ' New code defaults to "0" when its column is not configured or the cell is
                    ' blank, so it passes the single-digit check.
                    If String.IsNullOrEmpty(newCode) = False Then
                        receivingData.strNewCode = clsTextUtil.trimSpace(xlSheet.Cells(i, Convert.ToInt32(newCode)).Text)
                        If String.IsNullOrEmpty(receivingData.strNewCode) = True Then
                            receivingData.strNewCode = "0"
                        Else
                            receivingData.strNewCode = StrConv(receivingData.strNewCode, VbStrConv.Narrow)
                        End If
                    Else
                        receivingData.strNewCode = "0"
                    End If
                    ' Employee number and belong code fall back to AddZero("0", length) when the
                    ' column is not configured or the cell is blank. Otherwise they get the same
                    ' narrow-and-pad treatment as the code fields.
                    If String.IsNullOrEmpty(employeeNumber) = False Then
                        receivingData.strEmployeeNumber = clsTextUtil.trimSpace(xlSheet.Cells(i, Convert.ToInt32(employeeNumber)).Text)
                        If String.IsNullOrEmpty(receivingData.strEmployeeNumber) = True Then
                            receivingData.strEmployeeNumber = clsTextUtil.AddZero("0", clsConstantUtil.EMPLOYEE_NUMBER_LENGTH)
                        Else
                            receivingData.strEmployeeNumber = StrConv(receivingData.strEmployeeNumber, VbStrConv.Narrow)
                            If receivingData.strEmployeeNumber.Length <= clsConstantUtil.EMPLOYEE_NUMBER_LENGTH Then
                                receivingData.strEmployeeNumber = clsTextUtil.AddZero(receivingData.strEmployeeNumber, clsConstantUtil.EMPLOYEE_NUMBER_LENGTH)
                            End If
                        End If
                    Else
                        receivingData.strEmployeeNumber = clsTextUtil.AddZero("0", clsConstantUtil.EMPLOYEE_NUMBER_LENGTH)
                    End If
                    If String.IsNullOrEmpty(belongCode) = False Then
                        receivingData.strBelongCode = clsTextUtil.trimSpace(xlSheet.Cells(i, Convert.ToInt32(belongCode)).Text)
                        If String.IsNullOrEmpty(receivingData.strBelongCode) = True Then
                            receivingData.strBelongCode = clsTextUtil.AddZero("0", clsConstantUtil.BELONG_CODE_LENGTH)
                        Else
                            receivingData.strBelongCode = StrConv(receivingData.strBelongCode, VbStrConv.Narrow)
                            If receivingData.strBelongCode.Length <= clsConstantUtil.BELONG_CODE_LENGTH Then
                                receivingData.strBelongCode = clsTextUtil.AddZero(receivingData.strBelongCode, clsConstantUtil.BELONG_CODE_LENGTH)
                            End If
                        End If
                    Else
                        receivingData.strBelongCode = clsTextUtil.AddZero("0", clsConstantUtil.BELONG_CODE_LENGTH)
                    End If

                    ' Every row that was not skipped is added to the grid. Its Excel row number
                    ' goes in the row header, so a flagged row can be found in the workbook.
                    Me.dgReceivingData.Rows.Add()
                    Dim lastRowIndex As Integer = Me.dgReceivingData.Rows.Count - 1

                    Me.dgReceivingData.Rows(lastRowIndex).HeaderCell.Value = Convert.ToString(i)

                    Me.dgReceivingData.Rows(lastRowIndex).Cells(0).Value = receivingData.strReceivingBankCode
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(1).Value = receivingData.strReceivingBankName
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(2).Value = receivingData.strReceivingBranchCode
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(3).Value = receivingData.strReceivingBranchName
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(4).Value = receivingData.strBillExchangeNumber
                    ' The grid shows the account item's name from convertAccountItemToName, while
                    ' the checks below use the raw code kept in strAccountItem.
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(5).Value = convertAccountItemToName(receivingData.strAccountItem)
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(6).Value = receivingData.strBankAccountNumber
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(7).Value = receivingData.strReceivingName

                    ' The amount is shown with thousands separators when it parses as Integer, for
                    ' example 1200 as "1,200". Otherwise the raw text is shown, so the bad value
                    ' is visible in its coloured cell.
                    Dim paidMoneyForViewInteger As Integer
                    If Integer.TryParse(receivingData.strPaidMoney, paidMoneyForViewInteger) Then
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(8).Value = Format(paidMoneyForViewInteger, "#,#")
                    Else
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(8).Value = receivingData.strPaidMoney
                    End If
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(9).Value = receivingData.strNewCode
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(10).Value = receivingData.strEmployeeNumber
                    Me.dgReceivingData.Rows(lastRowIndex).Cells(11).Value = receivingData.strBelongCode

                    ' Each check below colours its own cell with errorColor and sets isErrorFlg.
                    ' Checks do not stop at the first failure, so every bad field in the row is
                    ' coloured. Code fields must be all digits and exactly the constant length.
                    If (String.IsNullOrEmpty(receivingData.strReceivingBankCode)) Then    '「仕向銀行コード」の半角数字4桁変換でエラーが発生すればAddZeroで空文字を渡しエラーとなっているはず
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(0).Style.BackColor = errorColor
                    ElseIf (Regex.IsMatch(receivingData.strReceivingBankCode, "^[0-9]+$") = False) Or (receivingData.strReceivingBankCode.Length <> clsConstantUtil.RECEIVING_BANK_CODE_LENGTH) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(0).Style.BackColor = errorColor
                    End If
                    If (String.IsNullOrEmpty(receivingData.strReceivingBankName)) Then      '「仕向銀行名」のカナ小文字大文字半角全角第一水準変換でエラーが発生すればcmpNameで空文字を渡しエラーとなっているはず
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(1).Style.BackColor = errorColor
                    ElseIf (Regex.IsMatch(receivingData.strReceivingBankName, "^[0-9a-zA-Zｱ-ﾝ-ﾞﾟ\s]+$") = False) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(1).Style.BackColor = errorColor
                    End If
                    If (String.IsNullOrEmpty(receivingData.strReceivingBranchCode)) Then    '「仕向支店コード」の半角数字3桁変換でエラーが発生すればAddZeroで空文字を渡しエラーとなっているはず
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(2).Style.BackColor = errorColor
                    ElseIf (Regex.IsMatch(receivingData.strReceivingBranchCode, "^[0-9]+$") = False) Or (receivingData.strReceivingBranchCode.Length <> clsConstantUtil.RECEIVING_BRANCH_CODE_LENGTH) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(2).Style.BackColor = errorColor
                    End If
                    If (String.IsNullOrEmpty(receivingData.strReceivingBranchName)) Then      '「仕向支店名」のカナ小文字大文字半角全角第一水準変換でエラーが発生すればcmpNameで空文字を渡しエラーとなっているはず
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(3).Style.BackColor = errorColor
                    ElseIf (Regex.IsMatch(receivingData.strReceivingBranchName, "^[0-9a-zA-Zｱ-ﾝ-ﾞﾟ\s]+$") = False) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(3).Style.BackColor = errorColor
                    End If
                    ' Only the four ACCOUNT_ITEM values listed here are accepted.
                    If (String.IsNullOrEmpty(receivingData.strAccountItem)) Then                '科目が定義外の場合も処理中にチェックされているはず
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(5).Style.BackColor = errorColor
                    ElseIf ((receivingData.strAccountItem <> Convert.ToString(clsConstantUtil.ACCOUNT_ITEM.SAVINGS_ACCOUNT)) And
                            (receivingData.strAccountItem <> Convert.ToString(clsConstantUtil.ACCOUNT_ITEM.CURRENT_ACCOUNT)) And
                            (receivingData.strAccountItem <> Convert.ToString(clsConstantUtil.ACCOUNT_ITEM.DEPOSITS)) And
                            (receivingData.strAccountItem <> Convert.ToString(clsConstantUtil.ACCOUNT_ITEM.OTHER))) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(5).Style.BackColor = errorColor
                    End If
                    If (String.IsNullOrEmpty(receivingData.strBankAccountNumber)) Then    '「口座番号」の半角数字7桁変換でエラーが発生すればAddZeroで空文字を渡しエラーとなっているはず
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(6).Style.BackColor = errorColor
                    ElseIf (Regex.IsMatch(receivingData.strBankAccountNumber, "^[0-9]+$") = False) Or (receivingData.strBankAccountNumber.Length <> clsConstantUtil.BANK_ACCOUNT_NUMBER_COLUMN_LENGTH) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(6).Style.BackColor = errorColor
                    End If
                    ' The receiving name pattern depends on the payment class selected in
                    ' cmbClass. For 総合振込, any printable ASCII character or half-width character in
                    ' the ｡-ﾟ range is allowed; otherwise the same set used for bank and branch
                    ' names applies.
                    Dim patternOfReceivingName As String = Nothing
                    If DirectCast(Me.cmbClass.SelectedItem, KeyValuePair(Of Integer, String)).Key = clsConstantUtil.paidClass.総合振込 Then
                        patternOfReceivingName = "^[ -~｡-ﾟ]+$"
                    Else
                        patternOfReceivingName = "^[0-9a-zA-Zｱ-ﾝ-ﾞﾟ\s]+$"
                    End If

                    If (String.IsNullOrEmpty(receivingData.strReceivingName)) Then      '「受取人名」変換でエラーが発生すればcmpNameで空文字を渡しエラーとなっているはず
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(7).Style.BackColor = errorColor
                    ElseIf (Regex.IsMatch(receivingData.strReceivingName, patternOfReceivingName) = False) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(7).Style.BackColor = errorColor
                    End If
                    ' The amount must parse as Integer and be positive. A negative amount is
                    ' flagged, and so is one beyond Integer range, such as 2500000000, because
                    ' TryParse fails.
                    If (Integer.TryParse(paidMoneyString, paidMoneyInteger) = False) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(8).Style.BackColor = errorColor
                    ElseIf (paidMoneyInteger <= 0) Then                                     '↑のTryParseは空文字チェック「入力した文字列が空である場合…」を兼ね空欄が混在するエクセルファイルでは役立っている
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(8).Style.BackColor = errorColor
                    End If
                    '↓手形交換枚数は未入力である可能かが ある
                    If (String.IsNullOrEmpty(receivingData.strBillExchangeNumber) = False) AndAlso ((Regex.IsMatch(receivingData.strBillExchangeNumber, "^[0-9]+$") = False) Or (receivingData.strBillExchangeNumber.Length <> clsConstantUtil.BILL_EXCHANGE_NUMBER_LENGTH)) Then
                        '「手形交換枚数」の半角数字4桁変換でエラーが発生すればcmpNameで空文字を渡しエラーとなっているはず
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(4).Style.BackColor = errorColor
                    End If
                    ' New code must be exactly one digit, while employee number and belong code
                    ' must be all digits of their constant lengths. The defaults set above keep
                    ' all three non-empty, so these checks run on every read row.
                    If (String.IsNullOrEmpty(receivingData.strNewCode) = False) AndAlso ((Regex.IsMatch(receivingData.strNewCode, "^[0-9]+$") = False) Or (receivingData.strNewCode.Length <> 1)) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(9).Style.BackColor = errorColor
                    End If
                    If (String.IsNullOrEmpty(receivingData.strEmployeeNumber) = False) AndAlso ((Regex.IsMatch(receivingData.strEmployeeNumber, "^[0-9]+$") = False) Or (receivingData.strEmployeeNumber.Length <> clsConstantUtil.EMPLOYEE_NUMBER_LENGTH)) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(10).Style.BackColor = errorColor
                    End If
                    If (String.IsNullOrEmpty(receivingData.strBelongCode) = False) AndAlso ((Regex.IsMatch(receivingData.strBelongCode, "^[0-9]+$") = False) Or (receivingData.strBelongCode.Length <> clsConstantUtil.BELONG_CODE_LENGTH)) Then
                        receivingData.isErrorFlg = True
                        Me.dgReceivingData.Rows(lastRowIndex).Cells(11).Style.BackColor = errorColor
                    End If

                    ' Only rows without any flagged field count toward the totals. Flagged rows
                    ' are still kept in receivingDataList with isErrorFlg set, and their row
                    ' header turns errorColor.
                    If receivingData.isErrorFlg = False Then  '給振変換エラーフラグ
                        totalCount = totalCount + 1
                        totalMoney = totalMoney + Convert.ToUInt32(receivingData.strPaidMoney)
                    End If
                    Me.receivingDataList.Add(receivingData)

                    If receivingData.isErrorFlg = True Then     '給振エラーフラグ
                        isFindInvalidData = True
                        Me.dgReceivingData.Rows(lastRowIndex).HeaderCell.Style.BackColor = errorColor
                    End If
                Next
            Catch ex As Exception
                isErrorFind = True
                clsWriteLog.WriteLog("frmMain.btnDataRead_Click", ex)
                ' Logging and the message happen here, so the totals, window focus and button
                ' state below are still set after a failed row.
                MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}" & vbCrLf & "セル編集中はデータを読込めません。", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Format with "#,#" turns 0 into an empty string, so zero is written with
            ' Convert.ToString to show "0". A total of 1234567 shows as "1,234,567".
            Me.lblTotalCountView.Text = totalCount.ToString
            If totalMoney = 0 Then
                Me.lblTotalMoneyView.Text = Convert.ToString(totalMoney)
            Else
                Me.lblTotalMoneyView.Text = Format(totalMoney, "#,#")
            End If

            ' Excel is made visible, then TopMost is switched on and off to bring this form in
            ' front of the Excel window without leaving it always on top.
            Me.xlApp.Visible = True
            Me.TopMost = True
            Me.TopMost = False
            Me.Focus()

            ' The first cell is deselected so it shows its own back colour, including errorColor,
            ' instead of the selection highlight.
            If (Me.dgReceivingData.Rows.Count > 0) Then
                Me.dgReceivingData.Rows(0).Cells(0).Selected = False
            End If

            Dim retdialogresult As DialogResult
            ' The question is asked only when some row was flagged and the loop finished. Yes
            ' enables export despite the flagged rows; No disables export and asks for the
            ' workbook to be fixed.
            If isFindInvalidData = True AndAlso isErrorFind = False Then
                retdialogresult = MessageBox.Show(Me, "Excelファイルに不正なデータがあります。" & vbCrLf & "エラー行を無視して続行しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If

            ' retdialogresult stays DialogResult.None when no row was flagged or reading stopped on
            ' an error. That case falls to the last two branches, so export is enabled only if at
            ' least one row was read and reading finished.
            If (retdialogresult = DialogResult.Yes) Then
                Me.btnAllBankFormatOutput.Enabled = True
                Me.btnPaidRequestOutput.Enabled = True
            ElseIf (retdialogresult = DialogResult.No) Then
                Me.btnAllBankFormatOutput.Enabled = False
                Me.btnPaidRequestOutput.Enabled = False
                MessageBox.Show(Me, "Excelを修正し、再度データ読込を行ってください。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf Me.receivingDataList.Count = 0 OrElse isErrorFind Then
                Me.btnAllBankFormatOutput.Enabled = False
                Me.btnPaidRequestOutput.Enabled = False
            Else
                Me.btnAllBankFormatOutput.Enabled = True
                Me.btnPaidRequestOutput.Enabled = True
            End If

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnDataRead_Click", ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
