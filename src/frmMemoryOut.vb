''' <summary>
''' 変換処理結果ログの表示
''' </summary>
Public Class frmMemoryOut

    ''' <summary>
    ''' 表示するログの文字列
    ''' </summary>
    Public WriteOnly Property SetData() As String
        Set(ByVal value As String)
            txtMemory.Text = value
        End Set
    End Property

End Class
