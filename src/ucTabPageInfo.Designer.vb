<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTabPageInfo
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
        Me.lblPaidRequestCode = New System.Windows.Forms.Label
        Me.lblPaidRequestCodeView = New System.Windows.Forms.Label
        Me.lblPaidRequestNameKanji = New System.Windows.Forms.Label
        Me.lblPaidRequestNameKanjiView = New System.Windows.Forms.Label
        Me.lblPaidRequestNameKana = New System.Windows.Forms.Label
        Me.lblPaidRequestNameKanaView = New System.Windows.Forms.Label
        Me.lblAccountItem = New System.Windows.Forms.Label
        Me.lblAccountItemView = New System.Windows.Forms.Label
        Me.lblBankAccountNumber = New System.Windows.Forms.Label
        Me.lblBankAccountNumberView = New System.Windows.Forms.Label
        Me.lblSendingBankCode = New System.Windows.Forms.Label
        Me.lblSendingBankCodeView = New System.Windows.Forms.Label
        Me.lblSendingBankNameKanji = New System.Windows.Forms.Label
        Me.lblSendingBankNameKanjiView = New System.Windows.Forms.Label
        Me.lblSendingBankNameKana = New System.Windows.Forms.Label
        Me.lblSendingBankNameKanaView = New System.Windows.Forms.Label
        Me.lblSendingBranchCode = New System.Windows.Forms.Label
        Me.lblSendingBranchCodeView = New System.Windows.Forms.Label
        Me.lblSendingBranchNameKanji = New System.Windows.Forms.Label
        Me.lblSendingBranchNameKanjiView = New System.Windows.Forms.Label
        Me.lblSendingBranchNameKana = New System.Windows.Forms.Label
        Me.lblSendingBranchNameKanaView = New System.Windows.Forms.Label
        Me.chkEOF = New System.Windows.Forms.CheckBox
        Me.chkNewLine = New System.Windows.Forms.CheckBox
        Me.chkZeroFill = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblPaidRequestCode
        '
        Me.lblPaidRequestCode.AutoSize = True
        Me.lblPaidRequestCode.Location = New System.Drawing.Point(15, 18)
        Me.lblPaidRequestCode.Name = "lblPaidRequestCode"
        Me.lblPaidRequestCode.Text = "振込依頼人コード"
        '
        'lblPaidRequestCodeView
        '
        Me.lblPaidRequestCodeView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPaidRequestCodeView.Location = New System.Drawing.Point(175, 15)
        Me.lblPaidRequestCodeView.Name = "lblPaidRequestCodeView"
        Me.lblPaidRequestCodeView.Size = New System.Drawing.Size(230, 21)
        Me.lblPaidRequestCodeView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPaidRequestNameKanji
        '
        Me.lblPaidRequestNameKanji.AutoSize = True
        Me.lblPaidRequestNameKanji.Location = New System.Drawing.Point(15, 48)
        Me.lblPaidRequestNameKanji.Name = "lblPaidRequestNameKanji"
        Me.lblPaidRequestNameKanji.Text = "振込依頼人名（漢字）"
        '
        'lblPaidRequestNameKanjiView
        '
        Me.lblPaidRequestNameKanjiView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPaidRequestNameKanjiView.Location = New System.Drawing.Point(175, 45)
        Me.lblPaidRequestNameKanjiView.Name = "lblPaidRequestNameKanjiView"
        Me.lblPaidRequestNameKanjiView.Size = New System.Drawing.Size(230, 21)
        Me.lblPaidRequestNameKanjiView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPaidRequestNameKana
        '
        Me.lblPaidRequestNameKana.AutoSize = True
        Me.lblPaidRequestNameKana.Location = New System.Drawing.Point(15, 78)
        Me.lblPaidRequestNameKana.Name = "lblPaidRequestNameKana"
        Me.lblPaidRequestNameKana.Text = "振込依頼人名（半角カナ）"
        '
        'lblPaidRequestNameKanaView
        '
        Me.lblPaidRequestNameKanaView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPaidRequestNameKanaView.Location = New System.Drawing.Point(175, 75)
        Me.lblPaidRequestNameKanaView.Name = "lblPaidRequestNameKanaView"
        Me.lblPaidRequestNameKanaView.Size = New System.Drawing.Size(230, 21)
        Me.lblPaidRequestNameKanaView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAccountItem
        '
        Me.lblAccountItem.AutoSize = True
        Me.lblAccountItem.Location = New System.Drawing.Point(15, 108)
        Me.lblAccountItem.Name = "lblAccountItem"
        Me.lblAccountItem.Text = "預金種目"
        '
        'lblAccountItemView
        '
        Me.lblAccountItemView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAccountItemView.Location = New System.Drawing.Point(175, 105)
        Me.lblAccountItemView.Name = "lblAccountItemView"
        Me.lblAccountItemView.Size = New System.Drawing.Size(230, 21)
        Me.lblAccountItemView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBankAccountNumber
        '
        Me.lblBankAccountNumber.AutoSize = True
        Me.lblBankAccountNumber.Location = New System.Drawing.Point(15, 138)
        Me.lblBankAccountNumber.Name = "lblBankAccountNumber"
        Me.lblBankAccountNumber.Text = "口座番号"
        '
        'lblBankAccountNumberView
        '
        Me.lblBankAccountNumberView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBankAccountNumberView.Location = New System.Drawing.Point(175, 135)
        Me.lblBankAccountNumberView.Name = "lblBankAccountNumberView"
        Me.lblBankAccountNumberView.Size = New System.Drawing.Size(230, 21)
        Me.lblBankAccountNumberView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSendingBankCode
        '
        Me.lblSendingBankCode.AutoSize = True
        Me.lblSendingBankCode.Location = New System.Drawing.Point(430, 18)
        Me.lblSendingBankCode.Name = "lblSendingBankCode"
        Me.lblSendingBankCode.Text = "仕向銀行番号"
        '
        'lblSendingBankCodeView
        '
        Me.lblSendingBankCodeView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSendingBankCodeView.Location = New System.Drawing.Point(590, 15)
        Me.lblSendingBankCodeView.Name = "lblSendingBankCodeView"
        Me.lblSendingBankCodeView.Size = New System.Drawing.Size(230, 21)
        Me.lblSendingBankCodeView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSendingBankNameKanji
        '
        Me.lblSendingBankNameKanji.AutoSize = True
        Me.lblSendingBankNameKanji.Location = New System.Drawing.Point(430, 48)
        Me.lblSendingBankNameKanji.Name = "lblSendingBankNameKanji"
        Me.lblSendingBankNameKanji.Text = "仕向銀行名（漢字）"
        '
        'lblSendingBankNameKanjiView
        '
        Me.lblSendingBankNameKanjiView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSendingBankNameKanjiView.Location = New System.Drawing.Point(590, 45)
        Me.lblSendingBankNameKanjiView.Name = "lblSendingBankNameKanjiView"
        Me.lblSendingBankNameKanjiView.Size = New System.Drawing.Size(230, 21)
        Me.lblSendingBankNameKanjiView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSendingBankNameKana
        '
        Me.lblSendingBankNameKana.AutoSize = True
        Me.lblSendingBankNameKana.Location = New System.Drawing.Point(430, 78)
        Me.lblSendingBankNameKana.Name = "lblSendingBankNameKana"
        Me.lblSendingBankNameKana.Text = "仕向銀行名（半角カナ）"
        '
        'lblSendingBankNameKanaView
        '
        Me.lblSendingBankNameKanaView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSendingBankNameKanaView.Location = New System.Drawing.Point(590, 75)
        Me.lblSendingBankNameKanaView.Name = "lblSendingBankNameKanaView"
        Me.lblSendingBankNameKanaView.Size = New System.Drawing.Size(230, 21)
        Me.lblSendingBankNameKanaView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSendingBranchCode
        '
        Me.lblSendingBranchCode.AutoSize = True
        Me.lblSendingBranchCode.Location = New System.Drawing.Point(430, 108)
        Me.lblSendingBranchCode.Name = "lblSendingBranchCode"
        Me.lblSendingBranchCode.Text = "仕向支店番号"
        '
        'lblSendingBranchCodeView
        '
        Me.lblSendingBranchCodeView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSendingBranchCodeView.Location = New System.Drawing.Point(590, 105)
        Me.lblSendingBranchCodeView.Name = "lblSendingBranchCodeView"
        Me.lblSendingBranchCodeView.Size = New System.Drawing.Size(230, 21)
        Me.lblSendingBranchCodeView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSendingBranchNameKanji
        '
        Me.lblSendingBranchNameKanji.AutoSize = True
        Me.lblSendingBranchNameKanji.Location = New System.Drawing.Point(430, 138)
        Me.lblSendingBranchNameKanji.Name = "lblSendingBranchNameKanji"
        Me.lblSendingBranchNameKanji.Text = "仕向支店名（漢字）"
        '
        'lblSendingBranchNameKanjiView
        '
        Me.lblSendingBranchNameKanjiView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSendingBranchNameKanjiView.Location = New System.Drawing.Point(590, 135)
        Me.lblSendingBranchNameKanjiView.Name = "lblSendingBranchNameKanjiView"
        Me.lblSendingBranchNameKanjiView.Size = New System.Drawing.Size(230, 21)
        Me.lblSendingBranchNameKanjiView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSendingBranchNameKana
        '
        Me.lblSendingBranchNameKana.AutoSize = True
        Me.lblSendingBranchNameKana.Location = New System.Drawing.Point(430, 168)
        Me.lblSendingBranchNameKana.Name = "lblSendingBranchNameKana"
        Me.lblSendingBranchNameKana.Text = "仕向支店名（半角カナ）"
        '
        'lblSendingBranchNameKanaView
        '
        Me.lblSendingBranchNameKanaView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSendingBranchNameKanaView.Location = New System.Drawing.Point(590, 165)
        Me.lblSendingBranchNameKanaView.Name = "lblSendingBranchNameKanaView"
        Me.lblSendingBranchNameKanaView.Size = New System.Drawing.Size(230, 21)
        Me.lblSendingBranchNameKanaView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkEOF
        '
        Me.chkEOF.AutoSize = True
        Me.chkEOF.Enabled = False
        Me.chkEOF.Location = New System.Drawing.Point(15, 200)
        Me.chkEOF.Name = "chkEOF"
        Me.chkEOF.TabIndex = 0
        Me.chkEOF.Text = "EOFあり"
        Me.chkEOF.UseVisualStyleBackColor = True
        '
        'chkNewLine
        '
        Me.chkNewLine.AutoSize = True
        Me.chkNewLine.Enabled = False
        Me.chkNewLine.Location = New System.Drawing.Point(155, 200)
        Me.chkNewLine.Name = "chkNewLine"
        Me.chkNewLine.TabIndex = 1
        Me.chkNewLine.Text = "改行あり"
        Me.chkNewLine.UseVisualStyleBackColor = True
        '
        'chkZeroFill
        '
        Me.chkZeroFill.AutoSize = True
        Me.chkZeroFill.Enabled = False
        Me.chkZeroFill.Location = New System.Drawing.Point(295, 200)
        Me.chkZeroFill.Name = "chkZeroFill"
        Me.chkZeroFill.TabIndex = 2
        Me.chkZeroFill.Text = "ゼロ埋め"
        Me.chkZeroFill.UseVisualStyleBackColor = True
        '
        'ucTabPageInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblPaidRequestCode)
        Me.Controls.Add(Me.lblPaidRequestCodeView)
        Me.Controls.Add(Me.lblPaidRequestNameKanji)
        Me.Controls.Add(Me.lblPaidRequestNameKanjiView)
        Me.Controls.Add(Me.lblPaidRequestNameKana)
        Me.Controls.Add(Me.lblPaidRequestNameKanaView)
        Me.Controls.Add(Me.lblAccountItem)
        Me.Controls.Add(Me.lblAccountItemView)
        Me.Controls.Add(Me.lblBankAccountNumber)
        Me.Controls.Add(Me.lblBankAccountNumberView)
        Me.Controls.Add(Me.lblSendingBankCode)
        Me.Controls.Add(Me.lblSendingBankCodeView)
        Me.Controls.Add(Me.lblSendingBankNameKanji)
        Me.Controls.Add(Me.lblSendingBankNameKanjiView)
        Me.Controls.Add(Me.lblSendingBankNameKana)
        Me.Controls.Add(Me.lblSendingBankNameKanaView)
        Me.Controls.Add(Me.lblSendingBranchCode)
        Me.Controls.Add(Me.lblSendingBranchCodeView)
        Me.Controls.Add(Me.lblSendingBranchNameKanji)
        Me.Controls.Add(Me.lblSendingBranchNameKanjiView)
        Me.Controls.Add(Me.lblSendingBranchNameKana)
        Me.Controls.Add(Me.lblSendingBranchNameKanaView)
        Me.Controls.Add(Me.chkEOF)
        Me.Controls.Add(Me.chkNewLine)
        Me.Controls.Add(Me.chkZeroFill)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "ucTabPageInfo"
        Me.Size = New System.Drawing.Size(840, 270)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblPaidRequestCode As System.Windows.Forms.Label
    Friend WithEvents lblPaidRequestCodeView As System.Windows.Forms.Label
    Friend WithEvents lblPaidRequestNameKanji As System.Windows.Forms.Label
    Friend WithEvents lblPaidRequestNameKanjiView As System.Windows.Forms.Label
    Friend WithEvents lblPaidRequestNameKana As System.Windows.Forms.Label
    Friend WithEvents lblPaidRequestNameKanaView As System.Windows.Forms.Label
    Friend WithEvents lblAccountItem As System.Windows.Forms.Label
    Friend WithEvents lblAccountItemView As System.Windows.Forms.Label
    Friend WithEvents lblBankAccountNumber As System.Windows.Forms.Label
    Friend WithEvents lblBankAccountNumberView As System.Windows.Forms.Label
    Friend WithEvents lblSendingBankCode As System.Windows.Forms.Label
    Friend WithEvents lblSendingBankCodeView As System.Windows.Forms.Label
    Friend WithEvents lblSendingBankNameKanji As System.Windows.Forms.Label
    Friend WithEvents lblSendingBankNameKanjiView As System.Windows.Forms.Label
    Friend WithEvents lblSendingBankNameKana As System.Windows.Forms.Label
    Friend WithEvents lblSendingBankNameKanaView As System.Windows.Forms.Label
    Friend WithEvents lblSendingBranchCode As System.Windows.Forms.Label
    Friend WithEvents lblSendingBranchCodeView As System.Windows.Forms.Label
    Friend WithEvents lblSendingBranchNameKanji As System.Windows.Forms.Label
    Friend WithEvents lblSendingBranchNameKanjiView As System.Windows.Forms.Label
    Friend WithEvents lblSendingBranchNameKana As System.Windows.Forms.Label
    Friend WithEvents lblSendingBranchNameKanaView As System.Windows.Forms.Label
    Friend WithEvents chkEOF As System.Windows.Forms.CheckBox
    Friend WithEvents chkNewLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkZeroFill As System.Windows.Forms.CheckBox

End Class
