' Event handlers for the main form cover several jobs: registering the serial number, adding and
' removing requester tabs, finding Excel header captions to fill the column setup boxes,
' normalising what is typed into those boxes, and painting the receiving-data grid. Position in
' lstPaidSettingUcInstances, tab position in tbPaidRequestInfo and each user control's Index must
' stay equal, because the delete, text-changed and save handlers look up tabs by Index. A leading
' asterisk on a tab caption marks unsaved changes, and isExcelSettingSaved tracks the Excel column
' settings. A user control's handlers are attached by addEventUserControl when its tab is added
' and detached by removeEventUserControl before its tab is disposed.
#Region " インポート "

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Worksheet whose header rows btnExcelSetup_Click scans; if it is still Nothing when a column
    ''' button is clicked, the resulting exception goes to that handler's catch block.
    ''' </summary>
    Private xlSheet As Excel.Worksheet

    Private Delegate Sub delegateCloseSplash()

    Private Sub RegistButton_Click(sender As System.Object, e As System.EventArgs) Handles RegistButton.Click
        ' A rejected number returns here, so the ini file is written only after a successful
        ' check.
        If Not checkRegist(serialNoTxt.Text) Then
            MessageBox.Show(Me, "認証番号に誤りがあります。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        MessageBox.Show(Me, "認証に成功しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        TabControl.SelectedTab = TabPage1
        ' Stored under section SERIAL, key SERIAL_NO of zengin.ini before initAuth runs.
        clsIniUtil.PutIni("SERIAL", "SERIAL_NO", serialNoTxt.Text, "zengin.ini")
        initAuth()
    End Sub

    Private Sub btnTabAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnTabAdd.Click
        Try
            ' A new tab is refused while the last tab has no saved settings, so at most one
            ' unsaved requester tab exists.
            If Not isPaidRequestIniExists(tbPaidRequestInfo.TabCount - 1) Then
                Dim strTabPageName As String = tbPaidRequestInfo.TabPages(tbPaidRequestInfo.TabCount - 1).Text
                ' The asterisk is the unsaved marker added by addHeadAsterisk and is stripped only
                ' for the message.
                If strTabPageName.StartsWith("*") Then
                    strTabPageName = strTabPageName.Substring(1)
                End If
                MessageBox.Show(Me, String.Format("{0}が保存されていない為、追加できません。", strTabPageName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If tbPaidRequestInfo.TabCount >= clsConstantUtil.PAID_REQUEST_MAX Then 'タブが20の時
                MessageBox.Show(Me, "これ以上追加はできません。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' The caption number is one-based, while the names and Index below use the current
            ' count, which is the new page's zero-based position; with 3 tabs the caption is
            ' 依頼人情報４, the name is tpPaidRequestInfo_3 and Index is 3.
            Dim tabpageName As String = tbPaidRequestInfo.TabCount + 1
            Dim newPage As New TabPage("依頼人情報" & StrConv(tabpageName, VbStrConv.Wide))
            Dim tabUserControl As New ucTabPageSetting()
            newPage.Name = "tpPaidRequestInfo_" & tbPaidRequestInfo.TabCount.ToString
            tabUserControl.Name = "UcTabPage" & tbPaidRequestInfo.TabCount.ToString
            tabUserControl.Index = tbPaidRequestInfo.TabCount
            tabUserControl.txtTabPageName.Text = "依頼人情報" & StrConv(tabpageName, VbStrConv.Wide)

            ' The control is listed before its page is added, so list position and tab position
            ' both equal the new Index.
            lstPaidSettingUcInstances.Add(tabUserControl)
            ' Shared count, reached through the type name here and through an instance when it is
            ' decremented in TabPageDeleteEvent.
            ucTabPageSetting.PaidSettingNumberOfInstances = lstPaidSettingUcInstances.Count
            addEventUserControl(tabUserControl)
            tbPaidRequestInfo.TabPages.Add(newPage)
            newPage.Controls.Add(tabUserControl)
            setBackColor(tbPaidRequestInfo)
            tbPaidRequestInfo.SelectedTab = newPage
            ' Both the new inner tab and the outer tab are marked unsaved.
            addHeadAsterisk(tbPaidRequestInfo.SelectedTab)
            addHeadAsterisk(TabControl.SelectedTab)
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnTabAdd_Click", ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnExcelSetup_Click(sender As System.Object, e As System.EventArgs) Handles _
                    btnNewCode.Click, _
                    btnBillExchangeNumber.Click, _
                    btnReceivingName.Click, _
                    btnPaidMoney.Click, _
                    btnBelongCode.Click, _
                    btnEmployeeNumber.Click, _
                    btnAccountItem.Click, _
                    btnBankAccountNumberColumn.Click, _
                    btnReceivingBankCode.Click, _
                    btnReceivingBankName.Click, _
                    btnReceivingBranchCode.Click, _
                    btnReceivingBranchName.Click
        Try
            ' Each button's caption may hold several lines, and each line is an alternative header
            ' text to look for.
            Dim clickedBtn As Button = TryCast(sender, Button)
            Dim clickedBtnName As String = clickedBtn.Text.Trim()
            Dim btnSplitNewLine() As String = Split(clickedBtnName, vbCrLf)
            ' The matching box is found by name, for example btnPaidMoney gives txtPaidMoney; if
            ' none exists, indexing the empty Find result throws into the catch.
            Dim txtBoxName As String = clickedBtn.Name.Replace("btn", "txt")
            Dim targetTextBox As TextBox = CType(Me.Controls.Find(txtBoxName, True)(0), TextBox)
            ' Clearing first means an early return or a failed search leaves the box empty, and
            ' the change raises txtExcelSetup_TextChanged, which marks the settings unsaved.
            targetTextBox.Text = String.Empty

            If Not IO.File.Exists(lblExcelFilePathView.Text) Then
                Return
            End If

            If txtDataStartLine.Text.Trim().Equals(String.Empty) Then
                MessageBox.Show(Me, "データ開始行を先に入力してください。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Header captions can only sit above the data, so a start line of 1 leaves no rows to
            ' scan; non-numeric text throws into the catch.
            If Convert.ToInt32(txtDataStartLine.Text) < 2 Then
                MessageBox.Show(Me, "データ開始行が1行目の場合は、この機能は使用できません。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            If xlApp.Selection Is Nothing Then
                Return
            End If

            ' Searching backwards by columns for any content returns the rightmost used column,
            ' which bounds the scan.
            Dim maxCol As Long = xlSheet.UsedRange.Find("*", , Excel.XlFindLookIn.xlFormulas, , Excel.XlSearchOrder.xlByColumns, Excel.XlSearchDirection.xlPrevious).Column

            ' Rows are scanned from the top and columns left to right, so the first matching cell
            ' wins; with a start line of 3, only rows 1 and 2 are searched.
            For row = 1 To Convert.ToInt32(txtDataStartLine.Text) - 1
                For col As Integer = 1 To maxCol
                    For Each btnData In btnSplitNewLine
                        ' Both the caption line and the cell text are converted to narrow width,
                        ' so full-width and half-width spellings compare equal.
                        btnData = StrConv(btnData, VbStrConv.Narrow)
                        ' Brackets are trimmed only at the ends, so "(ABC)" becomes "ABC" while a
                        ' bracket inside the text stays.
                        If btnData.Contains("(") Then
                            btnData = btnData.Trim("("c, ")"c)
                        End If
                        If StrConv(xlSheet.Cells(row, col).Text.Trim(), VbStrConv.Narrow).Equals(btnData) Then
                            If xlApp.ReferenceStyle = Excel.XlReferenceStyle.xlA1 Then
                                ' With a relative column and an absolute row, column 3 gives
                                ' "C$1", and splitting on "$" leaves "C".
                                Dim addr = xlApp.Cells(1, col).Address(RowAbsolute:=True, ColumnAbsolute:=False)
                                targetTextBox.Text = Split(addr, "$")(0)
                            Else
                                ' In R1C1 reference style the box receives the column number
                                ' instead, for example "3".
                                targetTextBox.Text = Convert.ToString(col)
                            End If
                            Exit Sub
                        End If
                    Next
                Next
            Next
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.btnExcelSetup_Click", ex)
            ' Every failure is logged, and the user sees a fixed message about cell editing rather
            ' than the exception text.
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "セル編集中はデータを読込めません。", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Only data cells are custom painted; header cells, whose row or column index is -1, keep the
    ''' default painting.
    ''' </summary>
    Private Sub dgReceivingData_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgReceivingData.CellPainting
        'セルのみ処理する
        If e.ColumnIndex >= 0 AndAlso
            e.RowIndex >= 0 AndAlso
            (e.PaintParts And DataGridViewPaintParts.Background) = DataGridViewPaintParts.Background Then
            'セルを描画する
            Using backBrush As New SolidBrush(e.CellStyle.BackColor)
                ' The fill uses the cell's normal BackColor, so selected cells keep their usual
                ' background and are marked by the frame instead.
                e.Graphics.FillRectangle(backBrush, e.CellBounds)
            End Using

            'セルが選択されている場合は黒枠で囲む
            If (e.PaintParts And DataGridViewPaintParts.SelectionBackground) = DataGridViewPaintParts.SelectionBackground AndAlso
                        (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
                Using framePen As New Pen(Color.Black, 2)
                    ' The 2-pixel pen is centred on the path, so the inset keeps the frame inside
                    ' the cell; a 100x20 cell gets a 97x17 rectangle starting one pixel in.
                    e.Graphics.DrawRectangle(framePen, e.CellBounds.X + 1, e.CellBounds.Y + 1, e.CellBounds.Width - 3, e.CellBounds.Height - 3)
                End Using
            End If

            '背景以外描画する
            Dim paintParts As DataGridViewPaintParts = e.PaintParts And Not DataGridViewPaintParts.Background
            ' Background is excluded here because it was already filled above, and setting Handled
            ' then suppresses the default painting.
            e.Paint(e.ClipBounds, paintParts)

            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub

    Private Sub txtDataStartLine_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDataStartLine.KeyPress
        Try
            ' Digits, backspace and the two control codes 3 and 22 pass through, and every other
            ' key is discarded.
            If (Char.IsDigit(e.KeyChar) = False And CStr(e.KeyChar) <> vbBack And Not Asc(e.KeyChar) = 3 And Not Asc(e.KeyChar) = 22) Then
                e.Handled = True
            End If
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.txtDataStartLine_KeyPress", ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtDataStartLine_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDataStartLine.TextChanged
        addHeadAsterisk(TabControl.SelectedTab)
        ' Any edit to the start line clears the saved flag, even when the text ends up the same.
        isExcelSettingSaved = False
    End Sub

    Private Sub txtExcelSetup_TextChanged(sender As System.Object, e As System.EventArgs) Handles _
                    txtNewCode.TextChanged, _
                    txtBillExchangeNumber.TextChanged, _
                    txtReceivingName.TextChanged, _
                    txtPaidMoney.TextChanged, _
                    txtBelongCode.TextChanged, _
                    txtEmployeeNumber.TextChanged, _
                    txtAccountItem.TextChanged, _
                    txtBankAccountNumberColumn.TextChanged, _
                    txtReceivingBankCode.TextChanged, _
                    txtReceivingBankName.TextChanged, _
                    txtReceivingBranchCode.TextChanged, _
                    txtReceivingBranchName.TextChanged
        Try
            Dim textBox As TextBox = TryCast(sender, TextBox)
            Dim selStart As Integer = textBox.SelectionStart
            Dim lengthOri As Integer = Len(textBox.Text)
            ' The text is converted to uppercase, narrow width and katakana; a narrow voiced kana
            ' takes two characters, so typing が gives ｶﾞ and the length grows by one.
            Dim setText As String = StrConv(textBox.Text, VbStrConv.Uppercase + VbStrConv.Narrow + VbStrConv.Katakana)
            Dim lengthChg As Integer = Len(setText)
            ' The caret moves by the length change so it stays after the character just typed.
            If lengthOri <> lengthChg Then
                selStart = selStart + (lengthChg - lengthOri)
            End If

            setText = clsTextUtil.StrConv2(setText, clsTextUtil.ChangeType.SmallToLarge)

            ' Text longer than 40 characters is cut to its first 40 characters.
            If Len(setText) > 40 Then
                setText = setText.Substring(0, 40)
            End If

            ' Assigning Text resets the caret, so the position computed above is restored
            ' afterwards.
            textBox.Text = setText
            textBox.SelectionStart = selStart
            addHeadAsterisk(TabControl.SelectedTab)
            isExcelSettingSaved = False
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.txtExcelSetup_TextChanged", ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub registLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles registLink.LinkClicked
        Try
            registLink.LinkVisited = True
            ' Passing a URL to Process.Start hands it to the shell, which opens it in the default
            ' browser.
            Process.Start("http://www.vendor.example/furikominin/Auth.html")
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.registLink_LinkClicked", ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbClass_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbClass.SelectedIndexChanged
        Dim selectedItem = CType(cmbClass.SelectedItem, KeyValuePair(Of Integer, String))
        ' The division choice is enabled only for 総合振込; every other class forces it to its first
        ' item.
        If selectedItem.Key = clsConstantUtil.paidClass.総合振込 Then
            cmbDivision.Enabled = True
            cmbDivision.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            cmbDivision.Enabled = False
            ' Setting SelectedIndex to 0 on an empty list would throw, so the guard skips it.
            If cmbDivision.Items.Count > 0 Then
                cmbDivision.SelectedIndex = 0
            End If
            cmbDivision.DropDownStyle = ComboBoxStyle.DropDown
        End If
    End Sub

    Private Sub calMatchDate_Leave(sender As Object, e As EventArgs) Handles calMatchDate.Leave
        If calMatchDate.Visible Then
            calMatchDate.Visible = False
        End If
    End Sub

    Private Sub TabControl_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl.Selecting
        Try
            If e.TabPageIndex = 0 Then
                ' Selecting fires before the switch, so the requester data is initialised before
                ' the first page is shown.
                setPaidRequestInitialize()
            End If
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.TabControl_Selecting", ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub lblExcelFilePathView_Leave(sender As Object, e As EventArgs) Handles lblExcelFilePathView.Leave
        Try
            ' Turning the tooltip off hides any tip already shown, and turning it on again lets it
            ' appear on the next hover.
            ToolTip1.Active = False
            ToolTip1.Active = True
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.lblExcelFilePathView_Leave", ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub lblExcelFilePathView_MouseClick(sender As Object, e As MouseEventArgs) Handles lblExcelFilePathView.MouseClick
        Try
            ToolTip1.Active = False
            ToolTip1.Active = True
        Catch ex As Exception
            clsWriteLog.WriteLog("frmMain.lblExcelFilePathView_MouseClick", ex)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only once attached with AddHandler; it
    ''' applies the same hiding rule as calMatchDate_Leave.
    ''' </summary>
    Private Sub VisibleCalMatchDateEvent(sender As Object, e As EventArgs)
        If calMatchDate.Visible Then
            calMatchDate.Visible = False
        End If
    End Sub

    Private Sub TabPageDeleteEvent(sender As Object, e As EventArgs)
        Dim ucTabPageSetting As ucTabPageSetting = CType(sender, ucTabPageSetting)
        ' Handlers are detached first, so the control raises nothing into this form while it is
        ' being removed and disposed.
        removeEventUserControl(ucTabPageSetting)
        ' The page is removed by Index before the list entry, because both use the same position.
        ' The removed page is disposed with its user control, which frees their window handles.
        Dim removedTabPage As TabPage = tbPaidRequestInfo.TabPages(ucTabPageSetting.Index)
        tbPaidRequestInfo.TabPages.RemoveAt(ucTabPageSetting.Index)
        removedTabPage.Dispose()

        ' The list entry is removed at the same position, and the loop renumbers the remaining
        ' controls to their new positions; deleting Index 1 of 3 turns the former Index 2 into 1.
        lstPaidSettingUcInstances.RemoveAt(ucTabPageSetting.Index)
        For indexlstUserControl = 0 To lstPaidSettingUcInstances.Count - 1
            lstPaidSettingUcInstances(indexlstUserControl).Index = indexlstUserControl
        Next

        ucTabPageSetting.PaidSettingNumberOfInstances -= 1

        ' The outer tab loses its unsaved marker only when this check reports that all requester
        ' settings are saved.
        If isPaidRequestSettingSaved(-1) Then
            removeHeadAsterisk(TabControl.SelectedTab)
        End If
    End Sub

    Private Sub TabPageTextChangedEvent(sender As Object, e As EventArgs)
        Dim ucTabPageSetting As ucTabPageSetting = CType(sender, ucTabPageSetting)
        ' The inner tab is found by the control's Index, which the add and delete handlers keep
        ' equal to the tab position.
        addHeadAsterisk(tbPaidRequestInfo.TabPages(ucTabPageSetting.Index))
        addHeadAsterisk(TabControl.SelectedTab)
    End Sub

    Private Sub TabPageSaveEvent(sender As Object, e As EventArgs)
        Dim ucTabPageSetting As ucTabPageSetting = CType(sender, ucTabPageSetting)
        ' Replacing the caption with the saved name also removes its leading asterisk.
        tbPaidRequestInfo.TabPages(ucTabPageSetting.Index).Text = ucTabPageSetting.txtTabPageName.Text
        If isPaidRequestSettingSaved(-1) Then
            removeHeadAsterisk(TabControl.SelectedTab)
        End If
        MessageBox.Show(Me, String.Format("振込依頼人情報「{0}」を保存しました。", ucTabPageSetting.txtTabPageName.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
