' Reads and writes ini values through the ANSI Win32 profile functions, always resolving the given
' file name against the application's startup folder. Both methods log a failure through
' clsWriteLog and rethrow it, so callers still see the exception.
Imports System
Imports System.Runtime.InteropServices

Public Class clsIniUtil
    'iniファイル（入力の文字列は LPStr で渡す。Nothing はそのまま NULL になる）
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpAppName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) As Integer
    Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpAppName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Reads into a 255-space buffer; a Declare passes a ByVal String so the API's writes come
    ''' back. The API returns Defaults if the key is missing and ends the text with Chr(0), which
    ''' Left cuts off: "ABC" gives InStr 4, so Left(..., 3) = "ABC". Longer values are cut to fit
    ''' the buffer.
    ''' </summary>
    Public Shared Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim Buf0 As String
        Dim Buf1 As String

        Try
            Buf0 = Application.StartupPath
            ' A startup path that already ends in "\", such as a drive root, is left as it is, so
            ' the joined path never has a doubled separator.
            If Buf0.EndsWith("\") = False Then
                Buf0 = Buf0 & "\"
            End If
            Filename = Buf0 & Filename
            Buf1 = Space(255)
            GetPrivateProfileString(ApName, KeyName, Defaults, Buf1, Len(Buf1), Filename)
            GetIni = Left(Buf1, InStr(Buf1, Chr(0)) - 1)
        Catch ex As Exception
            ' ログ出力
            clsWriteLog.WriteLog("clsIniUtil.GetIni", Nothing)
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Uses the same path rule as GetIni; Param set to Nothing removes the key, and KeyName set to
    ''' Nothing removes the whole section.
    ''' </summary>
    Public Shared Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        Dim Buf0 As String
        Try
            Buf0 = Application.StartupPath
            If Buf0.EndsWith("\") = False Then
                Buf0 = Buf0 & "\"
            End If
            Filename = Buf0 & Filename
            WritePrivateProfileString(ApName, KeyName, Param, Filename)
        Catch ex As Exception
            ' ログ出力
            clsWriteLog.WriteLog("clsIniUtil.PutIni", Nothing)
            Throw ex
        End Try
    End Sub
End Class
