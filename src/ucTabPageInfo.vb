''' <summary>
''' 振込情報タブに表示する振込依頼人情報（保存済みの値を表示する。名前が View で終わるラベルが値の欄）
''' </summary>
Public Class ucTabPageInfo

End Class
