' Helper routines for the main form. They check the Excel column settings, fill a column box from
' the current Excel selection, open or attach to a workbook through COM interop, convert column
' letters to numbers, warn about non-banking transfer dates, switch the UI to the paid edition,
' mark tab titles and walk the control tree. The Excel references xlApp, xlBooks, xlBook, xlSheets
' and xlSheet are set by openExcelFile and read by inputAssistance and convertA1toR1C1, so a
' workbook must be opened before those two run. payAuth is set by checkRegist and read by
' initAuth. Several methods catch their own exceptions, log them through clsWriteLog and show an
' error box instead of rethrowing.
Imports System.IO
Imports System.Text.RegularExpressions
Imports zengin.clsConstantUtil
Imports zengin.clsCodeUtil
Imports Microsoft.Office.Interop

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "私的関数"

#Region "excel設定用"

    ''' <summary>
    ''' excel設定用バリデーション
    ''' </summary>
    Private Function validationExcelFileSetting() As Boolean
        ' Every column-setting textbox is checked even after an earlier one fails, so all bad
        ' fields are painted with errorColor at once. The result is inverted: True means at least
        ' one setting is invalid, and False means all passed.
        Try
            Dim errFlg As Boolean = False
            '振込理由データ（開始行）設定チェック
            If String.IsNullOrEmpty(txtDataStartLine.Text) Then
                '未設定
                txtDataStartLine.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtDataStartLine.Text, "^[0-9]+$") Or Regex.IsMatch(txtDataStartLine.Text, "^[0]+$") Then
                '数値のみでない場合
                txtDataStartLine.BackColor = errorColor
                ' The start row must be digits only and not all zeros. "5" passes, while "0", "00"
                ' and a letter such as "B" fail, because a row cannot be given as a letter.
                errFlg = True
            Else
                '数値の場合
                txtDataStartLine.BackColor = Color.White
            End If
            '被仕向銀行　銀行コード列設定チェック
            If String.IsNullOrEmpty(txtReceivingBankCode.Text) Then
                '未設定
                txtReceivingBankCode.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtReceivingBankCode.Text, "^[0-9]+$") And Not Regex.IsMatch(txtReceivingBankCode.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtReceivingBankCode.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtReceivingBankCode.BackColor = errorColor
                ' In VB, And binds tighter than Or, so this test reads (not all digits and not all
                ' letters) or all zeros. "C" and "12" pass, but "C1", "A-B" and "000" fail. The
                ' else branch therefore accepts letter columns as well as numbers, despite its
                ' comment.
                errFlg = True
            Else
                '数値の場合
                txtReceivingBankCode.BackColor = Color.White
            End If
            '被仕向銀行　銀行名列設定チェック
            If String.IsNullOrEmpty(txtReceivingBankName.Text) Then
                '未設定
                txtReceivingBankName.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtReceivingBankName.Text, "^[0-9]+$") And Not Regex.IsMatch(txtReceivingBankName.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtReceivingBankName.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtReceivingBankName.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtReceivingBankName.BackColor = Color.White
            End If
            '被仕向銀行　支店コード列設定チェック
            If String.IsNullOrEmpty(txtReceivingBranchCode.Text) Then
                '未設定
                txtReceivingBranchCode.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtReceivingBranchCode.Text, "^[0-9]+$") And Not Regex.IsMatch(txtReceivingBranchCode.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtReceivingBranchCode.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtReceivingBranchCode.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtReceivingBranchCode.BackColor = Color.White
            End If
            '被仕向銀行　支店名列設定チェック
            If String.IsNullOrEmpty(txtReceivingBranchName.Text) Then
                '未設定
                txtReceivingBranchName.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtReceivingBranchName.Text, "^[0-9]+$") And Not Regex.IsMatch(txtReceivingBranchName.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtReceivingBranchName.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtReceivingBranchName.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtReceivingBranchName.BackColor = Color.White
            End If
            '科目列設定チェック
            If String.IsNullOrEmpty(txtAccountItem.Text) Then
                '未設定
                txtAccountItem.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtAccountItem.Text, "^[0-9]+$") And Not Regex.IsMatch(txtAccountItem.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtAccountItem.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtAccountItem.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtAccountItem.BackColor = Color.White
            End If
            '口座番号列設定チェック
            If String.IsNullOrEmpty(txtBankAccountNumberColumn.Text) Then
                '未設定
                txtBankAccountNumberColumn.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtBankAccountNumberColumn.Text, "^[0-9]+$") And Not Regex.IsMatch(txtBankAccountNumberColumn.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtBankAccountNumberColumn.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtBankAccountNumberColumn.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtBankAccountNumberColumn.BackColor = Color.White
            End If
            '受取人（カナ）列設定チェック
            If String.IsNullOrEmpty(txtReceivingName.Text) Then
                '未設定
                txtReceivingName.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtReceivingName.Text, "^[0-9]+$") And Not Regex.IsMatch(txtReceivingName.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtReceivingName.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtReceivingName.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtReceivingName.BackColor = Color.White
            End If
            '支払金額(円)設定チェック
            If String.IsNullOrEmpty(txtPaidMoney.Text) Then
                '未設定
                txtPaidMoney.BackColor = errorColor
                errFlg = True
            ElseIf Not Regex.IsMatch(txtPaidMoney.Text, "^[0-9]+$") And Not Regex.IsMatch(txtPaidMoney.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtPaidMoney.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtPaidMoney.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtPaidMoney.BackColor = Color.White
            End If
            '手形交換所番号(必須ではない)
            If Not String.IsNullOrEmpty(txtBillExchangeNumber.Text) Then
                '数値,英字のみでない場合
                If Not Regex.IsMatch(txtBillExchangeNumber.Text, "^[0-9]+$") And Not Regex.IsMatch(txtBillExchangeNumber.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtBillExchangeNumber.Text, "^[0]+$") Then
                    ' Unlike the required columns, an empty value here is valid and painted white.
                    ' Only non-empty text goes through the same digits-or-letters, not-all-zeros
                    ' rule.
                    txtBillExchangeNumber.BackColor = errorColor
                    errFlg = True
                Else
                    txtBillExchangeNumber.BackColor = Color.White
                End If
            Else
                txtBillExchangeNumber.BackColor = Color.White
            End If
            ''Newコード（必須ではない)
            If String.IsNullOrEmpty(txtNewCode.Text) Then

                ' Optional like the exchange number: empty is accepted and clears any earlier
                ' error colour.
                txtNewCode.BackColor = Color.White
            ElseIf Not Regex.IsMatch(txtNewCode.Text, "^[0-9]+$") And Not Regex.IsMatch(txtNewCode.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtNewCode.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtNewCode.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtNewCode.BackColor = Color.White
            End If
            ''社員番号（必須ではない)
            If String.IsNullOrEmpty(txtEmployeeNumber.Text) Then

                txtEmployeeNumber.BackColor = Color.White
            ElseIf Not Regex.IsMatch(txtEmployeeNumber.Text, "^[0-9]+$") And Not Regex.IsMatch(txtEmployeeNumber.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtEmployeeNumber.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtEmployeeNumber.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtEmployeeNumber.BackColor = Color.White
            End If
            ''所属コード（必須ではない)
            If String.IsNullOrEmpty(txtBelongCode.Text) Then

                txtBelongCode.BackColor = Color.White
            ElseIf Not Regex.IsMatch(txtBelongCode.Text, "^[0-9]+$") And Not Regex.IsMatch(txtBelongCode.Text, "^[A-Za-z]+$") Or Regex.IsMatch(txtBelongCode.Text, "^[0]+$") Then
                '数値のみ,英字のみでない場合
                txtBelongCode.BackColor = errorColor
                errFlg = True
            Else
                '数値の場合
                txtBelongCode.BackColor = Color.White
            End If
            ' Colours are already set above, so the caller only needs this flag to decide whether
            ' to stop.
            If errFlg Then
                '失敗
                Return True
            End If

            Return False
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub inputAssistance()
        ' Copies the column of the current Excel selection into the textbox chosen in lstColumn,
        ' in the notation the workbook is currently using. This needs xlApp to be set by
        ' openExcelFile first.
        Try
            Dim column As String
            ' Selection is typed Object and read late-bound. When nothing is selected it is
            ' Nothing and the method leaves every box unchanged.
            Dim activeCell As Object = xlApp.Selection
            If activeCell Is Nothing Then
                Exit Sub
            End If
            ' Column is read through CallByName because Selection is untyped. For a multi-cell
            ' range it is the first column. A selection without Column, such as a shape, throws
            ' and is caught below.
            Dim selectedColumn As Integer = CallByName(activeCell, "Column", CallType.Get)
            If xlApp.ReferenceStyle = Excel.XlReferenceStyle.xlA1 Then
                ' Example: column 3 gives the address "C$1", because only the row is absolute;
                ' splitting on "$" and taking the first part leaves "C".
                column = Split(xlApp.Cells(1, selectedColumn).Address(RowAbsolute:=True, ColumnAbsolute:=False), "$")(0)
            Else
                ' In R1C1 style the number itself is stored, so column 3 becomes "3".
                ' validationExcelFileSetting accepts either form.
                column = Convert.ToString(selectedColumn)
            End If
            '選択されている項目のテキストへ列記号をセット
            Select Case lstColumn.SelectedIndex
                ' Any list index without a case here, including -1 when nothing is selected in
                ' lstColumn, changes no textbox.
                Case EXCEL_SETTING.RECEIVING_BANK_CODE
                    '銀行コード
                    txtReceivingBankCode.Text = column
                Case EXCEL_SETTING.RECEIVING_BANK_NAME
                    '銀行名(全角)
                    txtReceivingBankName.Text = column
                Case EXCEL_SETTING.RECEIVING_BRANCH_BANK_CODE
                    '支店コード
                    txtReceivingBranchCode.Text = column
                Case EXCEL_SETTING.RECEIVING_BRANCH_BANK_NAME
                    '支店名（全角）
                    txtReceivingBranchName.Text = column
                Case EXCEL_SETTING.BILL_EXCHANGE_NUMBER
                    '手形交換所番号
                    txtBillExchangeNumber.Text = column
                Case EXCEL_SETTING.ACCOUNT_ITEM
                    '科目
                    txtAccountItem.Text = column
                Case EXCEL_SETTING.BANK_ACCOUNT_NUMBER_COLUMN
                    '口座番号
                    txtBankAccountNumberColumn.Text = column
                Case EXCEL_SETTING.RECEIVING_NAME
                    '受取人
                    txtReceivingName.Text = column
                Case EXCEL_SETTING.PAID_MONEY
                    '支払金額（円）
                    txtPaidMoney.Text = column
                Case EXCEL_SETTING.NEW_CODE
                    'Newコード
                    txtNewCode.Text = column
                Case EXCEL_SETTING.EMPLOYEE_NUMBER
                    '社員番号
                    txtEmployeeNumber.Text = column
                Case EXCEL_SETTING.BELONG_CODE
                    '所属コード
                    txtBelongCode.Text = column
            End Select
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 指定のファイルオープン
    ''' </summary>
    Private Sub openExcelFile(ByVal strExcelFile As String, ByVal callOrigin As String)
        ' Finds the workbook in three steps: the cached xlBook, then the open books of xlApp, then
        ' the list from getROT. Only if all three miss does it open the file itself. It then
        ' activates a sheet and fills cmbWorksheet with the book's sheets. A path that does not
        ' exist returns at once, leaving the grid and labels untouched.
        Try
            '指定フォルダにエクセルファイルがない場合は終了
            If Not File.Exists(strExcelFile) Then
                Exit Sub
            End If
            Dim openFlag As Boolean = False

            If Not xlBook Is Nothing Then
                Try
                    If xlBook.FullName = strExcelFile Then
                        openFlag = True
                    End If
                Catch ex As Exception
                    'ブックが参照できない場合は開いているブックから探す
                    openFlag = False
                    ' Reading FullName throws when the cached reference no longer points to a live
                    ' book. The open workbooks of xlApp are then searched by full path instead.
                    xlBook = Nothing
                    xlBooks = xlApp.Workbooks
                    For Each xlBook In xlBooks
                        If xlBook.FullName = strExcelFile Then
                            openFlag = True
                            Exit For
                        End If
                    Next
                End Try
            End If

            ' prevIndex stays 0 unless the book is attached through getROT; the sheet choice
            ' further down depends on this.
            Dim prevIndex As Integer = 0
            If Not openFlag Then
                'ROTリストから探す
                Dim lstROT As List(Of String) = getROT()
                ' When the path is in the list from getROT, GetObject binds to that file's
                ' workbook. xlApp, xlBooks, xlSheets and xlSheet are all replaced with references
                ' taken from it, and prevIndex keeps the index of its active sheet. The loop does
                ' not stop at a match.
                For i As Integer = 0 To lstROT.Count - 1
                    If lstROT(i) = strExcelFile Then
                        openFlag = True
                        xlBook = GetObject(strExcelFile)
                        xlApp = xlBook.Application
                        xlBooks = xlApp.Workbooks
                        xlSheets = xlBook.Worksheets
                        xlSheet = xlBook.ActiveSheet
                        prevIndex = xlSheet.Index
                    End If
                Next
            End If
            ''画面初期化
            dgReceivingData.Rows.Clear()
            ' The grid and totals are cleared before any open attempt, so they are empty even if
            ' opening fails afterwards.
            lblTotalCountView.Text = Convert.ToString(0)
            lblTotalMoneyView.Text = Convert.ToString(0)
            Dim bookReadyFlg As Boolean = True
            If Not openFlag Then
                '指定のエクセルファイルをオープン
                If xlApp Is Nothing Then
                    ' A new Excel instance is created only when none is held. A later call reuses
                    ' it and opens the file into its Workbooks.
                    xlApp = New Excel.ApplicationClass
                    xlBooks = Nothing
                End If
                xlBooks = xlApp.Workbooks
                Try
                    xlBook = xlBooks.Open(strExcelFile)
                    ' Jumping past the next assignment is harmless, because bookReadyFlg is already
                    ' True on this path.
                    GoTo success1
                Catch ex As Exception
                    ' The wrong-password case is recognised only by the start of the exception
                    ' message. Every other open failure is logged and shown with its message. Both
                    ' clear bookReadyFlg, so the sheet list is not rebuilt.
                    If callOrigin = "1" Then
                        '初期処理画面が表示されている場合は閉じる
                        frmSplashScreen.Invoke(New delegateCloseSplash(AddressOf frmSplashScreen.Close))
                    End If
                    ' With callOrigin "1", the splash is closed through Invoke, which runs Close
                    ' on the splash form's own thread. This form is then activated so the error
                    ' box is shown over it.
                    Me.Activate()
                    If ex.Message.StartsWith("入力したパスワードは間違っています") Then
                        MessageBox.Show(Me, "パスワードが間違っています。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        clsWriteLog.WriteLog("frmMain." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
                        MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    bookReadyFlg = False
                    GoTo success1
                End Try
            End If
            ' This line is reached only when the book was already open, found in this process or
            ' through getROT; the open path jumps past it to success1.
            bookReadyFlg = True
success1:
            If bookReadyFlg Then
                '最終更新のシートをセット
                xlSheets = xlBook.Worksheets
                ' Worksheets is 1-based. prevIndex 0 activates the first sheet; after an attach,
                ' prevIndex 3, for example, reactivates the third sheet.
                If prevIndex = 0 Then
                    xlSheet = DirectCast(xlSheets(1), Excel.Worksheet)
                Else
                    xlSheet = DirectCast(xlSheets(prevIndex), Excel.Worksheet)
                End If
                xlApp.Application.Visible = True
                xlSheet.Activate()

            End If
            'ファイルパスをセット
            lblExcelFilePathView.Text = strExcelFile
            ' The path label is set even when opening failed. The sheet list is only rebuilt for a
            ' ready book, so a failed open leaves the previous combo items in place.
            If bookReadyFlg Then
                'コンボボックスへのセット
                cmbWorksheet.Items.Clear()
                Dim list As New Dictionary(Of Integer, String)
                ' Each item pairs the 1-based sheet index (Key, the value member) with the sheet
                ' name (Value, the display text).
                For idx As Integer = 1 To xlSheets.Count
                    Dim xlSheetTmp As Excel.Worksheet = DirectCast(xlSheets(idx), Excel.Worksheet)
                    list.Add(idx, xlSheetTmp.Name)
                Next
                For Each pair As KeyValuePair(Of Integer, String) In list
                    cmbWorksheet.Items.Add(pair)
                Next
                cmbWorksheet.ValueMember = "Key"
                cmbWorksheet.DisplayMember = "Value"
                ' Sheet Index is 1-based and SelectedIndex is 0-based. An active third sheet,
                ' Index 3, selects combo item 2.
                cmbWorksheet.SelectedIndex = xlSheet.Index - 1
                '選択可能にする
                cmbWorksheet.Enabled = True
            End If

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function convertA1toR1C1(ByVal column As String) As String
        ' Turns a column setting into its number as text. "C" or "c" gives "3" through
        ' xlSheet.Range("C1").Column. Digits such as "12" come back unchanged. Empty, mixed or
        ' other text gives "". Letters need xlSheet to be set, and any COM error is logged, shown
        ' and also yields "".
        Try
            '引数が空の場合
            If String.IsNullOrEmpty(column) Then
                Return ""
            End If

            If Not Regex.IsMatch(column, "^[0-9]+$") Then
                If Regex.IsMatch(column, "^[A-Za-z]+$") Then
                    'A1形式の場合
                    'R1C1形式に変換
                    Return Convert.ToString(xlSheet.Range(column & "1").Column)
                Else
                    Return ""
                End If
            Else
                Return column
            End If
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' COMオブジェクトの削除(エクセル)
    ''' </summary>
    Private Sub releaseComObject(ByVal o As Object)
        ' FinalReleaseComObject drops the runtime wrapper's reference count to zero at once. Any
        ' later call through this reference, or through any other variable holding the same
        ' wrapper, throws InvalidComObjectException. Failures here are only logged, with no
        ' message box.
        Try
            If Not o Is Nothing Then
                Runtime.InteropServices.Marshal.FinalReleaseComObject(o)
            End If
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Function convertAccountItemToName(ByVal strAccountItemCode As String) As String
        ' Maps an account-type code to its Japanese name by comparing the string with the
        ' Convert.ToString form of each ACCOUNT_ITEM member. Any other value, including an empty
        ' string, is returned unchanged.
        Try
            Dim strAccountItemName As String = String.Empty
            Select Case strAccountItemCode
                Case Convert.ToString(ACCOUNT_ITEM.SAVINGS_ACCOUNT)
                    '普通預金
                    strAccountItemName = "普通預金"
                Case Convert.ToString(ACCOUNT_ITEM.CURRENT_ACCOUNT)
                    '当座預金
                    strAccountItemName = "当座預金"
                Case Convert.ToString(ACCOUNT_ITEM.DEPOSITS)
                    '貯蓄預金
                    strAccountItemName = "貯蓄預金"
                Case Convert.ToString(ACCOUNT_ITEM.OTHER)
                    'その他
                    strAccountItemName = "その他"
                Case Else
                    strAccountItemName = strAccountItemCode
            End Select
            Return strAccountItemName
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try
    End Function

    Private Function checkMatchDate(ByVal strMatchDate As String) As Boolean
        ' Returns True when the date is not a banking day under the only two rules here: 1 to 3
        ' January, and Saturday or Sunday. Each rule shows its own warning, so a 2 January that
        ' falls on a Saturday shows the message twice. No other holidays are checked. There is no
        ' Try, so text Convert.ToDateTime cannot parse raises FormatException to the caller.
        Dim warningFlg As Boolean = False
        Dim paidDate As Date = Convert.ToDateTime(strMatchDate)
        '1/1、1/2、1/3は銀行休日の場合
        If (paidDate.Month = 1) AndAlso (((paidDate.Day = 1) Or (paidDate.Day = 2) Or (paidDate.Day = 3))) Then
            warningFlg = True
            MessageBox.Show(Me, "銀行営業日ではありません。" & vbCrLf & "振込日を変更してください。", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        '曜日が土曜日・日曜日の場合
        Select Case paidDate.DayOfWeek
            Case DayOfWeek.Sunday, DayOfWeek.Saturday
                warningFlg = True
                MessageBox.Show(Me, "銀行営業日ではありません。" & vbCrLf & "振込日を変更してください。", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
        Return warningFlg
    End Function

    ''' <summary>
    ''' 認証
    ''' </summary>
    Private Function checkRegist(ByVal serialNo As String) As Boolean
        ' Empty input is rejected before the lookup and leaves payAuth as it was.
        If String.IsNullOrEmpty(serialNo) Then
            Return False
        End If
        ' The serial is passed through code before the list lookup. Success sets payAuth, which
        ' initAuth reads.
        If SERIAL_NO_LIST.Contains(code(serialNo)) Then
            payAuth = True
            Return True
        End If
        ' A failed lookup never sets payAuth back to False, so an earlier success stays in force.
        Return False
    End Function

    Private Sub initAuth()
        ' The free branch only sets the title. It undoes nothing that an earlier paid call
        ' changed.
        If Not payAuth Then
            '無料版
            Me.Text = "必札！振込人"
            Return
        End If

        '有償版
        Me.Text = "必札！振込人 [有償版]"
        registLbl.Text = "認証済みです。"
        Dim selectedIdx As Integer = cmbClass.SelectedIndex
        Dim list As New Dictionary(Of Integer, String)
        ' GetNames and GetValues both list members in the order of their values, so position idx
        ' pairs each value with its own name. Two members sharing a value would make
        ' Dictionary.Add throw.
        Dim strArray As String() = System.[Enum].GetNames(GetType(paidClass))
        Dim value As Integer
        Dim idx As Integer = 0
        For Each value In [System].[Enum].GetValues(GetType(paidClass))
            list.Add(value, strArray(idx))
            idx += 1
        Next
        cmbClass.Items.Clear()
        For Each pair As KeyValuePair(Of Integer, String) In list
            cmbClass.Items.Add(pair)

        Next
        cmbClass.ValueMember = "Key"
        cmbClass.DisplayMember = "Value"
        ' The index saved before Clear is restored. If it is not smaller than the new item count,
        ' setting it throws; -1 leaves nothing selected.
        cmbClass.SelectedIndex = selectedIdx

        btnTabAdd.Visible = True
        ' There must be at least one settings tab instance. Only the first one gets its delete
        ' button shown here.
        lstPaidSettingUcInstances.Item(0).btnTabDel.Visible = True

        ' The serial box and register button are disabled once authenticated, so checkRegist
        ' cannot be triggered again from them.
        serialNoTxt.Enabled = False
        RegistButton.Enabled = False

        cmbDivision.Visible = True
        lblDivision.Visible = True
        lblHelpDivision.Visible = True

    End Sub

    ''' <summary>
    ''' タブ名の前に*を追加
    ''' </summary>
    Private Sub addHeadAsterisk(ByVal tbTabPage As TabPage)
        ' Repeated calls never give "**": a title that already starts with "*" is left alone.
        If Not tbTabPage.Text.StartsWith("*") Then
            'タブ名の先頭に*が無い場合
            tbTabPage.Text = "*" & tbTabPage.Text
        End If
    End Sub

    ''' <summary>
    ''' タブの*を削除
    ''' </summary>
    Private Sub removeHeadAsterisk(ByVal tbTabPage As TabPage)
        ' Only one asterisk is removed, so "**Tab" becomes "*Tab". addHeadAsterisk never adds a
        ' second one.
        If tbTabPage.Text.StartsWith("*") Then
            '*の場合
            tbTabPage.Text = tbTabPage.Text.Substring(1)
        End If
    End Sub

    ''' <summary>
    ''' 領域に含まれるすべてのコントロールを配列として返す
    ''' </summary>
    ''' <param name="top">走査を開始するコントロール</param>
    ''' <returns>Control[]</returns>
    Private Function getAllControls(ByVal top As Control) As Control()
        ' Depth-first: each control is followed by all its descendants before its next sibling, so
        ' a parent always comes before its children. top itself is not included. On any exception
        ' the error is logged and shown and Nothing is returned, so callers must allow for a null
        ' array.
        Dim arr As System.Collections.ArrayList = New System.Collections.ArrayList()
        Try
            For Each c As Control In top.Controls
                arr.Add(c)
                arr.AddRange(getAllControls(c))
            Next
            Return DirectCast(arr.ToArray(GetType(Control)), Control())
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Nothing
    End Function

    Private Function isPaidRequestSettingSaved(Optional ByVal idx As Integer = -1) As Boolean
        ' -1 checks every tab and returns False at the first unsaved one; with no tabs at all it
        ' returns True. Any other value checks only that tab.
        If idx = -1 Then
            'すべてのタブの保存チェック
            For i As Integer = 0 To lstPaidSettingUcInstances.Count - 1
                If Not lstPaidSettingUcInstances(i).Saved Then
                    Return False
                End If
            Next
        Else
            If Not lstPaidSettingUcInstances(idx).Saved Then
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub setExcelFileViewInitialize()
        ' The full path is set as a tooltip only when the label is at least as wide as its panel,
        ' where the text may be cut off. Otherwise the tooltip is cleared, so an old path does not
        ' stay after a shorter one is shown.
        If lblExcelFilePathView.Width >= pnlExcelFilePath.Width Then
            'laben.toolTip1にフルパス設定
            ToolTip1.SetToolTip(lblExcelFilePathView, lblExcelFilePathView.Text)
        Else
            ToolTip1.SetToolTip(lblExcelFilePathView, String.Empty)
        End If
    End Sub

    Private Sub setBackColor(ByVal ctrls As Control())
        ' Sets the form colour, then passes each control to the single-control overload, which
        ' recolours only TabControl pages. Nothing here recurses, so nested tab controls are
        ' reached only if the array already holds them, as the output of getAllControls does.
        Me.BackColor = formBackColor
        For Each Control As Control In ctrls
            setBackColor(Control)
        Next
    End Sub

    Private Sub setBackColor(ByVal ctrl As Control)
        ' Only the pages get ctrlBackColor; the TabControl itself and all other control types keep
        ' their colours.
        If TypeOf ctrl Is TabControl Then
            Dim tabCtrl As TabControl = DirectCast(ctrl, TabControl)
            For Each tab As TabPage In tabCtrl.TabPages
                tab.BackColor = ctrlBackColor
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True, meaning information is missing, when any Label directly inside the idx-th main
    ''' control has empty text and a name ending in "View". Only direct children are scanned, so a
    ''' label inside a nested panel is not checked. idx must be a valid index into
    ''' lstPaidMainUcInstances.
    ''' </summary>
    Private Function validationPaidRequestInfo(ByVal idx As Integer) As Boolean
        '振込依頼書に必要な情報が未設定である場合
        For Each ctrl As Control In lstPaidMainUcInstances.Item(idx).Controls
            If TypeOf ctrl Is Label AndAlso DirectCast(ctrl, Label).Text = String.Empty _
                AndAlso DirectCast(ctrl, Label).Name.EndsWith("View") Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

#End Region

End Class
