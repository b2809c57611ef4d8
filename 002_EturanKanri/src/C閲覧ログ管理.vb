''' <summary>
''' 閲覧ログ管理クラス:閲覧端末が書いた閲覧ログを、閲覧申出ごとにまとめて読む
''' </summary>
Public Class C閲覧ログ管理
    Inherits C管理ベース

    ''' <summary>
    ''' 閲覧ログ:申出ごとに閲覧者・日時の順、閲覧詳細ログ:申出ごとに閲覧日・ログイン時刻の順
    ''' </summary>
    Public Enum 処理モードenum As Integer
        閲覧ログ = 0
        閲覧詳細ログ = 1
    End Enum

    ''' <summary>
    ''' Only the ORDER BY built in 閲覧ログ検索 depends on this mode, so set it before calling the search;
    ''' results already read keep the order they were read in.
    ''' </summary>
    Public 処理モード As 処理モードenum = 処理モードenum.閲覧ログ

    ''' <summary>
    ''' 最後の検索の閲覧日の範囲(渡された文字列のまま)
    ''' </summary>
    Public 閲覧日開始 As String = ""
    ''' <summary>
    ''' Both fields are assigned before the dates are checked, so they hold the caller's strings
    ''' even when the search then returns False.
    ''' </summary>
    Public 閲覧日終了 As String = ""

    ''' <summary>
    ''' Starts as an empty array so 閲覧ログ件数 is 0 before any search; each search resets it first, so a
    ''' failed search also leaves it empty.
    ''' </summary>
    Private mst閲覧ログ() As st閲覧ログ = New st閲覧ログ(-1) {}

    ''' <summary>
    ''' 閲覧ログ(申出ごと)。配列は空の配列で返し、Nothingにしない。
    ''' </summary>
    Public Structure st閲覧ログ
        Dim 申請日 As String                 'yyyy/MM/dd
        Dim 申請連番 As String
        Dim 申出者氏名 As String
        Dim 申出者住所 As String
        Dim 責任者氏名 As String
        Dim 責任者住所 As String
        Dim 閲覧目的CD As String
        Dim 閲覧目的名 As String
        Dim 閲覧方法CD As String
        Dim 閲覧事項利用目的 As String
        Dim 閲覧対象者範囲 As String
        Dim 閲覧者事項 As String
        Dim 備考 As String
        Dim 閲覧者情報() As st閲覧者情報
        Dim 閲覧範囲情報() As C閲覧申出管理.st閲覧範囲

        '------------------------------------------------------------------------------------------------
        '閲覧者情報重複なし
        '引数:ast閲覧者情報:閲覧者(氏名・住所)の重複を除いたもの(閲覧の順)
        '     ast閲覧日付情報:閲覧日の重複を除いたもの(日付の順)
        '------------------------------------------------------------------------------------------------
        Public Sub 閲覧者情報重複なし(ByRef ast閲覧者情報() As st閲覧者情報, ByRef ast閲覧日付情報() As st閲覧者情報)
            ' Duplicates are found with FindIndex, so the first occurrence wins and the kept
            ' element carries that first row's login time and other fields; e.g. entries
            ' (A,D2),(B,D2),(A,D1) keep readers A,B and dates D2 (from A's first row) and D1.
            Dim lst閲覧者 As New List(Of st閲覧者情報)
            Dim lst閲覧日 As New List(Of st閲覧者情報)
            ' Relies on 閲覧者情報 being an array; structures built by 閲覧ログ検索 always get one from
            ' 申出情報作成 or 閲覧者情報設定.
            For Each st As st閲覧者情報 In Me.閲覧者情報
                If lst閲覧者.FindIndex(Function(x) x.閲覧者氏名 = st.閲覧者氏名 AndAlso x.閲覧者住所 = st.閲覧者住所) < 0 Then lst閲覧者.Add(st)
                If lst閲覧日.FindIndex(Function(x) x.閲覧日 = st.閲覧日) < 0 Then lst閲覧日.Add(st)
            Next
            ' Ordinal comparison orders yyyy/MM/dd strings by date because they are fixed width
            ' and zero padded, so the example above ends as D1, D2.
            lst閲覧日.Sort(Function(x, y) String.CompareOrdinal(x.閲覧日, y.閲覧日))
            ast閲覧者情報 = lst閲覧者.ToArray()
            ast閲覧日付情報 = lst閲覧日.ToArray()
        End Sub
    End Structure

    ''' <summary>
    ''' 閲覧者情報(閲覧1回ごと)。時刻は HH:mm:ss。
    ''' </summary>
    Public Structure st閲覧者情報
        Dim 閲覧連番 As String
        Dim 閲覧日 As String                 'yyyy/MM/dd
        Dim ログイン時刻 As String
        Dim ログアウト時刻 As String
        Dim 閲覧者氏名 As String
        Dim 閲覧者住所 As String
        Dim 閲覧抄本登録日 As String         'yyyy/MM/dd(ないときは"")
        Dim 閲覧者本人確認書類 As String
        Dim 閲覧者本人確認書類その他 As String
    End Structure

    Public ReadOnly Property 閲覧ログ件数() As Integer
        Get
            Return mst閲覧ログ.Length
        End Get
    End Property

    ''' <summary>
    ''' Same array as 閲覧ログ; there is no bounds check, so an index outside 0 to 閲覧ログ件数-1 raises the
    ''' array's IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As st閲覧ログ
        Get
            Return mst閲覧ログ(index)
        End Get
    End Property

    Public ReadOnly Property 閲覧ログ(ByVal index As Integer) As st閲覧ログ
        Get
            Return mst閲覧ログ(index)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
    '閲覧ログ検索:閲覧日の範囲(""は範囲なし)と申出(""は全て)で閲覧ログを読む
    '引数:str閲覧日開始,str閲覧日終了:和暦または西暦の日付
    '     str申請日,str申請連番:申出を1件に絞るとき
    '------------------------------------------------------------------------------------------------
    Public Function 閲覧ログ検索(ByVal str閲覧日開始 As String, ByVal str閲覧日終了 As String,
                                 ByVal str申請日 As String, ByVal str申請連番 As String) As Boolean
        mst閲覧ログ = New st閲覧ログ(-1) {}
        Me.閲覧日開始 = str閲覧日開始
        Me.閲覧日終了 = str閲覧日終了

        Dim str開始 As String = "", str終了 As String = "", str申請日指定 As String = ""
        ' Each date is converted by 日付取得 into its own variable; any failure returns False before
        ' querying, with the list already empty, and an empty value reaches the SQL as '' and
        ' switches that condition off.
        If 日付取得(str閲覧日開始, str開始) = False OrElse 日付取得(str閲覧日終了, str終了) = False OrElse
           日付取得(str申請日, str申請日指定) = False Then
            Return False
        End If

        ' One row per log entry joined to its application: the INNER JOIN drops log rows without a
        ' matching application, and the LEFT JOIN keeps applications whose purpose code has no 区分
        ' 32 name, giving a null 閲覧目的名.
        Dim strSql As String = "SELECT A.*, M.[翻訳１] AS [閲覧目的名], L.[閲覧連番], L.[閲覧日], L.[閲覧者氏名] AS [L閲覧者氏名]," &
            " L.[閲覧者住所] AS [L閲覧者住所], L.[閲覧抄本登録日], L.[本人確認書類], L.[本人確認書類その他], L.[ログイン時刻], L.[ログアウト時刻]" &
            " FROM [閲覧ログ] L INNER JOIN [閲覧申出] A ON A.[申請日] = L.[申請日] AND A.[申請連番] = L.[申請連番]" &
            " LEFT JOIN [項目名] M ON M.[区分] = '32' AND M.[キー１] = A.[閲覧目的CD]" &
            " WHERE (@開始 = '' OR L.[閲覧日] >= @開始) AND (@終了 = '' OR L.[閲覧日] <= @終了)" &
            " AND (@申請日 = '' OR L.[申請日] = @申請日) AND (@申請連番 = '' OR L.[申請連番] = @申請連番番号)" &
            " ORDER BY A.[申請日], A.[申請連番], "
        ' Both orders begin with 申請日, 申請連番 so the rows of one application are contiguous, which
        ' the grouping loop below depends on; 閲覧連番 last breaks ties.
        If 処理モード = 処理モードenum.閲覧詳細ログ Then
            strSql &= "L.[閲覧日], L.[ログイン時刻], L.[閲覧連番]"
        Else
            strSql &= "L.[閲覧者氏名], L.[閲覧者住所], L.[閲覧日], L.[ログイン時刻], L.[閲覧連番]"
        End If

        Dim dt As DataTable = Nothing
        ' 申請連番 is passed twice: as text for the empty check and as Val's number for the column
        ' comparison, e.g. "12" gives 12.
        If SQL検索(strSql, dt, "@開始", str開始, "@終了", str終了, "@申請日", str申請日指定,
                   "@申請連番", str申請連番, "@申請連番番号", Val(str申請連番)) = False Then
            Return False
        End If

        Dim lst閲覧ログ As New List(Of st閲覧ログ)
        Dim lst閲覧者 As New List(Of st閲覧者情報)
        For Each row As DataRow In dt.Rows
            ' Control break: a new application starts when the key differs from the last one
            ' added, and the readers gathered so far are first attached to the previous one; keys
            ' A,A,B put two readers on A when the third row starts B.
            If lst閲覧ログ.Count = 0 OrElse lst閲覧ログ(lst閲覧ログ.Count - 1).申請日 <> 文字列(row("申請日")) OrElse
               lst閲覧ログ(lst閲覧ログ.Count - 1).申請連番 <> 文字列(row("申請連番")) Then
                閲覧者情報設定(lst閲覧ログ, lst閲覧者)
                lst閲覧ログ.Add(申出情報作成(row))
            End If
            Dim st As New st閲覧者情報
            st.閲覧連番 = 文字列(row("閲覧連番"))
            st.閲覧日 = 文字列(row("閲覧日"))
            ' Times are read as HHmmss and reformatted to HH:mm:ss, as the structure documents.
            st.ログイン時刻 = C日付.日付変換(文字列(row("ログイン時刻")), "HHmmss", "HH:mm:ss")
            st.ログアウト時刻 = C日付.日付変換(文字列(row("ログアウト時刻")), "HHmmss", "HH:mm:ss")
            st.閲覧者氏名 = 文字列(row("L閲覧者氏名"))
            st.閲覧者住所 = 文字列(row("L閲覧者住所"))
            st.閲覧抄本登録日 = 文字列(row("閲覧抄本登録日"))
            st.閲覧者本人確認書類 = 文字列(row("本人確認書類"))
            st.閲覧者本人確認書類その他 = 文字列(row("本人確認書類その他"))
            lst閲覧者.Add(st)
        Next
        閲覧者情報設定(lst閲覧ログ, lst閲覧者)

        '閲覧範囲
        For i As Integer = 0 To lst閲覧ログ.Count - 1
            ' st閲覧ログ is a copy of the list element, so it must be written back after the range is
            ' set, or the change is lost.
            Dim st閲覧ログ As st閲覧ログ = lst閲覧ログ(i)
            ' One extra query per application, reusing dt, which is replaced on each pass.
            If SQL検索("SELECT [区分], [閲覧範囲CD], [閲覧範囲名] FROM [閲覧申出範囲] WHERE [申請日] = @申請日 AND [申請連番] = @申請連番 ORDER BY [区分], [閲覧範囲CD]",
                       dt, "@申請日", st閲覧ログ.申請日, "@申請連番", CInt(st閲覧ログ.申請連番)) = False Then
                Return False
            End If
            st閲覧ログ.閲覧範囲情報 = C閲覧申出管理.範囲作成(dt.Select())
            lst閲覧ログ(i) = st閲覧ログ
        Next

        ' Results are published only after every range query succeeds; an earlier return False
        ' leaves the array empty.
        mst閲覧ログ = lst閲覧ログ.ToArray()
        Return True
    End Function

    Private Shared Function 申出情報作成(ByVal row As DataRow) As st閲覧ログ
        Dim st As New st閲覧ログ
        st.申請日 = 文字列(row("申請日"))
        st.申請連番 = 文字列(row("申請連番"))
        st.申出者氏名 = 文字列(row("申出者氏名"))
        st.申出者住所 = 文字列(row("申出者住所"))
        st.責任者氏名 = 文字列(row("責任者氏名"))
        st.責任者住所 = 文字列(row("責任者住所"))
        st.閲覧目的CD = 文字列(row("閲覧目的CD"))
        st.閲覧目的名 = 文字列(row("閲覧目的名"))
        st.閲覧方法CD = 文字列(row("閲覧方法CD"))
        st.閲覧事項利用目的 = 文字列(row("閲覧事項利用目的"))
        st.閲覧対象者範囲 = 文字列(row("閲覧対象者範囲"))
        st.閲覧者事項 = 文字列(row("閲覧者事項"))
        st.備考 = 文字列(row("備考"))
        ' Both arrays start empty so callers never see Nothing, as the structure's summary
        ' promises.
        st.閲覧者情報 = New st閲覧者情報(-1) {}
        st.閲覧範囲情報 = New C閲覧申出管理.st閲覧範囲(-1) {}
        Return st
    End Function

    Private Shared Sub 閲覧者情報設定(ByVal lst閲覧ログ As List(Of st閲覧ログ), ByVal lst閲覧者 As List(Of st閲覧者情報))
        If lst閲覧ログ.Count = 0 Then Return
        Dim st As st閲覧ログ = lst閲覧ログ(lst閲覧ログ.Count - 1)
        ' The copy to an array must come before Clear, which readies lst閲覧者 for the next group;
        ' the write-back is needed because the list returns structures by value.
        st.閲覧者情報 = lst閲覧者.ToArray()
        lst閲覧ログ(lst閲覧ログ.Count - 1) = st
        lst閲覧者.Clear()
    End Sub

End Class
