' Stand-in for the vendor's common library iClassLibrary (outside library, not available here):
' idb_Win, the database access that the program makes, together with the SQL Server behind it.
' Every statement runs on a SQLite database file through Mono.Data.Sqlite; only the two T-SQL
' forms that SQLite lacks are rewritten: the table hint WITH (UPDLOCK) is dropped, and
' ISNULL( becomes IFNULL( (text inside '...' literals and comments is left alone).
Option Strict On

Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class idb_Win

    ''' <summary>The statement last run, as the caller gave it (before rewriting), with each
    ''' parameter's value written in place of its name.</summary>
    Public Shared MySql As String = ""
    ''' <summary>The text of the last call's error; "" after a call that succeeded.</summary>
    Public Shared ErrorMessage As String = ""

    Private Shared mConnection As SqliteConnection
    Private Shared mTransaction As SqliteTransaction

    Private Shared ReadOnly mHintPattern As New Regex("\s*\bWITH\s*\(UPDLOCK\)", RegexOptions.IgnoreCase)
    Private Shared ReadOnly mIsNullPattern As New Regex("\bISNULL(\s*\()", RegexOptions.IgnoreCase)
    ' '...' literals and comments, which the rewriting leaves alone
    Private Shared ReadOnly mLiteralPattern As New Regex("('(?:[^']|'')*'|--[^\n]*|/\*[\s\S]*?\*/)")
    Private Shared ReadOnly mParamPattern As New Regex("[@:$]\w+")

    '-----------------------------------------------
    ' 接続: closes any open connection and opens strDBFile. A file that does not exist yet is
    ' created and filled by the schema script strSchemaFile (statements separated by ";").
    '-----------------------------------------------
    Public Shared Function DBOpen(ByVal strDBFile As String, ByVal strSchemaFile As String) As Boolean
        ErrorMessage = ""
        DBClose()
        Dim dbFile As String = LocalPath(strDBFile)
        Dim isNew As Boolean = Not File.Exists(dbFile)
        Try
            Dim script As String = ""
            If isNew Then
                script = File.ReadAllText(LocalPath(strSchemaFile))
                Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(dbFile))
                If folder <> "" Then Directory.CreateDirectory(folder)
            End If
            mConnection = New SqliteConnection("Data Source=" & dbFile & ";Version=3;")
            mConnection.Open()
            If isNew Then
                MySql = script
                Using trans As SqliteTransaction = mConnection.BeginTransaction(),
                      cmd As New SqliteCommand(Rewrite(script), mConnection, trans)
                    cmd.ExecuteNonQuery()
                    trans.Commit()
                End Using
            End If
            Return True
        Catch ex As Exception
            ErrorMessage = ex.Message
            DBClose()
            ' A file left half made would be taken as a finished database next time.
            If isNew Then
                Try
                    If File.Exists(dbFile) Then File.Delete(dbFile)
                Catch
                End Try
            End If
            Return False
        End Try
    End Function

    '-----------------------------------------------
    ' 切断 (an open transaction is rolled back)
    '-----------------------------------------------
    Public Shared Sub DBClose()
        If mTransaction IsNot Nothing Then
            Try
                mTransaction.Rollback()
            Catch
            End Try
            mTransaction.Dispose()
            mTransaction = Nothing
        End If
        If mConnection IsNot Nothing Then
            mConnection.Dispose()
            mConnection = Nothing
        End If
    End Sub

    '-----------------------------------------------
    ' 検索: the rows of strSql in dt (an empty table when it fails)
    '-----------------------------------------------
    Public Shared Function DBSelect(ByVal strSql As String, ByVal params As IDictionary(Of String, Object),
                                    ByRef dt As DataTable, Optional ByVal intTimeout As Integer = 30) As Boolean
        dt = New DataTable()
        Try
            Using cmd As SqliteCommand = MakeCommand(strSql, params, intTimeout),
                  adapter As New SqliteDataAdapter(cmd)
                adapter.Fill(dt)
            End Using
            Return True
        Catch ex As Exception
            ErrorMessage = ex.Message
            dt = New DataTable()
            Return False
        End Try
    End Function

    '-----------------------------------------------
    ' 更新: runs strSql; intCount gets the number of rows affected
    '-----------------------------------------------
    Public Shared Function DBExecute(ByVal strSql As String, ByVal params As IDictionary(Of String, Object),
                                     ByRef intCount As Integer, Optional ByVal intTimeout As Integer = 30) As Boolean
        intCount = 0
        Try
            Using cmd As SqliteCommand = MakeCommand(strSql, params, intTimeout)
                intCount = cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            ErrorMessage = ex.Message
            Return False
        End Try
    End Function

    '-----------------------------------------------
    ' トランザクション
    '-----------------------------------------------
    Public Shared Function BeginTrans() As Boolean
        ErrorMessage = ""
        Try
            If mConnection Is Nothing Then Throw New InvalidOperationException("The database is not open.")
            If mTransaction IsNot Nothing Then Throw New InvalidOperationException("A transaction is already open.")
            mTransaction = mConnection.BeginTransaction()
            Return True
        Catch ex As Exception
            ErrorMessage = ex.Message
            Return False
        End Try
    End Function

    Public Shared Function CommitTrans() As Boolean
        Return EndTrans(True)
    End Function

    Public Shared Function RollbackTrans() As Boolean
        Return EndTrans(False)
    End Function

    Private Shared Function EndTrans(ByVal commit As Boolean) As Boolean
        ErrorMessage = ""
        If mTransaction Is Nothing Then
            ErrorMessage = "No transaction is open."
            Return False
        End If
        Try
            If commit Then mTransaction.Commit() Else mTransaction.Rollback()
            Return True
        Catch ex As Exception
            ErrorMessage = ex.Message
            Return False
        Finally
            mTransaction.Dispose()
            mTransaction = Nothing
        End Try
    End Function

    '-----------------------------------------------
    ' 内部処理
    '-----------------------------------------------
    Private Shared Function MakeCommand(ByVal strSql As String, ByVal params As IDictionary(Of String, Object),
                                        ByVal intTimeout As Integer) As SqliteCommand
        ErrorMessage = ""
        MySql = strSql
        If mConnection Is Nothing Then Throw New InvalidOperationException("The database is not open.")
        Dim cmd As New SqliteCommand(Rewrite(strSql), mConnection, mTransaction)
        cmd.CommandTimeout = intTimeout
        If params IsNot Nothing Then
            Dim values As New Dictionary(Of String, String)
            For Each p As KeyValuePair(Of String, Object) In params
                Dim name As String = If("@:$".IndexOf(p.Key(0)) >= 0, p.Key, "@" & p.Key)
                cmd.Parameters.Add(New SqliteParameter(name, If(p.Value, DBNull.Value)))
                values(name) = Literal(p.Value)
            Next
            MySql = mParamPattern.Replace(strSql, Function(m) If(values.ContainsKey(m.Value), values(m.Value), m.Value))
        End If
        Return cmd
    End Function

    ' A value as the statement's text would show it: NULL, a number, or a quoted string.
    Private Shared Function Literal(ByVal value As Object) As String
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return "NULL"
        If TypeOf value Is String Then Return "'" & CStr(value).Replace("'", "''") & "'"
        Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
    End Function

    ' Drops WITH (UPDLOCK) and turns ISNULL( into IFNULL(, outside literals and comments.
    Private Shared Function Rewrite(ByVal strSql As String) As String
        Dim parts As String() = mLiteralPattern.Split(strSql)
        For i As Integer = 0 To parts.Length - 1 Step 2
            parts(i) = mIsNullPattern.Replace(mHintPattern.Replace(parts(i), ""), "IFNULL$1")
        Next
        Return String.Concat(parts)
    End Function

    ' Paths written with "\" (as on Windows) name the same file here.
    Private Shared Function LocalPath(ByVal strPath As String) As String
        If Path.DirectorySeparatorChar = "\"c Then Return strPath
        Return strPath.Replace("\"c, "/"c)
    End Function

End Class
