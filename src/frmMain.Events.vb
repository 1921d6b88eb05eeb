' Event handlers for the main form of a tool that reads transfer data from an Excel workbook and
' writes either a bank-format file or a transfer request. Load fills the two code dropdowns from
' enums, reopens the workbook path stored in zengin.ini and keeps both output buttons disabled.
' Browsing for a file reopens a workbook, stores its path and disables the output buttons again.
' The output handlers validate the requester fields and the match date, copy the form values into
' paidRequest, then pass it with receivingDataList to an output class. Closing asks before
' discarding unsaved settings and releases the held workbook objects.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receiving rows handed to both output handlers together with paidRequest; none of the
    ''' handlers in this file assign it.
    ''' </summary>
    Private receivingDataList As List(Of clsConstantUtil.receivingData)

    ''' <summary>
    ''' Excel instance created once at load through late-bound CreateObject.
    ''' </summary>
    Private xlApp As Excel.Application

    ''' <summary>
    ''' Workbooks collection; the close handler releases it only when xlBook is set.
    ''' </summary>
    Private xlBooks As Excel.Workbooks

    ''' <summary>
    ''' Workbook that is open; a non-Nothing value here is what makes the close handler release both
    ''' workbook objects.
    ''' </summary>
    Private xlBook As Excel.Workbook

    ''' <summary>
    ''' 初期処理を行う
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' If any step throws, every later step is skipped and the error is logged and shown, but
        ' the Finally block still raises and focuses the window.
        Try
            '情報初期化
            Me.setSerialInitialize()

            '登録状態をチェックする
            checkRegist(serialNoTxt.Text)

            '全てのコントロールからマウスの左ボタン押下イベントを登録する
            xlApp = CreateObject("Excel.Application")
            Me.addEventMouseDown(Me)

            ' A manual start position makes the form open at the top-left corner of the desktop
            ' instead of the default location.
            Me.StartPosition = FormStartPosition.Manual '開始位置手動
            Me.DesktopLocation = New Point(0, 0)

            Dim dtNow As DateTime = Now

            ' The collected controls are passed straight to setBackColor, so every control it
            ' returns gets its colour set in one step.
            Dim ctrls() As Control = Me.getAllControls(Me)

            Me.setBackColor(ctrls)

            Dim dicPaidClass As Dictionary(Of Integer, String)
            dicPaidClass = New Dictionary(Of Integer, String)

            ' Enum.GetNames and Enum.GetValues both return members in the same order (sorted by
            ' value), so index i pairs each value with its own name.
            Dim paidClassArray As String() = [Enum].GetNames(GetType(clsConstantUtil.paidClass))

            Dim enumValue As Integer
            Dim i As Integer = 0
            For Each enumValue In [Enum].GetValues(GetType(clsConstantUtil.paidClass))
                ' Dictionary.Add throws if two enum members share a value, which would abort the
                ' rest of the load.
                dicPaidClass.Add(enumValue, paidClassArray(i))
                i = i + 1
            Next enumValue

            '振込依頼人情報欄の「種類コード」プルダウンセット
            For Each kvp As KeyValuePair(Of Integer, String) In dicPaidClass
                ' The 総合振込 entry is only added when payAuth is True; every other entry is always
                ' added.
                If payAuth = True Or (payAuth = False And kvp.Key <> clsConstantUtil.paidClass.総合振込) Then
                    cmbClass.Items.Add(kvp)
                End If
            Next

            ' The items are KeyValuePair objects, so Key serves as the value and the enum name is
            ' what the dropdown shows.
            cmbClass.ValueMember = "Key"
            cmbClass.DisplayMember = "Value"
            ' Selecting index 0 needs at least one item; an empty list would throw here and skip
            ' the rest of the load.
            cmbClass.SelectedIndex = 0

            Dim dicPaidDivision As Dictionary(Of Integer, String)
            dicPaidDivision = New Dictionary(Of Integer, String)

            Dim paidDivisionArray As String() = [Enum].GetNames(GetType(clsConstantUtil.paidDivision))

            i = 0
            For Each enumValue In [Enum].GetValues(GetType(clsConstantUtil.paidDivision))
                ' Same name-to-value pairing as the class dropdown, but every division is added
                ' without an authority filter.
                dicPaidDivision.Add(enumValue, paidDivisionArray(i))
                i = i + 1
            Next enumValue

            '振込依頼人情報欄の「振込区分」プルダウンセット
            For Each kvp As KeyValuePair(Of Integer, String) In dicPaidDivision
                cmbDivision.Items.Add(kvp)
            Next

            cmbDivision.ValueMember = "Key"
            cmbDivision.DisplayMember = "Value"
            cmbDivision.SelectedIndex = 0

            ' Year, month and day are joined with slashes, and the month and day are zero-padded,
            ' so month 3 shows as 03.
            lblMatchDateView.Text = dtNow.ToString("yyyy") & "/" & dtNow.ToString("MM") & "/" & dtNow.ToString("dd")

            ' The three initializers run before the stored workbook path is read, so the Excel
            ' column settings are in place when the file opens.
            setPaidRequestInitialize()
            setPaidRequestSettingInitialize()
            setExcelFileSettingInitialize()

            ' An empty result means no path has been stored yet; the workbook is then left
            ' unopened.
            Dim fileName As String = clsIniUtil.GetIni("EXCEL", "EXCEL_FILE_NAME", "", "zengin.ini")

            If Not String.IsNullOrEmpty(fileName) Then
                ' Startup passes "1" to openExcelFile, whereas the browse button passes "2".
                openExcelFile(fileName, "1")
            End If

            ' Both outputs stay disabled after load even when a workbook was reopened.
            btnAllBankFormatOutput.Enabled = False
            btnPaidRequestOutput.Enabled = False

            ' initAuth runs after the dropdowns are filled, so the payAuth filter above used
            ' whatever value payAuth held before this call.
            initAuth()

            ucTabPageSetting.OwnerTitle = Me.Text

            setExcelFileViewInitialize()

        Catch ex As Exception
            ' The method name given as the first argument tags the log entry; every handler in
            ' this file follows the same log-then-show pattern.
            clsWriteLog.WriteLog("frmMain.frmMain_Load", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '表面に移動後、前面に固定を戻す
            Me.TopMost = True
            Me.TopMost = False

            'ウィンドウをアクティブにする(フォーカスをつけている)
            Me.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' 照合日カレンダーで選択した日付をカレンダー部（文字列）にセットする
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub calMatchDate_DateSelected(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles calMatchDate.DateSelected

        Try
            ' Only the first day of the selected range is used, so a range selection keeps just
            ' its start date.
            Dim dtSelectedDate As DateTime = calMatchDate.SelectionRange.Start

            lblMatchDateView.Text = dtSelectedDate.ToString("yyyy") & "/" & dtSelectedDate.ToString("MM") & "/" & dtSelectedDate.ToString("dd")
            ' The calendar hides itself after a pick; btnCalView_Click is the only handler here
            ' that shows it again.
            calMatchDate.Visible = False

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.calMatchDate_DateSelected", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 閉じる前にチェックを行う
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub frmMain_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Try
            ' A prompt appears if either the requester settings or the Excel settings are unsaved;
            ' both must be saved to close silently.
            If isPaidRequestSettingSaved(-1) = False OrElse isExcelSettingSaved = False Then
                If MessageBox.Show(Me, String.Format("保存していないデータがありますが、{0}してもよろしいですか？", "終了"), Me.Text, _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    ' Cancelling keeps the form open, and the release step below is then skipped
                    ' because it checks e.Cancel.
                    e.Cancel = True
                End If
            End If
            ' Workbook objects are released only on a close that will go through, so a cancelled
            ' close leaves the open workbook usable.
            If e.Cancel = False Then
                ' When the form closes, both objects are released if a book is held.
                ' releaseComObject logs a failure instead of showing it, so closing is never
                ' interrupted.
                If xlBook IsNot Nothing Then
                    ' The workbook is released before its Workbooks collection.
                    releaseComObject(xlBook)
                    releaseComObject(xlBooks)
                End If
            End If

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.FormClosing", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 給与データが入力されている対象Excelファイルを選択する
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnExcelFileSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnExcelFileSearch.Click

        Try
            ' The dialog filter allows only .xls and .xlsx files, and RestoreDirectory puts the
            ' working directory back after the dialog closes.
            Dim openFileDialog As New OpenFileDialog

            openFileDialog.Filter = "Excel ワークシート (*.xls;*.xlsx)|*.xls;*.xlsx"
            openFileDialog.Title = "ファイルを選択してください"

            openFileDialog.RestoreDirectory = True

            If openFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The workbook is opened before its path is stored, so if opening throws the ini
                ' keeps the previous path.
                openExcelFile(openFileDialog.FileName, "2")

                ' The stored path is what frmMain_Load reads on the next start to reopen this
                ' workbook automatically.
                clsIniUtil.PutIni("EXCEL", "EXCEL_FILE_NAME", openFileDialog.FileName, "zengin.ini")
            End If

            ' The outputs are disabled after every browse, even a cancelled one, so output cannot
            ' run against an older data view.
            btnAllBankFormatOutput.Enabled = False
            btnPaidRequestOutput.Enabled = False

            setExcelFileViewInitialize()

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnExcelFileSearch_Click", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '表面に移動後、前面に固定を戻す
            Me.TopMost = True
            Me.TopMost = False

            'ウィンドウをアクティブにする(フォーカスをつけている)
            Me.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' 照合日カレンダーを表示する
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnCalView_Click(sender As System.Object, e As System.EventArgs) Handles btnCalView.Click

        Try
            calMatchDate.Visible = True

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnCalView_Click", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 全銀フォーマット出力を実施する
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnAllBankFormatOutput_Click(sender As System.Object, e As System.EventArgs) Handles btnAllBankFormatOutput.Click

        Try
            ' The selected inner tab index tells validation and setPaidRequestInfo which requester
            ' entry to use.
            Dim selectedTabIndex As Integer = TabCtrlPaidRequestInfo.SelectedIndex

            ' A True result from checkMatchDate ends the handler with no further message from this
            ' method; here the date is checked before the requester fields.
            If checkMatchDate(lblMatchDateView.Text) = True Then
                Exit Sub
            End If

            ' True means required requester fields are empty; the user is sent to main tab index 1
            ' to fill them.
            If validationPaidRequestInfo(selectedTabIndex) Then
                MessageBox.Show(Me, "振込依頼人情報に未入力項目があります。" & vbNewLine & _
                                       "振込依頼人情報設定タブで入力してください。", _
                                       Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Me.TabControl.SelectedIndex = 1
                Exit Sub
            End If

            ' setPaidRequestInfo fills paidRequest, which the output call reads, so it must run
            ' after validation and before output.
            Call setPaidRequestInfo(selectedTabIndex)

            ' The three Boolean options passed to the output are read from paidRequest after
            ' setPaidRequestInfo has filled it.
            Dim output As New clsOutputZenginFormat

            ' False means the save dialog was cancelled, which ends the handler without a message.
            Dim result As Boolean = output.outputZenginFormat(paidRequest, receivingDataList, paidRequest.blEOF, paidRequest.blNewLine, paidRequest.blZeroFill)

            ' The chosen class is saved even when the save dialog was cancelled, because this line
            ' runs before result is checked.
            clsIniUtil.PutIni("PAID_REQUEST", "PAID_CLASS", paidRequest.strClass, "zengin.ini")

            If result = True Then
                MessageBox.Show(Me, "全銀フォーマット出力が完了しました。", Me.Text, _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnAllBankFormatOutput_Click", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 振込依頼書出力を実施する
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnPaidRequestOutput_Click(sender As System.Object, e As System.EventArgs) Handles btnPaidRequestOutput.Click

        Try
            Dim selectedTabIndex As Integer = TabCtrlPaidRequestInfo.SelectedIndex

            ' This handler validates the requester fields before checking the match date, the
            ' reverse of the bank-format handler.
            If validationPaidRequestInfo(selectedTabIndex) Then
                MessageBox.Show(Me, "振込依頼人情報に未入力項目があります。" & vbNewLine & _
                                       "振込依頼人情報設定タブで入力してください。", _
                                       Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Me.TabControl.SelectedIndex = 1
                Exit Sub
            End If

            If checkMatchDate(lblMatchDateView.Text) = True Then
                Exit Sub
            End If

            setPaidRequestInfo(selectedTabIndex)

            Dim outputPaidRequest As New clsOutputPaidRequest

            ' No completion message is shown here, and the class is saved to the ini file once
            ' this call returns without an exception.
            outputPaidRequest.outputPaidRequest(paidRequest, receivingDataList)

            clsIniUtil.PutIni("PAID_REQUEST", "PAID_CLASS", paidRequest.strClass, "zengin.ini")

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnPaidRequestOutput_Click", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Excelファイル設定を保存する
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnExcelSetUpSave_Click(sender As System.Object, e As System.EventArgs) Handles btnExcelSetUpSave.Click

        Try
            ' True from validationExcelFileSetting means an invalid entry; nothing is written, so
            ' a bad value never reaches the ini file.
            If validationExcelFileSetting() Then
                MessageBox.Show(Me, "Excelファイル設定の入力に誤りがあります。" & vbNewLine & _
                                       "正しい値に修正してください。", _
                                        Me.Text, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Exit Sub
            End If

            ' Each field is written under the EXCEL section as the raw text of its box.
            clsIniUtil.PutIni("EXCEL", "EXCEL_START_LINE", txtDataStartLine.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_RECEIVING_BANK_CODE", txtReceivingBankCode.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_RECEIVING_BANK_NAME", txtReceivingBankName.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_RECEIVING_BRANCH_CODE", txtReceivingBranchCode.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_RECEIVING_BRANCH_NAME", txtReceivingBranchName.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_BILL_EXCHANGE_NUMBER", txtBillExchangeNumber.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_ACCOUNT_ITEM", txtAccountItem.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_BANK_ACCOUNT_NUMBER_COLUMN", txtBankAccountNumberColumn.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_RECEIVING_NAME", txtReceivingName.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_PAID_MONEY", txtPaidMoney.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_NEW_CODE", txtNewCode.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_EMPLOYEE_NUMBER", txtEmployeeNumber.Text, "zengin.ini")
            clsIniUtil.PutIni("EXCEL", "EXCEL_BELONG_CODE", txtBelongCode.Text, "zengin.ini")

            ' The asterisk on the selected tab is removed before the saved flag is set, so the tab
            ' title and the flag change together.
            Call removeHeadAsterisk(Me.TabControl.SelectedTab)

            ' Setting this flag lets frmMain_FormClosing skip its prompt for the Excel settings.
            isExcelSettingSaved = True

            MessageBox.Show(Me, "Excelの設定を保存しました。", Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnExcelSetUpSave_Click", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 設定する列の内容を確認するため新しいウィンドウを表示し、
    ''' 列選択後に列番号を各項目にセットする
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnSetColumn_Click(sender As System.Object, e As System.EventArgs) Handles btnSetColumn.Click

        Try
            ' The button and the list double-click share inputAssistance, so both paths set the
            ' column numbers the same way.
            Call inputAssistance()

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnSetColumn_Click", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 設定する列の内容を確認するため新しいウィンドウを表示し、
    ''' ダブルクリック列選択後に列番号を各項目にセットする
    ''' </summary>
    ''' <param name="sender">起動オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub lstColumn_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lstColumn.DoubleClick

        Try
            ' Same work as btnSetColumn_Click; only the log tag tells the two handlers apart.
            Call inputAssistance()

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.lstColumn_DoubleClick", ex)

            MessageBox.Show(Me, String.Format("エラー！！" & vbNewLine & "{0}", ex.Message), Me.Text, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
