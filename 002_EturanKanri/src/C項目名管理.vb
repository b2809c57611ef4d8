''' <summary>
''' 項目名管理クラス:項目名マスタ(区分 1:投票区 2:町丁目 32:活動の内容)を読む
''' </summary>
Public Class C項目名管理
    Inherits C管理ベース

    ''' <summary>
    ''' Starts as an empty array, so before any search 項目名件数 returns 0 and 項目名抽出データ検索 returns -1.
    ''' </summary>
    Private mst項目名() As st項目名 = New st項目名(-1) {}

    Public Structure st項目名
        Dim 区分 As String
        Dim キー１ As String
        Dim 翻訳１ As String
        Dim サブアイテム１ As String           '区分32(活動の内容)は様式 1/2/3
    End Structure

    Public ReadOnly Property 項目名件数() As Integer
        Get
            Return mst項目名.Length
        End Get
    End Property

    ''' <summary>
    ''' Indexes the result of the last 項目名検索 directly, so index must be 0 to 項目名件数 - 1 or the array
    ''' access throws.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As st項目名
        Get
            Return mst項目名(index)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
    '項目名検索:区分の項目名をキー１の順に読む
    '引数:strキー:""は区分の全て
    '------------------------------------------------------------------------------------------------
    Public Function 項目名検索(ByVal str区分 As String, ByVal strキー As String) As Boolean
        ' Cleared first so that a failed search leaves no rows instead of the previous result.
        mst項目名 = New st項目名(-1) {}
        Dim dt As DataTable = Nothing
        ' A Nothing key becomes "", which makes @キー = '' true and drops the key condition; e.g. 区分
        ' "32" with key "" returns every 活動の内容 row sorted by キー１, while a key returns at most the
        ' rows with that exact キー１.
        If SQL検索("SELECT [区分], [キー１], [翻訳１], [サブアイテム１] FROM [項目名] WHERE [区分] = @区分 AND (@キー = '' OR [キー１] = @キー) ORDER BY [キー１]",
                   dt, "@区分", str区分, "@キー", If(strキー, "")) = False Then
            Return False
        End If
        ' Sized to the row count; zero rows gives New st項目名(-1) {}, an empty array rather than
        ' Nothing.
        mst項目名 = New st項目名(dt.Rows.Count - 1) {}
        For i As Integer = 0 To dt.Rows.Count - 1
            With mst項目名(i)
                .区分 = 文字列(dt.Rows(i)("区分"))
                .キー１ = 文字列(dt.Rows(i)("キー１"))
                .翻訳１ = 文字列(dt.Rows(i)("翻訳１"))
                .サブアイテム１ = 文字列(dt.Rows(i)("サブアイテム１"))
            End With
        Next
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '項目名抽出データ検索:検索結果のうちキー１がstrキーのものの位置(ないときは-1)
    '------------------------------------------------------------------------------------------------
    Public Function 項目名抽出データ検索(ByVal strキー As String) As Integer
        ' Linear scan of the last search result with exact string comparison; returns the first
        ' matching position, or -1 when nothing matches or the array is empty.
        Return Array.FindIndex(mst項目名, Function(st) st.キー１ = strキー)
    End Function

    '------------------------------------------------------------------------------------------------
    '項目名登録:区分の項目名を配列の内容に置き換える(キー１は区分の中で重複しないこと)
    '------------------------------------------------------------------------------------------------
    Public Function 項目名登録(ByVal str区分 As String, ByVal ast() As st項目名) As Boolean
        ' The delete and all inserts share one transaction, so any failed statement rolls back and
        ' the 区分 keeps its previous rows.
        If BeginTrans() = False Then Return False
        If SQL実行("DELETE FROM [項目名] WHERE [区分] = @区分", "@区分", str区分) = False Then
            RollbackTrans()
            Return False
        End If
        ' Each element's own 区分 field is ignored and str区分 is written instead; an empty array
        ' commits with the 区分 left with no rows.
        For Each st As st項目名 In ast
            If SQL実行("INSERT INTO [項目名] ([区分], [キー１], [翻訳１], [サブアイテム１]) VALUES (@区分, @キー, @翻訳, @サブアイテム)",
                       "@区分", str区分, "@キー", st.キー１, "@翻訳", st.翻訳１, "@サブアイテム", st.サブアイテム１) = False Then
                RollbackTrans()
                Return False
            End If
        Next
        Return CommitTrans()
    End Function

End Class
