''' <summary>
''' Start, closing and the ini stand-in behind them.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub LoadFillsTheMainWindowFromZenginIni()
        ' PAID_REQUEST_TITLE is written before load and names the first page of both payer tab
        ' controls. With no serial, the classes are only 給与振込 and 賞与振込, the date label shows
        ' today, both output buttons start disabled, and no message box appears.
        Dim form = StartMain(Sub() clsIniUtil.PutIni("PAID_REQUEST", "PAID_REQUEST_TITLE", "本社", "zengin.ini"))
        Run(Sub()
                Assert.Equal("必札！振込人", form.Text)
                Assert.Equal(4, form.TabControl.TabCount)
                Assert.Equal({"給与振込", "賞与振込"}, form.cmbClass.Items.Cast(Of KeyValuePair(Of Integer, String)).Select(Function(p) p.Value).ToArray())
                Assert.Equal(Now.ToString("yyyy/MM/dd"), form.lblMatchDateView.Text)
                Assert.Equal("本社", form.TabCtrlPaidRequestInfo.TabPages(0).Text)
                Assert.Equal("本社", form.tbPaidRequestInfo.TabPages(0).Text)
                Assert.False(form.btnAllBankFormatOutput.Enabled)
                Assert.False(form.btnPaidRequestOutput.Enabled)
                Assert.Empty(Messages)
            End Sub)
        Finish(form)
    End Sub

End Class
