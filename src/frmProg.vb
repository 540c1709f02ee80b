''' <summary>
''' 変換処理中の進捗表示
''' </summary>
Public Class frmProg

End Class
