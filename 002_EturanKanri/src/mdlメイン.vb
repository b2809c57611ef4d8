Imports System.Globalization
Imports System.Threading
Imports iClassLibrary

''' <summary>
''' 開始処理と全体で使う値、メッセージ表示
''' </summary>
Public Module mdlメイン

    Public Const プログラム名 As String = "閲覧管理"
    Public Const 設定ファイル名 As String = "EturanKanri.ini"
    Public Const スキーマファイル名 As String = "Schema.sql"

    Public gstrMyPath As String = ""
    Public gobjIni情報 As CIni情報
    Public gobjユーザー As Cユーザー情報

    '------------------------------------------------------------------------------------------------
    '開始処理
    '------------------------------------------------------------------------------------------------
    Public Sub Main()
        ' Enabled before any form is created so every window uses visual styles.
        Application.EnableVisualStyles()

        Dim strエラー As String = ""
        ' The trailing backslash is needed because 初期処理 joins file names straight onto the folder.
        If 初期処理(My.Application.Info.DirectoryPath & "\", strエラー) = False Then
            メッセージ表示_エラー(メッセージ編集("起動できませんでした。", strエラー), "")
            Exit Sub
        End If

        ' Blocks until the menu form closes, and only then is the database closed.
        Application.Run(New frmメインメニュー)

        idb_Win.DBClose()
    End Sub

    '------------------------------------------------------------------------------------------------
    '初期処理:設定を読み、データベースを開き、使用者を設定する
    '引数:strPath:アプリケーションフォルダ(末尾\)
    '------------------------------------------------------------------------------------------------
    Public Function 初期処理(ByVal strPath As String, ByRef strエラー As String) As Boolean
        '入力された和暦の日付をIsDate/CDateで扱えるよう、日本語(西暦)にする
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ja-JP")

        ' Kept globally because the settings, database and schema paths are all built from it.
        gstrMyPath = strPath

        gobjIni情報 = New CIni情報
        If gobjIni情報.読み込み(gstrMyPath & 設定ファイル名, strエラー) = False Then
            Return False
        End If

        Dim strDB As String = gobjIni情報.DBFile
        ' A relative DBFile is taken from the application folder, so "test.db" becomes the folder
        ' plus test.db. A rooted path is used as is.
        If IO.Path.IsPathRooted(strDB) = False Then strDB = gstrMyPath & strDB
        ' The schema file is passed along with the database path, and on failure the library's
        ' message becomes the startup error.
        If idb_Win.DBOpen(strDB, gstrMyPath & スキーマファイル名) = False Then
            strエラー = idb_Win.ErrorMessage
            Return False
        End If

        gobjユーザー = New Cユーザー情報
        gobjユーザー.ユーザーID = gobjIni情報.ユーザーID
        ' Update rights are granted only when the setting is exactly "1". Any other value leaves
        ' the user read-only, which the forms use to lock editing.
        gobjユーザー.IsＤＢ更新可 = (gobjIni情報.DB更新可 = "1")

        Return True
    End Function

    Public Sub メッセージ表示_エラー(ByVal strメッセージ As String, ByVal strタイトル As String)
        メッセージ表示(strメッセージ, strタイトル, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub メッセージ表示_警告(ByVal strメッセージ As String, ByVal strタイトル As String)
        メッセージ表示(strメッセージ, strタイトル, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Public Sub メッセージ表示_情報(ByVal strメッセージ As String, ByVal strタイトル As String)
        メッセージ表示(strメッセージ, strタイトル, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '戻り値:True=はい
    Public Function メッセージ表示_確認(ByVal strメッセージ As String, ByVal strタイトル As String) As Boolean
        ' Only the Yes button gives True.
        Return メッセージ表示(strメッセージ, strタイトル, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
    End Function

    Private Function メッセージ表示(ByVal strメッセージ As String, ByVal strタイトル As String, ByVal enmボタン As MessageBoxButtons, ByVal enmアイコン As MessageBoxIcon) As DialogResult
        ' An empty title falls back to the program name, which is why callers pass "".
        If strタイトル = "" Then strタイトル = プログラム名
        Return MessageBox.Show(strメッセージ, strタイトル, enmボタン, enmアイコン)
    End Function

    '------------------------------------------------------------------------------------------------
    'メッセージ編集:メッセージの後にエラー内容を付ける
    '------------------------------------------------------------------------------------------------
    Public Function メッセージ編集(ByVal strメッセージ As String, ByVal strエラー内容 As String) As String
        ' ("起動できませんでした。", "x") yields the message, a line break, and "(x)". An empty error text
        ' still adds "()".
        Return strメッセージ & vbCrLf & "(" & strエラー内容 & ")"
    End Function

End Module
