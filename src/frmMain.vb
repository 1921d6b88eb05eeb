' Holds part of the main form: the designer-created controls, shared background colours, an Excel
' sheet collection field, and helpers for startup work. The constructor builds the controls with
' InitializeComponent and then creates three empty lists. getROT asks ole32 for the COM Running
' Object Table, walks its monikers with a bind context, and returns the display names that end in
' ".xls". setSerialInitialize fills the serial number box from an ini file and reports any failure
' to the log and to the user.
Option Strict Off
Imports System.Drawing
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Runtime.InteropServices.ComTypes

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents calMatchDate As System.Windows.Forms.MonthCalendar
    Friend WithEvents btnCalView As System.Windows.Forms.Button
    Friend WithEvents pnlMatchDate As System.Windows.Forms.Panel
    Friend WithEvents lblMatchDateView As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents grpRowSetUp As System.Windows.Forms.GroupBox
    Friend WithEvents lblColumnManual1 As System.Windows.Forms.Label
    Friend WithEvents lblColumnManual2 As System.Windows.Forms.Label
    Friend WithEvents lblRowManual As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents serialNoTxt As System.Windows.Forms.TextBox
    Friend WithEvents RegistButton As System.Windows.Forms.Button
    Friend WithEvents serialNoLbl As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents registLbl As System.Windows.Forms.Label
    Friend WithEvents registLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDivision As System.Windows.Forms.Label
    Friend WithEvents cmbDivision As System.Windows.Forms.ComboBox
    Friend WithEvents lblHelpDivision As System.Windows.Forms.Label
    Friend WithEvents receivingBankCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents receivingBankName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents receivingBranchCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents receivingBranchName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents billExchangeNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents accountItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankAccountNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents receivingName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents paidMoney As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents newCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents employeeNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents belongCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabCtrlPaidRequestInfo As System.Windows.Forms.TabControl
    Friend WithEvents TabPgPaidRequestInfo_0 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tbPaidRequestInfo As System.Windows.Forms.TabControl
    Friend WithEvents tpPaidRequestInfo_0 As System.Windows.Forms.TabPage
    Friend WithEvents btnTabAdd As System.Windows.Forms.Button
    Friend WithEvents btnReceivingBankCode As System.Windows.Forms.Button
    Friend WithEvents btnBelongCode As System.Windows.Forms.Button
    Friend WithEvents btnEmployeeNumber As System.Windows.Forms.Button
    Friend WithEvents btnNewCode As System.Windows.Forms.Button
    Friend WithEvents btnPaidMoney As System.Windows.Forms.Button
    Friend WithEvents btnReceivingName As System.Windows.Forms.Button
    Friend WithEvents btnBankAccountNumberColumn As System.Windows.Forms.Button
    Friend WithEvents btnAccountItem As System.Windows.Forms.Button
    Friend WithEvents btnBillExchangeNumber As System.Windows.Forms.Button
    Friend WithEvents btnReceivingBranchName As System.Windows.Forms.Button
    Friend WithEvents btnReceivingBranchCode As System.Windows.Forms.Button
    Friend WithEvents btnReceivingBankName As System.Windows.Forms.Button
    Friend WithEvents pnlExcelFilePath As System.Windows.Forms.Panel
    Friend WithEvents lblExcelFilePathView As System.Windows.Forms.Label

    'エラー・画面・コントロールの背景色
    Private errorColor As Color = Color.FromArgb(255, 192, 192)
    Private formBackColor As Color = Color.FromArgb(240, 240, 240)
    Private ctrlBackColor As Color = Color.White

    Private xlSheets As Microsoft.Office.Interop.Excel.Sheets

    ''' <summary>
    ''' Returns an HRESULT and sets prot; getROT goes on only when the result is 0 (S_OK) and prot
    ''' is set.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Private Shared Function GetRunningObjectTable(ByVal reserved As Integer, ByRef prot As IRunningObjectTable) As Integer
    End Function

    ''' <summary>
    ''' The bind context made here is what each moniker's GetDisplayName call needs to produce a
    ''' name.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Private Shared Function CreateBindCtx(ByVal reserved As Integer, ByRef ppbc As IBindCtx) As Integer
    End Function

    ''' <summary>
    ''' InitializeComponent runs first so every WithEvents control exists before anything else
    ''' touches the form; the three lists then start empty.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        lstPaidMainUcInstances = New List(Of ucTabPageInfo)
        lstPaidSettingUcInstances = New List(Of ucTabPageSetting)
        receivingDataList = New List(Of clsConstantUtil.receivingData)
    End Sub

#Region "動的COM参照解放処理"

    ''' <summary>
    ''' 動的COM参照解放処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getROT() As List(Of String)
        ' Any exception, including one from the COM enumeration, yields an empty list, so a caller
        ' sees the same result for a failure and for having no matching entries.
        Try
            '動的COM参照解放処理コード
            Dim list As New List(Of String)
            Dim rot As IRunningObjectTable = Nothing
            Dim hResult As Int32 = GetRunningObjectTable(0, rot)
            If hResult = 0 AndAlso Not rot Is Nothing Then
                Dim ctx As IBindCtx = Nothing
                ' The HRESULT here is not checked; ctx is only used by GetDisplayName inside the
                ' loop.
                CreateBindCtx(0, ctx)
                ' A one-element array is used because each Next call below asks for exactly one
                ' moniker.
                Dim monikers(0) As IMoniker
                Dim enu As IEnumMoniker = Nothing
                rot.EnumRunning(enu)
                ' Next returns 0 (S_OK) while it fills the requested single element and a non-zero
                ' value once the table is exhausted, which ends the loop.
                While enu.Next(1, monikers, IntPtr.Zero) = 0
                    Dim s As String = ""
                    ' For a file moniker the display name is the file path. For example,
                    ' "C:\work\data.xls" passes the ".xls" check below, while "data.xlsx" and
                    ' "DATA.XLS" do not, because EndsWith compares case-sensitively here.
                    monikers(0).GetDisplayName(ctx, Nothing, s)
                    ' Each moniker is released as soon as its name is read, so no runtime callable
                    ' wrapper for it stays alive while the enumeration continues.
                    Marshal.ReleaseComObject(monikers(0))
                    monikers(0) = Nothing
                    If s.EndsWith(".xls") Then
                        list.Add(s)
                    End If
                End While
                ' The bind context, the enumerator and the table itself are released only after
                ' the loop, because the loop still needs all three.
                releaseComObject(ctx)
                ctx = Nothing
                releaseComObject(enu)
                enu = Nothing
                releaseComObject(rot)
                rot = Nothing
            End If
            ' The list holds only names that matched; it is empty when the table had no ".xls"
            ' entries.
            Return list
        Catch ex As Exception
            Return New List(Of String)
        End Try
    End Function
#End Region

#Region "初期化処理"

    ''' <summary>
    ''' シリアル番号 初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSerialInitialize()
        Try
            ' Reads key SERIAL_NO from section SERIAL of zengin.ini into the serial number text
            ' box; the third argument is the value passed for a missing key.
            serialNoTxt.Text = clsIniUtil.GetIni("SERIAL", "SERIAL_NO", "", "zengin.ini")
        Catch ex As Exception
            ' The error is logged first and then shown in a modal box titled with the form's
            ' caption; the method then returns without changing the text box further.
            clsWriteLog.WriteLog("frmMain.setSerialInitialize", Nothing)
            MessageBox.Show(Me, String.Format("エラー！！" & vbCrLf & "{0}", ex.Message), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
    End Sub
#End Region

End Class
