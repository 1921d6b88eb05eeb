Imports System.Text
Imports iTextSharp.text.pdf

''' <summary>
''' The transfer file and the transfer request PDF, from the window.
''' </summary>
Public Class OutputTests

    ''' <summary>
    ''' Records are fixed in bytes, not characters, so the file is decoded and measured in
    ''' Shift_JIS, where each half-width kana is one byte.
    ''' </summary>
    Private Shared ReadOnly ShiftJis As Encoding = Encoding.GetEncoding("shift_jis")

    ''' <summary>
    ''' A saved profile, the workbook's sheet read (invalid rows accepted) and a working day.
    ''' </summary>
    Private Shared Function ReadyToOutput(Optional ByVal sheet As Integer = 0, Optional ByVal newLine As Boolean = True) As frmMain
        Dim form = StartMain()
        ' The profile is saved before the workbook is read, and newLine is passed on so a caller
        ' can have the file written without CRLF.
        SaveProfile(form, 0, "本社", newLine:=newLine)
        Run(Sub()
                form.TabControl.SelectedTab = form.TabPage1
                ChooseWorkbook(form)
                form.cmbWorksheet.SelectedIndex = sheet
                Answers.Enqueue(DialogResult.Yes)
                form.btnDataRead.PerformClick()
                ' The date is set straight on its label to a bank working day, so neither output
                ' button is refused.
                form.lblMatchDateView.Text = "2026/12/16"
                FileName = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
            End Sub)
        Return form
    End Function

    <Fact>
    Public Sub TransferFileHasHeaderDataTrailerAndEndRecords()
        Dim form = ReadyToOutput()
        Run(Sub()
                form.btnAllBankFormatOutput.PerformClick()
                Assert.Equal("全銀フォーマット出力が完了しました。", Messages.Last())
                Dim bytes = File.ReadAllBytes(FileName)
                ' The file ends with CRLF, so the split gives six records and an empty seventh
                ' piece.
                Dim records = ShiftJis.GetString(bytes).Split({vbCrLf}, StringSplitOptions.None)
                Assert.Equal(7, records.Length)
                Assert.Equal("", records(6))
                Assert.All(records.Take(6), Sub(r) Assert.Equal(120, ShiftJis.GetByteCount(r)))
                ' Header widths sum to 120: 1 + class 11 + 1 + 10-digit code + 40 name + 4 month
                ' and day + 4 bank + 15 + 3 branch + 15 + 1 account item + 7 account + 17 spaces.
                Assert.Equal("1110" & "1234567890" & "ｶ2 ｼﾔ".PadRight(40) & "1216" & "0001" & "ﾐｽﾞﾎ".PadRight(15) & "123" & "ﾎﾝﾃﾝ".PadRight(15) & "2" & "7654321" & Space(17), records(0))
                ' Data fields sum to 120 the same way, which puts the payee name at byte 50, the
                ' 10-digit amount and one new-code digit at 80, and 9 spaces from 111.
                Assert.Equal("2" & "0001" & "ﾐｽﾞﾎ".PadRight(15) & "001" & "ﾄｳｷﾖｳ".PadRight(15) & Space(4) & "1" & "1234567" & "ﾔﾏﾀﾞ ﾀﾛｳ".PadRight(30) &
                             "0000150000" & "0" & "0000000000" & "0000000000" & Space(9), records(1))
                Assert.Equal("ｽｽﾞｷ ﾊﾅｺ".PadRight(30), records(2).Substring(50, 30))
                Assert.Equal("00000123450", records(3).Substring(80, 11))
                ' The trailer carries the count in 6 digits (3) and the total in 12 digits
                ' (164,845): 150,000 + 12,345 + 2,500 from the valid rows.
                Assert.Equal("8" & "000003" & "000000164845" & Space(101), records(4))
                Assert.Equal("9" & Space(119), records(5))
                Assert.Equal(FileName, Ini("OUTPUT", "ZENGIN_FILE_NAME"))
                ' The class code written at the start of the header is also kept under
                ' PAID_REQUEST/PAID_CLASS.
                Assert.Equal("11", Ini("PAID_REQUEST", "PAID_CLASS"))
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub OptionsGiveOneLineWithEofAndAZeroFilledTrailer()
        Dim form = ReadyToOutput(newLine:=False)
        ' Saving the same first profile again returns its page, whose two options are switched on
        ' and saved before output.
        Dim page = SaveProfile(form, 0, "本社", newLine:=False)
        Run(Sub()
                page.chkEOF.Checked = True
                page.chkZeroFill.Checked = True
                page.btnTabSave.PerformClick()
                form.TabControl.SelectedTab = form.TabPage1
                form.btnAllBankFormatOutput.PerformClick()
                Dim text = ShiftJis.GetString(File.ReadAllBytes(FileName))
                ' Without CRLF the six 120-byte records run together, followed by one EOF
                ' character 0x1A: 721 characters.
                Assert.Equal(6 * 120 + 1, text.Length)
                Assert.Equal(ChrW(&H1A), text.Last())
                ' Zero fill turns the 36 characters after count and total into zeros: 19 + 36 + 65
                ' = 120, and the trailer, the fifth record, starts at 4 × 120.
                Assert.Equal("8000003000000164845" & New String("0"c, 36) & Space(65), text.Substring(4 * 120, 120))
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub HolidaysAndWeekendsAreRefusedForBothOutputs()
        Dim form = ReadyToOutput()
        Run(Sub()
                For Each day In {"2027/01/01", "2026/12/19"}
                    form.lblMatchDateView.Text = day
                    For Each output In {form.btnAllBankFormatOutput, form.btnPaidRequestOutput}
                        ' Messages are cleared before each click so the assert sees only that
                        ' click's refusal, for each date and each button.
                        Messages.Clear()
                        output.PerformClick()
                        Assert.Equal({"銀行営業日ではありません。" & vbCrLf & "振込日を変更してください。"}, Messages)
                    Next
                Next
                Assert.False(File.Exists(FileName))
                Assert.Equal("", Ini("PAID_REQUEST", "PAID_CLASS"))
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub GeneralTransferWritesItsDivisionInTheDataRecords()
        Dim form = ReadyToOutput()
        Run(Sub()
                ' payAuth with initAuth brings in the division combo, which is enabled only after
                ' class index 2 is chosen.
                form.payAuth = True
                Member(form, "initAuth")
                Assert.False(form.cmbDivision.Enabled)
                form.cmbClass.SelectedIndex = 2
                Assert.True(form.cmbDivision.Enabled)
                form.cmbDivision.SelectedIndex = 1
                Answers.Enqueue(DialogResult.Yes)
                form.btnDataRead.PerformClick()
                form.btnAllBankFormatOutput.PerformClick()
                Dim records = ShiftJis.GetString(File.ReadAllBytes(FileName)).Split({vbCrLf}, StringSplitOptions.None)
                ' Class 2 with division 1 writes 21 after the header's leading 1, and 7 at byte
                ' 111 of each of the three data records, before 8 spaces.
                Assert.Equal("121", records(0).Substring(0, 3))
                Assert.All(records.Skip(1).Take(3), Sub(r) Assert.Equal("7" & Space(8), r.Substring(111)))
                Assert.Equal("21", Ini("PAID_REQUEST", "PAID_CLASS"))
            End Sub)
        Finish(form)
    End Sub

    <Fact>
    Public Sub TransferRequestPdfHasTwentyRowsAPageAndTotalsOnTheLast()
        ' Sheet index 2 holds 21 valid rows, so at twenty rows a page the request PDF needs two
        ' pages.
        Dim form = ReadyToOutput(sheet:=2)
        Run(Sub()
                Assert.Equal("21", form.lblTotalCountView.Text)
                ' The PDF is written under a fixed name in the working directory; deleting it
                ' first lets Exists show this click wrote it.
                File.Delete("振込依頼書.pdf")
                form.btnPaidRequestOutput.PerformClick()
                Assert.True(File.Exists("振込依頼書.pdf"))
                Assert.Equal(2, New PdfReader("振込依頼書.pdf").NumberOfPages)
                Assert.Equal("11", Ini("PAID_REQUEST", "PAID_CLASS"))
                ' no PDF application on these machines: the program says so, and the file stays
                Assert.StartsWith("エラー！！" & vbNewLine & "PDFファイルを表示するアプリケーションがありません。", Messages.Last())
            End Sub)
        Dim pages = PdfText("振込依頼書.pdf")
        ' Each row carries the counted label: 20 on page one and the remaining 1 on page two,
        ' which alone holds the requester's name and the grand totals.
        Assert.Equal(20, CountOf(pages(0), "ｳｹﾄﾘﾆﾝ"))
        Assert.Equal(1, CountOf(pages(1), "ｳｹﾄﾘﾆﾝ"))
        Assert.Contains("本社株式会社", pages(1))
        Assert.DoesNotContain("総合計", pages(0))
        Assert.Contains("総合計件数：21件", pages(1))
        Assert.Contains("総合計金額：231,000 円", pages(1))
        Assert.DoesNotContain("ﾌｾｲ", String.Join("", pages))
        Finish(form)
    End Sub

    ''' <summary>
    ''' Counts non-overlapping occurrences from the characters removed: a 6-character word found 20
    ''' times shortens the text by 120, and 120 \ 6 = 20.
    ''' </summary>
    Private Shared Function CountOf(ByVal text As String, ByVal word As String) As Integer
        Return (text.Length - text.Replace(word, "").Length) \ word.Length
    End Function

    ''' <summary>
    ''' Each page's text, by poppler's pdftotext.
    ''' </summary>
    Private Shared Function PdfText(ByVal pdf As String) As String()
        Dim info As New ProcessStartInfo("pdftotext", "-enc UTF-8 """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Encoding.UTF8}
        Using process = System.Diagnostics.Process.Start(info)
            ' pdftotext ends each page with a form feed, character 12, so after the split index 0
            ' is page one and index 1 page two.
            Return process.StandardOutput.ReadToEnd().Split(ChrW(12))
        End Using
    End Function

End Class
