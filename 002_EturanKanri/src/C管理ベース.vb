Imports iClassLibrary

''' <summary>
''' 管理クラスの基本クラス:データベースの検索・更新・トランザクションと操作ログ
''' </summary>
Public Class C管理ベース

    ''' <summary>
    ''' 操作ログに書くフォーム名とコントロール名(クリックしたコントロールが設定する)
    ''' </summary>
    Public Shared FormName As String = ""
    ''' <summary>
    ''' Shared, so every instance and every caller reads and writes the same two values.
    ''' </summary>
    Public Shared ControlName As String = ""

    ''' <summary>
    ''' Holds the last error text and is never cleared on success. Read it only after a method has
    ''' returned False.
    ''' </summary>
    Public エラー内容 As String = ""

    ''' <summary>
    ''' 最後のSQL実行で変更した件数
    ''' </summary>
    Protected mint処理件数 As Integer = 0

    '------------------------------------------------------------------------------------------------
    'SqlString:文字列をSQLの文字列定数にする
    '------------------------------------------------------------------------------------------------
    Public Shared Function SqlString(ByVal str値 As String) As String
        ' Nothing becomes the empty literal ''. Each quote is doubled, so it's becomes 'it''s'.
        If str値 Is Nothing Then str値 = ""
        Return "'" & str値.Replace("'", "''") & "'"
    End Function

    '------------------------------------------------------------------------------------------------
    '文字列:データベースの値を文字列にする(NULLは"")
    '------------------------------------------------------------------------------------------------
    Protected Shared Function 文字列(ByVal obj値 As Object) As String
        ' Both Nothing and DBNull become "". Every other value goes through CStr.
        If obj値 Is Nothing OrElse IsDBNull(obj値) Then Return ""
        Return CStr(obj値)
    End Function

    '------------------------------------------------------------------------------------------------
    '日付取得:和暦または西暦の日付をyyyy/MM/ddにする(""は"")
    '------------------------------------------------------------------------------------------------
    Protected Function 日付取得(ByVal str日付 As String, ByRef str西暦 As String) As Boolean
        ' The output is cleared first. Blank input returns True with "", so callers that need a
        ' date must also test for "", as the 名簿登録日 callers do.
        str西暦 = ""
        If str日付 Is Nothing OrElse str日付.Trim() = "" Then Return True
        Dim dte As Date
        If C日付.TryParse(str日付, dte) = False Then
            エラー内容 = "日付が正しくありません。(" & str日付 & ")"
            Return False
        End If
        ' The invariant culture keeps the "/" separator and the Gregorian year whatever the
        ' machine's culture is.
        str西暦 = dte.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    'ExecOperateSql:操作ログのSQLを実行する(このSQL自体はログに書かない)
    '------------------------------------------------------------------------------------------------
    Public Function ExecOperateSql(ByVal strSql As String, ByVal intTimeout As Integer) As Boolean
        Dim int件数 As Integer
        ' Calls idb_Win directly rather than SQL実行, so running the log SQL does not go back
        ' through 操作ログ出力 and log itself again.
        If idb_Win.DBExecute(strSql, Nothing, int件数, intTimeout) = False Then
            エラー内容 = idb_Win.ErrorMessage
            Return False
        End If
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    'SQL検索:値をパラメータで渡して検索する
    '引数:objパラメータ:名前と値を交互に("@名前", 値, ...)
    '------------------------------------------------------------------------------------------------
    Protected Function SQL検索(ByVal strSql As String, ByRef dt As DataTable, ByVal ParamArray objパラメータ() As Object) As Boolean
        If idb_Win.DBSelect(strSql, パラメータ作成(objパラメータ), dt) = False Then
            エラー内容 = idb_Win.ErrorMessage
            Return False
        End If
        ' A successful query still returns False if writing the operation log fails. In that case
        ' エラー内容 comes from the log write.
        Return 操作ログ出力()
    End Function

    '------------------------------------------------------------------------------------------------
    'SQL実行:値をパラメータで渡して追加・更新・削除する(件数はmint処理件数)
    '------------------------------------------------------------------------------------------------
    Protected Function SQL実行(ByVal strSql As String, ByVal ParamArray objパラメータ() As Object) As Boolean
        ' Also updates mint処理件数. It is overwritten by each SQL実行, so read it right after the call
        ' it belongs to.
        If idb_Win.DBExecute(strSql, パラメータ作成(objパラメータ), mint処理件数) = False Then
            エラー内容 = idb_Win.ErrorMessage
            Return False
        End If
        Return 操作ログ出力()
    End Function

    Public Function BeginTrans() As Boolean
        If idb_Win.BeginTrans() = False Then
            エラー内容 = idb_Win.ErrorMessage
            Return False
        End If
        Return True
    End Function

    Public Function CommitTrans() As Boolean
        If idb_Win.CommitTrans() = False Then
            エラー内容 = idb_Win.ErrorMessage
            Return False
        End If
        Return True
    End Function

    Public Function RollbackTrans() As Boolean
        If idb_Win.RollbackTrans() = False Then
            エラー内容 = idb_Win.ErrorMessage
            Return False
        End If
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '操作ログ出力:直前にidb_Winで実行したSQLを操作ログに書く(同じトランザクションで)
    '------------------------------------------------------------------------------------------------
    Private Function 操作ログ出力() As Boolean
        ' The log SQL is built from what idb_Win last ran, so this must follow the statement it
        ' logs with no other idb_Win call in between.
        Dim strログSql As String = New C操作ログ().GetLogForIClassSql()
        ' An empty string means there is nothing to log, which counts as success.
        If strログSql = "" Then Return True
        Return ExecOperateSql(strログSql, 30)
    End Function

    Private Shared Function パラメータ作成(ByVal objパラメータ() As Object) As Dictionary(Of String, Object)
        Dim dic As New Dictionary(Of String, Object)
        ' Pairs are read in steps of 2. A trailing name with no value is ignored, and a repeated
        ' name keeps the later value: ("@a",1,"@b") gives only @a=1. With no parameters the loop
        ' does not run.
        For i As Integer = 0 To objパラメータ.Length - 2 Step 2
            dic(CStr(objパラメータ(i))) = objパラメータ(i + 1)
        Next
        Return dic
    End Function

End Class
