<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabPageSetting
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.lblTabPageName = New System.Windows.Forms.Label
        Me.txtTabPageName = New System.Windows.Forms.TextBox
        Me.lblPaidRequestCode = New System.Windows.Forms.Label
        Me.txtPaidRequestCode = New System.Windows.Forms.TextBox
        Me.lblPaidRequestNameKanji = New System.Windows.Forms.Label
        Me.txtPaidRequestNameKanji = New System.Windows.Forms.TextBox
        Me.lblPaidRequestNameKana = New System.Windows.Forms.Label
        Me.txtPaidRequestNameKana = New System.Windows.Forms.TextBox
        Me.lblAccountItem = New System.Windows.Forms.Label
        Me.cmbAccountItem = New System.Windows.Forms.ComboBox
        Me.lblBankAccountNumber = New System.Windows.Forms.Label
        Me.txtBankAccountNumber = New System.Windows.Forms.TextBox
        Me.lblSendingBankCode = New System.Windows.Forms.Label
        Me.txtSendingBankCode = New System.Windows.Forms.TextBox
        Me.lblSendingBankNameKanji = New System.Windows.Forms.Label
        Me.txtSendingBankNameKanji = New System.Windows.Forms.TextBox
        Me.lblSendingBankNameKana = New System.Windows.Forms.Label
        Me.txtSendingBankNameKana = New System.Windows.Forms.TextBox
        Me.lblSendingBranchCode = New System.Windows.Forms.Label
        Me.txtSendingBranchCode = New System.Windows.Forms.TextBox
        Me.lblSendingBranchNameKanji = New System.Windows.Forms.Label
        Me.txtSendingBranchNameKanji = New System.Windows.Forms.TextBox
        Me.lblSendingBranchNameKana = New System.Windows.Forms.Label
        Me.txtSendingBranchNameKana = New System.Windows.Forms.TextBox
        Me.chkEOF = New System.Windows.Forms.CheckBox
        Me.chkNewLine = New System.Windows.Forms.CheckBox
        Me.chkZeroFill = New System.Windows.Forms.CheckBox
        Me.btnTabSave = New System.Windows.Forms.Button
        Me.btnTabDel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblTabPageName
        '
        Me.lblTabPageName.AutoSize = True
        Me.lblTabPageName.Location = New System.Drawing.Point(15, 18)
        Me.lblTabPageName.Name = "lblTabPageName"
        Me.lblTabPageName.Text = "タブ名"
        '
        'txtTabPageName
        '
        Me.txtTabPageName.Location = New System.Drawing.Point(175, 15)
        Me.txtTabPageName.MaxLength = 20
        Me.txtTabPageName.Name = "txtTabPageName"
        Me.txtTabPageName.Size = New System.Drawing.Size(230, 23)
        Me.txtTabPageName.TabIndex = 0
        '
        'lblPaidRequestCode
        '
        Me.lblPaidRequestCode.AutoSize = True
        Me.lblPaidRequestCode.Location = New System.Drawing.Point(15, 58)
        Me.lblPaidRequestCode.Name = "lblPaidRequestCode"
        Me.lblPaidRequestCode.Text = "振込依頼人コード"
        '
        'txtPaidRequestCode
        '
        Me.txtPaidRequestCode.Location = New System.Drawing.Point(175, 55)
        Me.txtPaidRequestCode.MaxLength = clsConstantUtil.PAID_REQUEST_CODE_LENGTH
        Me.txtPaidRequestCode.Name = "txtPaidRequestCode"
        Me.txtPaidRequestCode.Size = New System.Drawing.Size(230, 23)
        Me.txtPaidRequestCode.TabIndex = 1
        '
        'lblPaidRequestNameKanji
        '
        Me.lblPaidRequestNameKanji.AutoSize = True
        Me.lblPaidRequestNameKanji.Location = New System.Drawing.Point(15, 88)
        Me.lblPaidRequestNameKanji.Name = "lblPaidRequestNameKanji"
        Me.lblPaidRequestNameKanji.Text = "振込依頼人名（漢字）"
        '
        'txtPaidRequestNameKanji
        '
        Me.txtPaidRequestNameKanji.Location = New System.Drawing.Point(175, 85)
        Me.txtPaidRequestNameKanji.MaxLength = clsConstantUtil.PAID_REQUEST_NAME_KANJI_LENGTH
        Me.txtPaidRequestNameKanji.Name = "txtPaidRequestNameKanji"
        Me.txtPaidRequestNameKanji.Size = New System.Drawing.Size(230, 23)
        Me.txtPaidRequestNameKanji.TabIndex = 2
        '
        'lblPaidRequestNameKana
        '
        Me.lblPaidRequestNameKana.AutoSize = True
        Me.lblPaidRequestNameKana.Location = New System.Drawing.Point(15, 118)
        Me.lblPaidRequestNameKana.Name = "lblPaidRequestNameKana"
        Me.lblPaidRequestNameKana.Text = "振込依頼人名（半角カナ）"
        '
        'txtPaidRequestNameKana
        '
        Me.txtPaidRequestNameKana.Location = New System.Drawing.Point(175, 115)
        Me.txtPaidRequestNameKana.MaxLength = clsConstantUtil.PAID_REQUEST_NAME_KANA_LENGTH
        Me.txtPaidRequestNameKana.Name = "txtPaidRequestNameKana"
        Me.txtPaidRequestNameKana.Size = New System.Drawing.Size(230, 23)
        Me.txtPaidRequestNameKana.TabIndex = 3
        '
        'lblAccountItem
        '
        Me.lblAccountItem.AutoSize = True
        Me.lblAccountItem.Location = New System.Drawing.Point(15, 148)
        Me.lblAccountItem.Name = "lblAccountItem"
        Me.lblAccountItem.Text = "預金種目"
        '
        'cmbAccountItem
        '
        Me.cmbAccountItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccountItem.Location = New System.Drawing.Point(175, 145)
        Me.cmbAccountItem.Name = "cmbAccountItem"
        Me.cmbAccountItem.Size = New System.Drawing.Size(230, 23)
        Me.cmbAccountItem.TabIndex = 4
        '
        'lblBankAccountNumber
        '
        Me.lblBankAccountNumber.AutoSize = True
        Me.lblBankAccountNumber.Location = New System.Drawing.Point(15, 178)
        Me.lblBankAccountNumber.Name = "lblBankAccountNumber"
        Me.lblBankAccountNumber.Text = "口座番号"
        '
        'txtBankAccountNumber
        '
        Me.txtBankAccountNumber.Location = New System.Drawing.Point(175, 175)
        Me.txtBankAccountNumber.MaxLength = clsConstantUtil.BANK_ACCOUNT_NUMBER_LENGTH
        Me.txtBankAccountNumber.Name = "txtBankAccountNumber"
        Me.txtBankAccountNumber.Size = New System.Drawing.Size(230, 23)
        Me.txtBankAccountNumber.TabIndex = 5
        '
        'lblSendingBankCode
        '
        Me.lblSendingBankCode.AutoSize = True
        Me.lblSendingBankCode.Location = New System.Drawing.Point(430, 58)
        Me.lblSendingBankCode.Name = "lblSendingBankCode"
        Me.lblSendingBankCode.Text = "仕向銀行番号"
        '
        'txtSendingBankCode
        '
        Me.txtSendingBankCode.Location = New System.Drawing.Point(590, 55)
        Me.txtSendingBankCode.MaxLength = clsConstantUtil.SENDING_BANK_CODE_LENGTH
        Me.txtSendingBankCode.Name = "txtSendingBankCode"
        Me.txtSendingBankCode.Size = New System.Drawing.Size(230, 23)
        Me.txtSendingBankCode.TabIndex = 6
        '
        'lblSendingBankNameKanji
        '
        Me.lblSendingBankNameKanji.AutoSize = True
        Me.lblSendingBankNameKanji.Location = New System.Drawing.Point(430, 88)
        Me.lblSendingBankNameKanji.Name = "lblSendingBankNameKanji"
        Me.lblSendingBankNameKanji.Text = "仕向銀行名（漢字）"
        '
        'txtSendingBankNameKanji
        '
        Me.txtSendingBankNameKanji.Location = New System.Drawing.Point(590, 85)
        Me.txtSendingBankNameKanji.MaxLength = clsConstantUtil.SENDING_BANK_NAME_KANJI_LENGTH
        Me.txtSendingBankNameKanji.Name = "txtSendingBankNameKanji"
        Me.txtSendingBankNameKanji.Size = New System.Drawing.Size(230, 23)
        Me.txtSendingBankNameKanji.TabIndex = 7
        '
        'lblSendingBankNameKana
        '
        Me.lblSendingBankNameKana.AutoSize = True
        Me.lblSendingBankNameKana.Location = New System.Drawing.Point(430, 118)
        Me.lblSendingBankNameKana.Name = "lblSendingBankNameKana"
        Me.lblSendingBankNameKana.Text = "仕向銀行名（半角カナ）"
        '
        'txtSendingBankNameKana
        '
        Me.txtSendingBankNameKana.Location = New System.Drawing.Point(590, 115)
        Me.txtSendingBankNameKana.MaxLength = clsConstantUtil.SENDING_BANK_NAME_KANA_LENGTH
        Me.txtSendingBankNameKana.Name = "txtSendingBankNameKana"
        Me.txtSendingBankNameKana.Size = New System.Drawing.Size(230, 23)
        Me.txtSendingBankNameKana.TabIndex = 8
        '
        'lblSendingBranchCode
        '
        Me.lblSendingBranchCode.AutoSize = True
        Me.lblSendingBranchCode.Location = New System.Drawing.Point(430, 148)
        Me.lblSendingBranchCode.Name = "lblSendingBranchCode"
        Me.lblSendingBranchCode.Text = "仕向支店番号"
        '
        'txtSendingBranchCode
        '
        Me.txtSendingBranchCode.Location = New System.Drawing.Point(590, 145)
        Me.txtSendingBranchCode.MaxLength = clsConstantUtil.SENDING_BRANCH_CODE_LENGTH
        Me.txtSendingBranchCode.Name = "txtSendingBranchCode"
        Me.txtSendingBranchCode.Size = New System.Drawing.Size(230, 23)
        Me.txtSendingBranchCode.TabIndex = 9
        '
        'lblSendingBranchNameKanji
        '
        Me.lblSendingBranchNameKanji.AutoSize = True
        Me.lblSendingBranchNameKanji.Location = New System.Drawing.Point(430, 178)
        Me.lblSendingBranchNameKanji.Name = "lblSendingBranchNameKanji"
        Me.lblSendingBranchNameKanji.Text = "仕向支店名（漢字）"
        '
        'txtSendingBranchNameKanji
        '
        Me.txtSendingBranchNameKanji.Location = New System.Drawing.Point(590, 175)
        Me.txtSendingBranchNameKanji.MaxLength = clsConstantUtil.SENDING_BRANCH_NAME_KANJI_LENGTH
        Me.txtSendingBranchNameKanji.Name = "txtSendingBranchNameKanji"
        Me.txtSendingBranchNameKanji.Size = New System.Drawing.Size(230, 23)
        Me.txtSendingBranchNameKanji.TabIndex = 10
        '
        'lblSendingBranchNameKana
        '
        Me.lblSendingBranchNameKana.AutoSize = True
        Me.lblSendingBranchNameKana.Location = New System.Drawing.Point(430, 208)
        Me.lblSendingBranchNameKana.Name = "lblSendingBranchNameKana"
        Me.lblSendingBranchNameKana.Text = "仕向支店名（半角カナ）"
        '
        'txtSendingBranchNameKana
        '
        Me.txtSendingBranchNameKana.Location = New System.Drawing.Point(590, 205)
        Me.txtSendingBranchNameKana.MaxLength = clsConstantUtil.SENDING_BRANCH_NAME_KANA_LENGTH
        Me.txtSendingBranchNameKana.Name = "txtSendingBranchNameKana"
        Me.txtSendingBranchNameKana.Size = New System.Drawing.Size(230, 23)
        Me.txtSendingBranchNameKana.TabIndex = 11
        '
        'chkEOF
        '
        Me.chkEOF.AutoSize = True
        Me.chkEOF.Location = New System.Drawing.Point(15, 245)
        Me.chkEOF.Name = "chkEOF"
        Me.chkEOF.TabIndex = 12
        Me.chkEOF.Text = "EOFあり"
        Me.chkEOF.UseVisualStyleBackColor = True
        '
        'chkNewLine
        '
        Me.chkNewLine.AutoSize = True
        Me.chkNewLine.Location = New System.Drawing.Point(155, 245)
        Me.chkNewLine.Name = "chkNewLine"
        Me.chkNewLine.TabIndex = 13
        Me.chkNewLine.Text = "改行あり"
        Me.chkNewLine.UseVisualStyleBackColor = True
        '
        'chkZeroFill
        '
        Me.chkZeroFill.AutoSize = True
        Me.chkZeroFill.Location = New System.Drawing.Point(295, 245)
        Me.chkZeroFill.Name = "chkZeroFill"
        Me.chkZeroFill.TabIndex = 14
        Me.chkZeroFill.Text = "ゼロ埋め"
        Me.chkZeroFill.UseVisualStyleBackColor = True
        '
        'btnTabSave
        '
        Me.btnTabSave.Location = New System.Drawing.Point(560, 285)
        Me.btnTabSave.Name = "btnTabSave"
        Me.btnTabSave.Size = New System.Drawing.Size(120, 27)
        Me.btnTabSave.TabIndex = 15
        Me.btnTabSave.Text = "保存"
        Me.btnTabSave.UseVisualStyleBackColor = True
        '
        'btnTabDel
        '
        Me.btnTabDel.Location = New System.Drawing.Point(690, 285)
        Me.btnTabDel.Name = "btnTabDel"
        Me.btnTabDel.Size = New System.Drawing.Size(120, 27)
        Me.btnTabDel.TabIndex = 16
        Me.btnTabDel.Text = "削除"
        Me.btnTabDel.UseVisualStyleBackColor = True
        '
        'ucTabPageSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblTabPageName)
        Me.Controls.Add(Me.txtTabPageName)
        Me.Controls.Add(Me.lblPaidRequestCode)
        Me.Controls.Add(Me.txtPaidRequestCode)
        Me.Controls.Add(Me.lblPaidRequestNameKanji)
        Me.Controls.Add(Me.txtPaidRequestNameKanji)
        Me.Controls.Add(Me.lblPaidRequestNameKana)
        Me.Controls.Add(Me.txtPaidRequestNameKana)
        Me.Controls.Add(Me.lblAccountItem)
        Me.Controls.Add(Me.cmbAccountItem)
        Me.Controls.Add(Me.lblBankAccountNumber)
        Me.Controls.Add(Me.txtBankAccountNumber)
        Me.Controls.Add(Me.lblSendingBankCode)
        Me.Controls.Add(Me.txtSendingBankCode)
        Me.Controls.Add(Me.lblSendingBankNameKanji)
        Me.Controls.Add(Me.txtSendingBankNameKanji)
        Me.Controls.Add(Me.lblSendingBankNameKana)
        Me.Controls.Add(Me.txtSendingBankNameKana)
        Me.Controls.Add(Me.lblSendingBranchCode)
        Me.Controls.Add(Me.txtSendingBranchCode)
        Me.Controls.Add(Me.lblSendingBranchNameKanji)
        Me.Controls.Add(Me.txtSendingBranchNameKanji)
        Me.Controls.Add(Me.lblSendingBranchNameKana)
        Me.Controls.Add(Me.txtSendingBranchNameKana)
        Me.Controls.Add(Me.chkEOF)
        Me.Controls.Add(Me.chkNewLine)
        Me.Controls.Add(Me.chkZeroFill)
        Me.Controls.Add(Me.btnTabSave)
        Me.Controls.Add(Me.btnTabDel)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "ucTabPageSetting"
        Me.Size = New System.Drawing.Size(840, 325)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTabPageName As System.Windows.Forms.Label
    Friend WithEvents txtTabPageName As System.Windows.Forms.TextBox
    Friend WithEvents lblPaidRequestCode As System.Windows.Forms.Label
    Friend WithEvents txtPaidRequestCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPaidRequestNameKanji As System.Windows.Forms.Label
    Friend WithEvents txtPaidRequestNameKanji As System.Windows.Forms.TextBox
    Friend WithEvents lblPaidRequestNameKana As System.Windows.Forms.Label
    Friend WithEvents txtPaidRequestNameKana As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountItem As System.Windows.Forms.Label
    Friend WithEvents cmbAccountItem As System.Windows.Forms.ComboBox
    Friend WithEvents lblBankAccountNumber As System.Windows.Forms.Label
    Friend WithEvents txtBankAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblSendingBankCode As System.Windows.Forms.Label
    Friend WithEvents txtSendingBankCode As System.Windows.Forms.TextBox
    Friend WithEvents lblSendingBankNameKanji As System.Windows.Forms.Label
    Friend WithEvents txtSendingBankNameKanji As System.Windows.Forms.TextBox
    Friend WithEvents lblSendingBankNameKana As System.Windows.Forms.Label
    Friend WithEvents txtSendingBankNameKana As System.Windows.Forms.TextBox
    Friend WithEvents lblSendingBranchCode As System.Windows.Forms.Label
    Friend WithEvents txtSendingBranchCode As System.Windows.Forms.TextBox
    Friend WithEvents lblSendingBranchNameKanji As System.Windows.Forms.Label
    Friend WithEvents txtSendingBranchNameKanji As System.Windows.Forms.TextBox
    Friend WithEvents lblSendingBranchNameKana As System.Windows.Forms.Label
    Friend WithEvents txtSendingBranchNameKana As System.Windows.Forms.TextBox
    Friend WithEvents chkEOF As System.Windows.Forms.CheckBox
    Friend WithEvents chkNewLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkZeroFill As System.Windows.Forms.CheckBox
    Friend WithEvents btnTabSave As System.Windows.Forms.Button
    Friend WithEvents btnTabDel As System.Windows.Forms.Button

End Class
