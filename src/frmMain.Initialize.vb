' Reads the requester sections of zengin.ini (PAID_REQUEST, PAID_REQUEST_1, PAID_REQUEST_2 and so
' on, each paired with an OPTION section) and rebuilds two tab controls from them. One holds
' read-only ucTabPageInfo pages and the other editable ucTabPageSetting pages, kept in
' lstPaidMainUcInstances and lstPaidSettingUcInstances in tab order. Each builder first detaches
' the old pages' handlers through its list and then clears the list and the tabs, so it can be
' called again to reload. setPaidRequestInfo later copies one read-only page, plus form-wide
' controls, into paidRequest, so setPaidRequestInitialize must have filled its list first. The
' loading methods and setPaidRequestInfo catch their exceptions, log them and show a message box
' instead of rethrowing.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '認証
    Public payAuth As Boolean
    '依頼人情報
    Private paidRequest As clsConstantUtil.paidRequest
    ''' <summary>
    ''' Set True only at the end of setExcelFileSettingInitialize, so it keeps its previous value if
    ''' a read there throws.
    ''' </summary>
    Private isExcelSettingSaved As Boolean
    '複数依頼人情報
    Private lstPaidMainUcInstances As List(Of ucTabPageInfo)
    ''' <summary>
    ''' Setting pages in the same order as the tabs of tbPaidRequestInfo, so position n holds the
    ''' page built from PAID_REQUEST_n, or from PAID_REQUEST for 0. lstPaidMainUcInstances keeps the
    ''' same ordering for TabCtrlPaidRequestInfo, which setPaidRequestInfo relies on when indexing.
    ''' </summary>
    Private lstPaidSettingUcInstances As List(Of ucTabPageSetting)

    ''' <summary>
    ''' タブコントロールの値をフォームに設定する
    ''' </summary>
    Private Sub setPaidRequestInitialize()

        ' Builds one read-only tab per requester section. Section 0 is always built. A section n
        ' of 1 or more is built only while PAID_REQUEST_n has a non-empty title, so if
        ' PAID_REQUEST_2 is missing, PAID_REQUEST_3 is never reached.
        Try
            Dim idx As Integer = 0
            Dim sectionName As String = String.Empty

            ' This must run before the Clear below, because it finds the old pages only through
            ' lstPaidMainUcInstances; once the list is emptied, their handlers can no longer be
            ' reached.
            removeEventMouseDown()  '一旦すべてのMouseDownイベントを解除
            lstPaidMainUcInstances.Clear()  '空のリストを設定
            Me.SuspendLayout()  '画面の更新停止
            TabCtrlPaidRequestInfo.TabPages.Clear() '全タブ削除

            Do
                Dim titleName As String = String.Empty

                ' With no title in the ini, page 0 gets 依頼人情報 followed by the full-width digit
                ' from StrConv Wide (idx 0 gives １), while later sections end the loop instead.
                If idx = 0 Then '２件目以降は生成しない
                    sectionName = "PAID_REQUEST"
                    titleName = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_TITLE", String.Empty, "zengin.ini")
                    If titleName.Equals(String.Empty) Then
                        titleName = "依頼人情報" & StrConv((idx + 1).ToString, VbStrConv.Wide)
                    End If
                Else
                    ' Later sections are PAID_REQUEST_1, PAID_REQUEST_2 and so on. Apart from an
                    ' exception, the Exit Do below is the loop's only way out.
                    sectionName = String.Concat("PAID_REQUEST_", idx.ToString)
                    titleName = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_TITLE", String.Empty, "zengin.ini")
                    If titleName.Equals(String.Empty) Then Exit Do
                End If

                Dim newTabPage As TabPage
                newTabPage = New TabPage(titleName)
                newTabPage.Name = String.Concat("TabPgPaidRequestInfo_", idx.ToString)
                '一旦タブの上にタブ用UCを載せる
                TabCtrlPaidRequestInfo.TabPages.Add(newTabPage)

                'タブ用UCを生成する
                Dim ucTabPage As New ucTabPageInfo
                ucTabPage.Name = String.Concat("TabPgUcTabPage", idx.ToString)

                ' The page is added to the list before its labels are filled, so if a read below
                ' throws, the list still holds it at the same position as its tab.
                lstPaidMainUcInstances.Add(ucTabPage)

                ucTabPage.lblPaidRequestCodeView.Text = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_CODE", String.Empty, "zengin.ini")
                ' Each value label is hidden when its ini key is empty, so blank settings leave no
                ' empty label on the page.
                visibleDisplayLabel(ucTabPage.lblPaidRequestCodeView)
                ucTabPage.lblPaidRequestNameKanjiView.Text = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_NAME_KANJI", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblPaidRequestNameKanjiView)
                ucTabPage.lblPaidRequestNameKanaView.Text = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_NAME_KANA", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblPaidRequestNameKanaView)

                ucTabPage.lblSendingBankCodeView.Text = clsIniUtil.GetIni(sectionName, "SENDING_BANK_CODE", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblSendingBankCodeView)
                ucTabPage.lblSendingBankNameKanjiView.Text = clsIniUtil.GetIni(sectionName, "SENDING_BANK_NAME_KANJI", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblSendingBankNameKanjiView)
                ucTabPage.lblSendingBankNameKanaView.Text = clsIniUtil.GetIni(sectionName, "SENDING_BANK_NAME_KANA", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblSendingBankNameKanaView)

                ucTabPage.lblSendingBranchCodeView.Text = clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_CODE", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblSendingBranchCodeView)
                ucTabPage.lblSendingBranchNameKanjiView.Text = clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_NAME_KANJI", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblSendingBranchNameKanjiView)
                ucTabPage.lblSendingBranchNameKanaView.Text = clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_NAME_KANA", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblSendingBranchNameKanaView)

                'レコード.口座番号（科目）コンボボックス表示値
                Dim arrAccountItem() = System.Enum.GetNames(GetType(clsConstantUtil.accountItem))
                ' ACCOUNT_ITEM is a 1-based position among the accountItem enum's names: "2" shows
                ' the second name. Several values throw and end the build through the Catch,
                ' keeping the tabs added so far. These are a non-numeric or negative value, "0"
                ' (index -1) and any number past the last name.
                Dim idxAccountItem = clsIniUtil.GetIni(sectionName, "ACCOUNT_ITEM", String.Empty, "zengin.ini")

                If Not String.IsNullOrEmpty(idxAccountItem) Then
                    ucTabPage.lblAccountItemView.Text = arrAccountItem(Convert.ToUInt32(idxAccountItem) - 1)
                Else
                    ' An empty ACCOUNT_ITEM leaves the label empty, so the following
                    ' visibleDisplayLabel hides it.
                    ucTabPage.lblAccountItemView.Text = idxAccountItem
                End If
                visibleDisplayLabel(ucTabPage.lblAccountItemView)

                ucTabPage.lblBankAccountNumberView.Text = clsIniUtil.GetIni(sectionName, "BANK_ACCOUNT_NUMBER", String.Empty, "zengin.ini")
                visibleDisplayLabel(ucTabPage.lblBankAccountNumberView)

                '給振区分
                If (idx = 0) Then
                    ' Only section 0 drives the form-wide cmbClass; PAID_CLASS in later sections
                    ' is never read. A value matching neither 賞与振込 nor 総合振込 selects index 0, while
                    ' a missing key leaves the current selection as it is.
                    Dim selectedValue As String
                    selectedValue = clsIniUtil.GetIni(sectionName, "PAID_CLASS", String.Empty, "zengin.ini")
                    If Not String.IsNullOrEmpty(selectedValue) Then
                        If (selectedValue = clsConstantUtil.paidClass.賞与振込) Then
                            cmbClass.SelectedIndex = 1
                        ElseIf (selectedValue = clsConstantUtil.paidClass.総合振込) Then
                            cmbClass.SelectedIndex = 2
                        Else
                            '"選択しない"を選択
                            cmbClass.SelectedIndex = 0
                        End If
                    End If
                End If
                'オプションブロック
                If idx <> 0 Then
                    ' Options are paired by index: PAID_REQUEST_n reads OPTION_n, and PAID_REQUEST
                    ' reads OPTION.
                    sectionName = String.Concat("OPTION_", idx.ToString)
                Else
                    sectionName = "OPTION"
                End If

                Dim OptEOF As String = clsIniUtil.GetIni(sectionName, "CHECK_EOF", String.Empty, "zengin.ini")
                Dim OptCRLF As String = clsIniUtil.GetIni(sectionName, "CHECK_CRLF", String.Empty, "zengin.ini")
                Dim OptZeroFill As String = clsIniUtil.GetIni(sectionName, "CHECK_ZERO_FILL", String.Empty, "zengin.ini")

                ' Boxes are only ever checked here, never unchecked. Because each page is newly
                ' created, any value other than CHECK_YES leaves the box in the new control's
                ' initial state.
                If Not String.IsNullOrEmpty(OptEOF) And OptEOF = clsConstantUtil.CHECK_YES Then
                    ucTabPage.chkEOF.Checked = True
                End If
                If Not String.IsNullOrEmpty(OptCRLF) And OptCRLF = clsConstantUtil.CHECK_YES Then
                    ucTabPage.chkNewLine.Checked = True
                End If
                If Not String.IsNullOrEmpty(OptZeroFill) And OptZeroFill = clsConstantUtil.CHECK_YES Then
                    ucTabPage.chkZeroFill.Checked = True
                End If

                ' This is attached after the page is filled. It goes on the page itself and on
                ' each control getAllControls returns for it.
                addEventMouseDown(ucTabPage) '複数依頼人TAB用のMouseDownイベントを設定

                newTabPage.Controls.Add(ucTabPage) 'タブ用UC設定
                idx += 1
            Loop

            '空白・入力の背景色を表示
            setBackColor(TabCtrlPaidRequestInfo)

        Catch ex As Exception
            ' A failure stops the loop but keeps the tabs and list entries added so far, and
            ' setBackColor is skipped. The error text reaches the user only through the message
            ' box below.
            clsWriteLog.WriteLog("frmMain.setPaidRequestInitialize", Nothing)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and on failure alike, so a failed load never leaves the form with
            ' its layout suspended.
            Me.ResumeLayout()   '画面の更新再開

        End Try
    End Sub
    'MonthCalendar以外にmouseDown追加
    Private Sub addEventMouseDown(ByVal ctrl As Control)

        ' The page always gets the handler. Its child controls get it only when they are not a
        ' MonthCalendar, so clicks inside a calendar do not raise VisibleCalMatchDateEvent.
        AddHandler ctrl.MouseDown, AddressOf VisibleCalMatchDateEvent
        For Each childControl As Control In getAllControls(ctrl)
            If Not (TypeOf childControl Is MonthCalendar) Then
                AddHandler childControl.MouseDown, AddressOf VisibleCalMatchDateEvent
            End If
        Next
    End Sub
    'MonthCalendar以外にmouseDown解除
    Private Sub removeEventMouseDown()

        ' Mirrors addEventMouseDown control for control. RemoveHandler on a handler that was never
        ' attached does nothing, so an empty list on first load is harmless.
        For Each ucTabPage In lstPaidMainUcInstances
            RemoveHandler ucTabPage.MouseDown, AddressOf VisibleCalMatchDateEvent
            For Each childControl As Control In getAllControls(ucTabPage)
                If Not (TypeOf childControl Is MonthCalendar) Then
                    RemoveHandler childControl.MouseDown, AddressOf VisibleCalMatchDateEvent
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows the label only when its text is non-empty.
    ''' </summary>
    Private Sub visibleDisplayLabel(ByVal txtCtrl As Label)
        If (txtCtrl.Text = String.Empty) Then
            txtCtrl.Visible = False
        Else
            txtCtrl.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' タブコントロールの値をフォームに設定する
    ''' </summary>
    Private Sub setPaidRequestSettingInitialize()

        ' Walks the sections exactly as setPaidRequestInitialize does, including the stop at the
        ' first untitled section after 0. It fills editable ucTabPageSetting pages instead, and
        ' also copies the resolved title into txtTabPageName.
        Try
            Dim idx As Integer = 0
            Dim sectionName As String = String.Empty

            ' Passing Nothing detaches every page in lstPaidSettingUcInstances. This has to happen
            ' before the list is cleared on the next line.
            removeEventUserControl(Nothing)  '一旦すべてのイベントを解除
            lstPaidSettingUcInstances.Clear()  '空のリストを設定
            Me.SuspendLayout()  '画面の更新停止
            tbPaidRequestInfo.TabPages.Clear() '全タブ削除

            Do
                Dim titleName As String = String.Empty

                If idx <> 0 Then
                    sectionName = String.Concat("PAID_REQUEST_", idx.ToString)
                    titleName = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_TITLE", String.Empty, "zengin.ini")
                    If titleName.Equals(String.Empty) Then
                        Exit Do
                    End If
                Else
                    sectionName = "PAID_REQUEST"
                    titleName = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_TITLE", String.Empty, "zengin.ini")
                    If titleName.Equals(String.Empty) Then
                        ' Same default title as the read-only tabs: page 0 without a title becomes
                        ' 依頼人情報１.
                        titleName = "依頼人情報" & StrConv((idx + 1).ToString, VbStrConv.Wide)
                    End If
                End If

                Dim newTabPage As TabPage
                newTabPage = New TabPage(titleName)
                newTabPage.Name = String.Concat("tpPaidRequestInfo_", idx.ToString)
                '一旦タブの上にタブ用UCを載せる
                tbPaidRequestInfo.TabPages.Add(newTabPage)

                'タブ用UCを生成する
                Dim ucTabPage As New ucTabPageSetting
                ucTabPage.Name = String.Concat("UcTabPage", idx.ToString)
                ' Index records the page's position, which matches its place in
                ' lstPaidSettingUcInstances and in tbPaidRequestInfo.
                ucTabPage.Index = idx
                ' Without payAuth, the delete button is hidden on every page, page 0 included.
                If Not payAuth Then
                    ucTabPage.btnTabDel.Visible = False
                End If

                lstPaidSettingUcInstances.Add(ucTabPage)

                ucTabPage.txtTabPageName.Text = titleName
                ucTabPage.txtPaidRequestCode.Text = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_CODE", String.Empty, "zengin.ini")
                ucTabPage.txtPaidRequestNameKanji.Text = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_NAME_KANJI", String.Empty, "zengin.ini")
                ucTabPage.txtPaidRequestNameKana.Text = clsIniUtil.GetIni(sectionName, "PAID_REQUEST_NAME_KANA", String.Empty, "zengin.ini")

                ucTabPage.txtSendingBankCode.Text = clsIniUtil.GetIni(sectionName, "SENDING_BANK_CODE", String.Empty, "zengin.ini")
                ucTabPage.txtSendingBankNameKanji.Text = clsIniUtil.GetIni(sectionName, "SENDING_BANK_NAME_KANJI", String.Empty, "zengin.ini")
                ucTabPage.txtSendingBankNameKana.Text = clsIniUtil.GetIni(sectionName, "SENDING_BANK_NAME_KANA", String.Empty, "zengin.ini")

                ucTabPage.txtSendingBranchCode.Text = clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_CODE", String.Empty, "zengin.ini")
                ucTabPage.txtSendingBranchNameKanji.Text = clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_NAME_KANJI", String.Empty, "zengin.ini")
                ucTabPage.txtSendingBranchNameKana.Text = clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_NAME_KANA", String.Empty, "zengin.ini")


                'レコード.口座番号（科目）コンボボックス表示値
                Dim idxAccountItem = clsIniUtil.GetIni(sectionName, "ACCOUNT_ITEM", String.Empty, "zengin.ini")

                If Not String.IsNullOrEmpty(idxAccountItem) Then
                    ' Uses the same 1-based ACCOUNT_ITEM rule as the read-only page, so "2"
                    ' selects combo index 1. "0" gives SelectedIndex -1, which clears the
                    ' selection. A number past the item count, or a non-numeric value, throws into
                    ' the Catch.
                    ucTabPage.cmbAccountItem.SelectedIndex = Convert.ToUInt32(idxAccountItem) - 1
                End If

                ucTabPage.txtBankAccountNumber.Text = clsIniUtil.GetIni(sectionName, "BANK_ACCOUNT_NUMBER", String.Empty, "zengin.ini")

                'オプションブロック
                If idx <> 0 Then
                    sectionName = String.Concat("OPTION_", idx.ToString)
                Else
                    sectionName = "OPTION"
                End If

                Dim OptEOF As String = clsIniUtil.GetIni(sectionName, "CHECK_EOF", String.Empty, "zengin.ini")
                Dim OptCRLF As String = clsIniUtil.GetIni(sectionName, "CHECK_CRLF", String.Empty, "zengin.ini")
                Dim OptZeroFill As String = clsIniUtil.GetIni(sectionName, "CHECK_ZERO_FILL", String.Empty, "zengin.ini")

                If Not String.IsNullOrEmpty(OptEOF) And OptEOF = clsConstantUtil.CHECK_YES Then
                    ucTabPage.chkEOF.Checked = True
                End If
                If Not String.IsNullOrEmpty(OptCRLF) And OptCRLF = clsConstantUtil.CHECK_YES Then
                    ucTabPage.chkNewLine.Checked = True
                End If
                If Not String.IsNullOrEmpty(OptZeroFill) And OptZeroFill = clsConstantUtil.CHECK_YES Then
                    ucTabPage.chkZeroFill.Checked = True
                End If

                ' Marks the page as matching the ini file. It is set after all fields are loaded
                ' and before the handlers are attached, so filling the fields never reaches
                ' TabPageTextChangedEvent.
                ucTabPage.Saved = True

                'イベントを設定
                addEventUserControl(ucTabPage)

                newTabPage.Controls.Add(ucTabPage) 'タブ用UC設定
                idx += 1
            Loop

            '現在のタブに設定しているタブ名ラベルの「*」を削除
            removeHeadAsterisk(TabControl.SelectedTab)

            ' Publishes the page count through the shared
            ' ucTabPageSetting.PaidSettingNumberOfInstances; with PAID_REQUEST and PAID_REQUEST_1
            ' present it becomes 2. Because this comes after the loop, a failure inside the loop
            ' leaves the previous count in place.
            ucTabPageSetting.PaidSettingNumberOfInstances = lstPaidSettingUcInstances.Count

            '空白・入力の背景色を表示
            setBackColor(tbPaidRequestInfo)

        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.setPaidRequestSettingInitialize", Nothing)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.ResumeLayout()   '画面の更新再開

        End Try
    End Sub

    ''' <summary>
    ''' Reads zengin.ini directly, not the pages. It returns True only when all 14 keys are
    ''' non-empty: the 11 requester keys of PAID_REQUEST_idx (PAID_REQUEST for 0) and the 3 CHECK_
    ''' keys of the matching OPTION section.
    ''' </summary>
    Private Function isPaidRequestIniExists(ByVal idx As Integer) As Boolean
        Dim sectionName As String
        Dim INIValue As List(Of String)

        If idx <> 0 Then
            sectionName = String.Concat("PAID_REQUEST_", idx.ToString)
        Else
            sectionName = "PAID_REQUEST"
        End If

        INIValue = New List(Of String) From {
            clsIniUtil.GetIni(sectionName, "PAID_REQUEST_CODE", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "PAID_REQUEST_NAME_KANJI", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "PAID_REQUEST_NAME_KANA", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "SENDING_BANK_CODE", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "SENDING_BANK_NAME_KANJI", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "SENDING_BANK_NAME_KANA", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_CODE", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_NAME_KANJI", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "SENDING_BRANCH_NAME_KANA", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "ACCOUNT_ITEM", String.Empty, "zengin.ini"),
            clsIniUtil.GetIni(sectionName, "BANK_ACCOUNT_NUMBER", String.Empty, "zengin.ini")
            }

        If idx <> 0 Then
            sectionName = String.Concat("OPTION_", idx.ToString)
        Else
            sectionName = "OPTION"
        End If

        INIValue.Add(clsIniUtil.GetIni(sectionName, "CHECK_EOF", String.Empty, "zengin.ini"))
        INIValue.Add(clsIniUtil.GetIni(sectionName, "CHECK_CRLF", String.Empty, "zengin.ini"))
        INIValue.Add(clsIniUtil.GetIni(sectionName, "CHECK_ZERO_FILL", String.Empty, "zengin.ini"))

        ' Contains compares strings by value, so a single blank key among the 14 is enough to give
        ' False.
        If INIValue.Contains(String.Empty) Then
            isPaidRequestIniExists = False
        Else
            isPaidRequestIniExists = True
        End If

    End Function
    'ucTabPage用
    Private Sub addEventUserControl(ByVal ucTabPage As ucTabPageSetting)

        ' Connects the page's delete, save and input-change events to the form's handlers.
        ' removeEventUserControl detaches exactly these three.
        AddHandler ucTabPage.ButtonDel_Click, AddressOf TabPageDeleteEvent
        AddHandler ucTabPage.ButtonSave_Click, AddressOf TabPageSaveEvent
        AddHandler ucTabPage.Input_Changed, AddressOf TabPageTextChangedEvent
    End Sub
    'ucTabPage用
    Private Sub removeEventUserControl(Optional ByVal ucTabPage As ucTabPageSetting = Nothing)
        ' With no argument, detaches every page in lstPaidSettingUcInstances. With a page,
        ' detaches only that one, whether or not it is in the list.
        If IsNothing(ucTabPage) Then
            For Each settingPage As ucTabPageSetting In lstPaidSettingUcInstances
                RemoveHandler settingPage.ButtonDel_Click, AddressOf TabPageDeleteEvent
                RemoveHandler settingPage.ButtonSave_Click, AddressOf TabPageSaveEvent
                RemoveHandler settingPage.Input_Changed, AddressOf TabPageTextChangedEvent
            Next
        Else
            RemoveHandler ucTabPage.ButtonDel_Click, AddressOf TabPageDeleteEvent
            RemoveHandler ucTabPage.ButtonSave_Click, AddressOf TabPageSaveEvent
            RemoveHandler ucTabPage.Input_Changed, AddressOf TabPageTextChangedEvent
        End If
    End Sub
    ''' <summary>
    ''' Excelファイルに関するテキストボックスの初期設定
    ''' </summary>
    Private Sub setExcelFileSettingInitialize()
        ' Each key falls back to a default when absent. Data starts on row 2; bank code through
        ' amount default to columns A to H in the order read; bill exchange number, new code,
        ' employee number and belong code default to empty.
        Try
            txtDataStartLine.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_START_LINE", "2", "zengin.ini")
            txtReceivingBankCode.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_RECEIVING_BANK_CODE", "A", "zengin.ini")
            txtReceivingBankName.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_RECEIVING_BANK_NAME", "B", "zengin.ini")
            txtReceivingBranchCode.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_RECEIVING_BRANCH_CODE", "C", "zengin.ini")
            txtReceivingBranchName.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_RECEIVING_BRANCH_NAME", "D", "zengin.ini")
            txtBillExchangeNumber.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_BILL_EXCHANGE_NUMBER", String.Empty, "zengin.ini")
            txtAccountItem.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_ACCOUNT_ITEM", "E", "zengin.ini")
            txtBankAccountNumberColumn.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_BANK_ACCOUNT_NUMBER_COLUMN", "F", "zengin.ini")
            txtReceivingName.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_RECEIVING_NAME", "G", "zengin.ini")
            txtPaidMoney.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_PAID_MONEY", "H", "zengin.ini")
            txtNewCode.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_NEW_CODE", String.Empty, "zengin.ini")
            txtEmployeeNumber.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_EMPLOYEE_NUMBER", String.Empty, "zengin.ini")
            txtBelongCode.Text = clsIniUtil.GetIni("EXCEL", "EXCEL_BELONG_CODE", String.Empty, "zengin.ini")
            '現在のタブに設定しているタブ名ラベルの「*」を削除
            removeHeadAsterisk(TabControl.SelectedTab)
            ' Assigned last, so it only becomes True when every read above has succeeded.
            isExcelSettingSaved = True
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.setExcelFileSettingInitialize", Nothing)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 依頼人情報の値をオブジェクトに設定する
    ''' </summary>
    Private Sub setPaidRequestInfo(ByVal idx As Integer)
        ' idx is a position in lstPaidMainUcInstances, matching the tab order built by
        ' setPaidRequestInitialize. An idx outside the list throws on the first read, before any
        ' field is assigned, so paidRequest stays unchanged.
        Try
            '依頼人情報
            paidRequest.strPaidRequestCode = lstPaidMainUcInstances(idx).lblPaidRequestCodeView.Text
            paidRequest.strPaidRequestNameKanji = lstPaidMainUcInstances(idx).lblPaidRequestNameKanjiView.Text
            paidRequest.strPaidRequestNameKana = lstPaidMainUcInstances(idx).lblPaidRequestNameKanaView.Text
            '依頼人の取引銀行情報
            paidRequest.strSendingBankCode = lstPaidMainUcInstances(idx).lblSendingBankCodeView.Text
            paidRequest.strSendingBankNameKanji = lstPaidMainUcInstances(idx).lblSendingBankNameKanjiView.Text
            paidRequest.strSendingBankNameKana = lstPaidMainUcInstances(idx).lblSendingBankNameKanaView.Text
            paidRequest.strSendingBranchCode = lstPaidMainUcInstances(idx).lblSendingBranchCodeView.Text
            paidRequest.strSendingBranchNameKanji = lstPaidMainUcInstances(idx).lblSendingBranchNameKanjiView.Text
            paidRequest.strSendingBranchnameKana = lstPaidMainUcInstances(idx).lblSendingBranchNameKanaView.Text
            'レコード.口座番号（科目）
            Dim viewAccountItem = lstPaidMainUcInstances(idx).lblAccountItemView.Text
            Dim arrAccountItem() = System.Enum.GetNames(GetType(clsConstantUtil.accountItem))
            paidRequest.strAccountItem = Array.IndexOf(arrAccountItem, viewAccountItem) + 1
            paidRequest.strBankAccountNumber = lstPaidMainUcInstances(idx).lblBankAccountNumberView.Text
            'EOF
            paidRequest.blEOF = lstPaidMainUcInstances(idx).chkEOF.Checked
            '改行あり
            paidRequest.blNewLine = lstPaidMainUcInstances(idx).chkNewLine.Checked
            'ゼロ埋め
            paidRequest.blZeroFill = lstPaidMainUcInstances(idx).chkZeroFill.Checked
            '振込指定日（日付の値（文字列））
            paidRequest.strMatchDateView = Me.lblMatchDateView.Text
            '給振区分（選択中の値コード「文字列」）
            paidRequest.strClass = CType(Me.cmbClass.SelectedItem, KeyValuePair(Of Integer, String)).Key
            '区分（選択中の値コード「文字列」）
            paidRequest.strDivision = CType(Me.cmbDivision.SelectedItem, KeyValuePair(Of Integer, String)).Key
        Catch ex As Exception
            ' Also reached when cmbClass or cmbDivision holds an item that is not a
            ' KeyValuePair(Of Integer, String). Fields assigned before the failing line keep their
            ' new values, so paidRequest can end up partly updated. The date and both combo values
            ' are form-wide and identical for every idx.
            clsWriteLog.WriteLog("frmMain.setPaidRequestInfo", Nothing)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

End Class
