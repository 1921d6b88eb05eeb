Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Opening a workbook, reading its rows, columns from headings and from the
''' selected cell, through frmMain and the Excel stand-in.
''' </summary>
Public Class ExcelTests

    ''' <summary>
    ''' Starts the main form and chooses the workbook inside Run, so each test that needs an open
    ''' but unread workbook begins here.
    ''' </summary>
    Private Shared Function OpenBook() As frmMain
        Dim form = StartMain()
        Run(Sub()
                ChooseWorkbook(form)
            End Sub)
        Return form
    End Function

    <Fact>
    Public Sub ChosenWorkbookListsItsSheetsAndIsReopenedAtTheNextStart()
        Dim form = OpenBook()
        Run(Sub()
                ' The combo lists the sheet names in the order the workbook holds them, taken from
                ' its key/value items, and the first sheet is selected.
                Assert.Equal({"振込", "見出し", "22件"}, form.cmbWorksheet.Items.Cast(Of KeyValuePair(Of Integer, String)).Select(Function(p) p.Value).ToArray())
                Assert.Equal(0, form.cmbWorksheet.SelectedIndex)
                ' The chosen path is kept under EXCEL/EXCEL_FILE_NAME, so the second frmMain shows
                ' that path and the same three sheets without choosing again.
                Assert.Equal(DataFile, Ini("EXCEL", "EXCEL_FILE_NAME"))
                form.Dispose()
                Dim again As New frmMain()
                again.Show()
                Assert.Equal(DataFile, again.lblExcelFilePathView.Text)
                Assert.Equal(3, again.cmbWorksheet.Items.Count)
                again.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub DataReadShowsRowsColoursInvalidCellsAndSumsValidRows()
        Dim form = OpenBook()
        Run(Sub()
                ' Yes is queued before the click, and the asserts below expect the read to go on
                ' past the invalid row; the No queued further down expects it to stop.
                Answers.Enqueue(DialogResult.Yes)
                form.btnDataRead.PerformClick()
                Dim grid = form.dgReceivingData
                ' The row headers carry sheet rows 2, 3, 4 and 6, so sheet row 5 yields no grid
                ' row, while row 4 stays in the grid although it is invalid.
                Assert.Equal(4, grid.Rows.Count)
                Assert.Equal({"2", "3", "4", "6"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.HeaderCell.Value)).ToArray())
                Assert.Equal("ﾐｽﾞﾎ", grid.Rows(1).Cells(1).Value)
                Assert.Equal("ｼﾝｼﾞﾕｸ", grid.Rows(1).Cells(3).Value)
                ' Short codes are left-padded with zeros: four digits for the bank, three for the
                ' branch, seven for the account.
                Assert.Equal({"0009", "005", "0000333"}, {grid.Rows(3).Cells(0).Value, grid.Rows(3).Cells(2).Value, grid.Rows(3).Cells(6).Value})
                Assert.Equal("普通預金", grid.Rows(0).Cells(5).Value)
                Assert.Equal("150,000", grid.Rows(0).Cells(8).Value)
                Dim errorColor As Color = Member(form, "errorColor")
                ' Colour is set per cell: on grid row 2 (sheet row 4) only the first cell takes
                ' the form's errorColor.
                Assert.Equal(errorColor, grid.Rows(2).Cells(0).Style.BackColor)
                Assert.NotEqual(errorColor, grid.Rows(2).Cells(1).Style.BackColor)
                ' Only the 3 valid rows of the 4 shown are counted and summed into 164,845.
                Assert.Equal("3", form.lblTotalCountView.Text)
                Assert.Equal("164,845", form.lblTotalMoneyView.Text)
                Assert.Contains("Excelファイルに不正なデータがあります。" & vbCrLf & "エラー行を無視して続行しますか？", Messages)
                Assert.True(form.btnAllBankFormatOutput.Enabled)
                Assert.True(form.btnPaidRequestOutput.Enabled)

                ' With No queued the read stops, output is disabled again and the last message
                ' asks for the workbook to be corrected and read again.
                Answers.Enqueue(DialogResult.No)
                form.btnDataRead.PerformClick()
                Assert.False(form.btnAllBankFormatOutput.Enabled)
                Assert.Equal("Excelを修正し、再度データ読込を行ってください。", Messages.Last())
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub DataReadWithoutWorkbookOrWithBadSettingsIsRefused()
        Dim form = StartMain()
        Run(Sub()
                form.btnDataRead.PerformClick()
                Assert.Equal("Excelファイルを選択してください。", Messages.Last())
                ' A text file named .xlsx is offered to the search button through FileName; the
                ' read fails and the message starts with the error prefix and a line break.
                FileName = Path.Combine(Path.GetTempPath(), "unreadable.xlsx")
                File.WriteAllText(FileName, "not a workbook")
                form.btnExcelFileSearch.PerformClick()
                Assert.StartsWith("エラー！！" & vbCrLf, Messages.Last())
                ChooseWorkbook(form)
                ' An empty amount column is a settings error: the form moves to TabPage3 and the
                ' grid stays empty.
                form.txtPaidMoney.Text = ""
                form.btnDataRead.PerformClick()
                Assert.Equal("Excelファイル設定の入力に誤りがあります。" & vbCrLf & "正しい値に修正してください。", Messages.Last())
                Assert.Same(form.TabPage3, form.TabControl.SelectedTab)
                Assert.Equal(0, form.dgReceivingData.Rows.Count)
                form.txtPaidMoney.Text = "H"
                ' 3,000,000,000 is above Int32.MaxValue (2,147,483,647), so the failed
                ' conversion's message names Int32; the amount column is reset to H first so only
                ' the start line is wrong.
                form.txtDataStartLine.Text = "3000000000"
                form.TabControl.SelectedTab = form.TabPage1
                form.btnDataRead.PerformClick()
                Assert.Contains("Int32", Messages.Last())
                Assert.False(form.btnAllBankFormatOutput.Enabled)
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub ItemButtonsFindTheirHeadingAboveTheStartLine()
        Dim form = OpenBook()
        Run(Sub()
                ' The second sheet has its headings above row 4; each item button writes the
                ' column letter of its heading there, or nothing when none matches, as for the new
                ' code.
                form.cmbWorksheet.SelectedIndex = 1
                form.txtDataStartLine.Text = "4"
                form.btnDataRead.PerformClick()
                form.TabControl.SelectedTab = form.TabPage3
                form.btnReceivingBankCode.PerformClick()
                form.btnPaidMoney.PerformClick()
                form.btnNewCode.PerformClick()
                Assert.Equal("C", form.txtReceivingBankCode.Text)
                Assert.Equal("J", form.txtPaidMoney.Text)
                Assert.Equal("", form.txtNewCode.Text)

                ' With data starting on row 1 there is no row above to search, so the button
                ' refuses and leaves the field empty.
                form.txtDataStartLine.Text = "1"
                form.btnReceivingBankName.PerformClick()
                Assert.Equal("データ開始行が1行目の場合は、この機能は使用できません。", Messages.Last())
                Assert.Equal("", form.txtReceivingBankName.Text)
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub InputAssistanceSetsTheColumnOfTheSelectedCell()
        Dim form = OpenBook()
        Run(Sub()
                Dim xlApp As Excel.Application = Member(form, "xlApp")
                ' Column 28 becomes letters by the stub's Address loop: (28 - 1) Mod 26 = 1 gives
                ' B, then 27 \ 26 = 1 gives A, so the paid money field reads AB.
                xlApp.Selection = xlApp.Cells(5, 28)
                form.TabControl.SelectedTab = form.TabPage3
                form.lstColumn.SelectedIndex = clsConstantUtil.EXCEL_SETTING.PAID_MONEY
                form.btnSetColumn.PerformClick()
                Assert.Equal("AB", form.txtPaidMoney.Text)
            End Sub)
        Finish(form)
    End Sub

End Class
