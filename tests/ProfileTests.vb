''' <summary>
''' Payer profiles saved, shown on the main tab, added and deleted.
''' </summary>
Public Class ProfileTests

    ''' <summary>
    ''' Pages(form)(i) is the settings page behind tab i of tbPaidRequestInfo.
    ''' </summary>
    Private Shared Function Pages(ByVal form As frmMain) As List(Of ucTabPageSetting)
        Return CType(Member(form, "lstPaidSettingUcInstances"), List(Of ucTabPageSetting))
    End Function

    <Fact>
    Public Sub SavedProfileIsWrittenShownOnTheMainTabAndReloaded()
        Dim form = StartMain()
        SaveProfile(form, 0, "本社")
        Run(Sub()
                ' The first profile goes to sections without a suffix, PAID_REQUEST and OPTION,
                ' and account item 2 is what the main tab shows as 当座預金.
                Assert.Equal("振込依頼人情報「本社」を保存しました。", Messages.Last())
                Assert.Equal("本社", Ini("PAID_REQUEST", "PAID_REQUEST_TITLE"))
                Assert.Equal("ｶ2 ｼﾔ", Ini("PAID_REQUEST", "PAID_REQUEST_NAME_KANA"))
                Assert.Equal("2", Ini("PAID_REQUEST", "ACCOUNT_ITEM"))
                ' The default save stores the options as 0/1 flags: no EOF, CRLF on, no zero fill.
                Assert.Equal({"0", "1", "0"}, {Ini("OPTION", "CHECK_EOF"), Ini("OPTION", "CHECK_CRLF"), Ini("OPTION", "CHECK_ZERO_FILL")})
                ' A saved tab takes the profile name, and the settings tab drops the * that marks
                ' unsaved changes, as the refused save shows.
                Assert.Equal("本社", form.tbPaidRequestInfo.TabPages(0).Text)
                Assert.Equal("振込依頼人情報設定", form.TabPage2.Text)

                form.TabControl.SelectedTab = form.TabPage1
                Assert.Equal("本社", form.TabCtrlPaidRequestInfo.TabPages(0).Text)
                ' The main tab shows each profile read-only through a ucTabPageInfo, whose option
                ' boxes mirror the saved flags.
                Dim info = CType(form.TabCtrlPaidRequestInfo.TabPages(0).Controls(0), ucTabPageInfo)
                Assert.Equal({"1234567890", "本社株式会社", "0001", "ﾎﾝﾃﾝ", "当座預金", "7654321"},
                             {info.lblPaidRequestCodeView.Text, info.lblPaidRequestNameKanjiView.Text, info.lblSendingBankCodeView.Text,
                              info.lblSendingBranchNameKanaView.Text, info.lblAccountItemView.Text, info.lblBankAccountNumberView.Text})
                Assert.True(info.chkNewLine.Checked)
                Assert.False(info.chkEOF.Checked)

                ' A new frmMain rebuilds the profile from the ini file and marks its page Saved.
                form.Dispose()
                Dim again As New frmMain()
                again.Show()
                Dim page = Pages(again)(0)
                Assert.Equal({"本社", "1234567890", "当座預金"}, {page.txtTabPageName.Text, page.txtPaidRequestCode.Text, page.cmbAccountItem.Text})
                Assert.True(page.Saved)
                again.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyFieldAndANonDigitCode()
        Dim form = StartMain()
        ' An empty code is refused before anything is written: no ini file exists and both tab
        ' titles keep their * mark.
        SaveProfile(form, 0, "本社", code:="")
        Run(Sub()
                Assert.Equal("振込依頼人情報に未入力項目があります。" & vbCrLf & "値を入力してください。", Messages.Last())
                Assert.False(File.Exists(IniPath))
                Assert.Equal("*依頼人情報１", form.tbPaidRequestInfo.TabPages(0).Text)
                Assert.Equal("*振込依頼人情報設定", form.TabPage2.Text)
            End Sub)
        ' A code with a letter is refused with its own message, again without creating the ini
        ' file.
        SaveProfile(form, 0, "本社", code:="12A")
        Run(Sub()
                Assert.Equal("振込依頼人コードは半角数字以外を入力できません。", Messages.Last())
                Assert.False(File.Exists(IniPath))
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub PaidVersionAddsAndDeletesProfilesAndRenumbersTheirSections()
        Dim form = StartMain()
        Run(Sub()
                ' The add button stays hidden until initAuth runs with payAuth on.
                Assert.False(form.btnTabAdd.Visible)
                form.payAuth = True
                Member(form, "initAuth")
            End Sub)
        SaveProfile(form, 0, "本社")
        Run(Sub()
                form.btnTabAdd.PerformClick()
                Assert.Equal("*依頼人情報２", form.tbPaidRequestInfo.TabPages(1).Text)
                ' A further add is refused while tab 2 is unsaved, so the count stays 2.
                form.btnTabAdd.PerformClick()
                Assert.Equal("依頼人情報２が保存されていない為、追加できません。", Messages.Last())
                Assert.Equal(2, form.tbPaidRequestInfo.TabCount)
            End Sub)
        SaveProfile(form, 1, "支店A", code:="1111111111")
        Run(Sub() form.btnTabAdd.PerformClick())
        SaveProfile(form, 2, "支店B", code:="2222222222")
        Run(Sub()
                form.tbPaidRequestInfo.SelectedIndex = 1
                ' Deleting the middle of three profiles asks first, then renumbers: the last page
                ' becomes index 1 and its values move into PAID_REQUEST_1 and OPTION_1.
                Pages(form)(1).btnTabDel.PerformClick()
                Assert.Equal("選択されたタブを削除してもよろしいですか？", Messages(Messages.Count - 2))
                Assert.Equal("振込依頼人情報を削除しました。", Messages.Last())
                Assert.Equal({"本社", "支店B"}, form.tbPaidRequestInfo.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
                Assert.Equal(1, Pages(form)(1).Index)
                Assert.Equal("支店B", Ini("PAID_REQUEST_1", "PAID_REQUEST_TITLE"))
                Assert.Equal("2222222222", Ini("PAID_REQUEST_1", "PAID_REQUEST_CODE"))
                Assert.Equal("1", Ini("OPTION_1", "CHECK_CRLF"))
                ' Section 2 is emptied and the OPTION_2 header leaves the file, so a new start
                ' shows two profiles on both tab controls.
                Assert.Equal("", Ini("PAID_REQUEST_2", "PAID_REQUEST_TITLE"))
                Assert.DoesNotContain("[OPTION_2]", File.ReadAllText(IniPath))
                Dim again As New frmMain()
                again.Show()
                Assert.Equal({"本社", "支店B"}, again.tbPaidRequestInfo.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
                Assert.Equal({"本社", "支店B"}, again.TabCtrlPaidRequestInfo.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
                again.Dispose()

                ' With No queued the delete is cancelled; the next click finds no answer queued
                ' and removes the tab, leaving one.
                Answers.Enqueue(DialogResult.No)
                form.tbPaidRequestInfo.SelectedIndex = 0
                form.tbPaidRequestInfo.SelectedIndex = 1
                Pages(form)(1).btnTabDel.PerformClick()
                Assert.Equal(2, form.tbPaidRequestInfo.TabCount)
                Pages(form)(1).btnTabDel.PerformClick()
                Assert.Equal(1, form.tbPaidRequestInfo.TabCount)
                ' The last profile cannot be deleted, and its PAID_REQUEST section stays as it
                ' was.
                Pages(form)(0).btnTabDel.PerformClick()
                Assert.Equal("これ以上削除はできません。", Messages.Last())
                Assert.Equal("本社", Ini("PAID_REQUEST", "PAID_REQUEST_TITLE"))
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub OutputsWarnWhenTheSelectedProfileLacksAValue()
        Dim form = StartMain()
        SaveProfile(form, 0, "本社")
        Run(Sub()
                ' The bank kana name is cleared straight in zengin.ini, and the main tab then
                ' hides that value's label.
                clsIniUtil.PutIni("PAID_REQUEST", "SENDING_BANK_NAME_KANA", "", "zengin.ini")
                form.TabControl.SelectedTab = form.TabPage1
                Dim info = CType(form.TabCtrlPaidRequestInfo.TabPages(0).Controls(0), ucTabPageInfo)
                Assert.False(info.lblSendingBankNameKanaView.Visible)
                ChooseWorkbook(form)
                form.btnDataRead.PerformClick()
                form.lblMatchDateView.Text = "2026/12/16"
                For Each output In {form.btnAllBankFormatOutput, form.btnPaidRequestOutput}
                    ' Each refused output moves the window to tab index 1, so the main tab is
                    ' selected again before every click.
                    form.TabControl.SelectedTab = form.TabPage1
                    output.PerformClick()
                    Assert.Equal("振込依頼人情報に未入力項目があります。" & vbNewLine & "振込依頼人情報設定タブで入力してください。", Messages.Last())
                    Assert.Equal(1, form.TabControl.SelectedIndex)
                Next
            End Sub)
        Finish(form)
    End Sub

End Class
