''' <summary>
''' ホストデータ管理クラス:ホストデータ取り込みの設定(ファイル設定・取込項目のレイアウト)と日付形式を読み書きする
''' </summary>
Public Class Cホストデータ管理
    Inherits C管理ベース

    ''' <summary>取り込むファイルの設定(1行)</summary>
    Public Structure st取込設定
        ''' <summary>
        ''' All columns are held as strings, exactly as 文字列 returns them from the table.
        ''' </summary>
        Dim ホストデータファイル As String
        Dim レコード長 As String
        Dim 改行コード有無 As String        '0:なし 1:あり
        Dim ファイル形式 As String          '1:CSV 2:固定長
        Dim 文字コード As String            '1:ShiftJis 2:Unicode 3:UnicodeBigEndian 4:UTF8
        Dim 日付エラーシステム修正 As String  '0/1
        Dim 住所１分割 As String            '0/1
    End Structure

    ''' <summary>取込項目:マスタ(項目CD～項目名)とレイアウト(型～該当値)。dateの型は日付形式CD</summary>
    Public Structure st取込項目
        Dim 項目CD As String
        Dim 項目属性 As String
        Dim 個別属性 As String
        Dim 必須区分 As String
        Dim 項目名 As String
        Dim 型 As String
        Dim 先頭位置 As String
        Dim 桁数 As String
        Dim 該当値 As String
    End Structure

    Public Structure st日付形式
        Dim 日付形式CD As String
        Dim 日付表示用 As String
        Dim 日付形式 As String
    End Structure

    ''' <summary>
    ''' mst取込項目 is filled by 取込項目検索 and mst日付形式 by 初期設定. 取込項目登録 reads mst日付形式 to turn positions into
    ''' codes, so 初期設定 must run first; otherwise date types are stored unchanged.
    ''' </summary>
    Private mst取込項目() As st取込項目 = New st取込項目(-1) {}
    Private mst日付形式() As st日付形式 = New st日付形式(-1) {}

    ''' <summary>
    ''' One list serves both the SELECT and the INSERT, so the column order matches the order of the
    ''' VALUES parameters.
    ''' </summary>
    Private Const 設定列名 As String = "[ホストデータファイル], [レコード長], [改行コード有無], [ファイル形式], [文字コード], [日付エラーシステム修正], [住所１分割]"

    '------------------------------------------------------------------------------------------------
    '初期設定:日付形式を読む
    '------------------------------------------------------------------------------------------------
    Public Function 初期設定() As Boolean
        Dim dt As DataTable = Nothing
        If SQL検索("SELECT [日付形式CD], [日付表示用], [日付形式] FROM [ホスト取込日付形式] ORDER BY [表示順]", dt) = False Then
            Return False
        End If
        ' An empty master is refused because 日付形式CDtoIndex falls back to position 0, which must
        ' exist.
        If dt.Rows.Count = 0 Then
            エラー内容 = "日付形式のマスタデータが登録されていません。"
            Return False
        End If
        ' The array is replaced only after a successful, non-empty query; on failure the previous
        ' contents stay.
        ReDim mst日付形式(dt.Rows.Count - 1)
        For i As Integer = 0 To dt.Rows.Count - 1
            With mst日付形式(i)
                .日付形式CD = 文字列(dt.Rows(i)("日付形式CD"))
                .日付表示用 = 文字列(dt.Rows(i)("日付表示用"))
                .日付形式 = 文字列(dt.Rows(i)("日付形式"))
            End With
        Next
        Return True
    End Function

    Public ReadOnly Property 日付形式データ件数 As Integer
        Get
            Return mst日付形式.Length
        End Get
    End Property

    ''' <summary>
    ''' A position outside 0 to 日付形式データ件数 - 1 throws from the array access.
    ''' </summary>
    Public ReadOnly Property 日付形式データ(ByVal int位置 As Integer) As st日付形式
        Get
            Return mst日付形式(int位置)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
    '日付形式CDtoIndex:日付形式CDを一覧の選択位置にする(ないときは先頭)
    '------------------------------------------------------------------------------------------------
    Public Function 日付形式CDtoIndex(ByVal strCD As String) As Integer
        ' Example: with codes {"01","02"}, "02" gives 1 and "99" gives 0, so an unknown code
        ' selects the first format.
        For i As Integer = 0 To mst日付形式.Length - 1
            If mst日付形式(i).日付形式CD = strCD Then Return i
        Next
        Return 0
    End Function

    '------------------------------------------------------------------------------------------------
    '取込設定検索:ファイル設定を読む(まだないときは既定値)
    '------------------------------------------------------------------------------------------------
    Public Function 取込設定検索(ByRef st As st取込設定) As Boolean
        Dim dt As DataTable = Nothing
        If SQL検索("SELECT " & 設定列名 & " FROM [ホスト取込設定]", dt) = False Then
            Return False
        End If
        ' Defaults used when the table is empty: line breaks present, fixed length, code 1
        ' (Shift_JIS), and both options off. When there are several rows, only the first is read.
        st = New st取込設定 With {.ホストデータファイル = "", .レコード長 = "", .改行コード有無 = "1", .ファイル形式 = "2",
                               .文字コード = "1", .日付エラーシステム修正 = "0", .住所１分割 = "0"}
        If dt.Rows.Count = 0 Then Return True
        With dt.Rows(0)
            st.ホストデータファイル = 文字列(.Item("ホストデータファイル"))
            st.レコード長 = 文字列(.Item("レコード長"))
            st.改行コード有無 = 文字列(.Item("改行コード有無"))
            st.ファイル形式 = 文字列(.Item("ファイル形式"))
            st.文字コード = 文字列(.Item("文字コード"))
            st.日付エラーシステム修正 = 文字列(.Item("日付エラーシステム修正"))
            st.住所１分割 = 文字列(.Item("住所１分割"))
        End With
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '取込設定登録:ファイル設定の行を更新する(はじめては行を作る)
    '------------------------------------------------------------------------------------------------
    Public Function 取込設定登録(ByVal st As st取込設定) As Boolean
        Dim dt As DataTable = Nothing
        ' The UPDATE has no WHERE clause, so it sets every row of the table. The parameter names
        ' are the same as in the INSERT, so one SQL実行 call serves both statements.
        Dim strSql As String = "UPDATE [ホスト取込設定] SET [ホストデータファイル] = @ファイル, [レコード長] = @レコード長, [改行コード有無] = @改行, [ファイル形式] = @形式, [文字コード] = @文字コード, [日付エラーシステム修正] = @日付修正, [住所１分割] = @住所分割"
        ' If the transaction cannot start, it returns before anything runs, so there is nothing to
        ' roll back.
        If BeginTrans() = False Then Return False
        ' The count and the write run in one transaction, so the choice between UPDATE and INSERT
        ' and the write happen together.
        If SQL検索("SELECT COUNT(*) AS [件数] FROM [ホスト取込設定]", dt) = False Then
            RollbackTrans()
            Return False
        End If
        ' A count of zero means no settings row exists yet, so the INSERT is used instead.
        If CInt(dt.Rows(0)("件数")) = 0 Then
            strSql = "INSERT INTO [ホスト取込設定] (" & 設定列名 & ") VALUES (@ファイル, @レコード長, @改行, @形式, @文字コード, @日付修正, @住所分割)"
        End If
        With st
            If SQL実行(strSql, "@ファイル", .ホストデータファイル, "@レコード長", .レコード長, "@改行", .改行コード有無, "@形式", .ファイル形式,
                       "@文字コード", .文字コード, "@日付修正", .日付エラーシステム修正, "@住所分割", .住所１分割) = False Then
                RollbackTrans()
                Return False
            End If
        End With
        ' The overall result is the result of the commit.
        Return CommitTrans()
    End Function

    '------------------------------------------------------------------------------------------------
    '取込項目検索:新規用または異動用の取込項目を読む
    '------------------------------------------------------------------------------------------------
    Public Function 取込項目検索(ByVal bln新規用 As Boolean) As Boolean
        Dim dt As DataTable = Nothing
        ' 取込区分 "1" selects the new-registration layout and "2" the change layout. Rows come in 表示順
        ' order, then 項目CD.
        If SQL検索("SELECT [項目CD], [項目属性], [個別属性], [必須区分], [項目名], [型], [先頭位置], [桁数], [該当値] FROM [ホスト取込項目] WHERE [取込区分] = @取込区分 ORDER BY [表示順], [項目CD]",
                   dt, "@取込区分", 取込区分(bln新規用)) = False Then
            Return False
        End If
        ' When no rows match, ReDim with -1 gives an empty array. If the query fails, the previous
        ' contents are kept.
        ReDim mst取込項目(dt.Rows.Count - 1)
        For i As Integer = 0 To dt.Rows.Count - 1
            With mst取込項目(i)
                .項目CD = 文字列(dt.Rows(i)("項目CD"))
                .項目属性 = 文字列(dt.Rows(i)("項目属性"))
                .個別属性 = 文字列(dt.Rows(i)("個別属性"))
                .必須区分 = 文字列(dt.Rows(i)("必須区分"))
                .項目名 = 文字列(dt.Rows(i)("項目名"))
                .型 = 文字列(dt.Rows(i)("型"))
                .先頭位置 = 文字列(dt.Rows(i)("先頭位置"))
                .桁数 = 文字列(dt.Rows(i)("桁数"))
                .該当値 = 文字列(dt.Rows(i)("該当値"))
            End With
        Next
        Return True
    End Function

    Public ReadOnly Property 取込項目件数 As Integer
        Get
            Return mst取込項目.Length
        End Get
    End Property

    Public ReadOnly Property 取込項目(ByVal int位置 As Integer) As st取込項目
        Get
            Return mst取込項目(int位置)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
    '取込項目登録:項目CDごとにレイアウト(型・先頭位置・桁数・該当値)を更新する
    '引数:ast:一覧の順(項目CDのない要素は飛ばす)。dateの型は日付形式の位置で来るので日付形式CDにする
    '------------------------------------------------------------------------------------------------
    Public Function 取込項目登録(ByVal bln新規用 As Boolean, ByVal ast() As st取込項目) As Boolean
        ' Only the layout columns are written, matched on 取込区分 and 項目CD, and the master columns
        ' are left as they are. The loop variable is a copy of each structure, so changing st.型
        ' does not alter the caller's array.
        Dim int位置 As Integer
        If BeginTrans() = False Then Return False
        For Each st As st取込項目 In ast
            If st.項目CD = "" Then Continue For
            ' Example: with date-format codes {"A","B"}, a date item whose 型 is "1" is stored as
            ' "B". A 型 that is not a number, or is out of range, is stored as it is.
            If st.項目属性 = "date" AndAlso Integer.TryParse(st.型, int位置) AndAlso int位置 >= 0 AndAlso int位置 < mst日付形式.Length Then
                st.型 = mst日付形式(int位置).日付形式CD
            End If
            If SQL実行("UPDATE [ホスト取込項目] SET [型] = @型, [先頭位置] = @先頭位置, [桁数] = @桁数, [該当値] = @該当値 WHERE [取込区分] = @取込区分 AND [項目CD] = @項目CD",
                       "@型", st.型, "@先頭位置", st.先頭位置, "@桁数", st.桁数, "@該当値", st.該当値, "@取込区分", 取込区分(bln新規用), "@項目CD", st.項目CD) = False Then
                ' Any failed update rolls back the items already updated in this call.
                RollbackTrans()
                Return False
            End If
        Next
        Return CommitTrans()
    End Function

    ''' <summary>
    ''' Maps the flag to the stored 取込区分: "1" for new, "2" for change.
    ''' </summary>
    Private Shared Function 取込区分(ByVal bln新規用 As Boolean) As String
        Return If(bln新規用, "1", "2")
    End Function

End Class
