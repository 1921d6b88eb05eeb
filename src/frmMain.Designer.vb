Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnEnd = New System.Windows.Forms.Button
        Me.btnAllBankFormatOutput = New System.Windows.Forms.Button
        Me.btnPaidRequestOutput = New System.Windows.Forms.Button
        Me.grpPaidRequestInfo = New System.Windows.Forms.GroupBox
        Me.TabCtrlPaidRequestInfo = New System.Windows.Forms.TabControl
        Me.TabPgPaidRequestInfo_0 = New System.Windows.Forms.TabPage
        Me.grpReceivingInfo = New System.Windows.Forms.GroupBox
        Me.calMatchDate = New System.Windows.Forms.MonthCalendar
        Me.lblHelpDivision = New System.Windows.Forms.Label
        Me.lblExcelFile = New System.Windows.Forms.Label
        Me.cmbClass = New System.Windows.Forms.ComboBox
        Me.btnExcelFileSearch = New System.Windows.Forms.Button
        Me.lblClass = New System.Windows.Forms.Label
        Me.lblWorksheet = New System.Windows.Forms.Label
        Me.btnCalView = New System.Windows.Forms.Button
        Me.pnlMatchDate = New System.Windows.Forms.Panel
        Me.lblMatchDateView = New System.Windows.Forms.Label
        Me.pnlTotalMoney = New System.Windows.Forms.Panel
        Me.lblTotalMoneyView = New System.Windows.Forms.Label
        Me.lblMatchDate = New System.Windows.Forms.Label
        Me.cmbWorksheet = New System.Windows.Forms.ComboBox
        Me.btnDataRead = New System.Windows.Forms.Button
        Me.lblTotalMoney = New System.Windows.Forms.Label
        Me.pnlTotalCount = New System.Windows.Forms.Panel
        Me.lblTotalCountView = New System.Windows.Forms.Label
        Me.lblTotalCount = New System.Windows.Forms.Label
        Me.dgReceivingData = New System.Windows.Forms.DataGridView
        Me.receivingBankCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.receivingBankName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.receivingBranchCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.receivingBranchName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.billExchangeNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.accountItem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bankAccountNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.receivingName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.paidMoney = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.newCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.employeeNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.belongCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblDivision = New System.Windows.Forms.Label
        Me.cmbDivision = New System.Windows.Forms.ComboBox
        Me.pnlExcelFilePath = New System.Windows.Forms.Panel
        Me.lblExcelFilePathView = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnTabAdd = New System.Windows.Forms.Button
        Me.tbPaidRequestInfo = New System.Windows.Forms.TabControl
        Me.tpPaidRequestInfo_0 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.grpRowSetUp = New System.Windows.Forms.GroupBox
        Me.lblRowManual = New System.Windows.Forms.Label
        Me.lblDataStartLine = New System.Windows.Forms.Label
        Me.txtDataStartLine = New System.Windows.Forms.TextBox
        Me.lblDataStartLine2 = New System.Windows.Forms.Label
        Me.btnExcelSetUpSave = New System.Windows.Forms.Button
        Me.grpColumnSetUp = New System.Windows.Forms.GroupBox
        Me.btnBelongCode = New System.Windows.Forms.Button
        Me.btnEmployeeNumber = New System.Windows.Forms.Button
        Me.btnNewCode = New System.Windows.Forms.Button
        Me.btnPaidMoney = New System.Windows.Forms.Button
        Me.btnReceivingName = New System.Windows.Forms.Button
        Me.btnBankAccountNumberColumn = New System.Windows.Forms.Button
        Me.btnAccountItem = New System.Windows.Forms.Button
        Me.btnBillExchangeNumber = New System.Windows.Forms.Button
        Me.btnReceivingBranchName = New System.Windows.Forms.Button
        Me.btnReceivingBranchCode = New System.Windows.Forms.Button
        Me.btnReceivingBankName = New System.Windows.Forms.Button
        Me.btnReceivingBankCode = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblColumnManual2 = New System.Windows.Forms.Label
        Me.lblColumnManual1 = New System.Windows.Forms.Label
        Me.grpColumnSet = New System.Windows.Forms.GroupBox
        Me.lblInputSuportManual = New System.Windows.Forms.Label
        Me.lstColumn = New System.Windows.Forms.ListBox
        Me.btnSetColumn = New System.Windows.Forms.Button
        Me.lblNewCodeAttention = New System.Windows.Forms.Label
        Me.lblRequired = New System.Windows.Forms.Label
        Me.lblRequiredMark1 = New System.Windows.Forms.Label
        Me.lblRequiredMark9 = New System.Windows.Forms.Label
        Me.lblRequiredMark8 = New System.Windows.Forms.Label
        Me.lblRequiredMark7 = New System.Windows.Forms.Label
        Me.lblRequiredMark6 = New System.Windows.Forms.Label
        Me.lblRequiredMark5 = New System.Windows.Forms.Label
        Me.lblRequiredMark4 = New System.Windows.Forms.Label
        Me.lblRequiredMark3 = New System.Windows.Forms.Label
        Me.lblRequiredMark2 = New System.Windows.Forms.Label
        Me.txtBelongCode = New System.Windows.Forms.TextBox
        Me.txtEmployeeNumber = New System.Windows.Forms.TextBox
        Me.txtNewCode = New System.Windows.Forms.TextBox
        Me.txtPaidMoney = New System.Windows.Forms.TextBox
        Me.txtReceivingName = New System.Windows.Forms.TextBox
        Me.txtBankAccountNumberColumn = New System.Windows.Forms.TextBox
        Me.txtAccountItem = New System.Windows.Forms.TextBox
        Me.txtBillExchangeNumber = New System.Windows.Forms.TextBox
        Me.txtReceivingBranchName = New System.Windows.Forms.TextBox
        Me.txtReceivingBranchCode = New System.Windows.Forms.TextBox
        Me.txtReceivingBankName = New System.Windows.Forms.TextBox
        Me.txtReceivingBankCode = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.registLink = New System.Windows.Forms.LinkLabel
        Me.registLbl = New System.Windows.Forms.Label
        Me.serialNoTxt = New System.Windows.Forms.TextBox
        Me.serialNoLbl = New System.Windows.Forms.Label
        Me.RegistButton = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpPaidRequestInfo.SuspendLayout()
        Me.TabCtrlPaidRequestInfo.SuspendLayout()
        Me.grpReceivingInfo.SuspendLayout()
        Me.pnlMatchDate.SuspendLayout()
        Me.pnlTotalMoney.SuspendLayout()
        Me.pnlTotalCount.SuspendLayout()
        CType(Me.dgReceivingData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlExcelFilePath.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tbPaidRequestInfo.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpRowSetUp.SuspendLayout()
        Me.grpColumnSetUp.SuspendLayout()
        Me.grpColumnSet.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Location = New System.Drawing.Point(12, 12)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(895, 839)
        Me.TabControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnEnd)
        Me.TabPage1.Controls.Add(Me.btnAllBankFormatOutput)
        Me.TabPage1.Controls.Add(Me.btnPaidRequestOutput)
        Me.TabPage1.Controls.Add(Me.grpPaidRequestInfo)
        Me.TabPage1.Controls.Add(Me.grpReceivingInfo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(887, 811)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "振込情報"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(735, 776)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(139, 23)
        Me.btnEnd.TabIndex = 52
        Me.btnEnd.Text = "アプリケーションを終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnAllBankFormatOutput
        '
        Me.btnAllBankFormatOutput.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllBankFormatOutput.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllBankFormatOutput.Location = New System.Drawing.Point(6, 761)
        Me.btnAllBankFormatOutput.Name = "btnAllBankFormatOutput"
        Me.btnAllBankFormatOutput.Size = New System.Drawing.Size(191, 38)
        Me.btnAllBankFormatOutput.TabIndex = 50
        Me.btnAllBankFormatOutput.Text = "全銀フォーマット出力"
        Me.btnAllBankFormatOutput.UseVisualStyleBackColor = True
        '
        'btnPaidRequestOutput
        '
        Me.btnPaidRequestOutput.BackColor = System.Drawing.SystemColors.Control
        Me.btnPaidRequestOutput.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPaidRequestOutput.Location = New System.Drawing.Point(225, 761)
        Me.btnPaidRequestOutput.Name = "btnPaidRequestOutput"
        Me.btnPaidRequestOutput.Size = New System.Drawing.Size(191, 38)
        Me.btnPaidRequestOutput.TabIndex = 51
        Me.btnPaidRequestOutput.Text = "振込依頼書出力"
        Me.btnPaidRequestOutput.UseVisualStyleBackColor = True
        '
        'grpPaidRequestInfo
        '
        Me.grpPaidRequestInfo.Controls.Add(Me.TabCtrlPaidRequestInfo)
        Me.grpPaidRequestInfo.Location = New System.Drawing.Point(6, 10)
        Me.grpPaidRequestInfo.Name = "grpPaidRequestInfo"
        Me.grpPaidRequestInfo.Size = New System.Drawing.Size(868, 342)
        Me.grpPaidRequestInfo.TabIndex = 0
        Me.grpPaidRequestInfo.TabStop = False
        Me.grpPaidRequestInfo.Text = "振込依頼人情報"
        '
        'TabCtrlPaidRequestInfo
        '
        Me.TabCtrlPaidRequestInfo.Controls.Add(Me.TabPgPaidRequestInfo_0)
        Me.TabCtrlPaidRequestInfo.Location = New System.Drawing.Point(8, 26)
        Me.TabCtrlPaidRequestInfo.Name = "TabCtrlPaidRequestInfo"
        Me.TabCtrlPaidRequestInfo.SelectedIndex = 0
        Me.TabCtrlPaidRequestInfo.Size = New System.Drawing.Size(854, 305)
        Me.TabCtrlPaidRequestInfo.TabIndex = 1
        '
        'TabPgPaidRequestInfo_0
        '
        Me.TabPgPaidRequestInfo_0.Location = New System.Drawing.Point(4, 24)
        Me.TabPgPaidRequestInfo_0.Name = "TabPgPaidRequestInfo_0"
        Me.TabPgPaidRequestInfo_0.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPgPaidRequestInfo_0.Size = New System.Drawing.Size(846, 277)
        Me.TabPgPaidRequestInfo_0.TabIndex = 0
        Me.TabPgPaidRequestInfo_0.Text = "依頼人情報１"
        Me.TabPgPaidRequestInfo_0.UseVisualStyleBackColor = True
        '
        'grpReceivingInfo
        '
        Me.grpReceivingInfo.Controls.Add(Me.calMatchDate)
        Me.grpReceivingInfo.Controls.Add(Me.lblHelpDivision)
        Me.grpReceivingInfo.Controls.Add(Me.lblExcelFile)
        Me.grpReceivingInfo.Controls.Add(Me.cmbClass)
        Me.grpReceivingInfo.Controls.Add(Me.btnExcelFileSearch)
        Me.grpReceivingInfo.Controls.Add(Me.lblClass)
        Me.grpReceivingInfo.Controls.Add(Me.lblWorksheet)
        Me.grpReceivingInfo.Controls.Add(Me.btnCalView)
        Me.grpReceivingInfo.Controls.Add(Me.pnlMatchDate)
        Me.grpReceivingInfo.Controls.Add(Me.pnlTotalMoney)
        Me.grpReceivingInfo.Controls.Add(Me.lblMatchDate)
        Me.grpReceivingInfo.Controls.Add(Me.cmbWorksheet)
        Me.grpReceivingInfo.Controls.Add(Me.btnDataRead)
        Me.grpReceivingInfo.Controls.Add(Me.lblTotalMoney)
        Me.grpReceivingInfo.Controls.Add(Me.pnlTotalCount)
        Me.grpReceivingInfo.Controls.Add(Me.lblTotalCount)
        Me.grpReceivingInfo.Controls.Add(Me.dgReceivingData)
        Me.grpReceivingInfo.Controls.Add(Me.lblDivision)
        Me.grpReceivingInfo.Controls.Add(Me.cmbDivision)
        Me.grpReceivingInfo.Controls.Add(Me.pnlExcelFilePath)
        Me.grpReceivingInfo.Location = New System.Drawing.Point(6, 365)
        Me.grpReceivingInfo.Name = "grpReceivingInfo"
        Me.grpReceivingInfo.Size = New System.Drawing.Size(868, 366)
        Me.grpReceivingInfo.TabIndex = 30
        Me.grpReceivingInfo.TabStop = False
        Me.grpReceivingInfo.Text = "振込情報"
        '
        'calMatchDate
        '
        Me.calMatchDate.Location = New System.Drawing.Point(340, 37)
        Me.calMatchDate.Name = "calMatchDate"
        Me.calMatchDate.TabIndex = 34
        Me.calMatchDate.Visible = False
        '
        'lblHelpDivision
        '
        Me.lblHelpDivision.AutoSize = True
        Me.lblHelpDivision.ForeColor = System.Drawing.Color.Blue
        Me.lblHelpDivision.Location = New System.Drawing.Point(442, 22)
        Me.lblHelpDivision.Name = "lblHelpDivision"
        Me.lblHelpDivision.Size = New System.Drawing.Size(36, 15)
        Me.lblHelpDivision.TabIndex = 71
        Me.lblHelpDivision.Text = "ヘルプ"
        Me.ToolTip1.SetToolTip(Me.lblHelpDivision, "総合振込の場合のみ指定してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "振込指定区分" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　「指定なし」 ・・・スペース" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　「電信振込」・・・7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　「文書振込」・・・8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "が、データレコードに付与されます。")
        Me.lblHelpDivision.Visible = False
        '
        'lblExcelFile
        '
        Me.lblExcelFile.AutoSize = True
        Me.lblExcelFile.Location = New System.Drawing.Point(6, 68)
        Me.lblExcelFile.Name = "lblExcelFile"
        Me.lblExcelFile.Size = New System.Drawing.Size(104, 15)
        Me.lblExcelFile.TabIndex = 43
        Me.lblExcelFile.Text = "Excelファイルを指定"
        '
        'cmbClass
        '
        Me.cmbClass.BackColor = System.Drawing.Color.White
        Me.cmbClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbClass.FormattingEnabled = True
        Me.cmbClass.Location = New System.Drawing.Point(8, 37)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New System.Drawing.Size(80, 23)
        Me.cmbClass.TabIndex = 31
        '
        'btnExcelFileSearch
        '
        Me.btnExcelFileSearch.Location = New System.Drawing.Point(478, 83)
        Me.btnExcelFileSearch.Name = "btnExcelFileSearch"
        Me.btnExcelFileSearch.Size = New System.Drawing.Size(94, 23)
        Me.btnExcelFileSearch.TabIndex = 37
        Me.btnExcelFileSearch.Text = "ファイル選択"
        Me.btnExcelFileSearch.UseVisualStyleBackColor = True
        '
        'lblClass
        '
        Me.lblClass.AutoSize = True
        Me.lblClass.Location = New System.Drawing.Point(6, 22)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(55, 15)
        Me.lblClass.TabIndex = 1
        Me.lblClass.Text = "振込種別"
        '
        'lblWorksheet
        '
        Me.lblWorksheet.AutoSize = True
        Me.lblWorksheet.Location = New System.Drawing.Point(606, 68)
        Me.lblWorksheet.Name = "lblWorksheet"
        Me.lblWorksheet.Size = New System.Drawing.Size(136, 15)
        Me.lblWorksheet.TabIndex = 40
        Me.lblWorksheet.Text = "ワークシート（タブ）を選択"
        '
        'btnCalView
        '
        Me.btnCalView.Location = New System.Drawing.Point(218, 39)
        Me.btnCalView.Name = "btnCalView"
        Me.btnCalView.Size = New System.Drawing.Size(107, 23)
        Me.btnCalView.TabIndex = 33
        Me.btnCalView.Text = "カレンダーを表示"
        Me.btnCalView.UseVisualStyleBackColor = True
        '
        'pnlMatchDate
        '
        Me.pnlMatchDate.BackColor = System.Drawing.Color.White
        Me.pnlMatchDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMatchDate.Controls.Add(Me.lblMatchDateView)
        Me.pnlMatchDate.Location = New System.Drawing.Point(123, 41)
        Me.pnlMatchDate.Name = "pnlMatchDate"
        Me.pnlMatchDate.Size = New System.Drawing.Size(85, 19)
        Me.pnlMatchDate.TabIndex = 61
        '
        'lblMatchDateView
        '
        Me.lblMatchDateView.AutoSize = True
        Me.lblMatchDateView.Location = New System.Drawing.Point(3, 1)
        Me.lblMatchDateView.Name = "lblMatchDateView"
        Me.lblMatchDateView.Size = New System.Drawing.Size(0, 15)
        Me.lblMatchDateView.TabIndex = 0
        '
        'pnlTotalMoney
        '
        Me.pnlTotalMoney.BackColor = System.Drawing.Color.White
        Me.pnlTotalMoney.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTotalMoney.Controls.Add(Me.lblTotalMoneyView)
        Me.pnlTotalMoney.Location = New System.Drawing.Point(776, 337)
        Me.pnlTotalMoney.Name = "pnlTotalMoney"
        Me.pnlTotalMoney.Size = New System.Drawing.Size(83, 19)
        Me.pnlTotalMoney.TabIndex = 32
        '
        'lblTotalMoneyView
        '
        Me.lblTotalMoneyView.Location = New System.Drawing.Point(3, 1)
        Me.lblTotalMoneyView.Name = "lblTotalMoneyView"
        Me.lblTotalMoneyView.Size = New System.Drawing.Size(75, 15)
        Me.lblTotalMoneyView.TabIndex = 0
        Me.lblTotalMoneyView.Text = "0"
        Me.lblTotalMoneyView.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMatchDate
        '
        Me.lblMatchDate.AutoSize = True
        Me.lblMatchDate.Location = New System.Drawing.Point(121, 22)
        Me.lblMatchDate.Name = "lblMatchDate"
        Me.lblMatchDate.Size = New System.Drawing.Size(43, 15)
        Me.lblMatchDate.TabIndex = 50
        Me.lblMatchDate.Text = "振込日"
        '
        'cmbWorksheet
        '
        Me.cmbWorksheet.BackColor = System.Drawing.Color.White
        Me.cmbWorksheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWorksheet.Enabled = False
        Me.cmbWorksheet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbWorksheet.FormattingEnabled = True
        Me.cmbWorksheet.Location = New System.Drawing.Point(607, 83)
        Me.cmbWorksheet.Name = "cmbWorksheet"
        Me.cmbWorksheet.Size = New System.Drawing.Size(121, 23)
        Me.cmbWorksheet.TabIndex = 38
        '
        'btnDataRead
        '
        Me.btnDataRead.Location = New System.Drawing.Point(763, 83)
        Me.btnDataRead.Name = "btnDataRead"
        Me.btnDataRead.Size = New System.Drawing.Size(95, 23)
        Me.btnDataRead.TabIndex = 39
        Me.btnDataRead.Text = "データ読込"
        Me.btnDataRead.UseVisualStyleBackColor = True
        '
        'lblTotalMoney
        '
        Me.lblTotalMoney.AutoSize = True
        Me.lblTotalMoney.Location = New System.Drawing.Point(774, 322)
        Me.lblTotalMoney.Name = "lblTotalMoney"
        Me.lblTotalMoney.Size = New System.Drawing.Size(55, 15)
        Me.lblTotalMoney.TabIndex = 23
        Me.lblTotalMoney.Text = "合計金額"
        '
        'pnlTotalCount
        '
        Me.pnlTotalCount.BackColor = System.Drawing.Color.White
        Me.pnlTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTotalCount.Controls.Add(Me.lblTotalCountView)
        Me.pnlTotalCount.Location = New System.Drawing.Point(702, 337)
        Me.pnlTotalCount.Name = "pnlTotalCount"
        Me.pnlTotalCount.Size = New System.Drawing.Size(47, 19)
        Me.pnlTotalCount.TabIndex = 30
        '
        'lblTotalCountView
        '
        Me.lblTotalCountView.Location = New System.Drawing.Point(3, 1)
        Me.lblTotalCountView.Name = "lblTotalCountView"
        Me.lblTotalCountView.Size = New System.Drawing.Size(40, 15)
        Me.lblTotalCountView.TabIndex = 0
        Me.lblTotalCountView.Text = "0"
        Me.lblTotalCountView.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalCount
        '
        Me.lblTotalCount.AutoSize = True
        Me.lblTotalCount.Location = New System.Drawing.Point(699, 322)
        Me.lblTotalCount.Name = "lblTotalCount"
        Me.lblTotalCount.Size = New System.Drawing.Size(55, 15)
        Me.lblTotalCount.TabIndex = 21
        Me.lblTotalCount.Text = "合計件数"
        '
        'dgReceivingData
        '
        Me.dgReceivingData.AllowUserToAddRows = False
        Me.dgReceivingData.AllowUserToDeleteRows = False
        Me.dgReceivingData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgReceivingData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.receivingBankCode, Me.receivingBankName, Me.receivingBranchCode, Me.receivingBranchName, Me.billExchangeNumber, Me.accountItem, Me.bankAccountNumber, Me.receivingName, Me.paidMoney, Me.newCode, Me.employeeNumber, Me.belongCode})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgReceivingData.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgReceivingData.EnableHeadersVisualStyles = False
        Me.dgReceivingData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dgReceivingData.Location = New System.Drawing.Point(6, 121)
        Me.dgReceivingData.Name = "dgReceivingData"
        Me.dgReceivingData.ReadOnly = True
        Me.dgReceivingData.RowHeadersWidth = 50
        Me.dgReceivingData.RowTemplate.Height = 21
        Me.dgReceivingData.Size = New System.Drawing.Size(852, 198)
        Me.dgReceivingData.TabIndex = 40
        '
        'receivingBankCode
        '
        Me.receivingBankCode.FillWeight = 64.0!
        Me.receivingBankCode.HeaderText = "被仕向銀行番号"
        Me.receivingBankCode.MinimumWidth = 115
        Me.receivingBankCode.Name = "receivingBankCode"
        Me.receivingBankCode.ReadOnly = True
        Me.receivingBankCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.receivingBankCode.Width = 125
        '
        'receivingBankName
        '
        Me.receivingBankName.FillWeight = 50.0!
        Me.receivingBankName.HeaderText = "被仕向銀行名"
        Me.receivingBankName.MinimumWidth = 110
        Me.receivingBankName.Name = "receivingBankName"
        Me.receivingBankName.ReadOnly = True
        Me.receivingBankName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.receivingBankName.Width = 110
        '
        'receivingBranchCode
        '
        Me.receivingBranchCode.FillWeight = 55.0!
        Me.receivingBranchCode.HeaderText = "被仕向支店番号"
        Me.receivingBranchCode.MinimumWidth = 115
        Me.receivingBranchCode.Name = "receivingBranchCode"
        Me.receivingBranchCode.ReadOnly = True
        Me.receivingBranchCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.receivingBranchCode.Width = 115
        '
        'receivingBranchName
        '
        Me.receivingBranchName.FillWeight = 50.0!
        Me.receivingBranchName.HeaderText = "被仕向支店名"
        Me.receivingBranchName.MinimumWidth = 105
        Me.receivingBranchName.Name = "receivingBranchName"
        Me.receivingBranchName.ReadOnly = True
        Me.receivingBranchName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.receivingBranchName.Width = 105
        '
        'billExchangeNumber
        '
        Me.billExchangeNumber.HeaderText = "手形交換所番号"
        Me.billExchangeNumber.MinimumWidth = 125
        Me.billExchangeNumber.Name = "billExchangeNumber"
        Me.billExchangeNumber.ReadOnly = True
        Me.billExchangeNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.billExchangeNumber.Width = 125
        '
        'accountItem
        '
        Me.accountItem.FillWeight = 41.23786!
        Me.accountItem.HeaderText = "預金種目"
        Me.accountItem.MinimumWidth = 100
        Me.accountItem.Name = "accountItem"
        Me.accountItem.ReadOnly = True
        Me.accountItem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'bankAccountNumber
        '
        Me.bankAccountNumber.FillWeight = 41.23786!
        Me.bankAccountNumber.HeaderText = "口座番号"
        Me.bankAccountNumber.MinimumWidth = 100
        Me.bankAccountNumber.Name = "bankAccountNumber"
        Me.bankAccountNumber.ReadOnly = True
        Me.bankAccountNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'receivingName
        '
        Me.receivingName.FillWeight = 41.23786!
        Me.receivingName.HeaderText = "受取人名"
        Me.receivingName.MinimumWidth = 100
        Me.receivingName.Name = "receivingName"
        Me.receivingName.ReadOnly = True
        Me.receivingName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'paidMoney
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.paidMoney.DefaultCellStyle = DataGridViewCellStyle2
        Me.paidMoney.FillWeight = 41.23786!
        Me.paidMoney.HeaderText = "振込金額"
        Me.paidMoney.MinimumWidth = 100
        Me.paidMoney.Name = "paidMoney"
        Me.paidMoney.ReadOnly = True
        Me.paidMoney.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'newCode
        '
        Me.newCode.HeaderText = "新規コード"
        Me.newCode.Name = "newCode"
        Me.newCode.ReadOnly = True
        Me.newCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'employeeNumber
        '
        Me.employeeNumber.FillWeight = 41.23786!
        Me.employeeNumber.HeaderText = "社員コード"
        Me.employeeNumber.MinimumWidth = 100
        Me.employeeNumber.Name = "employeeNumber"
        Me.employeeNumber.ReadOnly = True
        Me.employeeNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'belongCode
        '
        Me.belongCode.FillWeight = 41.23786!
        Me.belongCode.HeaderText = "所属コード"
        Me.belongCode.MinimumWidth = 100
        Me.belongCode.Name = "belongCode"
        Me.belongCode.ReadOnly = True
        Me.belongCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblDivision
        '
        Me.lblDivision.AutoSize = True
        Me.lblDivision.BackColor = System.Drawing.Color.Transparent
        Me.lblDivision.Location = New System.Drawing.Point(358, 22)
        Me.lblDivision.Name = "lblDivision"
        Me.lblDivision.Size = New System.Drawing.Size(79, 15)
        Me.lblDivision.TabIndex = 62
        Me.lblDivision.Text = "振込指定区分"
        Me.lblDivision.Visible = False
        '
        'cmbDivision
        '
        Me.cmbDivision.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDivision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDivision.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbDivision.FormattingEnabled = True
        Me.cmbDivision.Location = New System.Drawing.Point(360, 37)
        Me.cmbDivision.Name = "cmbDivision"
        Me.cmbDivision.Size = New System.Drawing.Size(97, 23)
        Me.cmbDivision.TabIndex = 35
        Me.cmbDivision.Visible = False
        '
        'pnlExcelFilePath
        '
        Me.pnlExcelFilePath.BackColor = System.Drawing.Color.White
        Me.pnlExcelFilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExcelFilePath.Controls.Add(Me.lblExcelFilePathView)
        Me.pnlExcelFilePath.Location = New System.Drawing.Point(7, 83)
        Me.pnlExcelFilePath.Name = "pnlExcelFilePath"
        Me.pnlExcelFilePath.Size = New System.Drawing.Size(461, 23)
        Me.pnlExcelFilePath.TabIndex = 72
        '
        'lblExcelFilePathView
        '
        Me.lblExcelFilePathView.AutoSize = True
        Me.lblExcelFilePathView.BackColor = System.Drawing.Color.Transparent
        Me.lblExcelFilePathView.Location = New System.Drawing.Point(0, 3)
        Me.lblExcelFilePathView.Name = "lblExcelFilePathView"
        Me.lblExcelFilePathView.Size = New System.Drawing.Size(11, 15)
        Me.lblExcelFilePathView.TabIndex = 0
        Me.lblExcelFilePathView.Text = " "
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnTabAdd)
        Me.TabPage2.Controls.Add(Me.tbPaidRequestInfo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(887, 811)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "振込依頼人情報設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnTabAdd
        '
        Me.btnTabAdd.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTabAdd.Location = New System.Drawing.Point(751, 10)
        Me.btnTabAdd.Name = "btnTabAdd"
        Me.btnTabAdd.Size = New System.Drawing.Size(130, 23)
        Me.btnTabAdd.TabIndex = 3
        Me.btnTabAdd.Text = "依頼人情報を追加"
        Me.btnTabAdd.UseVisualStyleBackColor = True
        Me.btnTabAdd.Visible = False
        '
        'tbPaidRequestInfo
        '
        Me.tbPaidRequestInfo.Controls.Add(Me.tpPaidRequestInfo_0)
        Me.tbPaidRequestInfo.Location = New System.Drawing.Point(6, 39)
        Me.tbPaidRequestInfo.Name = "tbPaidRequestInfo"
        Me.tbPaidRequestInfo.SelectedIndex = 0
        Me.tbPaidRequestInfo.Size = New System.Drawing.Size(854, 361)
        Me.tbPaidRequestInfo.TabIndex = 2
        '
        'tpPaidRequestInfo_0
        '
        Me.tpPaidRequestInfo_0.Location = New System.Drawing.Point(4, 24)
        Me.tpPaidRequestInfo_0.Name = "tpPaidRequestInfo_0"
        Me.tpPaidRequestInfo_0.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPaidRequestInfo_0.Size = New System.Drawing.Size(846, 333)
        Me.tpPaidRequestInfo_0.TabIndex = 0
        Me.tpPaidRequestInfo_0.Text = "依頼人情報１"
        Me.tpPaidRequestInfo_0.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.grpRowSetUp)
        Me.TabPage3.Controls.Add(Me.btnExcelSetUpSave)
        Me.TabPage3.Controls.Add(Me.grpColumnSetUp)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(887, 811)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Excelファイル設定"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'grpRowSetUp
        '
        Me.grpRowSetUp.Controls.Add(Me.lblRowManual)
        Me.grpRowSetUp.Controls.Add(Me.lblDataStartLine)
        Me.grpRowSetUp.Controls.Add(Me.txtDataStartLine)
        Me.grpRowSetUp.Controls.Add(Me.lblDataStartLine2)
        Me.grpRowSetUp.Location = New System.Drawing.Point(8, 14)
        Me.grpRowSetUp.Name = "grpRowSetUp"
        Me.grpRowSetUp.Size = New System.Drawing.Size(552, 79)
        Me.grpRowSetUp.TabIndex = 0
        Me.grpRowSetUp.TabStop = False
        Me.grpRowSetUp.Text = "行設定"
        '
        'lblRowManual
        '
        Me.lblRowManual.AutoSize = True
        Me.lblRowManual.Location = New System.Drawing.Point(8, 24)
        Me.lblRowManual.Name = "lblRowManual"
        Me.lblRowManual.Size = New System.Drawing.Size(449, 15)
        Me.lblRowManual.TabIndex = 53
        Me.lblRowManual.Text = "振込先データの一件目の行番号を入力してください。（Excelシート左端の数字のことです。）"
        '
        'lblDataStartLine
        '
        Me.lblDataStartLine.AutoSize = True
        Me.lblDataStartLine.Location = New System.Drawing.Point(8, 55)
        Me.lblDataStartLine.Name = "lblDataStartLine"
        Me.lblDataStartLine.Size = New System.Drawing.Size(83, 15)
        Me.lblDataStartLine.TabIndex = 0
        Me.lblDataStartLine.Text = "データ開始行："
        '
        'txtDataStartLine
        '
        Me.txtDataStartLine.BackColor = System.Drawing.Color.White
        Me.txtDataStartLine.Location = New System.Drawing.Point(93, 48)
        Me.txtDataStartLine.Name = "txtDataStartLine"
        Me.txtDataStartLine.Size = New System.Drawing.Size(58, 23)
        Me.txtDataStartLine.TabIndex = 1
        '
        'lblDataStartLine2
        '
        Me.lblDataStartLine2.AutoSize = True
        Me.lblDataStartLine2.Location = New System.Drawing.Point(160, 55)
        Me.lblDataStartLine2.Name = "lblDataStartLine2"
        Me.lblDataStartLine2.Size = New System.Drawing.Size(31, 15)
        Me.lblDataStartLine2.TabIndex = 2
        Me.lblDataStartLine2.Text = "行目"
        '
        'btnExcelSetUpSave
        '
        Me.btnExcelSetUpSave.Location = New System.Drawing.Point(8, 657)
        Me.btnExcelSetUpSave.Name = "btnExcelSetUpSave"
        Me.btnExcelSetUpSave.Size = New System.Drawing.Size(171, 23)
        Me.btnExcelSetUpSave.TabIndex = 50
        Me.btnExcelSetUpSave.Text = "Excelの設定を保存"
        Me.btnExcelSetUpSave.UseVisualStyleBackColor = True
        '
        'grpColumnSetUp
        '
        Me.grpColumnSetUp.Controls.Add(Me.btnBelongCode)
        Me.grpColumnSetUp.Controls.Add(Me.btnEmployeeNumber)
        Me.grpColumnSetUp.Controls.Add(Me.btnNewCode)
        Me.grpColumnSetUp.Controls.Add(Me.btnPaidMoney)
        Me.grpColumnSetUp.Controls.Add(Me.btnReceivingName)
        Me.grpColumnSetUp.Controls.Add(Me.btnBankAccountNumberColumn)
        Me.grpColumnSetUp.Controls.Add(Me.btnAccountItem)
        Me.grpColumnSetUp.Controls.Add(Me.btnBillExchangeNumber)
        Me.grpColumnSetUp.Controls.Add(Me.btnReceivingBranchName)
        Me.grpColumnSetUp.Controls.Add(Me.btnReceivingBranchCode)
        Me.grpColumnSetUp.Controls.Add(Me.btnReceivingBankName)
        Me.grpColumnSetUp.Controls.Add(Me.btnReceivingBankCode)
        Me.grpColumnSetUp.Controls.Add(Me.Label1)
        Me.grpColumnSetUp.Controls.Add(Me.lblColumnManual2)
        Me.grpColumnSetUp.Controls.Add(Me.lblColumnManual1)
        Me.grpColumnSetUp.Controls.Add(Me.grpColumnSet)
        Me.grpColumnSetUp.Controls.Add(Me.lblNewCodeAttention)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequired)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark1)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark9)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark8)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark7)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark6)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark5)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark4)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark3)
        Me.grpColumnSetUp.Controls.Add(Me.lblRequiredMark2)
        Me.grpColumnSetUp.Controls.Add(Me.txtBelongCode)
        Me.grpColumnSetUp.Controls.Add(Me.txtEmployeeNumber)
        Me.grpColumnSetUp.Controls.Add(Me.txtNewCode)
        Me.grpColumnSetUp.Controls.Add(Me.txtPaidMoney)
        Me.grpColumnSetUp.Controls.Add(Me.txtReceivingName)
        Me.grpColumnSetUp.Controls.Add(Me.txtBankAccountNumberColumn)
        Me.grpColumnSetUp.Controls.Add(Me.txtAccountItem)
        Me.grpColumnSetUp.Controls.Add(Me.txtBillExchangeNumber)
        Me.grpColumnSetUp.Controls.Add(Me.txtReceivingBranchName)
        Me.grpColumnSetUp.Controls.Add(Me.txtReceivingBranchCode)
        Me.grpColumnSetUp.Controls.Add(Me.txtReceivingBankName)
        Me.grpColumnSetUp.Controls.Add(Me.txtReceivingBankCode)
        Me.grpColumnSetUp.Location = New System.Drawing.Point(8, 99)
        Me.grpColumnSetUp.Name = "grpColumnSetUp"
        Me.grpColumnSetUp.Size = New System.Drawing.Size(552, 552)
        Me.grpColumnSetUp.TabIndex = 10
        Me.grpColumnSetUp.TabStop = False
        Me.grpColumnSetUp.Text = "列設定"
        '
        'btnBelongCode
        '
        Me.btnBelongCode.Location = New System.Drawing.Point(18, 469)
        Me.btnBelongCode.Name = "btnBelongCode"
        Me.btnBelongCode.Size = New System.Drawing.Size(110, 38)
        Me.btnBelongCode.TabIndex = 11
        Me.btnBelongCode.Text = "所属コード" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(取引先コード２)"
        Me.btnBelongCode.UseVisualStyleBackColor = True
        '
        'btnEmployeeNumber
        '
        Me.btnEmployeeNumber.Location = New System.Drawing.Point(18, 419)
        Me.btnEmployeeNumber.Name = "btnEmployeeNumber"
        Me.btnEmployeeNumber.Size = New System.Drawing.Size(110, 38)
        Me.btnEmployeeNumber.TabIndex = 10
        Me.btnEmployeeNumber.Text = "社員コード" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(取引先コード１)"
        Me.btnEmployeeNumber.UseVisualStyleBackColor = True
        '
        'btnNewCode
        '
        Me.btnNewCode.Location = New System.Drawing.Point(18, 386)
        Me.btnNewCode.Name = "btnNewCode"
        Me.btnNewCode.Size = New System.Drawing.Size(110, 21)
        Me.btnNewCode.TabIndex = 9
        Me.btnNewCode.Text = "新規コード"
        Me.btnNewCode.UseVisualStyleBackColor = True
        '
        'btnPaidMoney
        '
        Me.btnPaidMoney.Location = New System.Drawing.Point(18, 353)
        Me.btnPaidMoney.Name = "btnPaidMoney"
        Me.btnPaidMoney.Size = New System.Drawing.Size(110, 21)
        Me.btnPaidMoney.TabIndex = 8
        Me.btnPaidMoney.Text = "振込金額"
        Me.btnPaidMoney.UseVisualStyleBackColor = True
        '
        'btnReceivingName
        '
        Me.btnReceivingName.Location = New System.Drawing.Point(18, 320)
        Me.btnReceivingName.Name = "btnReceivingName"
        Me.btnReceivingName.Size = New System.Drawing.Size(110, 21)
        Me.btnReceivingName.TabIndex = 7
        Me.btnReceivingName.Text = "受取人名"
        Me.btnReceivingName.UseVisualStyleBackColor = True
        '
        'btnBankAccountNumberColumn
        '
        Me.btnBankAccountNumberColumn.Location = New System.Drawing.Point(18, 287)
        Me.btnBankAccountNumberColumn.Name = "btnBankAccountNumberColumn"
        Me.btnBankAccountNumberColumn.Size = New System.Drawing.Size(110, 21)
        Me.btnBankAccountNumberColumn.TabIndex = 6
        Me.btnBankAccountNumberColumn.Text = "口座番号"
        Me.btnBankAccountNumberColumn.UseVisualStyleBackColor = True
        '
        'btnAccountItem
        '
        Me.btnAccountItem.Location = New System.Drawing.Point(18, 254)
        Me.btnAccountItem.Name = "btnAccountItem"
        Me.btnAccountItem.Size = New System.Drawing.Size(110, 21)
        Me.btnAccountItem.TabIndex = 5
        Me.btnAccountItem.Text = "預金種目"
        Me.btnAccountItem.UseVisualStyleBackColor = True
        '
        'btnBillExchangeNumber
        '
        Me.btnBillExchangeNumber.Location = New System.Drawing.Point(18, 219)
        Me.btnBillExchangeNumber.Name = "btnBillExchangeNumber"
        Me.btnBillExchangeNumber.Size = New System.Drawing.Size(110, 21)
        Me.btnBillExchangeNumber.TabIndex = 4
        Me.btnBillExchangeNumber.Text = "手形交換所番号"
        Me.btnBillExchangeNumber.UseVisualStyleBackColor = True
        '
        'btnReceivingBranchName
        '
        Me.btnReceivingBranchName.Location = New System.Drawing.Point(18, 186)
        Me.btnReceivingBranchName.Name = "btnReceivingBranchName"
        Me.btnReceivingBranchName.Size = New System.Drawing.Size(110, 21)
        Me.btnReceivingBranchName.TabIndex = 3
        Me.btnReceivingBranchName.Text = "被仕向支店名"
        Me.btnReceivingBranchName.UseVisualStyleBackColor = True
        '
        'btnReceivingBranchCode
        '
        Me.btnReceivingBranchCode.Location = New System.Drawing.Point(18, 153)
        Me.btnReceivingBranchCode.Name = "btnReceivingBranchCode"
        Me.btnReceivingBranchCode.Size = New System.Drawing.Size(110, 21)
        Me.btnReceivingBranchCode.TabIndex = 2
        Me.btnReceivingBranchCode.Text = "被仕向支店番号"
        Me.btnReceivingBranchCode.UseVisualStyleBackColor = True
        '
        'btnReceivingBankName
        '
        Me.btnReceivingBankName.Location = New System.Drawing.Point(18, 121)
        Me.btnReceivingBankName.Name = "btnReceivingBankName"
        Me.btnReceivingBankName.Size = New System.Drawing.Size(110, 21)
        Me.btnReceivingBankName.TabIndex = 1
        Me.btnReceivingBankName.Text = "被仕向銀行名"
        Me.btnReceivingBankName.UseVisualStyleBackColor = True
        '
        'btnReceivingBankCode
        '
        Me.btnReceivingBankCode.Location = New System.Drawing.Point(18, 87)
        Me.btnReceivingBankCode.Name = "btnReceivingBankCode"
        Me.btnReceivingBankCode.Size = New System.Drawing.Size(110, 21)
        Me.btnReceivingBankCode.TabIndex = 0
        Me.btnReceivingBankCode.Text = "被仕向銀行番号"
        Me.btnReceivingBankCode.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(201, 389)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 15)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "※"
        '
        'lblColumnManual2
        '
        Me.lblColumnManual2.AutoSize = True
        Me.lblColumnManual2.Location = New System.Drawing.Point(17, 45)
        Me.lblColumnManual2.Name = "lblColumnManual2"
        Me.lblColumnManual2.Size = New System.Drawing.Size(346, 15)
        Me.lblColumnManual2.TabIndex = 52
        Me.lblColumnManual2.Text = "項目ボタン、入力補助機能を使用すると簡単に入力することができます。"
        '
        'lblColumnManual1
        '
        Me.lblColumnManual1.AutoSize = True
        Me.lblColumnManual1.Location = New System.Drawing.Point(17, 24)
        Me.lblColumnManual1.Name = "lblColumnManual1"
        Me.lblColumnManual1.Size = New System.Drawing.Size(456, 15)
        Me.lblColumnManual1.TabIndex = 51
        Me.lblColumnManual1.Text = "以下の各項目に該当するExcel上の列名（例：「A」「AB」「1」「12」など）を入力してください。"
        '
        'grpColumnSet
        '
        Me.grpColumnSet.Controls.Add(Me.lblInputSuportManual)
        Me.grpColumnSet.Controls.Add(Me.lstColumn)
        Me.grpColumnSet.Controls.Add(Me.btnSetColumn)
        Me.grpColumnSet.Location = New System.Drawing.Point(239, 82)
        Me.grpColumnSet.Name = "grpColumnSet"
        Me.grpColumnSet.Size = New System.Drawing.Size(297, 303)
        Me.grpColumnSet.TabIndex = 30
        Me.grpColumnSet.TabStop = False
        Me.grpColumnSet.Text = "入力補助"
        '
        'lblInputSuportManual
        '
        Me.lblInputSuportManual.Location = New System.Drawing.Point(10, 22)
        Me.lblInputSuportManual.Name = "lblInputSuportManual"
        Me.lblInputSuportManual.Size = New System.Drawing.Size(281, 83)
        Me.lblInputSuportManual.TabIndex = 47
        Me.lblInputSuportManual.Text = "Excel上で列（又はセル）を選択し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "下のリストから選択した列（又はセル）の項目名を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ダブルクリックするか、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目名を選択後「設定」ボタンをクリック" & _
            "することで、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "左の設定に反映されます。"
        '
        'lstColumn
        '
        Me.lstColumn.BackColor = System.Drawing.Color.White
        Me.lstColumn.FormattingEnabled = True
        Me.lstColumn.ItemHeight = 15
        Me.lstColumn.Items.AddRange(New Object() {"被仕向銀行番号", "被仕向銀行名", "被仕向支店番号", "被仕向支店名", "手形交換所番号", "預金種目", "口座番号", "受取人名", "振込金額", "新規コード", "社員コード(取引先コード１)", "所属コード(取引先コード２)"})
        Me.lstColumn.Location = New System.Drawing.Point(12, 105)
        Me.lstColumn.Name = "lstColumn"
        Me.lstColumn.Size = New System.Drawing.Size(150, 184)
        Me.lstColumn.TabIndex = 1
        '
        'btnSetColumn
        '
        Me.btnSetColumn.Location = New System.Drawing.Point(193, 266)
        Me.btnSetColumn.Name = "btnSetColumn"
        Me.btnSetColumn.Size = New System.Drawing.Size(73, 23)
        Me.btnSetColumn.TabIndex = 2
        Me.btnSetColumn.Text = "設定"
        Me.btnSetColumn.UseVisualStyleBackColor = True
        '
        'lblNewCodeAttention
        '
        Me.lblNewCodeAttention.AutoSize = True
        Me.lblNewCodeAttention.Location = New System.Drawing.Point(17, 519)
        Me.lblNewCodeAttention.Name = "lblNewCodeAttention"
        Me.lblNewCodeAttention.Size = New System.Drawing.Size(443, 15)
        Me.lblNewCodeAttention.TabIndex = 42
        Me.lblNewCodeAttention.Text = "※新規コードが設定されていない場合、出力値として「0（その他）」が自動で設定されます。"
        '
        'lblRequired
        '
        Me.lblRequired.AutoSize = True
        Me.lblRequired.Location = New System.Drawing.Point(25, 66)
        Me.lblRequired.Name = "lblRequired"
        Me.lblRequired.Size = New System.Drawing.Size(146, 15)
        Me.lblRequired.TabIndex = 40
        Me.lblRequired.Text = "マークの項目は必須項目です"
        '
        'lblRequiredMark1
        '
        Me.lblRequiredMark1.AutoSize = True
        Me.lblRequiredMark1.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark1.Location = New System.Drawing.Point(16, 67)
        Me.lblRequiredMark1.Name = "lblRequiredMark1"
        Me.lblRequiredMark1.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark1.TabIndex = 39
        Me.lblRequiredMark1.Text = "*"
        '
        'lblRequiredMark9
        '
        Me.lblRequiredMark9.AutoSize = True
        Me.lblRequiredMark9.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark9.Location = New System.Drawing.Point(8, 359)
        Me.lblRequiredMark9.Name = "lblRequiredMark9"
        Me.lblRequiredMark9.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark9.TabIndex = 38
        Me.lblRequiredMark9.Text = "*"
        '
        'lblRequiredMark8
        '
        Me.lblRequiredMark8.AutoSize = True
        Me.lblRequiredMark8.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark8.Location = New System.Drawing.Point(8, 325)
        Me.lblRequiredMark8.Name = "lblRequiredMark8"
        Me.lblRequiredMark8.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark8.TabIndex = 37
        Me.lblRequiredMark8.Text = "*"
        '
        'lblRequiredMark7
        '
        Me.lblRequiredMark7.AutoSize = True
        Me.lblRequiredMark7.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark7.Location = New System.Drawing.Point(8, 293)
        Me.lblRequiredMark7.Name = "lblRequiredMark7"
        Me.lblRequiredMark7.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark7.TabIndex = 36
        Me.lblRequiredMark7.Text = "*"
        '
        'lblRequiredMark6
        '
        Me.lblRequiredMark6.AutoSize = True
        Me.lblRequiredMark6.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark6.Location = New System.Drawing.Point(8, 259)
        Me.lblRequiredMark6.Name = "lblRequiredMark6"
        Me.lblRequiredMark6.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark6.TabIndex = 35
        Me.lblRequiredMark6.Text = "*"
        '
        'lblRequiredMark5
        '
        Me.lblRequiredMark5.AutoSize = True
        Me.lblRequiredMark5.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark5.Location = New System.Drawing.Point(8, 192)
        Me.lblRequiredMark5.Name = "lblRequiredMark5"
        Me.lblRequiredMark5.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark5.TabIndex = 34
        Me.lblRequiredMark5.Text = "*"
        '
        'lblRequiredMark4
        '
        Me.lblRequiredMark4.AutoSize = True
        Me.lblRequiredMark4.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark4.Location = New System.Drawing.Point(8, 159)
        Me.lblRequiredMark4.Name = "lblRequiredMark4"
        Me.lblRequiredMark4.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark4.TabIndex = 33
        Me.lblRequiredMark4.Text = "*"
        '
        'lblRequiredMark3
        '
        Me.lblRequiredMark3.AutoSize = True
        Me.lblRequiredMark3.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark3.Location = New System.Drawing.Point(8, 126)
        Me.lblRequiredMark3.Name = "lblRequiredMark3"
        Me.lblRequiredMark3.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark3.TabIndex = 32
        Me.lblRequiredMark3.Text = "*"
        '
        'lblRequiredMark2
        '
        Me.lblRequiredMark2.AutoSize = True
        Me.lblRequiredMark2.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredMark2.Location = New System.Drawing.Point(8, 93)
        Me.lblRequiredMark2.Name = "lblRequiredMark2"
        Me.lblRequiredMark2.Size = New System.Drawing.Size(14, 15)
        Me.lblRequiredMark2.TabIndex = 31
        Me.lblRequiredMark2.Text = "*"
        '
        'txtBelongCode
        '
        Me.txtBelongCode.BackColor = System.Drawing.Color.White
        Me.txtBelongCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBelongCode.Location = New System.Drawing.Point(137, 477)
        Me.txtBelongCode.Name = "txtBelongCode"
        Me.txtBelongCode.Size = New System.Drawing.Size(56, 23)
        Me.txtBelongCode.TabIndex = 23
        '
        'txtEmployeeNumber
        '
        Me.txtEmployeeNumber.BackColor = System.Drawing.Color.White
        Me.txtEmployeeNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEmployeeNumber.Location = New System.Drawing.Point(137, 427)
        Me.txtEmployeeNumber.Name = "txtEmployeeNumber"
        Me.txtEmployeeNumber.Size = New System.Drawing.Size(56, 23)
        Me.txtEmployeeNumber.TabIndex = 22
        '
        'txtNewCode
        '
        Me.txtNewCode.BackColor = System.Drawing.Color.White
        Me.txtNewCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtNewCode.Location = New System.Drawing.Point(137, 385)
        Me.txtNewCode.Name = "txtNewCode"
        Me.txtNewCode.Size = New System.Drawing.Size(56, 23)
        Me.txtNewCode.TabIndex = 21
        '
        'txtPaidMoney
        '
        Me.txtPaidMoney.BackColor = System.Drawing.Color.White
        Me.txtPaidMoney.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPaidMoney.Location = New System.Drawing.Point(137, 352)
        Me.txtPaidMoney.Name = "txtPaidMoney"
        Me.txtPaidMoney.Size = New System.Drawing.Size(56, 23)
        Me.txtPaidMoney.TabIndex = 20
        '
        'txtReceivingName
        '
        Me.txtReceivingName.BackColor = System.Drawing.Color.White
        Me.txtReceivingName.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtReceivingName.Location = New System.Drawing.Point(137, 319)
        Me.txtReceivingName.Name = "txtReceivingName"
        Me.txtReceivingName.Size = New System.Drawing.Size(56, 23)
        Me.txtReceivingName.TabIndex = 19
        '
        'txtBankAccountNumberColumn
        '
        Me.txtBankAccountNumberColumn.BackColor = System.Drawing.Color.White
        Me.txtBankAccountNumberColumn.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBankAccountNumberColumn.Location = New System.Drawing.Point(137, 286)
        Me.txtBankAccountNumberColumn.Name = "txtBankAccountNumberColumn"
        Me.txtBankAccountNumberColumn.Size = New System.Drawing.Size(56, 23)
        Me.txtBankAccountNumberColumn.TabIndex = 18
        '
        'txtAccountItem
        '
        Me.txtAccountItem.BackColor = System.Drawing.Color.White
        Me.txtAccountItem.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccountItem.Location = New System.Drawing.Point(137, 253)
        Me.txtAccountItem.Name = "txtAccountItem"
        Me.txtAccountItem.Size = New System.Drawing.Size(56, 23)
        Me.txtAccountItem.TabIndex = 17
        '
        'txtBillExchangeNumber
        '
        Me.txtBillExchangeNumber.BackColor = System.Drawing.Color.White
        Me.txtBillExchangeNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBillExchangeNumber.Location = New System.Drawing.Point(137, 218)
        Me.txtBillExchangeNumber.Name = "txtBillExchangeNumber"
        Me.txtBillExchangeNumber.Size = New System.Drawing.Size(56, 23)
        Me.txtBillExchangeNumber.TabIndex = 16
        '
        'txtReceivingBranchName
        '
        Me.txtReceivingBranchName.BackColor = System.Drawing.Color.White
        Me.txtReceivingBranchName.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtReceivingBranchName.Location = New System.Drawing.Point(137, 185)
        Me.txtReceivingBranchName.Name = "txtReceivingBranchName"
        Me.txtReceivingBranchName.Size = New System.Drawing.Size(56, 23)
        Me.txtReceivingBranchName.TabIndex = 15
        '
        'txtReceivingBranchCode
        '
        Me.txtReceivingBranchCode.BackColor = System.Drawing.Color.White
        Me.txtReceivingBranchCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtReceivingBranchCode.Location = New System.Drawing.Point(137, 152)
        Me.txtReceivingBranchCode.Name = "txtReceivingBranchCode"
        Me.txtReceivingBranchCode.Size = New System.Drawing.Size(56, 23)
        Me.txtReceivingBranchCode.TabIndex = 14
        '
        'txtReceivingBankName
        '
        Me.txtReceivingBankName.BackColor = System.Drawing.Color.White
        Me.txtReceivingBankName.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtReceivingBankName.Location = New System.Drawing.Point(137, 120)
        Me.txtReceivingBankName.Name = "txtReceivingBankName"
        Me.txtReceivingBankName.Size = New System.Drawing.Size(56, 23)
        Me.txtReceivingBankName.TabIndex = 13
        '
        'txtReceivingBankCode
        '
        Me.txtReceivingBankCode.BackColor = System.Drawing.Color.White
        Me.txtReceivingBankCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtReceivingBankCode.Location = New System.Drawing.Point(137, 86)
        Me.txtReceivingBankCode.Name = "txtReceivingBankCode"
        Me.txtReceivingBankCode.Size = New System.Drawing.Size(56, 23)
        Me.txtReceivingBankCode.TabIndex = 12
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(887, 811)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "有償版認証"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.registLink)
        Me.GroupBox1.Controls.Add(Me.registLbl)
        Me.GroupBox1.Controls.Add(Me.serialNoTxt)
        Me.GroupBox1.Controls.Add(Me.serialNoLbl)
        Me.GroupBox1.Controls.Add(Me.RegistButton)
        Me.GroupBox1.Location = New System.Drawing.Point(55, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(527, 163)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "有償版認証"
        '
        'registLink
        '
        Me.registLink.AutoSize = True
        Me.registLink.Location = New System.Drawing.Point(424, 129)
        Me.registLink.Name = "registLink"
        Me.registLink.Size = New System.Drawing.Size(80, 15)
        Me.registLink.TabIndex = 59
        Me.registLink.TabStop = True
        Me.registLink.Text = "有償版について"
        '
        'registLbl
        '
        Me.registLbl.AutoSize = True
        Me.registLbl.ForeColor = System.Drawing.Color.Red
        Me.registLbl.Location = New System.Drawing.Point(30, 30)
        Me.registLbl.Name = "registLbl"
        Me.registLbl.Size = New System.Drawing.Size(118, 15)
        Me.registLbl.TabIndex = 58
        Me.registLbl.Text = "※認証されていません。"
        '
        'serialNoTxt
        '
        Me.serialNoTxt.BackColor = System.Drawing.Color.White
        Me.serialNoTxt.Location = New System.Drawing.Point(110, 66)
        Me.serialNoTxt.Name = "serialNoTxt"
        Me.serialNoTxt.Size = New System.Drawing.Size(212, 23)
        Me.serialNoTxt.TabIndex = 2
        '
        'serialNoLbl
        '
        Me.serialNoLbl.AutoSize = True
        Me.serialNoLbl.Location = New System.Drawing.Point(30, 69)
        Me.serialNoLbl.Name = "serialNoLbl"
        Me.serialNoLbl.Size = New System.Drawing.Size(67, 15)
        Me.serialNoLbl.TabIndex = 57
        Me.serialNoLbl.Text = "認証番号："
        '
        'RegistButton
        '
        Me.RegistButton.Location = New System.Drawing.Point(338, 66)
        Me.RegistButton.Name = "RegistButton"
        Me.RegistButton.Size = New System.Drawing.Size(73, 23)
        Me.RegistButton.TabIndex = 56
        Me.RegistButton.Text = "認証"
        Me.RegistButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 1
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(919, 863)
        Me.Controls.Add(Me.TabControl)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "必札！振込人"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpPaidRequestInfo.ResumeLayout(False)
        Me.TabCtrlPaidRequestInfo.ResumeLayout(False)
        Me.grpReceivingInfo.ResumeLayout(False)
        Me.grpReceivingInfo.PerformLayout()
        Me.pnlMatchDate.ResumeLayout(False)
        Me.pnlMatchDate.PerformLayout()
        Me.pnlTotalMoney.ResumeLayout(False)
        Me.pnlTotalCount.ResumeLayout(False)
        CType(Me.dgReceivingData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlExcelFilePath.ResumeLayout(False)
        Me.pnlExcelFilePath.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.tbPaidRequestInfo.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.grpRowSetUp.ResumeLayout(False)
        Me.grpRowSetUp.PerformLayout()
        Me.grpColumnSetUp.ResumeLayout(False)
        Me.grpColumnSetUp.PerformLayout()
        Me.grpColumnSet.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
