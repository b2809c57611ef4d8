''' <summary>
''' 選挙人台帳管理クラス:ホストデータの仮登録(仮選挙人台帳)、名簿登録日ごとの台帳(選挙人台帳)の作成と異動、名簿登録状況
''' </summary>
Public Class C選挙人台帳管理
    Inherits C管理ベース

    ''' <summary>
    ''' 選挙人1人分のデータ。Nothingの項目は取り込んでいない(異動の変更では変えない)
    ''' 異動区分は異動のとき 1:追加 2:変更 3:削除
    ''' </summary>
    Public Structure st選挙人
        ''' <summary>
        ''' Which ledger the person belongs to. It is not among 列名's columns: it is set by the
        ''' caller or by the search methods.
        ''' </summary>
        Dim 台帳ＤＢ番号 As String
        Dim 台帳番号 As String
        Dim 投票区コード As String
        Dim 簿冊番号 As String
        Dim 頁番号 As String
        Dim 行番号 As String
        Dim 氏名 As String
        Dim カナ As String
        Dim 住所１ As String
        Dim 住所２ As String
        Dim 性別 As String
        Dim 生年月日 As String
        Dim 第１１条フラグ As String
        Dim ＤＶフラグ As String
        Dim 抹消フラグ As String
        Dim 転出フラグ As String
        Dim 初回登録フラグ As String
        Dim 異動区分 As String
    End Structure

    ''' <summary>名簿登録状況:名簿登録日(和暦または西暦の文字列)、登録区分、取り込み元(01:ホスト)</summary>
    Public Structure st名簿登録状況
        Dim 名簿登録日 As String
        Dim 登録区分 As String
        Dim 取り込み元 As String
    End Structure

    ''' <summary>台帳ＤＢ登録の経過時間(ログ用)</summary>
    Public mstr処理時間 As String = ""

    ''' <summary>
    ''' Incremented for every provisional insert made through this instance, so the first insert
    ''' gets 1. 仮登録クリア does not reset it, so only the relative order of 連番 matters.
    ''' </summary>
    Private mint連番 As Integer = 0          '仮登録の連番

    ''' <summary>
    ''' 列名 and 値名 must list the columns in the same order, and must match the names built by パラメータ.
    ''' 台帳ＤＢ番号 or 連番 is prepended per statement.
    ''' </summary>
    Private Const 列名 As String = "[台帳番号], [投票区コード], [簿冊番号], [頁番号], [行番号], [氏名], [カナ], [住所１], [住所２], [性別], [生年月日], [１１条フラグ], [ＤＶフラグ], [抹消フラグ], [転出フラグ], [初回登録フラグ]"
    Private Const 値名 As String = "@台帳番号, @投票区コード, @簿冊番号, @頁番号, @行番号, @氏名, @カナ, @住所１, @住所２, @性別, @生年月日, @１１条フラグ, @ＤＶフラグ, @抹消フラグ, @転出フラグ, @初回登録フラグ"

    '------------------------------------------------------------------------------------------------
    '名簿閲覧ＤＢ台帳データ存在チェック:仮登録したまま台帳にしていないデータがあるか
    '------------------------------------------------------------------------------------------------
    Public Function 名簿閲覧ＤＢ台帳データ存在チェック(ByRef blnあり As Boolean) As Boolean
        Dim dt As DataTable = Nothing
        If SQL検索("SELECT COUNT(*) AS [件数] FROM [仮選挙人台帳]", dt) = False Then Return False
        ' COUNT(*) always returns exactly one row, so Rows(0) exists.
        blnあり = CInt(dt.Rows(0)("件数")) > 0
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '名簿登録日指定台帳ＤＢ番号取得:名簿登録日の台帳ＤＢ番号(台帳がないときは"")
    '------------------------------------------------------------------------------------------------
    Public Function 名簿登録日指定台帳ＤＢ番号取得(ByVal str名簿登録日 As String, ByRef str台帳ＤＢ番号 As String) As Boolean
        Dim dt As DataTable = Nothing
        Dim str登録日 As String = ""
        str台帳ＤＢ番号 = ""
        ' Blank input passes 日付取得 with "", so the "" test is what rejects a missing date.
        If 日付取得(str名簿登録日, str登録日) = False OrElse str登録日 = "" Then
            エラー内容 = "名簿登録日が日付ではありません。(" & str名簿登録日 & ")"
            Return False
        End If
        If SQL検索("SELECT [台帳ＤＢ番号] FROM [名簿登録状況] WHERE [名簿登録日] = @名簿登録日", dt, "@名簿登録日", str登録日) = False Then
            Return False
        End If
        ' If more than one row matches, the first one is returned.
        If dt.Rows.Count > 0 Then str台帳ＤＢ番号 = CStr(dt.Rows(0)("台帳ＤＢ番号"))
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '選挙人台帳登録:1人分を登録する(トランザクションの中で呼ぶ)
    '新規:仮選挙人台帳に追加する(前の仮登録は読み込みの初めに仮登録クリアで消す)
    '異動:台帳ＤＢ番号(ないときは最新の台帳)の台帳に異動区分の追加・変更・削除を行う
    '戻り値:False=登録しなかった。okDB更新=Trueならこのデータだけの誤り(エラー内容に理由)
    '------------------------------------------------------------------------------------------------
    Public Function 選挙人台帳登録(ByVal st As st選挙人, ByVal bln異動 As Boolean, ByRef okDB更新 As Boolean) As Boolean
        Dim str理由 As String = データチェック(st)
        ' Checks run in order and stop at the first failure: field format, then a missing change
        ' code, then the fields an add requires.
        If str理由 = "" AndAlso bln異動 AndAlso st.異動区分 = "" Then str理由 = "異動事由が該当しません。"
        If str理由 = "" AndAlso bln異動 AndAlso st.異動区分 = "1" AndAlso (st.投票区コード & "" = "" OrElse st.氏名 & "" = "") Then
            str理由 = "追加には投票区コードと氏名が必要です。"
        End If
        ' Errors in this one record set okDB更新 to True. On a database failure the method returns
        ' False and leaves okDB更新 as the caller set it, which is how the caller tells the two
        ' cases apart.
        If str理由 <> "" Then
            エラー内容 = "台帳番号 " & st.台帳番号 & ":" & str理由
            okDB更新 = True
            Return False
        End If
        If bln異動 Then Return 異動登録(st, okDB更新)

        ' The DataTable passed in only receives the count. A 台帳番号 that is already in the
        ' provisional table is an error for this record alone.
        Select Case 件数(New DataTable, "SELECT COUNT(*) AS [件数] FROM [仮選挙人台帳] WHERE [台帳番号] = @台帳番号", "@台帳番号", st.台帳番号)
            Case -1 : Return False
            Case Is > 0 : Return 件数エラー("台帳番号 " & st.台帳番号 & ":台帳番号が重複しています。", okDB更新)
        End Select
        ' Flags that were not imported become "0". 初回登録フラグ stays as it is and is settled later in
        ' 台帳作成.
        Call フラグ既定値(st)
        mint連番 += 1
        ' 連番 keeps the load order, which 台帳作成 uses to order rows within each district and book.
        Return SQL実行("INSERT INTO [仮選挙人台帳] ([連番], " & 列名 & ") VALUES (@連番, " & 値名 & ")", パラメータ(st, "@連番", mint連番))
    End Function

    '------------------------------------------------------------------------------------------------
    '仮登録クリア:新規の読み込みの初めに仮選挙人台帳を空にする(読み込みのトランザクションの中で呼ぶ)
    '------------------------------------------------------------------------------------------------
    Public Function 仮登録クリア() As Boolean
        Return SQL実行("DELETE FROM [仮選挙人台帳]")
    End Function

    '異動の登録
    Private Function 異動登録(ByVal st As st選挙人, ByRef okDB更新 As Boolean) As Boolean
        Dim dt As DataTable = Nothing
        Dim int台帳ＤＢ番号 As Integer
        ' An explicit ledger number must exist in 名簿登録状況. Otherwise the change goes to the ledger
        ' with the latest 名簿登録日, and ties go to the higher number.
        If st.台帳ＤＢ番号 & "" <> "" Then
            int台帳ＤＢ番号 = CInt(st.台帳ＤＢ番号)
            Select Case 件数(dt, "SELECT COUNT(*) AS [件数] FROM [名簿登録状況] WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号", "@台帳ＤＢ番号", int台帳ＤＢ番号)
                Case -1 : Return False
                Case 0 : Return 件数エラー("台帳番号 " & st.台帳番号 & ":台帳ＤＢ番号 " & st.台帳ＤＢ番号 & " の台帳がありません。", okDB更新)
            End Select
        Else
            If SQL検索("SELECT [台帳ＤＢ番号] FROM [名簿登録状況] ORDER BY [名簿登録日] DESC, [台帳ＤＢ番号] DESC", dt) = False Then Return False
            If dt.Rows.Count = 0 Then
                エラー内容 = "異動を登録する台帳がありません。"
                Return False
            End If
            int台帳ＤＢ番号 = CInt(dt.Rows(0)("台帳ＤＢ番号"))
        End If

        Dim int件数 As Integer = 件数(dt, "SELECT COUNT(*) AS [件数] FROM [選挙人台帳] WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号 AND [台帳番号] = @台帳番号", "@台帳ＤＢ番号", int台帳ＤＢ番号, "@台帳番号", st.台帳番号)
        If int件数 = -1 Then Return False
        ' An add needs the person to be absent; a change or delete needs them present. Add with
        ' count 0 passes, add with count 1 fails with "already present", and a change or delete
        ' with count 0 fails with "not in the ledger".
        If (st.異動区分 = "1") = (int件数 <> 0) Then
            Return 件数エラー("台帳番号 " & st.台帳番号 & ":" & If(int件数 <> 0, "台帳に既にあるため追加できません。", "台帳にないため異動できません。"), okDB更新)
        End If

        Select Case st.異動区分
            Case "1"
                '頁・行がないときは投票区・簿冊の最後の頁の次の行(１頁行数を超えるときは次の頁)にする
                If st.頁番号 & "" = "" AndAlso Not 追加位置取得(int台帳ＤＢ番号, st) Then Return False
                Call フラグ既定値(st)
                ' When the flag was not imported, it is "1" only if this 台帳番号 appears in no ledger
                ' at all. It is already known to be absent from this ledger.
                If st.初回登録フラグ Is Nothing Then
                    int件数 = 件数(dt, "SELECT COUNT(*) AS [件数] FROM [選挙人台帳] WHERE [台帳番号] = @台帳番号", "@台帳番号", st.台帳番号)
                    If int件数 = -1 Then Return False
                    st.初回登録フラグ = If(int件数 = 0, "1", "0")
                End If
                Return SQL実行("INSERT INTO [選挙人台帳] ([台帳ＤＢ番号], " & 列名 & ") VALUES (@台帳ＤＢ番号, " & 値名 & ")", パラメータ(st, "@台帳ＤＢ番号", int台帳ＤＢ番号))
            Case "3"
                Return SQL実行("DELETE FROM [選挙人台帳] WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号 AND [台帳番号] = @台帳番号", "@台帳ＤＢ番号", int台帳ＤＢ番号, "@台帳番号", st.台帳番号)
            ' Covers "2" and any other non-empty code.
            Case Else
                '取り込んだ項目(Nothingでない項目)だけを変える
                Dim objパラメータ() As Object = パラメータ(st, "@台帳ＤＢ番号", int台帳ＤＢ番号)
                Dim strSet As String = ""
                ' Starting at 4 skips the key pair and @台帳番号, so neither is SET. Each parameter
                ' name minus "@" is its column name: "@氏名" gives [氏名] = @氏名. Nothing means not
                ' imported and is skipped. 数値 turns "" into DBNull, so a blank page or row number
                ' clears that column.
                For i As Integer = 4 To objパラメータ.Length - 1 Step 2
                    If objパラメータ(i + 1) IsNot Nothing Then strSet &= ", [" & CStr(objパラメータ(i)).Substring(1) & "] = " & CStr(objパラメータ(i))
                Next
                ' No imported fields means nothing to change, which counts as success.
                If strSet = "" Then Return True
                ' Substring(2) drops the leading ", ". The full parameter array goes with the
                ' statement.
                Return SQL実行("UPDATE [選挙人台帳] SET " & strSet.Substring(2) & " WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号 AND [台帳番号] = @台帳番号", objパラメータ)
        End Select
    End Function

    '追加する選挙人の頁・行
    Private Function 追加位置取得(ByVal int台帳ＤＢ番号 As Integer, ByRef st As st選挙人) As Boolean
        Dim dt As DataTable = Nothing
        Dim int行数 As Integer = 0
        Dim obj詳細設定 As New C詳細設定管理
        If obj詳細設定.詳細設定検索() = False Then
            エラー内容 = obj詳細設定.エラー内容
            Return False
        End If
        ' If the setting is not a number, int行数 stays 0 and no page break is applied below.
        Integer.TryParse(obj詳細設定.名簿データ１頁行数, int行数)
        ' ISNULL lets a blank district or book match rows stored as NULL. Descending order puts
        ' the last page and row first.
        If SQL検索("SELECT [頁番号], [行番号] FROM [選挙人台帳] WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号 AND ISNULL([投票区コード], '') = @投票区コード AND ISNULL([簿冊番号], '') = @簿冊番号 ORDER BY [頁番号] DESC, [行番号] DESC",
                   dt, "@台帳ＤＢ番号", int台帳ＤＢ番号, "@投票区コード", st.投票区コード & "", "@簿冊番号", st.簿冊番号 & "") = False Then
            Return False
        End If
        Dim int頁 As Integer = 1
        Dim int行 As Integer = 1
        ' With 40 lines per page, a last row at page 3 row 40 gives page 4 row 1, and page 3 row
        ' 12 gives page 3 row 13. No rows, or a NULL page, gives page 1 row 1; a NULL row number
        ' gives row 1 on that page.
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("頁番号")) Then
            int頁 = CInt(dt.Rows(0)("頁番号"))
            int行 = If(IsDBNull(dt.Rows(0)("行番号")), 0, CInt(dt.Rows(0)("行番号"))) + 1
            If int行数 > 0 AndAlso int行 > int行数 Then
                int頁 += 1
                int行 = 1
            End If
        End If
        st.頁番号 = int頁.ToString()
        st.行番号 = int行.ToString()
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '台帳ＤＢ登録:仮選挙人台帳から名簿登録日の台帳を作り、名簿登録状況を登録して仮選挙人台帳を空にする
    '引数:bln初回登録フラグ自動:初回登録フラグを前の台帳にない人を"1"として作る
    '     bln頁番号自動:頁・行を投票区・簿冊ごとに詳細設定の名簿データ１頁行数で附番する
    '            (行番号は行番号も附番が"1"のとき、またはファイルに行番号がないとき附番する)
    '------------------------------------------------------------------------------------------------
    Public Function 台帳ＤＢ登録(ByVal bln初回登録フラグ自動 As Boolean, ByVal bln頁番号自動 As Boolean, ByVal st名簿登録状況 As st名簿登録状況) As Boolean
        Dim str登録日 As String = ""
        Dim int行数 As Integer = 0
        ' Overwritten on each call, so it describes only the latest run.
        mstr処理時間 = Now.ToString() & " 台帳作成開始" & vbCrLf

        If 日付取得(st名簿登録状況.名簿登録日, str登録日) = False OrElse str登録日 = "" Then
            エラー内容 = "名簿登録日が日付ではありません。(" & st名簿登録状況.名簿登録日 & ")"
            Return False
        End If
        Dim obj詳細設定 As New C詳細設定管理
        If obj詳細設定.詳細設定検索() = False Then
            エラー内容 = obj詳細設定.エラー内容
            Return False
        End If
        ' Auto paging divides by int行数, so it must be a positive number.
        If bln頁番号自動 AndAlso (Integer.TryParse(obj詳細設定.名簿データ１頁行数, int行数) = False OrElse int行数 <= 0) Then
            エラー内容 = "頁番号を附番するため、詳細設定の名簿データ１頁行数を設定してください。"
            Return False
        End If
        Dim bln行番号附番 As Boolean = bln頁番号自動 AndAlso obj詳細設定.行番号も附番 = "1"

        If BeginTrans() = False Then Return False
        ' The error text is saved before RollbackTrans, because a failing rollback would overwrite
        ' エラー内容.
        If 台帳作成(str登録日, bln初回登録フラグ自動, bln頁番号自動, bln行番号附番, int行数, st名簿登録状況) = False Then
            Dim strエラー As String = エラー内容
            RollbackTrans()
            エラー内容 = strエラー
            Return False
        End If
        If CommitTrans() = False Then Return False
        mstr処理時間 &= Now.ToString() & " 台帳作成終了"
        Return True
    End Function

    Private Function 台帳作成(ByVal str名簿登録日 As String, ByVal bln初回登録フラグ自動 As Boolean, ByVal bln頁番号自動 As Boolean, ByVal bln行番号附番 As Boolean,
                          ByVal int行数 As Integer, ByVal st名簿登録状況 As st名簿登録状況) As Boolean
        Dim dt As DataTable = Nothing
        ' Only one ledger may exist per 名簿登録日.
        Select Case 件数(dt, "SELECT COUNT(*) AS [件数] FROM [名簿登録状況] WHERE [名簿登録日] = @名簿登録日", "@名簿登録日", str名簿登録日)
            Case -1 : Return False
            Case Is > 0
                エラー内容 = "名簿登録日 " & str名簿登録日 & " の台帳は既に登録済です。"
                Return False
        End Select
        ' The new number is the current maximum plus 1, or 1 when no ledger exists.
        If SQL検索("SELECT ISNULL(MAX([台帳ＤＢ番号]), 0) + 1 AS [台帳ＤＢ番号] FROM [名簿登録状況]", dt) = False Then Return False
        Dim int台帳ＤＢ番号 As Integer = CInt(dt.Rows(0)("台帳ＤＢ番号"))

        '前の台帳にいる人(初回登録フラグの判定)
        Dim obj登録済 As New HashSet(Of String)
        ' Collects every 台帳番号 from all existing ledgers. A person in this set gets 初回登録フラグ "0".
        If bln初回登録フラグ自動 Then
            If SQL検索("SELECT DISTINCT [台帳番号] FROM [選挙人台帳]", dt) = False Then Return False
            For Each row As DataRow In dt.Rows
                obj登録済.Add(CStr(row("台帳番号")))
            Next
        End If

        ' With auto paging the file's page is left out of the sort, so rows are renumbered in load
        ' order within each district and book. Otherwise rows stay grouped by their given page.
        If SQL検索("SELECT [連番], " & 列名 & " FROM [仮選挙人台帳] ORDER BY ISNULL([投票区コード], ''), ISNULL([簿冊番号], ''), " & If(bln頁番号自動, "", "[頁番号], ") & "[連番]", dt) = False Then Return False
        If dt.Rows.Count = 0 Then
            エラー内容 = "仮登録されたデータがありません。"
            Return False
        End If
        mstr処理時間 &= Now.ToString() & " 仮登録データ " & dt.Rows.Count & " 件" & vbCrLf

        ' Starts as Nothing. Every group key contains vbTab, so the first row never matches it and
        ' starts at 0.
        Dim str区切り As String = Nothing
        Dim int順 As Integer = 0
        For Each row As DataRow In dt.Rows
            Dim st As st選挙人 = 行から選挙人(row)
            Dim str区切り行 As String = st.投票区コード & vbTab & st.簿冊番号
            '投票区・簿冊ごと(頁が自動でないときは頁ごと)の順番
            If Not bln頁番号自動 Then str区切り行 &= vbTab & st.頁番号
            ' int順 is the row's zero-based position in its group and resets to 0 whenever the key
            ' changes.
            int順 = If(str区切り行 = str区切り, int順 + 1, 0)
            str区切り = str区切り行
            ' With 40 lines per page, int順 0–39 gives page 1 and int順 40 gives page 2.
            If bln頁番号自動 Then st.頁番号 = (int順 \ int行数 + 1).ToString()
            If bln行番号附番 OrElse st.行番号 = "" Then
                ' With auto paging, row 40 of a 40-line page is int順 39 Mod 40 + 1; int順 40 wraps
                ' to row 1. Without auto paging, the row number is simply int順 + 1 within the page
                ' group.
                st.行番号 = If(bln頁番号自動, int順 Mod int行数, int順) + 1 & ""
            End If
            ' Computed whenever automatic first-registration is on, or when the file gave no
            ' value.
            If bln初回登録フラグ自動 OrElse st.初回登録フラグ = "" Then
                st.初回登録フラグ = If(obj登録済.Contains(st.台帳番号), "0", "1")
            End If
            If SQL実行("INSERT INTO [選挙人台帳] ([台帳ＤＢ番号], " & 列名 & ") VALUES (@台帳ＤＢ番号, " & 値名 & ")", パラメータ(st, "@台帳ＤＢ番号", int台帳ＤＢ番号)) = False Then
                Return False
            End If
        Next
        mstr処理時間 &= Now.ToString() & " 台帳登録 " & dt.Rows.Count & " 件" & vbCrLf

        With st名簿登録状況
            ' Written after all ledger rows and in the same transaction, so a failure leaves
            ' neither the ledger nor its status row.
            If SQL実行("INSERT INTO [名簿登録状況] ([台帳ＤＢ番号], [名簿登録日], [登録区分], [取り込み元]) VALUES (@台帳ＤＢ番号, @名簿登録日, @登録区分, @取り込み元)",
                       "@台帳ＤＢ番号", int台帳ＤＢ番号, "@名簿登録日", str名簿登録日, "@登録区分", .登録区分, "@取り込み元", .取り込み元) = False Then
                Return False
            End If
        End With
        ' The provisional rows are removed last. If this fails, 台帳ＤＢ登録 rolls back the whole new
        ' ledger.
        Return SQL実行("DELETE FROM [仮選挙人台帳]")
    End Function

    '------------------------------------------------------------------------------------------------
    '内部処理
    '------------------------------------------------------------------------------------------------
    '1人分のデータの誤り(""=なし)
    Private Shared Function データチェック(ByVal st As st選挙人) As String
        Dim int As Integer
        ' Appending "" makes Nothing compare equal to "".
        If st.台帳番号 & "" = "" Then Return "台帳番号がありません。"
        If st.台帳ＤＢ番号 & "" <> "" AndAlso Not Integer.TryParse(st.台帳ＤＢ番号, int) Then Return "台帳ＤＢ番号が数字ではありません。(" & st.台帳ＤＢ番号 & ")"
        If st.頁番号 & "" <> "" AndAlso Not Integer.TryParse(st.頁番号, int) Then Return "頁番号が数字ではありません。(" & st.頁番号 & ")"
        If st.行番号 & "" <> "" AndAlso Not Integer.TryParse(st.行番号, int) Then Return "行番号が数字ではありません。(" & st.行番号 & ")"
        Return ""
    End Function

    '取り込んでいないフラグは"0"(初回登録フラグは台帳作成で決める)
    Private Shared Sub フラグ既定値(ByRef st As st選挙人)
        ' Only Nothing, meaning not imported, is replaced. An imported "" stays "".
        If st.第１１条フラグ Is Nothing Then st.第１１条フラグ = "0"
        If st.ＤＶフラグ Is Nothing Then st.ＤＶフラグ = "0"
        If st.抹消フラグ Is Nothing Then st.抹消フラグ = "0"
        If st.転出フラグ Is Nothing Then st.転出フラグ = "0"
    End Sub

    'COUNT(*)の件数(-1:検索の失敗)
    Private Function 件数(ByRef dt As DataTable, ByVal strSql As String, ByVal ParamArray objパラメータ() As Object) As Integer
        ' Relies on the query returning a single row with a column named 件数.
        If SQL検索(strSql, dt, objパラメータ) = False Then Return -1
        Return CInt(dt.Rows(0)("件数"))
    End Function

    'このデータだけの誤りとして返す
    Private Function 件数エラー(ByVal str理由 As String, ByRef okDB更新 As Boolean) As Boolean
        エラー内容 = str理由
        ' Marks the failure as belonging to this record only, as opposed to a database error.
        okDB更新 = True
        Return False
    End Function

    '列の値のパラメータ(先頭にキーのパラメータ、頁・行は数値、""はNULL)
    Private Shared Function パラメータ(ByVal st As st選挙人, ByVal strキー As String, ByVal objキー As Object) As Object()
        With st
            ' The key pair sits at indexes 0–1 and @台帳番号 at 2–3. 異動登録's SET loop depends on this
            ' layout when it starts at 4.
            Return New Object() {strキー, objキー, "@台帳番号", .台帳番号, "@投票区コード", .投票区コード, "@簿冊番号", .簿冊番号,
                "@頁番号", 数値(.頁番号), "@行番号", 数値(.行番号), "@氏名", .氏名, "@カナ", .カナ, "@住所１", .住所１, "@住所２", .住所２,
                "@性別", .性別, "@生年月日", .生年月日, "@１１条フラグ", .第１１条フラグ, "@ＤＶフラグ", .ＤＶフラグ, "@抹消フラグ", .抹消フラグ,
                "@転出フラグ", .転出フラグ, "@初回登録フラグ", .初回登録フラグ}
        End With
    End Function

    Private Shared Function 数値(ByVal str As String) As Object
        ' Nothing stays Nothing (not imported), "" becomes DBNull.Value, and any other text is
        ' converted with CInt.
        If str Is Nothing Then Return Nothing
        If str = "" Then Return DBNull.Value
        Return CInt(str)
    End Function

    ''' <summary>
    ''' Every column goes through 文字列, so NULLs become "". 台帳ＤＢ番号 and 異動区分 are left unset here.
    ''' </summary>
    Private Shared Function 行から選挙人(ByVal row As DataRow) As st選挙人
        Dim st As New st選挙人
        With st
            .台帳番号 = 文字列(row("台帳番号")) : .投票区コード = 文字列(row("投票区コード")) : .簿冊番号 = 文字列(row("簿冊番号"))
            .頁番号 = 文字列(row("頁番号")) : .行番号 = 文字列(row("行番号")) : .氏名 = 文字列(row("氏名")) : .カナ = 文字列(row("カナ"))
            .住所１ = 文字列(row("住所１")) : .住所２ = 文字列(row("住所２")) : .性別 = 文字列(row("性別")) : .生年月日 = 文字列(row("生年月日"))
            .第１１条フラグ = 文字列(row("１１条フラグ")) : .ＤＶフラグ = 文字列(row("ＤＶフラグ")) : .抹消フラグ = 文字列(row("抹消フラグ"))
            .転出フラグ = 文字列(row("転出フラグ")) : .初回登録フラグ = 文字列(row("初回登録フラグ"))
        End With
        Return st
    End Function

    '================================================================================================
    '名簿データ参照・名簿登録日変更・名簿データ削除
    '================================================================================================
    ''' <summary>登録されている名簿(台帳)1件:台帳ＤＢ番号、名簿登録日(yyyy/MM/dd)、選挙人の件数</summary>
    Public Structure st名簿
        Dim 台帳ＤＢ番号 As String
        Dim 名簿登録日 As String
        Dim 件数 As Integer
    End Structure

    '------------------------------------------------------------------------------------------------
    '名簿登録状況一覧:登録されている名簿を名簿登録日の新しい順に返す
    '------------------------------------------------------------------------------------------------
    Public Function 名簿登録状況一覧(ByRef ast名簿() As st名簿) As Boolean
        Dim dt As DataTable = Nothing
        ast名簿 = New st名簿(-1) {}
        ' The correlated subquery counts the people in each ledger; a ledger with nobody in it
        ' shows 0.
        If SQL検索("SELECT S.[台帳ＤＢ番号], S.[名簿登録日], (SELECT COUNT(*) FROM [選挙人台帳] D WHERE D.[台帳ＤＢ番号] = S.[台帳ＤＢ番号]) AS [件数] FROM [名簿登録状況] S ORDER BY S.[名簿登録日] DESC", dt) = False Then
            Return False
        End If
        ' With no rows, ReDim to -1 gives an empty array.
        ReDim ast名簿(dt.Rows.Count - 1)
        For i As Integer = 0 To dt.Rows.Count - 1
            With ast名簿(i)
                .台帳ＤＢ番号 = 文字列(dt.Rows(i)("台帳ＤＢ番号"))
                .名簿登録日 = 文字列(dt.Rows(i)("名簿登録日"))
                .件数 = CInt(dt.Rows(i)("件数"))
            End With
        Next
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '選挙人検索:台帳の選挙人を投票区・簿冊・頁(""は条件にしない)で検索し、投票区・簿冊・頁・行の順に返す
    '------------------------------------------------------------------------------------------------
    Public Function 選挙人検索(ByVal str台帳ＤＢ番号 As String, ByVal str投票区コード As String, ByVal str簿冊番号 As String, ByVal str頁番号 As String,
                          ByRef ast選挙人() As st選挙人) As Boolean
        Dim dt As DataTable = Nothing
        Dim strSql As String = "SELECT " & 列名 & " FROM [選挙人台帳] WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号"
        ast選挙人 = New st選挙人(-1) {}
        If str投票区コード <> "" Then strSql &= " AND [投票区コード] = @投票区コード"
        If str簿冊番号 <> "" Then strSql &= " AND [簿冊番号] = @簿冊番号"
        If str頁番号 <> "" Then strSql &= " AND [頁番号] = @頁番号"
        strSql &= " ORDER BY [投票区コード], [簿冊番号], [頁番号], [行番号], [台帳番号]"
        ' All four parameters are always passed, including those whose condition was left out of
        ' the SQL. str台帳ＤＢ番号 must be numeric for CInt.
        If SQL検索(strSql, dt, "@台帳ＤＢ番号", CInt(str台帳ＤＢ番号), "@投票区コード", str投票区コード, "@簿冊番号", str簿冊番号, "@頁番号", 数値(str頁番号)) = False Then
            Return False
        End If
        ReDim ast選挙人(dt.Rows.Count - 1)
        For i As Integer = 0 To dt.Rows.Count - 1
            ast選挙人(i) = 行から選挙人(dt.Rows(i))
            ast選挙人(i).台帳ＤＢ番号 = str台帳ＤＢ番号
        Next
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '名簿登録日変更:台帳の名簿登録日を変える(ほかの台帳にある名簿登録日には変えない)
    '閲覧ログの閲覧抄本登録日は閲覧したときの記録なので変えない
    '------------------------------------------------------------------------------------------------
    Public Function 名簿登録日変更(ByVal str台帳ＤＢ番号 As String, ByVal str名簿登録日 As String) As Boolean
        Dim str登録日 As String = ""
        If 日付取得(str名簿登録日, str登録日) = False OrElse str登録日 = "" Then
            エラー内容 = "名簿登録日が日付ではありません。(" & str名簿登録日 & ")"
            Return False
        End If
        ' NOT EXISTS blocks moving to a date that another ledger already uses; in that case no row
        ' is updated.
        If SQL実行("UPDATE [名簿登録状況] SET [名簿登録日] = @名簿登録日 WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号 AND NOT EXISTS (SELECT * FROM [名簿登録状況] S WHERE S.[名簿登録日] = @名簿登録日 AND S.[台帳ＤＢ番号] <> @台帳ＤＢ番号)",
                   "@名簿登録日", str登録日, "@台帳ＤＢ番号", CInt(str台帳ＤＢ番号)) = False Then
            Return False
        End If
        ' Zero rows covers both a date already in use and a ledger that does not exist, hence the
        ' combined message.
        If mint処理件数 = 0 Then
            エラー内容 = "名簿登録日 " & str登録日 & " の台帳は既に登録済か、変更する台帳がありません。"
            Return False
        End If
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '名簿データ削除:台帳の選挙人と名簿登録状況を1つのトランザクションで削除する
    '閲覧ログ(閲覧抄本登録日)は閲覧の記録なので削除しない
    '------------------------------------------------------------------------------------------------
    Public Function 名簿データ削除(ByVal str台帳ＤＢ番号 As String) As Boolean
        Dim int台帳ＤＢ番号 As Integer = CInt(str台帳ＤＢ番号)
        If BeginTrans() = False Then Return False
        ' OrElse stops at the first failing delete, and the saved error text survives the
        ' rollback.
        If SQL実行("DELETE FROM [選挙人台帳] WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号", "@台帳ＤＢ番号", int台帳ＤＢ番号) = False OrElse
           SQL実行("DELETE FROM [名簿登録状況] WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号", "@台帳ＤＢ番号", int台帳ＤＢ番号) = False Then
            Dim strエラー As String = エラー内容
            RollbackTrans()
            エラー内容 = strエラー
            Return False
        End If
        Return CommitTrans()
    End Function

    '---- 登録者メンテナンス
    ''' <summary>一括更新するフラグ</summary>
    Public Enum フラグenum
        第１１条
        ＤＶ
        抹消
        転出
    End Enum
    ''' <summary>
    ''' Indexed by the フラグenum value, so this must stay in the enum's order: 第１１条 (0) maps to
    ''' [１１条フラグ].
    ''' </summary>
    Private Shared ReadOnly フラグ列名() As String = {"[１１条フラグ]", "[ＤＶフラグ]", "[抹消フラグ]", "[転出フラグ]"}

    '------------------------------------------------------------------------------------------------
    '選挙人検索:名簿登録日の台帳の選挙人を台帳番号(一致)と氏名(氏名かカナの一部)で探す(""の条件は使わない)
    '------------------------------------------------------------------------------------------------
    Public Function 選挙人検索(ByVal str名簿登録日 As String, ByVal str台帳番号 As String, ByVal str氏名 As String, ByRef st選挙人一覧() As st選挙人) As Boolean
        Dim dt As DataTable = Nothing
        Dim int台帳ＤＢ番号 As Integer
        st選挙人一覧 = New st選挙人(-1) {}
        If 登録者台帳ＤＢ番号取得(str名簿登録日, int台帳ＤＢ番号) = False Then Return False
        Dim strSql As String = "SELECT " & 列名 & " FROM [選挙人台帳] WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号"
        If str台帳番号 <> "" Then strSql &= " AND [台帳番号] = @台帳番号"
        ' The value is wrapped in % below, so it matches any part of either the name or the kana.
        If str氏名 <> "" Then strSql &= " AND ([氏名] LIKE @氏名 OR [カナ] LIKE @氏名)"
        If SQL検索(strSql & " ORDER BY [投票区コード], [簿冊番号], [頁番号], [行番号], [台帳番号]", dt,
                   "@台帳ＤＢ番号", int台帳ＤＢ番号, "@台帳番号", str台帳番号, "@氏名", "%" & str氏名 & "%") = False Then
            Return False
        End If
        ReDim st選挙人一覧(dt.Rows.Count - 1)
        For i As Integer = 0 To dt.Rows.Count - 1
            st選挙人一覧(i) = 行から選挙人(dt.Rows(i))
            st選挙人一覧(i).台帳ＤＢ番号 = int台帳ＤＢ番号.ToString()
        Next
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '選挙人フラグ更新:台帳ＤＢ番号・台帳番号の選挙人の１１条・ＤＶ・抹消・転出フラグを更新する
    '------------------------------------------------------------------------------------------------
    Public Function 選挙人フラグ更新(ByVal st As st選挙人) As Boolean
        With st
            If SQL実行("UPDATE [選挙人台帳] SET [１１条フラグ] = @１１条フラグ, [ＤＶフラグ] = @ＤＶフラグ, [抹消フラグ] = @抹消フラグ, [転出フラグ] = @転出フラグ" &
                       " WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号 AND [台帳番号] = @台帳番号", "@１１条フラグ", .第１１条フラグ, "@ＤＶフラグ", .ＤＶフラグ,
                       "@抹消フラグ", .抹消フラグ, "@転出フラグ", .転出フラグ, "@台帳ＤＢ番号", CInt(.台帳ＤＢ番号), "@台帳番号", .台帳番号) = False Then
                Return False
            End If
        End With
        ' Zero rows means this 台帳ＤＢ番号 and 台帳番号 pair was not found.
        If mint処理件数 = 0 Then
            エラー内容 = "台帳番号 " & st.台帳番号 & " の選挙人は台帳にありません。"
            Return False
        End If
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    'フラグ一括更新:名簿登録日の台帳の台帳番号の選挙人のフラグを設定("1")または解除("0")する(1つのトランザクション)
    '引数:int該当なし:台帳にない台帳番号(str台帳番号の添字)。データベースのエラーのときは何も更新しない
    '------------------------------------------------------------------------------------------------
    Public Function フラグ一括更新(ByVal str名簿登録日 As String, ByVal enmフラグ As フラグenum, ByVal bln設定 As Boolean,
                             ByVal str台帳番号() As String, ByRef int該当なし() As Integer) As Boolean
        Dim int台帳ＤＢ番号 As Integer
        Dim lst該当なし As New List(Of Integer)
        int該当なし = New Integer(-1) {}
        If 登録者台帳ＤＢ番号取得(str名簿登録日, int台帳ＤＢ番号) = False Then Return False
        If BeginTrans() = False Then Return False
        For i As Integer = 0 To str台帳番号.Length - 1
            If SQL実行("UPDATE [選挙人台帳] SET " & フラグ列名(enmフラグ) & " = @フラグ WHERE [台帳ＤＢ番号] = @台帳ＤＢ番号 AND [台帳番号] = @台帳番号",
                       "@フラグ", If(bln設定, "1", "0"), "@台帳ＤＢ番号", int台帳ＤＢ番号, "@台帳番号", str台帳番号(i)) = False Then
                Dim strエラー As String = エラー内容
                RollbackTrans()
                エラー内容 = strエラー
                Return False
            End If
            ' An unmatched 台帳番号 is recorded by its array index and does not stop the loop or roll
            ' back.
            If mint処理件数 = 0 Then lst該当なし.Add(i)
        Next
        ' int該当なし is assigned only after the commit succeeds, so on any failure it stays empty.
        If CommitTrans() = False Then Return False
        int該当なし = lst該当なし.ToArray()
        Return True
    End Function

    '名簿登録日の台帳ＤＢ番号(台帳がないときはエラー)
    Private Function 登録者台帳ＤＢ番号取得(ByVal str名簿登録日 As String, ByRef int台帳ＤＢ番号 As Integer) As Boolean
        Dim str台帳ＤＢ番号 As String = ""
        ' A blank or invalid date fails here, and a valid date with no ledger fails just below.
        If 名簿登録日指定台帳ＤＢ番号取得(str名簿登録日, str台帳ＤＢ番号) = False Then Return False
        If str台帳ＤＢ番号 = "" Then
            エラー内容 = "名簿登録日 " & str名簿登録日 & " の台帳がありません。"
            Return False
        End If
        int台帳ＤＢ番号 = CInt(str台帳ＤＢ番号)
        Return True
    End Function

End Class
