Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' 認証番号の照合用コード作成
''' </summary>
Public Class clsCodeUtil

    ''' <summary>
    ''' 認証番号を CODE_KEY を鍵としたハッシュにし、各バイトを符号付きの数値と "/" で並べた文字列にする。
    ''' 一方向のみで、元の番号には戻せない。
    ''' </summary>
    ''' <param name="serialNo">認証番号</param>
    Public Shared Function code(ByVal serialNo As String) As String
        Try
            Dim result As New StringBuilder
            ' The key is fixed, so the same serial number always yields the same string, which
            ' lets a stored code be compared directly.
            Using hmac As New HMACSHA256(Encoding.UTF8.GetBytes(clsConstantUtil.CODE_KEY))
                For Each b As Byte In hmac.ComputeHash(Encoding.UTF8.GetBytes(serialNo))
                    ' Bytes above 127 are written as negative numbers, for example 200 as -56, so
                    ' the 32 hash bytes give 32 numbers, each followed by "/".
                    result.Append(If(b > 127, CInt(b) - 256, CInt(b))).Append("/")
                Next
            End Using
            Return result.ToString()
        Catch ex As Exception
            clsWriteLog.WriteLog("clsCodeUtil.code", ex)
            Throw ex
        End Try
    End Function

End Class
