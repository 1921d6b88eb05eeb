Imports System.Text.RegularExpressions
Imports zengin.clsConstantUtil

''' <summary>
''' 振込依頼人情報設定タブの１件分。Index が ini のセクション番号（0：PAID_REQUEST・OPTION、n：PAID_REQUEST_n・OPTION_n）
''' </summary>
Public Class ucTabPageSetting

    '設定タブの件数
    Public Shared PaidSettingNumberOfInstances As Integer
    'メッセージボックスのタイトル
    Public Shared OwnerTitle As String

    ''' <summary>
    ''' Set by the form when the page is built. Save writes to the sections for this number, and
    ''' delete shifts later sections down starting from it.
    ''' </summary>
    Public Index As Integer
    ''' <summary>
    ''' Set to True after a successful save and back to False by any input change. The form sets it
    ''' to True once it has loaded the page's values.
    ''' </summary>
    Public Saved As Boolean

    ''' <summary>
    ''' Each event passes Me as sender and EventArgs.Empty. Each is raised only after the ini file
    ''' has already been written.
    ''' </summary>
    Public Event ButtonDel_Click As EventHandler
    Public Event ButtonSave_Click As EventHandler
    Public Event Input_Changed As EventHandler

    '依頼人情報・オプションのキー（保存・削除時の並び）
    Private Shared ReadOnly PAID_REQUEST_KEYS As String() = {INI_PAID_REQUEST_TITLE, INI_PAID_REQUEST_CODE, INI_PAID_REQUEST_NAME_KANJI, INI_PAID_REQUEST_NAME_KANA,
        INI_SENDING_BANK_CODE, INI_SENDING_BANK_NAME_KANJI, INI_SENDING_BANK_NAME_KANA,
        INI_SENDING_BRANCH_CODE, INI_SENDING_BRANCH_NAME_KANJI, INI_SENDING_BRANCH_NAME_KANA, INI_ACCOUNT_ITEM, INI_BANK_ACCOUNT_NUMBER}
    ''' <summary>
    ''' The order matches the checkbox array in btnTabSave_Click (EOF, CRLF, zero fill), so index i
    ''' pairs each key with its box.
    ''' </summary>
    Private Shared ReadOnly OPTION_KEYS As String() = {INI_CHECK_EOF, INI_CHECK_CRLF, INI_CHECK_ZERO_FILL}

    '半角数字、半角カナ・半角英数
    Private Const PATTERN_NUMBER As String = "^[0-9]+$"
    ''' <summary>
    ''' Accepts half-width digits, letters, half-width katakana and whitespace. Full-width
    ''' characters fail.
    ''' </summary>
    Private Const PATTERN_KANA As String = "^[0-9a-zA-Zｱ-ﾝ-ﾞﾟ\s]+$"

    ''' <summary>
    ''' The names are added after InitializeComponent, in enum order. frmMain maps ACCOUNT_ITEM
    ''' through the same enum names, so both sides agree on the positions.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' ACCOUNT_ITEM は 1 始まりで保存するため、SelectedIndex + 1 が値になる
        cmbAccountItem.Items.AddRange(System.Enum.GetNames(GetType(accountItem)))
    End Sub

    Private Shared Function paidRequestSection(ByVal idx As Integer) As String
        ' Section 0 has no suffix. Any other index appends the number, so idx 2 gives
        ' INI_SEC_PAID_REQUEST_X followed by "2".
        Return If(idx = 0, INI_SEC_PAID_REQUEST, INI_SEC_PAID_REQUEST_X & idx.ToString)
    End Function

    Private Shared Function optionSection(ByVal idx As Integer) As String
        Return If(idx = 0, INI_SEC_OPTION, INI_SEC_OPTION_X & idx.ToString)
    End Function

    ''' <summary>
    ''' 入力チェック（True：誤りあり）
    ''' </summary>
    Private Function validationPaidRequest() As Boolean
        ' Blank checks run in screen order and stop at the first blank control, which gets focus.
        ' For the combo, its Text is what gets checked.
        For Each ctrl As Control In New Control() {txtTabPageName, txtPaidRequestCode, txtPaidRequestNameKanji, txtPaidRequestNameKana,
                                                   txtSendingBankCode, txtSendingBankNameKanji, txtSendingBankNameKana,
                                                   txtSendingBranchCode, txtSendingBranchNameKanji, txtSendingBranchNameKana, cmbAccountItem, txtBankAccountNumber}
            If ctrl.Text.Trim() = String.Empty Then
                MessageBox.Show(Me, WARNING_0001, OwnerTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ctrl.Focus()
                Return True
            End If
        Next
        ' Format checks run only once every field is non-empty. The kanji names and the tab name
        ' get no format check.
        Dim checks As New List(Of Tuple(Of TextBox, String, String)) From {
            Tuple.Create(txtPaidRequestCode, PATTERN_NUMBER, WARNING_0006),
            Tuple.Create(txtPaidRequestNameKana, PATTERN_KANA, WARNING_0007),
            Tuple.Create(txtSendingBankCode, PATTERN_NUMBER, WARNING_0008),
            Tuple.Create(txtSendingBankNameKana, PATTERN_KANA, WARNING_0009),
            Tuple.Create(txtSendingBranchCode, PATTERN_NUMBER, WARNING_0010),
            Tuple.Create(txtSendingBranchNameKana, PATTERN_KANA, WARNING_0011),
            Tuple.Create(txtBankAccountNumber, PATTERN_NUMBER, WARNING_0012)}
        For Each check In checks
            ' The pattern is matched against the untrimmed text. For example, " 123" passes the
            ' trimmed blank check but fails PATTERN_NUMBER.
            If Not Regex.IsMatch(check.Item1.Text, check.Item2) Then
                MessageBox.Show(Me, check.Item3, OwnerTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                check.Item1.Focus()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 依頼人情報を保存する
    ''' </summary>
    Private Sub btnTabSave_Click(sender As System.Object, e As System.EventArgs) Handles btnTabSave.Click
        Try
            ' True means a warning was already shown and focus moved, so nothing is written.
            If validationPaidRequest() Then
                Exit Sub
            End If
            ' The values are in the same order as PAID_REQUEST_KEYS. The account item is stored
            ' 1-based, so SelectedIndex 1 writes "2".
            Dim values As String() = {txtTabPageName.Text, txtPaidRequestCode.Text, txtPaidRequestNameKanji.Text, txtPaidRequestNameKana.Text,
                txtSendingBankCode.Text, txtSendingBankNameKanji.Text, txtSendingBankNameKana.Text,
                txtSendingBranchCode.Text, txtSendingBranchNameKanji.Text, txtSendingBranchNameKana.Text,
                (cmbAccountItem.SelectedIndex + 1).ToString, txtBankAccountNumber.Text}
            For i As Integer = 0 To PAID_REQUEST_KEYS.Length - 1
                clsIniUtil.PutIni(paidRequestSection(Index), PAID_REQUEST_KEYS(i), values(i), INI_FILE_NAME)
            Next
            Dim options As CheckBox() = {chkEOF, chkNewLine, chkZeroFill}
            For i As Integer = 0 To OPTION_KEYS.Length - 1
                ' Each box writes CHECK_YES or CHECK_NO. frmMain checks a box on load only when
                ' the value equals CHECK_YES.
                clsIniUtil.PutIni(optionSection(Index), OPTION_KEYS(i), If(options(i).Checked, CHECK_YES, CHECK_NO), INI_FILE_NAME)
            Next
            ' Reached only when every write succeeded. If an exception occurs, Saved keeps its old
            ' value and the form is not notified.
            Saved = True
            RaiseEvent ButtonSave_Click(Me, EventArgs.Empty)
        Catch ex As Exception
            clsWriteLog.WriteLog("ucTabPageSetting.btnTabSave_Click", ex)
            MessageBox.Show(Me, String.Format(ERROR_0001, ex.Message), OwnerTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 依頼人情報を削除し、後ろのセクションを１つずつ詰める
    ''' </summary>
    Private Sub btnTabDel_Click(sender As System.Object, e As System.EventArgs) Handles btnTabDel.Click
        Try
            ' This is the shared tab count that the form sets after loading, so the last remaining
            ' page cannot be deleted.
            If PaidSettingNumberOfInstances <= 1 Then
                MessageBox.Show(Me, WARNING_0016, OwnerTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If MessageBox.Show(Me, QUESTION_0003, OwnerTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            ' Each later section is copied down one slot. For example, with 4 pages and Index 1,
            ' idx runs from 1 to 2: section 2 goes into 1, section 3 into 2, and section 3 is then
            ' removed below. Deleting the last page runs no copies.
            For idx As Integer = Index To PaidSettingNumberOfInstances - 2
                For Each key As String In PAID_REQUEST_KEYS
                    ' A key missing from the source section is written as an empty string, because
                    ' GetIni defaults to String.Empty.
                    clsIniUtil.PutIni(paidRequestSection(idx), key, clsIniUtil.GetIni(paidRequestSection(idx + 1), key, String.Empty, INI_FILE_NAME), INI_FILE_NAME)
                Next
                For Each key As String In OPTION_KEYS
                    clsIniUtil.PutIni(optionSection(idx), key, clsIniUtil.GetIni(optionSection(idx + 1), key, String.Empty, INI_FILE_NAME), INI_FILE_NAME)
                Next
            Next
            '最後のセクションを削除
            clsIniUtil.PutIni(paidRequestSection(PaidSettingNumberOfInstances - 1), Nothing, Nothing, INI_FILE_NAME)
            clsIniUtil.PutIni(optionSection(PaidSettingNumberOfInstances - 1), Nothing, Nothing, INI_FILE_NAME)
            MessageBox.Show(Me, INFOMATION_0005, OwnerTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The form is notified only after the ini has been compacted. This page does not
            ' change PaidSettingNumberOfInstances itself.
            RaiseEvent ButtonDel_Click(Me, EventArgs.Empty)
        Catch ex As Exception
            clsWriteLog.WriteLog("ucTabPageSetting.btnTabDel_Click", ex)
            MessageBox.Show(Me, String.Format(ERROR_0001, ex.Message), OwnerTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 入力があれば未保存にする
    ''' </summary>
    Private Sub Input_TextChanged(sender As System.Object, e As System.EventArgs) Handles _
                    txtTabPageName.TextChanged, txtPaidRequestCode.TextChanged, txtPaidRequestNameKanji.TextChanged, txtPaidRequestNameKana.TextChanged, _
                    txtSendingBankCode.TextChanged, txtSendingBankNameKanji.TextChanged, txtSendingBankNameKana.TextChanged, _
                    txtSendingBranchCode.TextChanged, txtSendingBranchNameKanji.TextChanged, txtSendingBranchNameKana.TextChanged, _
                    cmbAccountItem.SelectedIndexChanged, txtBankAccountNumber.TextChanged, _
                    chkEOF.CheckedChanged, chkNewLine.CheckedChanged, chkZeroFill.CheckedChanged
        ' Changes made from code also land here. The form sets Saved back to True after filling
        ' the fields, and it attaches its Input_Changed handler only afterwards.
        Saved = False
        RaiseEvent Input_Changed(Me, EventArgs.Empty)
    End Sub

End Class
