''' <summary>
''' レイアウト設定管理クラス:閲覧端末が名簿の項目(ホスト取込項目の新規用)を表示するレイアウト(表示するか・順・幅)を読み書きする
''' </summary>
Public Class Cレイアウト設定管理
    Inherits C管理ベース

    ''' <summary>
    ''' One item's layout as read by レイアウト検索 and written back by レイアウト登録. The display order is not a
    ''' field: it is the item's position in the array.
    ''' </summary>
    Public Structure stレイアウト
        Dim 項目CD As String
        Dim 項目名 As String
        Dim 表示 As Boolean
        Dim 幅 As Integer
    End Structure

    ''' <summary>まだレイアウトを設定していない項目の幅</summary>
    Public Const 既定の幅 As Integer = 100

    ''' <summary>
    ''' Starts as an empty array, so レイアウト件数 is 0 and Item throws for any index until レイアウト検索
    ''' succeeds.
    ''' </summary>
    Private mstレイアウト() As stレイアウト = New stレイアウト(-1) {}

    Public ReadOnly Property レイアウト件数() As Integer
        Get
            Return mstレイアウト.Length
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As stレイアウト
        Get
            Return mstレイアウト(index)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
    'レイアウト検索:取込項目ごとのレイアウトを表示順に読む
    '               まだ設定していない項目は表示する・既定の幅で、設定した項目の後に取込項目の順で並ぶ
    '------------------------------------------------------------------------------------------------
    Public Function レイアウト検索() As Boolean
        Dim dt As DataTable = Nothing
        mstレイアウト = New stレイアウト(-1) {}
        ' The LEFT JOIN keeps import items that have no saved layout. Their 表示順 is NULL, so the
        ' CASE sorts them after the saved items, then by the import item's own order and code.
        ' Only items with 取込区分 "1" are read.
        If SQL検索("SELECT h.[項目CD], h.[項目名], l.[表示], l.[幅] FROM [ホスト取込項目] h LEFT JOIN [レイアウト設定] l ON l.[項目CD] = h.[項目CD] " &
                   "WHERE h.[取込区分] = @取込区分 ORDER BY CASE WHEN l.[表示順] IS NULL THEN 1 ELSE 0 END, l.[表示順], h.[表示順], h.[項目CD]", dt, "@取込区分", "1") = False Then
            Return False
        End If
        mstレイアウト = New stレイアウト(dt.Rows.Count - 1) {}
        For i As Integer = 0 To dt.Rows.Count - 1
            With mstレイアウト(i)
                .項目CD = 文字列(dt.Rows(i)("項目CD"))
                .項目名 = 文字列(dt.Rows(i)("項目名"))
                ' A NULL 表示 becomes "" and so counts as shown. Only "0" hides an item.
                .表示 = (文字列(dt.Rows(i)("表示")) <> "0")
                .幅 = If(IsDBNull(dt.Rows(i)("幅")), 既定の幅, CInt(dt.Rows(i)("幅")))
            End With
        Next
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    'レイアウト登録:配列の順を表示順としてレイアウトを書き直す
    '------------------------------------------------------------------------------------------------
    Public Function レイアウト登録(ByVal ast() As stレイアウト) As Boolean
        If BeginTrans() = False Then Return False
        ' The whole layout is deleted and reinserted in one transaction. Any failed statement
        ' rolls back, so the previous layout stays intact.
        If SQL実行("DELETE FROM [レイアウト設定]") = False Then
            RollbackTrans()
            Return False
        End If
        For i As Integer = 0 To ast.Length - 1
            ' 表示順 is 1-based: the element at index 0 is stored as 1, the next as 2.
            If SQL実行("INSERT INTO [レイアウト設定] ([項目CD], [表示順], [表示], [幅]) VALUES (@項目CD, @表示順, @表示, @幅)",
                       "@項目CD", ast(i).項目CD, "@表示順", i + 1, "@表示", If(ast(i).表示, "1", "0"), "@幅", ast(i).幅) = False Then
                RollbackTrans()
                Return False
            End If
        Next
        Return CommitTrans()
    End Function

End Class
