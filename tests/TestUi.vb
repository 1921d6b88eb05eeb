Imports System.Reflection
Imports System.Threading

' The forms share one UI thread and one set of answers, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread, as the program does, and answers their dialogs:
''' a message box gets the next queued answer (else Yes where it asks, else OK) and its text is
''' kept; a file dialog gets FileName typed in and is confirmed, or is cancelled.
''' </summary>
Public Module TestUi
    Private host As Form
    Private ReadOnly answered As New HashSet(Of Form)

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public FileName As String

    Public ReadOnly DataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "payees.xlsx")

    Private Sub StartThread()
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(Sub()
                                     host = New Form With {.ShowInTaskbar = False}
                                     Dim handle = host.Handle
                                     Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                                     AddHandler timer.Tick, AddressOf AnswerDialogs
                                     timer.Start()
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Runs the action on the UI thread and rethrows what it threw.
    ''' </summary>
    Public Sub Run(ByVal action As Action)
        SyncLock answered
            If host Is Nothing Then StartThread()
        End SyncLock
        Dim failure As Exception = Nothing
        host.Invoke(New MethodInvoker(Sub()
                                          Try
                                              action()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure)
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If answered.Contains(dialog) Then Continue For
            Select Case dialog.GetType().Name
                Case "MessageBoxForm"
                    answered.Add(dialog)
                    Messages.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
                    Dim asks As Boolean = dialog.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Yes")
                    dialog.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), If(asks, DialogResult.Yes, DialogResult.OK))
                Case "DialogForm"
                    answered.Add(dialog)
                    Dim buttons = dialog.Controls.OfType(Of Button)()
                    If FileName Is Nothing Then
                        buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                    Else
                        Dim label = dialog.Controls.OfType(Of Label)().First(Function(l) l.Text = "File name:")
                        Dim combo = dialog.Controls.Cast(Of Control)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First()
                        combo.Text = FileName
                        buttons.First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Starts from no zengin.ini and no answers; Setup may write zengin.ini before frmMain loads.
    ''' </summary>
    Public Function StartMain(Optional ByVal setup As Action = Nothing) As frmMain
        Dim form As frmMain = Nothing
        Run(Sub()
                File.Delete(IniPath)
                Messages.Clear()
                Answers.Clear()
                FileName = Nothing
                If setup IsNot Nothing Then setup()
                form = New frmMain()
                form.Show()
            End Sub)
        Return form
    End Function

    Public Sub Finish(ByVal form As frmMain)
        Run(Sub() form.Dispose())
    End Sub

    ''' <summary>
    ''' ファイル選択 with the test workbook typed into the file dialog (on the UI thread).
    ''' </summary>
    Public Sub ChooseWorkbook(ByVal form As frmMain)
        FileName = DataFile
        form.btnExcelFileSearch.PerformClick()
    End Sub

    Public ReadOnly Property IniPath As String
        Get
            Return Path.Combine(Application.StartupPath, "zengin.ini")
        End Get
    End Property

    Public Function Ini(ByVal section As String, ByVal key As String) As String
        Return clsIniUtil.GetIni(section, key, String.Empty, "zengin.ini")
    End Function

    ''' <summary>
    ''' A private member of the form: a field's value, or a method's result.
    ''' </summary>
    Public Function Member(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Dim field = target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If field IsNot Nothing Then Return field.GetValue(target)
        Dim method = target.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Instance).First(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length)
        Return method.Invoke(target, args)
    End Function
    ''' <summary>
    ''' Types a payer profile into settings tab idx and saves it from the window.
    ''' </summary>
    Public Function SaveProfile(ByVal form As frmMain, ByVal idx As Integer, ByVal title As String, Optional ByVal code As String = "1234567890",
                                Optional ByVal newLine As Boolean = True) As ucTabPageSetting
        Dim page As ucTabPageSetting = Nothing
        Run(Sub()
                form.TabControl.SelectedTab = form.TabPage2
                form.tbPaidRequestInfo.SelectedIndex = idx
                page = CType(Member(form, "lstPaidSettingUcInstances"), List(Of ucTabPageSetting))(idx)
                page.txtTabPageName.Text = title
                page.txtPaidRequestCode.Text = code
                page.txtPaidRequestNameKanji.Text = title & "株式会社"
                page.txtPaidRequestNameKana.Text = "ｶ" & title.Length & " ｼﾔ"
                page.txtSendingBankCode.Text = "0001"
                page.txtSendingBankNameKanji.Text = "みずほ銀行"
                page.txtSendingBankNameKana.Text = "ﾐｽﾞﾎ"
                page.txtSendingBranchCode.Text = "123"
                page.txtSendingBranchNameKanji.Text = "本店"
                page.txtSendingBranchNameKana.Text = "ﾎﾝﾃﾝ"
                page.cmbAccountItem.SelectedIndex = 1
                page.txtBankAccountNumber.Text = "7654321"
                page.chkNewLine.Checked = newLine
                page.btnTabSave.PerformClick()
            End Sub)
        Return page
    End Function
End Module
