''' <summary>
''' Appends one timestamped entry to a per-day text file in a Log folder under the application's
''' base directory, creating the folder when needed. Before writing, it deletes any file named for
''' the following day. Each entry is the time, a tab and the message, followed by the exception text
''' when one is given. Every failure is swallowed, so logging never throws into the helpers that
''' call it from their own catch blocks.
''' </summary>
Public Class clsWriteLog

    ''' <summary>
    ''' ログを作成します。
    ''' </summary>
    ''' <param name="msg">ログに記録したい内容を指定します。</param>
    ''' <remarks>
    ''' textファイルにログを作成します。
    ''' アプリの実行path下のLogフォルダが作成され、[yyyyMMdd].logのファイルに記録されます。
    ''' </remarks>
    Public Shared Sub WriteLog(ByVal msg As String, Optional ByVal ex As Exception = Nothing)
        ' This outer catch discards errors from building the path, creating the folder or deleting
        ' the file.
        Try
            '現在時刻取得
            Dim nowTime As DateTime = Now()
            'log出力先の設定
            Dim logFolder As String = System.AppDomain.CurrentDomain.BaseDirectory & "Log"
            'log出力先Folder生成
            System.IO.Directory.CreateDirectory(logFolder)
            'logファイル名（本日日付）
            Dim logFile As String = logFolder + "\" + nowTime.ToString("yyyy") + nowTime.ToString("MM") + nowTime.ToString("dd") + ".log"
            '明日の日付のファイルがあれば削除
            System.IO.File.Delete(logFolder + "\" + nowTime.AddDays(1).ToString("yyyyMMdd") + ".log")
            'ファイル本文作成
            Dim log As String = nowTime.ToString("yyyy/MM/dd HH:mm:ss") + vbTab + msg
            '例外が存在する場合
            If Not ex Is Nothing Then
                log = log + vbCrLf + ex.ToString()
            End If

            Dim sw As System.IO.StreamWriter = Nothing
            Try
                ' The file is opened in append mode with Shift-JIS, and the writer is closed in
                ' Finally even if the write fails.
                sw = New System.IO.StreamWriter(logFile, True, System.Text.Encoding.GetEncoding("Shift-JIS"))
                sw.WriteLine(log)
            Catch ex2 As Exception
            Finally
                If Not sw Is Nothing Then
                    sw.Close()
                End If
            End Try
        Catch ex3 As Exception
        End Try
    End Sub

End Class
