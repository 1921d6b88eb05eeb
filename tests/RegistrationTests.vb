''' <summary>
''' Registration is refused here, and the paid parts open only behind payAuth.
''' </summary>
Public Class RegistrationTests

    ''' <summary>
    ''' The stored serial is written before frmMain loads, yet the form still starts unpaid: payAuth
    ''' stays False, the title has no paid suffix and cmbClass holds only two classes.
    ''' </summary>
    <Fact>
    Public Sub WrongEmptyAndStoredSerialsAreRefused()
        Dim form = StartMain(Sub() clsIniUtil.PutIni("SERIAL", "SERIAL_NO", "STORED-0001", "zengin.ini"))
        Run(Sub()
                Assert.False(form.payAuth)
                Assert.Equal("必札！振込人", form.Text)
                Assert.Equal(2, form.cmbClass.Items.Count)
                ' The ini is deleted after load, so a SERIAL_NO read afterwards can only come from
                ' a registration tried below; reading it back empty shows none was saved.
                File.Delete(IniPath)
                form.TabControl.SelectedTab = form.TabPage4
                ' A plausible serial, all zeros and empty text each get the same error message, so
                ' empty input takes the same path as a wrong serial.
                For Each serial In {"ABCD-1234-EFGH-5678", "0000000000000000", ""}
                    form.serialNoTxt.Text = serial
                    form.RegistButton.PerformClick()
                    Assert.Equal("認証番号に誤りがあります。", Messages.Last())
                Next
                Assert.False(form.payAuth)
                Assert.Equal("", Ini("SERIAL", "SERIAL_NO"))

                ' no browser on these machines: the link says so and the window stays
                form.registLink.GetType().GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.registLink, {New LinkLabelLinkClickedEventArgs(form.registLink.Links(0))})
                ' OnLinkClicked is protected, so reflection calls it as a click would. The failure
                ' is shown as a message box, and the form stays visible.
                Assert.StartsWith("エラー！！", Messages.Last())
                Assert.True(form.Visible)
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub PaidVersionShowsGeneralTransferDivisionAndAddButton()
        Dim form = StartMain()
        Run(Sub()
                Assert.False(form.cmbDivision.Visible)
                ' Setting payAuth alone changes nothing visible. initAuth must be called after it
                ' to add the paid suffix to the title, add 総合振込 as the last class, show
                ' cmbDivision and disable RegistButton.
                form.payAuth = True
                Member(form, "initAuth")
                Assert.Equal("必札！振込人 [有償版]", form.Text)
                Assert.Equal("総合振込", form.cmbClass.Items.Cast(Of KeyValuePair(Of Integer, String)).Last().Value)
                Assert.True(form.cmbDivision.Visible)
                Assert.False(form.RegistButton.Enabled)
                ' btnTabAdd is checked only after TabPage2 is selected, because a control on an
                ' unselected tab page reports Visible as False.
                form.TabControl.SelectedTab = form.TabPage2
                Assert.True(form.btnTabAdd.Visible)
            End Sub)
        Finish(form)
    End Sub

End Class
