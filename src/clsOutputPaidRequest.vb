' Builds a landscape A4 transfer-request PDF from one requester record and a list of
' receiving-account rows, then opens it with whatever program the system associates with .pdf
' files. outputPaidRequest drops rows flagged as errors, calls createPDF, and then starts the
' saved file. createPDF splits the rows into pages of PDF_DISP_COUNT and, for each page, calls the
' header, body and footer writers in that order. The four fonts made in the constructor are shared
' by all writers. A running money total passed by reference through createPDFDocumentBody lets the
' last page print the grand total of every page.
Imports System.Windows.Forms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

Public Class clsOutputPaidRequest
    ''' <summary>
    ''' All four fonts use the same embedded Japanese CID font and differ only in size and style, so
    ''' every writer below depends on the constructor having succeeded.
    ''' </summary>
    Dim font_title_big As Font
    Dim font_title As Font
    Dim font_head As Font
    Dim font_normal As Font

    Public Sub New()
        Try
            ' Registers the iTextAsian resource assembly so CreateFont can find the
            ' HeiseiKakuGo-W5 font and the UniJIS-UCS2-H encoding by name; the CreateFont calls
            ' below depend on it.
            pdf.BaseFont.AddToResourceSearch("iTextAsian.dll")
            ' Sizes are 14 bold italic for the page title, 10 bold italic for table headings and
            ' the signature line, 9 bold italic for the creation date, and 10 plain for cell text.
            font_title_big = New Font(pdf.BaseFont.CreateFont("HeiseiKakuGo-W5", "UniJIS-UCS2-H", BaseFont.EMBEDDED), 14, Font.BOLDITALIC)
            font_title = New Font(pdf.BaseFont.CreateFont("HeiseiKakuGo-W5", "UniJIS-UCS2-H", BaseFont.EMBEDDED), 10, Font.BOLDITALIC)
            font_head = New Font(pdf.BaseFont.CreateFont("HeiseiKakuGo-W5", "UniJIS-UCS2-H", BaseFont.EMBEDDED), 9, Font.BOLDITALIC)
            font_normal = New Font(pdf.BaseFont.CreateFont("HeiseiKakuGo-W5", "UniJIS-UCS2-H", BaseFont.EMBEDDED), 10)
        Catch ex As Exception
            ' Failures are logged and rethrown, so a caller never receives an instance with
            ' missing fonts.
            clsWriteLog.WriteLog("clsOutputPaidRequest.New")
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 振込依頼書を出力する
    ''' </summary>
    ''' <param name="paidRequest">振込依頼人情報</param>
    ''' <param name="receivingDataList">口座一覧情報</param>
    Public Sub outputPaidRequest(ByVal paidRequest As clsConstantUtil.paidRequest, ByVal receivingDataList As List(Of clsConstantUtil.receivingData))
        ' The filtered list replaces the argument, so page counts, row indexes and the grand-total
        ' count below see only rows whose isErrorFlg is False.
        Try
            '使わないレコードを除外する
            receivingDataList = exclusionErrorLine(receivingDataList)

            ' The relative name places the PDF in the process's current directory, and each run
            ' replaces the previous file.
            Dim savePdfPath As String = "振込依頼書.pdf"
            createPDF(paidRequest, receivingDataList, savePdfPath)
            '作成したPDFを開く
            Dim psInfo As New System.Diagnostics.ProcessStartInfo()
            Dim pdfProcess As New System.Diagnostics.Process()
            psInfo.CreateNoWindow = False
            psInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
            ' Starting the PDF path itself rather than a program relies on the shell's file
            ' association; when none exists, Process.Start throws the Win32Exception handled
            ' below.
            psInfo.FileName = savePdfPath

            pdfProcess.StartInfo = psInfo

            ' Start returns False when no new process is started, for example when an already
            ' running viewer takes the file, so this message can appear even though the PDF is
            ' shown.
            If pdfProcess.Start() = False Then
                MessageBox.Show("起動に失敗しました。", "エラー", MessageBoxButtons.OK)
            End If
        Catch ex As System.ComponentModel.Win32Exception
            ' Only this handler shows the file-association message; other failures, including
            ' those rethrown by createPDF, fall to the next handler and show the exception text.
            clsWriteLog.WriteLog("clsOutputPaidRequest.outputPaidRequest")
            MsgBox("エラー！！" + vbNewLine + "PDFファイルを表示するアプリケーションがありません。" + vbNewLine + _
                   "「.pdf」ファイルとアプリケーションの関連付けを行ってください")
        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputPaidRequest.outputPaidRequest", ex)
            MsgBox("エラー！！" + vbNewLine + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' 振込依頼書作成処理
    ''' </summary>
    Public Sub createPDF(ByVal paidRequest As clsConstantUtil.paidRequest, ByVal receivingDataList As List(Of clsConstantUtil.receivingData), ByRef FilePath As String)
        Dim fs As FileStream = Nothing
        ' The document is A4 turned to landscape with 5-point side margins and no top or bottom
        ' margin; the footer's fixed coordinates are placed on this page size.
        Try
            'A4サイズの設定
            'Rotate:横設定
            Dim doc As New Document(PageSize.A4.Rotate(), 5, 5, 0, 0)
            ' FileMode.Create truncates an existing file, so if the file is still held open by
            ' another process this throws and the error reaches the caller's message box.
            fs = New FileStream(FilePath, FileMode.Create)
            Dim writer As PdfWriter = PdfWriter.GetInstance(doc, fs)
            Dim currentPage As Integer = 1
            ' Example with PDF_DISP_COUNT of 20: 20 rows give Truncate(19.9/20)+1 = 1 page, 21
            ' rows give Truncate(20.9/20)+1 = 2 pages, and 40 rows give Truncate(39.9/20)+1 = 2
            ' pages, so the 0.1 keeps an exact multiple from adding a blank page.
            Dim maxPage As Integer = CInt(Math.Truncate((receivingDataList.Count - 0.1) / clsConstantUtil.PDF_DISP_COUNT) + 1) '1ページに書き込める行数(20)で切り上げする(0-0.9=-0.1行の時、0.9行のとき補正)
            Dim loopStartIndex As Integer = 0
            Dim loopEndIndex As Integer = 0
            Dim isLastPageFlg As Boolean = False
            ' currentMoney is passed by reference into every body call and is never reset between
            ' pages, so it holds the sum of all rows written so far.
            Dim currentMoney As Long = 0
            'ドキュメントオープン
            doc.Open()
            Dim directContent As PdfContentByte = writer.DirectContent

            '1ページずつ書く
            For i As Integer = 1 To maxPage
                ' Page i starts at row (i-1)*PDF_DISP_COUNT; with 25 rows and 20 per page, page 1
                ' gets start 0 and end 20, and page 2 gets start 20 and end 24 after the clamp
                ' below.
                loopStartIndex = i * clsConstantUtil.PDF_DISP_COUNT - clsConstantUtil.PDF_DISP_COUNT
                loopEndIndex = i * clsConstantUtil.PDF_DISP_COUNT
                ' The clamp matters only on a short last page; on a full page the end index is one
                ' past the page, and the body's own loop bound of start+PDF_DISP_COUNT-1 stops it
                ' there instead.
                If loopEndIndex > receivingDataList.Count Then
                    loopEndIndex = receivingDataList.Count - 1
                End If
                'ページヘッダ部分
                createPDFDocumentHeader(doc, paidRequest, receivingDataList)

                '最終ページ判定
                If i = maxPage Then
                    ' Only the final page gets the flag, so only it prints the grand-total row.
                    isLastPageFlg = True
                End If
                'ページボディー部分
                createPDFDocumentBody(doc, paidRequest, receivingDataList, loopStartIndex, loopEndIndex, isLastPageFlg, currentMoney)

                'ページフッター部分
                createPDFDocumentFooter(doc, currentPage, maxPage, directContent)
                ' The footer has already been drawn through DirectContent onto the current page
                ' before NewPage moves on, so each page carries its own number.
                currentPage += 1
                'ページ切り替え
                doc.NewPage()
            Next
            'ドキュメントクローズ
            doc.Close()
            ' The document is closed first so iText writes its remaining page content before the
            ' writer and the stream are closed.
            writer.Close()
            fs.Close()
        Catch ex As Exception
            ' The file is released, so a later attempt can write it again.
            If Not fs Is Nothing Then
                fs.Close()
            End If
            clsWriteLog.WriteLog("clsOutputPaidRequest.createPDF")
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' ヘッダー部分の書き込み
    ''' </summary>
    ''' <param name="doc">分割した文章</param>
    ''' <param name="paidRequest">ヘッダーに載せる情報</param>
    Public Sub createPDFDocumentHeader(ByRef doc As Document, ByVal paidRequest As clsConstantUtil.paidRequest, ByVal receivingDataList As List(Of clsConstantUtil.receivingData))
        Try
            '振込依頼種別設定
            Dim requestClass As String
            ' The class yields the title prefix: 給与 or 賞与 for those two classes and 総合 for any
            ' other value, giving titles such as 給与振込依頼書.
            If (paidRequest.strClass = clsConstantUtil.paidClass.給与振込) Then
                requestClass = "給与"
            ElseIf (paidRequest.strClass = clsConstantUtil.paidClass.賞与振込) Then
                requestClass = "賞与"
            Else
                requestClass = "総合"
            End If
            'タイトル文字の作成
            Dim titleParagraph As New Paragraph()
            titleParagraph.Add(New Phrase(requestClass + "振込依頼書", font_title_big))
            titleParagraph.Alignment = Element.ALIGN_CENTER
            titleParagraph.Leading = 40 'PDFの構文で文字間隔指定
            'タイトル書込
            doc.Add(titleParagraph)
            '日付作成
            Dim createDate As Date = Now
            Dim dayParagraph As New Paragraph()
            dayParagraph.Add(New Paragraph(createDate.ToString("yyyy/MM/dd") & " 作成　　　　", font_head))
            dayParagraph.Alignment = Element.ALIGN_RIGHT
            dayParagraph.Leading = 20 'PDFの構文で文字間隔指定
            dayParagraph.SpacingAfter = 15 'PDFの構文で文字と文字の間で行を空ける
            '作成日書込
            doc.Add(dayParagraph)

            ' Four columns with relative widths 20:20:30:20 hold the eight header fields as two
            ' rows of four, and cells fill left to right, so the add order decides where each
            ' field lands.
            Dim table As New PdfPTable(4)
            table.DefaultCell.PaddingTop = 20
            table.DefaultCell.Padding = 1
            'テーブルの横幅をセット
            table.WidthPercentage = 90
            table.DefaultCell.BorderColor = BaseColor.WHITE
            table.SetWidths({20, 20, 30, 20})

            'それぞれの項目数だけセルを作成
            Dim matchDate As Date = Convert.ToDateTime(paidRequest.strMatchDateView)
            Dim jp As New System.Globalization.CultureInfo("ja-JP")
            '日本の和暦にセット
            jp.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
            Dim cell1 As New PdfPCell(New Paragraph("指定日：" & matchDate.ToString("ggyy年MM月dd日", jp), font_normal))
            cell1.HorizontalAlignment = Element.ALIGN_LEFT
            cell1.BorderColor = BaseColor.WHITE
            table.AddCell(cell1)

            ' This second mapping uses the same three-way split but gives the full class names for
            ' the 種別 cell.
            If (paidRequest.strClass = clsConstantUtil.paidClass.給与振込) Then
                requestClass = "給与振込"
            ElseIf (paidRequest.strClass = clsConstantUtil.paidClass.賞与振込) Then
                requestClass = "賞与振込"
            Else
                requestClass = "総合振込"
            End If
            Dim cell2 As New PdfPCell(New Paragraph("種別：" & requestClass, font_normal))
            cell2.HorizontalAlignment = Element.ALIGN_LEFT
            cell2.BorderColor = BaseColor.WHITE
            table.AddCell(cell2)

            Dim cell3 As New PdfPCell(New Paragraph("依頼人名：" & paidRequest.strPaidRequestNameKanji, font_normal))
            cell3.HorizontalAlignment = Element.ALIGN_LEFT
            cell3.BorderColor = BaseColor.WHITE
            table.AddCell(cell3)

            ' The requester code goes through clsTextUtil.AddZero with PAID_REQUEST_CODE_LENGTH,
            ' the same length constant the transfer-file header uses for this field.
            Dim cell4 As New PdfPCell(New Paragraph("委託者コード：" & clsTextUtil.AddZero(paidRequest.strPaidRequestCode, clsConstantUtil.PAID_REQUEST_CODE_LENGTH), font_normal))
            cell4.HorizontalAlignment = Element.ALIGN_LEFT
            cell4.BorderColor = BaseColor.WHITE
            table.AddCell(cell4)

            Dim cell5 As New PdfPCell(New Paragraph("依頼金融機関名：" & paidRequest.strSendingBankNameKanji, font_normal))
            cell5.HorizontalAlignment = Element.ALIGN_LEFT
            cell5.BorderColor = BaseColor.WHITE
            table.AddCell(cell5)

            Dim cell6 As New PdfPCell(New Paragraph("依頼店舗名：" & paidRequest.strSendingBranchNameKanji, font_normal))
            cell6.HorizontalAlignment = Element.ALIGN_LEFT
            cell6.BorderColor = BaseColor.WHITE
            table.AddCell(cell6)

            Dim kouza As String
            ' Only 当座預金 is tested, so any other account item value is shown as 普通預金.
            If (paidRequest.strAccountItem = clsConstantUtil.accountItem.当座預金) Then
                kouza = "当座預金"
            Else
                kouza = "普通預金"
            End If
            Dim cell7 As New PdfPCell(New Paragraph("契約口座：" & kouza & " " & clsTextUtil.AddZero(paidRequest.strBankAccountNumber, clsConstantUtil.BANK_ACCOUNT_NUMBER_LENGTH), font_normal))
            cell7.HorizontalAlignment = Element.ALIGN_LEFT
            cell7.BorderColor = BaseColor.WHITE
            table.AddCell(cell7)

            'まだ表にセルを追加
            Dim cell8 As New PdfPCell(New Paragraph("", font_normal))
            cell8.HorizontalAlignment = Element.ALIGN_LEFT
            cell8.BorderColor = BaseColor.WHITE
            ' The empty eighth cell completes the second row of four; iText does not draw a table
            ' row that is short of its column count.
            table.AddCell(cell8)

            '表と改行の書込
            doc.Add(table)
            '担当者の書き込み
            Dim personParagraph As New Paragraph()
            ' The requester's name is repeated right-aligned under the table, and the trailing
            ' full-width spaces pull it in from the margin.
            personParagraph.Add(New Phrase(paidRequest.strPaidRequestNameKanji + "　　　　", font_title))
            personParagraph.Alignment = Element.ALIGN_RIGHT
            personParagraph.Leading = 15 'PDFの構文で文字間隔指定
            personParagraph.SpacingAfter = 5 'PDFの構文で文字と文字の間で行を空ける
            '署名書込
            doc.Add(personParagraph)
        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputPaidRequest.createPDFDocumentHeader")
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one page's table: a heading row, one row per index from startPosition through
    ''' endPosition, and, on the last page, a total row. Each row's amount is added to iTotalMoney,
    ''' which the caller keeps across pages.
    ''' </summary>
    Public Sub createPDFDocumentBody(ByRef doc As Document, ByVal paidRequest As clsConstantUtil.paidRequest, ByVal receivingDataList As List(Of clsConstantUtil.receivingData), ByVal startPosition As Integer, ByVal endPosition As Integer, ByVal isLastPageFlg As Boolean, ByRef iTotalMoney As Long)
        Try
            'ボディ部分
            Dim table As New PdfPTable(6)
            table.DefaultCell.Padding = 1
            'テーブルの横幅をセット
            table.WidthPercentage = 90

            ' The relative widths 18:18:9:9:24:12 give the bank, branch, account type, account
            ' number, name and amount columns; the account heading below spans the two 9-wide
            ' columns.
            table.SetWidths({18, 18, 9, 9, 24, 12})

            '表のヘッダー部分
            Dim headerCell1 As New PdfPCell(New Paragraph("金融機関名", font_title))
            headerCell1.HorizontalAlignment = Element.ALIGN_CENTER
            headerCell1.BorderWidth = 1
            table.AddCell(headerCell1)

            Dim cell8 As New PdfPCell(New Paragraph("店舗名", font_title))
            cell8.HorizontalAlignment = Element.ALIGN_CENTER
            cell8.BorderWidth = 1
            table.AddCell(cell8)

            Dim cell9 As New PdfPCell(New Paragraph("預金種目・口座番号", font_title))
            cell9.HorizontalAlignment = Element.ALIGN_CENTER
            cell9.Colspan = 2
            cell9.BorderWidth = 1
            table.AddCell(cell9)

            Dim nameHeaderText As String
            ' Only 総合振込 labels the name column 振込先名; every other class uses 預金者名.
            If (paidRequest.strClass = clsConstantUtil.paidClass.総合振込) Then
                nameHeaderText = "振込先名"
            Else
                nameHeaderText = "預金者名"
            End If
            Dim cell11 As New PdfPCell(New Paragraph(nameHeaderText, font_title))
            cell11.HorizontalAlignment = Element.ALIGN_CENTER
            cell11.BorderWidth = 1
            table.AddCell(cell11)

            Dim cell12 As New PdfPCell(New Paragraph("振込金額", font_title))
            cell12.HorizontalAlignment = Element.ALIGN_CENTER
            cell12.BorderWidth = 1
            table.AddCell(cell12)

            Dim cell13 As New PdfPCell()
            Dim cell14 As New PdfPCell()
            Dim cell15 As New PdfPCell()
            Dim cell16 As New PdfPCell()
            Dim cell17 As New PdfPCell()
            Dim cell18 As New PdfPCell()

            ' The loop runs PDF_DISP_COUNT times from startPosition, and the endPosition check
            ' skips indexes past the last row on a short final page.
            For i As Integer = startPosition To startPosition + clsConstantUtil.PDF_DISP_COUNT - 1
                If (i <= endPosition) Then
                    Dim kouzaSyumoku As String
                    ' The account item code is compared with each ACCOUNT_ITEM value converted to
                    ' text, because the row stores it as a string.
                    If (receivingDataList(i).strAccountItem = Convert.ToString(clsConstantUtil.ACCOUNT_ITEM.SAVINGS_ACCOUNT)) Then
                        kouzaSyumoku = "普通預金"
                    ElseIf (receivingDataList(i).strAccountItem = Convert.ToString(clsConstantUtil.ACCOUNT_ITEM.CURRENT_ACCOUNT)) Then
                        kouzaSyumoku = "当座預金"
                    ElseIf (receivingDataList(i).strAccountItem = Convert.ToString(clsConstantUtil.ACCOUNT_ITEM.DEPOSITS)) Then
                        kouzaSyumoku = "貯蓄預金"
                    ElseIf (receivingDataList(i).strAccountItem = Convert.ToString(clsConstantUtil.ACCOUNT_ITEM.OTHER)) Then
                        kouzaSyumoku = "その他"
                    End If

                    '表ボディ部分
                    cell13.AddElement(New Paragraph("   " & receivingDataList(i).strReceivingBankCode & "  " & receivingDataList(i).strReceivingBankName, font_normal))

                    cell14.AddElement(New Paragraph("   " & receivingDataList(i).strReceivingBranchCode & "  " & receivingDataList(i).strReceivingBranchName, font_normal))

                    cell15.AddElement(New Paragraph(kouzaSyumoku, font_normal))

                    cell16.AddElement(New Paragraph(receivingDataList(i).strBankAccountNumber, font_normal))

                    cell17.AddElement(New Paragraph("  " & receivingDataList(i).strReceivingName, font_normal))

                    ' '#,#' inserts thousands separators, so 1234567 becomes 1,234,567, and the
                    ' trailing space keeps the digits off the right border.
                    cell18 = New PdfPCell(New Paragraph(Format(Convert.ToInt32(receivingDataList(i).strPaidMoney), "#,#") + " ", font_normal))

                    cell15.HorizontalAlignment = Element.ALIGN_CENTER
                    cell16.HorizontalAlignment = Element.ALIGN_CENTER
                    cell18.HorizontalAlignment = Element.ALIGN_RIGHT
                    cell18.VerticalAlignment = Element.ALIGN_BOTTOM

                    ' Cells are added in column order, so these six calls fill exactly one table
                    ' row; fresh cells are then made so the next row's AddElement calls start
                    ' empty.
                    table.AddCell(cell13)
                    table.AddCell(cell14)
                    table.AddCell(cell15)
                    table.AddCell(cell16)
                    table.AddCell(cell17)
                    table.AddCell(cell18)

                    '次のセルを作る
                    cell13 = New PdfPCell()
                    cell14 = New PdfPCell()
                    cell15 = New PdfPCell()
                    cell16 = New PdfPCell()
                    cell17 = New PdfPCell()
                    cell18 = New PdfPCell()

                    ' The amount is parsed again as Int64 and added to the caller's running sum,
                    ' so earlier pages still count toward the total shown on the last page.
                    iTotalMoney += Convert.ToInt64(receivingDataList(i).strPaidMoney)

                End If

            Next
            '総件数のカンマ付けを行う
            Dim totalMoneyText As String
            ' Format with '#,#' renders zero as an empty string, so a zero total is converted
            ' directly so that 0 is printed.
            If (iTotalMoney = 0) Then
                totalMoneyText = Convert.ToString(iTotalMoney)
            Else
                totalMoneyText = Format(iTotalMoney, "#,#")
            End If

            ' The count printed is receivingDataList.Count, the whole filtered list rather than
            ' this page's rows. The amount is the running total, which is the full sum only once
            ' the last page has added its rows.
            If (isLastPageFlg) Then
                '請求金額の表示
                Dim totalCell As New PdfPCell(New Paragraph("総合計件数：" & Convert.ToString(receivingDataList.Count) _
                                                            & "件　　　　　総合計金額：" & totalMoneyText & " 円", font_title))
                totalCell.HorizontalAlignment = Element.ALIGN_CENTER
                ' A span of 6 makes the total cell fill the whole row across all columns.
                totalCell.Colspan = 6
                totalCell.BorderWidth = 1.5F
                table.AddCell(totalCell)
            End If
            '表と改行の書込
            doc.Add(table)
        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputPaidRequest.createPDFDocumentBody")
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' フッター部分の書き込み
    ''' </summary>
    Public Sub createPDFDocumentFooter(ByRef doc As Document, ByVal iCurrentPage As Integer, ByVal iMaxPage As Integer, ByVal pcb As PdfContentByte)
        Try
            'ページ数の書き込み
            pcb.BeginText()
            ' Text is placed straight onto the current page's content stream at x 400, y 30,
            ' measured in points from the lower-left corner, producing for example "2 / 3 ページ";
            ' doc is not used here.
            pcb.SetFontAndSize(font_normal.BaseFont, 10)
            pcb.SetTextMatrix(400, 30)
            pcb.ShowText(Convert.ToString(iCurrentPage) & " / " & Convert.ToString(iMaxPage) & " ページ")
            pcb.EndText()
        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputPaidRequest.createPDFDocumentFooter")
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 使わないレコードを除外する
    ''' </summary>
    Private Function exclusionErrorLine(ByVal receivingDataList As List(Of clsConstantUtil.receivingData)) As List(Of clsConstantUtil.receivingData)
        Try

            ' A new list is built, so the caller's list is left unchanged and the kept rows stay
            ' in their original order.
            Dim newReceivingDataList As New List(Of clsConstantUtil.receivingData)
            'エラーがない行のデータのみ取り出し
            For i As Integer = 0 To receivingDataList.Count - 1
                If (Not receivingDataList(i).isErrorFlg) Then
                    newReceivingDataList.Add(receivingDataList(i))
                End If
            Next
            Return newReceivingDataList

        Catch ex As Exception
            clsWriteLog.WriteLog("clsOutputPaidRequest.exclusionErrorLine")
            Throw ex
        End Try
    End Function

End Class
