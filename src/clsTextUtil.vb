''' <summary>
''' Provides shared string helpers: fixed-width zero and space padding, conversion between small and
''' large kana through index-aligned lookup tables, truncation, space trimming and a two-digit era
''' year. The String overload of AddZero delegates to the Long overload, and getWarekiYear pads its
''' result through AddZero. StrConv2 dispatches to ChangeSmallToLarge or ChangeLargeToSmall. Every
''' method logs its own name through clsWriteLog.WriteLog on any exception and then rethrows it, so
''' callers still see the failure.
''' </summary>
Public Class clsTextUtil

    ''' <summary>
    ''' 変換方向を定義している。
    ''' </summary>
    Public Enum ChangeType
        SmallToLarge
        LargeToSmall
    End Enum
    ''' <summary>
    ''' 半角カタカナの小文字
    ''' </summary>
    Public Shared KATAKANA_H_SMALL() As String = {"ｯ", "ｧ", "ｨ", "ｩ", "ｪ", "ｫ", "ｬ", "ｭ", "ｮ"}

    ''' <summary>
    ''' 全角カタカナの小文字
    ''' </summary>
    Public Shared KATAKANA_SMALL() As String = {"ッ", "ァ", "ィ", "ゥ", "ェ", "ォ", "ャ", "ュ", "ョ"}

    ''' <summary>
    ''' Entry i of each small table pairs with entry i of the large table of the same script. The
    ''' converters walk the tables by index, so all six arrays must keep the same length and order.
    ''' </summary>
    Public Shared HIRAGANA_SMALL() As String = {"っ", "ぁ", "ぃ", "ぅ", "ぇ", "ぉ", "ゃ", "ゅ", "ょ"}

    ''' <summary>
    ''' 半角カタカナの大文字
    ''' </summary>
    Public Shared KATAKANA_H_LARGE() As String = {"ﾂ", "ｱ", "ｲ", "ｳ", "ｴ", "ｵ", "ﾔ", "ﾕ", "ﾖ"}

    ''' <summary>
    ''' 全角カタカナの大文字
    ''' </summary>
    Public Shared KATAKANA_LARGE() As String = {"ツ", "ア", "イ", "ウ", "エ", "オ", "ヤ", "ユ", "ヨ"}

    Public Shared HIRAGANA_LARGE() As String = {"つ", "あ", "い", "う", "え", "お", "や", "ゆ", "よ"}


    ''' <summary>
    ''' 指定桁数ゼロ詰め
    ''' </summary>
    ''' <param name="code"></param>
    ''' <param name="figure"></param>
    Public Shared Function AddZero(ByVal code As Long, ByVal figure As Integer) As String
        Try
            Dim sb As New System.Text.StringBuilder
            Dim i As Integer = 0
            For i = 0 To figure - 1
                sb.Append("0")
            Next
            sb.Append(code.ToString())
            ' Prefixing figure zeros guarantees at least figure characters, and then the last
            ' figure are kept. Code 7 with figure 3 builds "0007" and returns "007". Code 12345
            ' with figure 3 returns "345", so longer numbers lose their leading digits. A negative
            ' figure makes the start index exceed the length, and Substring throws.
            Return sb.ToString().Substring(sb.Length - figure)
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.AddZero")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' ゼロ詰め補助
    ''' </summary>
    ''' <param name="code"></param>
    ''' <param name="figure"></param>
    Public Shared Function AddZero(ByVal code As String, ByVal figure As Integer) As String
        Try
            Dim temp As Long
            ' Only text that parses as a non-negative Long is padded. Negative numbers,
            ' non-numeric text and Nothing come back unchanged.
            If Long.TryParse(code, temp) Then
                If temp >= 0 Then
                    Return AddZero(temp, figure)
                Else
                    Return code
                End If
            Else
                Return code
            End If
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.AddZero")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 指定長さに合わせてスペースを追加。
    ''' </summary>
    ''' <param name="strChar"></param>
    ''' <param name="figure"></param>
    Public Shared Function AddSpace(ByVal strChar As String, ByVal figure As Integer) As String
        Try
            Dim sb As New System.Text.StringBuilder
            sb.Append(strChar)
            Dim i As Integer = 0
            For i = 0 To figure - 1
                sb.Append(" ")
            Next
            ' Appending figure spaces and then keeping the first figure characters both pads and
            ' truncates. "AB" with 4 gives "AB  ", and "ABCDE" with 3 gives "ABC".
            Return sb.ToString().Substring(0, figure)
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.AddSpace")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 文字列の大文字小文字変換
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="Conversion"></param>
    Public Shared Function StrConv2(ByVal str As String, ByVal Conversion As ChangeType) As String
        Try
            Dim sb As New System.Text.StringBuilder
            Select Case Conversion
                Case ChangeType.SmallToLarge
                    sb.Append(ChangeSmallToLarge(str))
                Case ChangeType.LargeToSmall
                    sb.Append(ChangeLargeToSmall(str))
                Case Else
                    ' Any value outside the two enum members yields an empty string.
                    sb.Length = 0
            End Select
            ' In both directions, the half-width prolonged sound mark becomes an ASCII hyphen
            ' after conversion.
            Return sb.ToString().Replace("ｰ", "-")
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.StrConv2")
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' カタカナ小文字を大文字にする。
    ''' </summary>
    ''' <param name="str"></param>
    Public Shared Function ChangeSmallToLarge(ByVal str As String) As String
        Try
            Dim sb As New System.Text.StringBuilder
            sb.Append(str)
            '半角の小文字→半角の大文字
            For i As Integer = 0 To KATAKANA_H_SMALL.GetLength(0) - 1
                ' Each pair replaces every occurrence in the whole string. The three scripts' sets
                ' do not overlap, so the order of the three loops does not change the result.
                sb = sb.Replace(KATAKANA_H_SMALL(i), KATAKANA_H_LARGE(i))
            Next
            '全角の小文字→全角の大文字
            For i As Integer = 0 To KATAKANA_SMALL.GetLength(0) - 1
                sb = sb.Replace(KATAKANA_SMALL(i), KATAKANA_LARGE(i))
            Next
            For i As Integer = 0 To HIRAGANA_SMALL.GetLength(0) - 1
                sb = sb.Replace(HIRAGANA_SMALL(i), HIRAGANA_LARGE(i))
            Next
            Return sb.ToString()
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.ChangeSmallToLarge")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' カタカナの大文字を小文字にする。
    ''' </summary>
    ''' <param name="str"></param>
    Public Shared Function ChangeLargeToSmall(ByVal str As String) As String
        Try
            Dim sb As New System.Text.StringBuilder
            sb.Append(str)
            '半角の大文字→半角の小文字
            For i As Integer = 0 To KATAKANA_H_SMALL.GetLength(0) - 1
                ' Every listed large kana becomes small wherever it appears, so "アイ" becomes "ァィ".
                ' The loop bound borrows the small table's length, which relies on the arrays
                ' matching.
                sb = sb.Replace(KATAKANA_H_LARGE(i), KATAKANA_H_SMALL(i))
            Next
            '全角の大文字→全角の小文字
            For i As Integer = 0 To KATAKANA_SMALL.GetLength(0) - 1
                sb = sb.Replace(KATAKANA_LARGE(i), KATAKANA_SMALL(i))
            Next
            For i As Integer = 0 To HIRAGANA_SMALL.GetLength(0) - 1
                sb = sb.Replace(HIRAGANA_LARGE(i), HIRAGANA_SMALL(i))
            Next
            Return sb.ToString()
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.ChangeLargeToSmall")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 長さを考慮した文字列を返す
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="length">長さ</param>
    Public Shared Function substringByLength(ByVal str As String, ByVal length As Integer) As String
        Try
            ' A null str throws and is logged. A negative length also throws, from Substring.
            If str.Length > length Then
                Return str.Substring(0, length)
            Else
                Return str
            End If
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.substringByLength")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 前後のスペースをトリムする
    ''' </summary>
    ''' <param name="str"></param>
    Public Shared Function trimSpace(ByVal str As String) As String
        Try
            Dim temp As String = str
            '末尾のスペース文字を取り除きます
            While temp.EndsWith(" ")
                temp = temp.Substring(0, temp.Length - 1)
            End While
            '先頭のスペース文字を取り除きます
            While temp.StartsWith(" ")
                temp = temp.Substring(1, temp.Length - 1)
            End While
            Return temp
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.trimSpace")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 和暦の年取得
    ''' </summary>
    ''' <param name="startYear">元号の始年</param>
    ''' <param name="year"></param>
    Public Shared Function getWarekiYear(ByVal startYear As String, ByVal year As Integer) As String
        Try
            ' The parse result is discarded. It only makes a non-integer startYear throw before
            ' the Double conversion below.
            Integer.Parse(startYear)
            Dim warekiBfyear As Integer = CInt(year - CDbl(startYear))

            If warekiBfyear < 0 Then
                Return Nothing
            Else
                ' The era year is the offset plus one, padded to two digits. A startYear of "100"
                ' with year 105 gives 6, returned as "06". Offsets of 99 or more keep only the
                ' last two digits, because AddZero truncates.
                Return AddZero(CLng(warekiBfyear + 1), 2)
            End If
        Catch ex As Exception
            clsWriteLog.WriteLog("clsTextUtil.getWarekiYear", ex)
            Throw ex
        End Try
    End Function
End Class
