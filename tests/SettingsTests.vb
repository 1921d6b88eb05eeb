Imports System.Reflection

''' <summary>
''' The transfer date calendar, the Excel column settings and closing.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Calls a protected On… handler by reflection so a control event fires without real input. The
    ''' method must be a non-public instance method taking one argument; otherwise GetMethod returns
    ''' Nothing and the call throws.
    ''' </summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
    End Sub

    <Fact>
    Public Sub CalendarShowsPicksTheDateAndHidesOnAClickElsewhere()
        Dim form = StartMain()
        Run(Sub()
                Assert.False(form.calMatchDate.Visible)
                form.btnCalView.PerformClick()
                Assert.True(form.calMatchDate.Visible)
                ' SelectionStart is set before OnDateSelected is raised so the calendar and the
                ' event args agree. The label shows yyyy/MM/dd, so 2/3/2027 becomes 2027/02/03,
                ' and picking a date hides the calendar.
                form.calMatchDate.SelectionStart = #2/3/2027#
                Raise(form.calMatchDate, "OnDateSelected", New DateRangeEventArgs(#2/3/2027#, #2/3/2027#))
                Assert.Equal("2027/02/03", form.lblMatchDateView.Text)
                Assert.False(form.calMatchDate.Visible)

                form.btnCalView.PerformClick()
                ' A left mouse down on the grid, outside the calendar, hides the calendar again.
                Raise(form.dgReceivingData, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.False(form.calMatchDate.Visible)
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub ColumnSettingsAreNormalisedValidatedSavedAndReloaded()
        Dim form = StartMain()
        Run(Sub()
                form.TabControl.SelectedTab = form.TabPage3
                Assert.Equal("Excelファイル設定", form.TabPage3.Text)
                ' Full-width ａｂ is converted as it is typed to half-width upper-case AB, and any
                ' edit marks the tab title with a leading * until it is saved.
                form.txtReceivingBankCode.Text = "ａｂ"
                Assert.Equal("AB", form.txtReceivingBankCode.Text)
                Assert.Equal("*Excelファイル設定", form.TabPage3.Text)

                ' With an empty column the save is refused: a message is shown, the field gets
                ' errorColor, and no zengin.ini is written.
                form.txtPaidMoney.Text = ""
                form.btnExcelSetUpSave.PerformClick()
                Assert.Equal("Excelファイル設定の入力に誤りがあります。" & vbNewLine & "正しい値に修正してください。", Messages.Last())
                Assert.Equal(CType(Member(form, "errorColor"), Color), form.txtPaidMoney.BackColor)
                Assert.False(File.Exists(IniPath))

                ' Lower-case i is accepted and stored as I. The save also writes a start line of
                ' 2, resets the field to white and drops the * from the tab title.
                form.txtPaidMoney.Text = "i"
                form.btnExcelSetUpSave.PerformClick()
                Assert.Equal("Excelの設定を保存しました。", Messages.Last())
                Assert.Equal(Color.White, form.txtPaidMoney.BackColor)
                Assert.Equal("Excelファイル設定", form.TabPage3.Text)
                Assert.Equal({"AB", "I", "2"}, {Ini("EXCEL", "EXCEL_RECEIVING_BANK_CODE"), Ini("EXCEL", "EXCEL_PAID_MONEY"), Ini("EXCEL", "EXCEL_START_LINE")})

                ' The first form is disposed here rather than through Finish, and a fresh frmMain
                ' then shows that the saved values are read back on load.
                form.Dispose()
                Dim again As New frmMain()
                again.Show()
                Assert.Equal({"AB", "I"}, {again.txtReceivingBankCode.Text, again.txtPaidMoney.Text})
                again.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingAsksOnlyWhileSettingsAreUnsaved()
        Dim form = StartMain()
        Run(Sub()
                ' After a workbook is chosen and the start line is edited, closing asks first;
                ' answering No keeps the form open and visible.
                ChooseWorkbook(form)
                form.txtDataStartLine.Text = "3"
                Answers.Enqueue(DialogResult.No)
                form.btnEnd.PerformClick()
                Assert.Equal("保存していないデータがありますが、終了してもよろしいですか？", Messages.Last())
                Assert.False(form.IsDisposed)
                Assert.True(form.Visible)

                ' Saving the settings clears the unsaved state, so the next close asks nothing and
                ' hides the form.
                form.TabControl.SelectedTab = form.TabPage3
                form.btnExcelSetUpSave.PerformClick()
                Messages.Clear()
                form.TabControl.SelectedTab = form.TabPage1
                form.btnEnd.PerformClick()
                Assert.Empty(Messages)
                Assert.False(form.Visible)
            End Sub)
        Finish(form)
    End Sub

End Class
