' Builds INSERT statements that add one row to the senacclog table for each logged action: a
' control click, a search, a data change, or the statement currently held in idb_Win.MySql. Every
' statement fills the same 29 columns in the same order. Each row records the shared FormName, the
' current date and time, the user ID and the machine host name, and gets a per-user sequence
' number computed in SQL. Only InsertOperateLog runs its statement, through ExecOperateSql; the
' other three return the SQL text for the caller to run. Callers must set FormName, and
' ControlName for click rows, beforehand.
Imports EturanKanri.C管理ベース
Imports System.Net
Imports iClassLibrary

''' <summary>
''' 操作ログテーブルクラス
''' </summary>
Public Class C操作ログ
    Inherits C管理ベース

    ''' <summary>
    ''' Value written to a_hd in every row these methods build.
    ''' </summary>
    Private Const A_HD As String = "10"             'ヘッダー

    ''' <summary>
    ''' These labels go into a_operation: 操作 for clicks, 検索 for searches, 更新 for inserts, updates
    ''' and unclassified statements, and 削除 for deletes.
    ''' </summary>
    Private Const OP_OPERATION As String = "操作"
    Private Const OP_SELECT As String = "検索"
    Private Const OP_UPDATE As String = "更新"
    Private Const OP_DELETE As String = "削除"

    ''' <summary>
    ''' 操作ログ追加
    ''' </summary>
    Public Function InsertOperateLog() As Boolean
        '■操作ログ
        Dim sql As String = "INSERT INTO [senacclog] ("
        ' The column list and the VALUES below must match one for one, so adding or moving a
        ' column means changing the value order in all four methods.
        sql &= "[a_hd],[a_frm],[a_day],[a_time],[a_jcd],[a_mcn],[a_sqn]"
        sql &= ",[a_kojin],[a_kana],[a_kanji],[a_Gad],[a_sex],[a_bday]"
        sql &= ",[a_frmnm],[a_tbl],[a_tblnm],[a_fld],[a_fldname],[a_val]"
        sql &= ",[a_operation],[a_process],[a_query]"
        sql &= ",[a_rptpath],[a_rptno]"
        sql &= ",[a_yobi1],[a_yobi2],[a_yobi3],[a_yobi4],[a_yobi5]"
        sql &= ") VALUES ("
        sql &= SqlString(A_HD) & ","
        sql &= SqlString(FormName) & ","
        ' Date and time are stored as text, as eight digits yyyyMMdd and six digits HHmmss.
        sql &= SqlString(DateAndTime.Now.ToString("yyyyMMdd")) & ","
        sql &= SqlString(DateAndTime.Now.ToString("HHmmss")) & ","
        sql &= SqlString(gobjユーザー.ユーザーID) & ","
        sql &= SqlString(Dns.GetHostName()) & "," 'パソコン名
        ' a_sqn is the user's highest existing a_sqn plus one, and ISNULL makes the user's first
        ' row 1; for example, if rows 1 to 7 exist for this user ID, the new row gets 8. UPDLOCK
        ' makes this read take update locks, which are held until the statement's transaction
        ' ends.
        sql &= "(SELECT ISNULL(MAX([a_sqn]), 0) + 1 FROM [senacclog] WITH (UPDLOCK) WHERE [a_jcd] = " & SqlString(gobjユーザー.ユーザーID) & ") ,"
        ' Twelve empty strings fill a_kojin through a_val, which none of these log rows use.
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        ' Click rows put 操作 in a_operation and the clicked control's name, taken from the shared
        ' ControlName, in a_process; a_query stays empty.
        sql &= SqlString(OP_OPERATION) & ","
        sql &= SqlString(ControlName) & "," 'コントロール名
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) 'a_yobi5
        sql &= ")"

        ' Runs the statement and returns ExecOperateSql's Boolean result, unlike the other three
        ' methods, which only return text.
        Return ExecOperateSql(sql, 30)

    End Function

    ''' <summary>
    ''' 操作ログ検索用文字列生成
    ''' </summary>
    Public Function GetLogSelectSql(ByVal query As String) As String
        '■操作ログ
        Dim sql As String = "INSERT INTO [senacclog] ("
        ' Same header columns as InsertOperateLog, but a_operation is 検索, a_process is empty and
        ' a_query holds the trimmed search text.
        sql &= "[a_hd],[a_frm],[a_day],[a_time],[a_jcd],[a_mcn],[a_sqn]"
        sql &= ",[a_kojin],[a_kana],[a_kanji],[a_Gad],[a_sex],[a_bday]"
        sql &= ",[a_frmnm],[a_tbl],[a_tblnm],[a_fld],[a_fldname],[a_val]"
        sql &= ",[a_operation],[a_process],[a_query]"
        sql &= ",[a_rptpath],[a_rptno]"
        sql &= ",[a_yobi1],[a_yobi2],[a_yobi3],[a_yobi4],[a_yobi5]"
        sql &= ") VALUES ("
        sql &= SqlString(A_HD) & ","
        sql &= SqlString(FormName) & ","
        sql &= SqlString(DateAndTime.Now.ToString("yyyyMMdd")) & ","
        sql &= SqlString(DateAndTime.Now.ToString("HHmmss")) & ","
        sql &= SqlString(gobjユーザー.ユーザーID) & ","
        sql &= SqlString(Dns.GetHostName()) & "," 'パソコン名
        sql &= "(SELECT ISNULL(MAX([a_sqn]), 0) + 1 FROM [senacclog] WITH (UPDLOCK) WHERE [a_jcd] = " & SqlString(gobjユーザー.ユーザーID) & ") ,"
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(OP_SELECT) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(query.Trim()) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) 'a_yobi5
        sql &= ")"

        Return sql

    End Function


    ''' <summary>
    ''' 操作ログ更新用文字列生成
    ''' </summary>
    Public Function GetLogUpdateSql(ByVal query As String) As String
        '■操作ログ
        Dim sql As String = "INSERT INTO [senacclog] ("
        ' Builds a data-change row without running it, classifying the statement by its leading
        ' letters.
        sql &= "[a_hd],[a_frm],[a_day],[a_time],[a_jcd],[a_mcn],[a_sqn]"
        sql &= ",[a_kojin],[a_kana],[a_kanji],[a_Gad],[a_sex],[a_bday]"
        sql &= ",[a_frmnm],[a_tbl],[a_tblnm],[a_fld],[a_fldname],[a_val]"
        sql &= ",[a_operation],[a_process],[a_query]"
        sql &= ",[a_rptpath],[a_rptno]"
        sql &= ",[a_yobi1],[a_yobi2],[a_yobi3],[a_yobi4],[a_yobi5]"
        sql &= ") VALUES ("
        sql &= SqlString(A_HD) & ","
        sql &= SqlString(FormName) & ","
        sql &= SqlString(DateAndTime.Now.ToString("yyyyMMdd")) & ","
        sql &= SqlString(DateAndTime.Now.ToString("HHmmss")) & ","
        sql &= SqlString(gobjユーザー.ユーザーID) & ","
        sql &= SqlString(Dns.GetHostName()) & "," 'パソコン名
        sql &= "(SELECT ISNULL(MAX([a_sqn]), 0) + 1 FROM [senacclog] WITH (UPDLOCK) WHERE [a_jcd] = " & SqlString(gobjユーザー.ユーザーID) & ") ,"
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        ' Classification uses the first three characters of the trimmed query, upper-cased, so the
        ' trimmed query needs at least three characters for Substring(0, 3). INS and UPD give 更新,
        ' DEL gives 削除, and anything else, a SELECT included, also gives 更新; for example, " delete
        ' from t" trims to "delete from t" and is logged as 削除.
        If query.Trim().Substring(0, 3).ToUpper() = "INS" OrElse _
                query.Trim().Substring(0, 3).ToUpper() = "UPD" Then
            sql &= SqlString(OP_UPDATE) & ","
        ElseIf query.Trim().Substring(0, 3).ToUpper() = "DEL" Then
            sql &= SqlString(OP_DELETE) & ","
        Else
            sql &= SqlString(OP_UPDATE) & ","
        End If
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(query.Trim()) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) 'a_yobi5
        sql &= ")"

        Return sql

    End Function

    ''' <summary>
    ''' iClass操作ログ追加
    ''' </summary>
    Public Function GetLogForIClassSql() As String

        Dim query As String = idb_Win.MySql.Trim()

        ' An empty or blank idb_Win.MySql returns an empty string, so the caller gets no log
        ' statement to run.
        If query.Length().Equals(0) Then
            Return String.Empty
        End If

        '■操作ログ
        Dim sql As String = "INSERT INTO [senacclog] ("
        sql &= "[a_hd],[a_frm],[a_day],[a_time],[a_jcd],[a_mcn],[a_sqn]"
        sql &= ",[a_kojin],[a_kana],[a_kanji],[a_Gad],[a_sex],[a_bday]"
        sql &= ",[a_frmnm],[a_tbl],[a_tblnm],[a_fld],[a_fldname],[a_val]"
        sql &= ",[a_operation],[a_process],[a_query]"
        sql &= ",[a_rptpath],[a_rptno]"
        sql &= ",[a_yobi1],[a_yobi2],[a_yobi3],[a_yobi4],[a_yobi5]"
        sql &= ") VALUES ("
        sql &= SqlString(A_HD) & ","
        sql &= SqlString(FormName) & ","
        sql &= SqlString(DateAndTime.Now.ToString("yyyyMMdd")) & ","
        sql &= SqlString(DateAndTime.Now.ToString("HHmmss")) & ","
        sql &= SqlString(gobjユーザー.ユーザーID) & ","
        sql &= SqlString(Dns.GetHostName()) & "," 'パソコン名
        sql &= "(SELECT ISNULL(MAX([a_sqn]), 0) + 1 FROM [senacclog] WITH (UPDLOCK) WHERE [a_jcd] = " & SqlString(gobjユーザー.ユーザーID) & ") ,"
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        ' Uses the same three-letter test as GetLogUpdateSql and adds a SELECT check that maps to
        ' 検索. The SELECT check runs only when INS, UPD and DEL all miss, and its Substring(0, 6)
        ' needs at least six characters.
        If query.Trim().Substring(0, 3).ToUpper() = "INS" OrElse _
                query.Trim().Substring(0, 3).ToUpper() = "UPD" Then
            sql &= SqlString(OP_UPDATE) & ","
        ElseIf query.Trim().Substring(0, 3).ToUpper() = "DEL" Then
            sql &= SqlString(OP_DELETE) & ","
        ElseIf query.Trim().Substring(0, 6).ToUpper() = "SELECT" Then
            sql &= SqlString(OP_SELECT) & ","
        Else
            ' Any other statement, such as one starting with EXEC, is logged as 更新.
            sql &= SqlString(OP_UPDATE) & ","
        End If
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(query.Trim()) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) & ","
        sql &= SqlString(String.Empty) 'a_yobi5
        sql &= ")"

        Return sql

    End Function

End Class
