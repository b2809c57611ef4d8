''' <summary>
''' 閲覧申出管理クラス(閲覧申出・その閲覧者・閲覧範囲)
''' </summary>
Public Class C閲覧申出管理
    Inherits C管理ベース

    ''' <summary>
    ''' 閲覧申出(配列は空の配列で返し、Nothingにしない)
    ''' </summary>
    Public Structure st閲覧申出
        Dim 申請日 As String                 'yyyy/MM/dd
        Dim 申請連番 As String
        Dim 申出者氏名 As String
        Dim 申出者住所 As String
        Dim 閲覧目的CD As String             '項目名 区分32(活動の内容)のキー１
        Dim 閲覧方法CD As String             '01:抄本 02:個人 03:特定条件抽出
        Dim 閲覧事項利用目的 As String
        Dim 閲覧対象者範囲 As String
        Dim 責任者氏名 As String
        Dim 責任者住所 As String
        Dim 閲覧者事項 As String
        Dim 備考 As String
        Dim 閲覧者() As st閲覧者
        Dim 閲覧範囲_投票区() As st閲覧範囲
        Dim 閲覧範囲_町丁目() As st閲覧範囲
    End Structure

    Public Structure st閲覧者
        Dim 閲覧者連番 As String
        Dim 閲覧者氏名 As String
        Dim 閲覧者住所 As String
    End Structure

    ''' <summary>
    ''' 閲覧範囲(区分 1:投票区 2:町丁目)
    ''' </summary>
    Public Structure st閲覧範囲
        Dim 区分 As String
        Dim 閲覧範囲CD As String
        Dim 閲覧範囲名 As String
    End Structure

    ''' <summary>
    ''' Holds the result of the last 閲覧申出検索; each search resets it first, so a failed search leaves
    ''' 閲覧申出件数 at 0.
    ''' </summary>
    Private mst閲覧申出() As st閲覧申出 = New st閲覧申出(-1) {}
    ''' <summary>
    ''' Shared by the SELECT and the INSERT so both name the same columns in the same order; the
    ''' INSERT's VALUES list must follow this order.
    ''' </summary>
    Private Const 申出列名 As String = "[申出者氏名], [申出者住所], [閲覧目的CD], [閲覧方法CD], [閲覧事項利用目的], [閲覧対象者範囲], [責任者氏名], [責任者住所], [閲覧者事項], [備考]"
    Private Const 申出絞込 As String = " WHERE (@開始 = '' OR [申請日] >= @開始) AND (@終了 = '' OR [申請日] <= @終了) AND (@申請連番 = '' OR [申請連番] = @申請連番番号)"

    Public ReadOnly Property 閲覧申出件数() As Integer
        Get
            Return mst閲覧申出.Length
        End Get
    End Property

    ''' <summary>
    ''' Same array as 閲覧申出; there is no bounds check, so an index outside 0 to 閲覧申出件数-1 raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As st閲覧申出
        Get
            Return mst閲覧申出(index)
        End Get
    End Property

    Public ReadOnly Property 閲覧申出(ByVal index As Integer) As st閲覧申出
        Get
            Return mst閲覧申出(index)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
    '閲覧申出検索:申請日の範囲(""は範囲なし)、または1件の申出(申請日と申請連番)で閲覧申出を読む
    '引数:str申請日開始,str申請日終了:和暦または西暦の日付
    '     bln申出指定:True:str申請日開始とstr申請連番の申出1件(ないときはエラー)
    '------------------------------------------------------------------------------------------------
    Public Function 閲覧申出検索(ByVal str申請日開始 As String, ByVal str申請日終了 As String,
                                 ByVal str申請連番 As String, ByVal bln申出指定 As Boolean) As Boolean
        mst閲覧申出 = New st閲覧申出(-1) {}
        Dim str開始 As String = "", str終了 As String = ""
        ' Both dates are converted first, so a bad date returns False before any database access.
        If 日付取得(str申請日開始, str開始) = False OrElse 日付取得(str申請日終了, str終了) = False Then Return False
        If bln申出指定 Then
            ' Setting the end to the start collapses the range to one date; with start D and
            ' number "3" the filter becomes 申請日 from D to D and 申請連番 = 3.
            str終了 = str開始
            If str開始 = "" OrElse Trim(str申請連番) = "" Then
                エラー内容 = "閲覧申出の申請日と申請連番を指定してください。"
                Return False
            End If
        Else
            ' In range mode any number passed in is dropped so the '' test switches that filter
            ' off.
            str申請連番 = ""
        End If
        ' Val gives 0 for "", so the numeric parameter is always a number even when unused; a
        ' value outside Integer range makes CInt raise OverflowException.
        Dim obj条件() As Object = {"@開始", str開始, "@終了", str終了, "@申請連番", Trim(str申請連番), "@申請連番番号", CInt(Val(str申請連番))}

        Dim dt申出 As DataTable = Nothing, dt閲覧者 As DataTable = Nothing, dt範囲 As DataTable = Nothing
        ' The three queries share obj条件, and OrElse stops at the first failure.
        If SQL検索("SELECT [申請日], [申請連番], " & 申出列名 & " FROM [閲覧申出]" & 申出絞込 & " ORDER BY [申請日], [申請連番]", dt申出, obj条件) = False OrElse
           SQL検索("SELECT * FROM [閲覧申出閲覧者]" & 申出絞込 & " ORDER BY [申請日], [申請連番], [閲覧者連番]", dt閲覧者, obj条件) = False OrElse
           SQL検索("SELECT * FROM [閲覧申出範囲]" & 申出絞込 & " ORDER BY [申請日], [申請連番], [区分], [閲覧範囲CD]", dt範囲, obj条件) = False Then
            Return False
        End If
        ' Only single mode treats no rows as an error; range mode with no matches returns True
        ' with 0 applications.
        If bln申出指定 AndAlso dt申出.Rows.Count = 0 Then
            エラー内容 = "指定された閲覧申出は登録されていません。(" & str開始 & "-" & str申請連番 & ")"
            Return False
        End If

        Dim lst申出 As New List(Of st閲覧申出)
        For Each row As DataRow In dt申出.Rows
            Dim st As New st閲覧申出
            With st
                .申請日 = 文字列(row("申請日"))
                .申請連番 = 文字列(row("申請連番"))
                .申出者氏名 = 文字列(row("申出者氏名"))
                .申出者住所 = 文字列(row("申出者住所"))
                .閲覧目的CD = 文字列(row("閲覧目的CD"))
                .閲覧方法CD = 文字列(row("閲覧方法CD"))
                .閲覧事項利用目的 = 文字列(row("閲覧事項利用目的"))
                .閲覧対象者範囲 = 文字列(row("閲覧対象者範囲"))
                .責任者氏名 = 文字列(row("責任者氏名"))
                .責任者住所 = 文字列(row("責任者住所"))
                .閲覧者事項 = 文字列(row("閲覧者事項"))
                .備考 = 文字列(row("備考"))
                ' Filter text for DataTable.Select; 申請日 is quoted as a string and 申請連番 left
                ' unquoted as a number.
                Dim str条件 As String = "[申請日] = '" & .申請日 & "' AND [申請連番] = " & .申請連番
                Dim row閲覧者() As DataRow = dt閲覧者.Select(str条件)
                ' With no matching readers the bound is -1, giving an empty array rather than
                ' Nothing.
                .閲覧者 = New st閲覧者(row閲覧者.Length - 1) {}
                For i As Integer = 0 To row閲覧者.Length - 1
                    .閲覧者(i).閲覧者連番 = 文字列(row閲覧者(i)("閲覧者連番"))
                    .閲覧者(i).閲覧者氏名 = 文字列(row閲覧者(i)("閲覧者氏名"))
                    .閲覧者(i).閲覧者住所 = 文字列(row閲覧者(i)("閲覧者住所"))
                Next
                ' Ranges are split by 区分 into the two arrays; rows with any other 区分 are not
                ' loaded.
                .閲覧範囲_投票区 = 範囲作成(dt範囲.Select(str条件 & " AND [区分] = '1'"))
                .閲覧範囲_町丁目 = 範囲作成(dt範囲.Select(str条件 & " AND [区分] = '2'"))
            End With
            lst申出.Add(st)
        Next
        mst閲覧申出 = lst申出.ToArray()
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '閲覧申出登録:新規(stキーの申請日が空)は申請日の次の申請連番で追加し、更新はstキーの申出を閲覧者・
    '             閲覧範囲ごと書き換える(申請日が変わったときは新しい申請日の次の申請連番に移す)
    '引数:bln申出者:False:閲覧者は申出者本人だけ(閲覧範囲なし)
    '     st申出:登録する申出。登録した申請日(yyyy/MM/dd)・申請連番・閲覧者連番を返す
    '------------------------------------------------------------------------------------------------
    Public Function 閲覧申出登録(ByVal bln申出者 As Boolean, ByRef st申出 As st閲覧申出, ByVal stキー As st閲覧申出) As Boolean
        Dim str申請日 As String = "", strキー申請日 As String = ""
        ' The key date may convert to "", which 申出登録処理 treats as a new application.
        If 日付取得(st申出.申請日, str申請日) = False OrElse 日付取得(stキー.申請日, strキー申請日) = False Then Return False
        If str申請日 = "" Then
            エラー内容 = "申請日が指定されていません。"
            Return False
        End If
        ' st is a copy of the structure but shares the caller's arrays, so reader numbers set in
        ' 申出登録処理 can reach the caller's array even when registration fails.
        Dim st As st閲覧申出 = st申出
        ' When False, whatever the caller passed is replaced by one reader copied from the
        ' applicant and no ranges.
        If bln申出者 = False Then
            st.閲覧者 = New st閲覧者() {New st閲覧者 With {.閲覧者氏名 = st.申出者氏名, .閲覧者住所 = st.申出者住所}}
            st.閲覧範囲_投票区 = New st閲覧範囲(-1) {}
            st.閲覧範囲_町丁目 = New st閲覧範囲(-1) {}
        End If
        ' Nothing arrays become empty so the insert loops in 申出登録処理 run zero times instead of
        ' failing.
        If st.閲覧者 Is Nothing Then st.閲覧者 = New st閲覧者(-1) {}
        If st.閲覧範囲_投票区 Is Nothing Then st.閲覧範囲_投票区 = New st閲覧範囲(-1) {}
        If st.閲覧範囲_町丁目 Is Nothing Then st.閲覧範囲_町丁目 = New st閲覧範囲(-1) {}

        ' Every delete and insert of one registration runs inside this one transaction.
        If BeginTrans() = False Then Return False
        If 申出登録処理(st, str申請日, strキー申請日, stキー.申請連番) = False Then
            ' The error text is saved before RollbackTrans and restored after it, so the caller
            ' sees the failure that caused the rollback.
            Dim strエラー As String = エラー内容
            RollbackTrans()
            エラー内容 = strエラー
            Return False
        End If
        ' st申出 is assigned only after a successful commit, so the caller does not receive the date
        ' and number of rows that were not committed.
        If CommitTrans() = False Then Return False
        st申出 = st
        Return True
    End Function

    Private Function 申出登録処理(ByRef st As st閲覧申出, ByVal str申請日 As String, ByVal strキー申請日 As String, ByVal strキー申請連番 As String) As Boolean
        ' With an unchanged date the key's number is reused; Val of "" gives 0, which is replaced
        ' below for a new application.
        Dim int申請連番 As Integer = CInt(Val(strキー申請連番))
        Dim dt As DataTable = Nothing
        '更新:元の申出を消す
        If strキー申請日 <> "" Then
            ' An update is a delete followed by a fresh insert under the final key.
            If 申出データ削除(strキー申請日, int申請連番) = False Then Return False
            ' No deleted application row means the key does not exist, so this is reported as an
            ' error and the caller rolls back.
            If mint処理件数 = 0 Then
                エラー内容 = "修正する閲覧申出は登録されていません。(" & strキー申請日 & "-" & strキー申請連番 & ")"
                Return False
            End If
        End If
        '新規または申請日の変更:申請日の次の申請連番
        If strキー申請日 <> str申請日 Then
            ' UPDLOCK keeps update locks on the rows read until the transaction opened by 閲覧申出登録
            ' ends; COALESCE makes the result non-null so CInt below works.
            If SQL検索("SELECT COALESCE(MAX([申請連番]), 0) + 1 AS [連番] FROM [閲覧申出] WITH (UPDLOCK) WHERE [申請日] = @申請日", dt, "@申請日", str申請日) = False Then Return False
            int申請連番 = CInt(dt.Rows(0)("連番"))
        End If
        st.申請日 = str申請日
        st.申請連番 = CStr(int申請連番)

        If SQL実行("INSERT INTO [閲覧申出] ([申請日], [申請連番], " & 申出列名 & ") VALUES (@申請日, @申請連番, @申出者氏名, @申出者住所, @閲覧目的CD, @閲覧方法CD, @閲覧事項利用目的, @閲覧対象者範囲, @責任者氏名, @責任者住所, @閲覧者事項, @備考)",
                   "@申請日", str申請日, "@申請連番", int申請連番, "@申出者氏名", st.申出者氏名, "@申出者住所", st.申出者住所, "@閲覧目的CD", st.閲覧目的CD,
                   "@閲覧方法CD", st.閲覧方法CD, "@閲覧事項利用目的", st.閲覧事項利用目的, "@閲覧対象者範囲", st.閲覧対象者範囲, "@責任者氏名", st.責任者氏名,
                   "@責任者住所", st.責任者住所, "@閲覧者事項", st.閲覧者事項, "@備考", st.備考) = False Then Return False
        '閲覧者は並びの順に1から附番する(閲覧済の申出は閲覧者の追加だけなので、登録済の閲覧者の連番は変わらない)
        For i As Integer = 0 To st.閲覧者.Length - 1
            ' The number is written into st's array as well as the table, so the caller gets the
            ' numbers that were stored.
            st.閲覧者(i).閲覧者連番 = CStr(i + 1)
            If SQL実行("INSERT INTO [閲覧申出閲覧者] ([申請日], [申請連番], [閲覧者連番], [閲覧者氏名], [閲覧者住所]) VALUES (@申請日, @申請連番, @閲覧者連番, @閲覧者氏名, @閲覧者住所)",
                       "@申請日", str申請日, "@申請連番", int申請連番, "@閲覧者連番", i + 1,
                       "@閲覧者氏名", st.閲覧者(i).閲覧者氏名, "@閲覧者住所", st.閲覧者(i).閲覧者住所) = False Then Return False
        Next
        '閲覧範囲の区分は配列で決まる(1:投票区 2:町丁目)
        For int区分 As Integer = 1 To 2
            For Each st範囲 As st閲覧範囲 In If(int区分 = 1, st.閲覧範囲_投票区, st.閲覧範囲_町丁目)
                If SQL実行("INSERT INTO [閲覧申出範囲] ([申請日], [申請連番], [区分], [閲覧範囲CD], [閲覧範囲名]) VALUES (@申請日, @申請連番, @区分, @閲覧範囲CD, @閲覧範囲名)",
                           "@申請日", str申請日, "@申請連番", int申請連番, "@区分", CStr(int区分),
                           "@閲覧範囲CD", st範囲.閲覧範囲CD, "@閲覧範囲名", st範囲.閲覧範囲名) = False Then Return False
            Next
        Next
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '閲覧申出削除:申出(stキーの申請日・申請連番)をその閲覧者・閲覧範囲とともに削除する
    '------------------------------------------------------------------------------------------------
    Public Function 閲覧申出削除(ByVal stキー As st閲覧申出) As Boolean
        Dim str申請日 As String = ""
        If 日付取得(stキー.申請日, str申請日) = False Then Return False
        If BeginTrans() = False Then Return False
        ' Val of an empty number gives 0.
        Dim bln成功 As Boolean = 申出データ削除(str申請日, CInt(Val(stキー.申請連番)))
        ' Success with no application row deleted means the key was not found; this becomes an
        ' error and the transaction is rolled back.
        If bln成功 AndAlso mint処理件数 = 0 Then エラー内容 = "削除する閲覧申出は登録されていません。(" & str申請日 & "-" & stキー.申請連番 & ")"
        If bln成功 = False OrElse mint処理件数 = 0 Then
            Dim strエラー As String = エラー内容
            RollbackTrans()
            エラー内容 = strエラー
            Return False
        End If
        Return CommitTrans()
    End Function

    '申出を閲覧者・閲覧範囲とともに消す(mint処理件数は申出の件数)
    Private Function 申出データ削除(ByVal str申請日 As String, ByVal int申請連番 As Integer) As Boolean
        ' Child tables are deleted first and 閲覧申出 last, so the count left after the loop is that
        ' of the application table.
        For Each strテーブル As String In {"[閲覧申出閲覧者]", "[閲覧申出範囲]", "[閲覧申出]"}
            If SQL実行("DELETE FROM " & strテーブル & " WHERE [申請日] = @申請日 AND [申請連番] = @申請連番",
                       "@申請日", str申請日, "@申請連番", int申請連番) = False Then Return False
        Next
        Return True
    End Function

    Friend Shared Function 範囲作成(ByVal rows() As DataRow) As st閲覧範囲()
        ' An empty row array gives a bound of -1 and so an empty result; entries keep the order of
        ' the rows passed in.
        Dim st() As st閲覧範囲 = New st閲覧範囲(rows.Length - 1) {}
        For i As Integer = 0 To rows.Length - 1
            st(i).区分 = 文字列(rows(i)("区分"))
            st(i).閲覧範囲CD = 文字列(rows(i)("閲覧範囲CD"))
            st(i).閲覧範囲名 = 文字列(rows(i)("閲覧範囲名"))
        Next
        Return st
    End Function

End Class
