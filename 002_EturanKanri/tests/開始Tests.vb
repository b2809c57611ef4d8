''' <summary>
''' 開始処理、操作ログ、ＥＸＥ実行
''' </summary>
Public Class 開始Tests

    <Fact>
    Public Sub 開始処理で設定を読みデータベースを作り使用者を設定する()
        ' The second argument of 開始 supplies settings as key=value lines separated by LF. The
        ' values then appear on gobjIni情報.
        Dim strフォルダ As String = 開始(False, "市情報=NGT" & vbLf & "Import_EXE_MeiboKanri=import.sh")
        Assert.Equal("NGT", gobjIni情報.市情報)
        Assert.Equal("import.sh", gobjIni情報.Import_EXE_MeiboKanri)
        Assert.True(IO.File.Exists(IO.Path.Combine(strフォルダ, "test.db")))
        ' The operation-log table exists in the new database and starts empty.
        Assert.Equal(0, 検索("SELECT * FROM [senacclog]").Rows.Count)
        Assert.Equal("tester", gobjユーザー.ユーザーID)
        ' 開始(False) yields a user without database update rights.
        Assert.False(gobjユーザー.IsＤＢ更新可)
        ' gstrMyPath is the start folder with a trailing backslash.
        Assert.Equal(strフォルダ & "\", gstrMyPath)

        '取り込みプログラムは開始フォルダでなくアプリケーションフォルダにあれば使える
        IO.File.WriteAllText(IO.Path.Combine(strフォルダ, "import.sh"), "#!/bin/sh" & vbLf)
        Using frm As New frmメインメニュー
            frm.Show()
            ' The import button is enabled because the import program named in the settings exists
            ' in the folder.
            Assert.True(frm.cmd名簿管理システム名簿データ取り込み.Enabled)
        End Using

        開始(True)
        ' 開始(True) gives update rights. No import program was written for this call's folder, so
        ' the button is disabled.
        Assert.True(gobjユーザー.IsＤＢ更新可)
        Using frm As New frmメインメニュー
            frm.Show()
            Assert.False(frm.cmd名簿管理システム名簿データ取り込み.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ボタンのクリックで操作ログを使用者ごとの連番で書く()
        開始()
        For i As Integer = 1 To 5
            メッセージ応答()     'ログファイル出力先なし、期間なし(3回)、閲覧ログなし
        Next
        Using frm As New frm帳表出力
            frm.Show()
            frm.txt日付開始.Text = ""
            frm.txt日付終了.Text = ""
            ' Each click is expected to show one message, matching the five replies above. The
            ' user ID is changed before the third click to check per-user numbering.
            frm.cmd名簿閲覧状況出力.PerformClick()
            frm.cmd名簿閲覧状況出力.PerformClick()
            gobjユーザー.ユーザーID = "other"
            frm.cmd名簿閲覧状況出力.PerformClick()

            '検索の行は検索した値を持つ
            frm.txt日付開始.Text = "令和8年12月1日"
            frm.txt日付終了.Text = "令和8年12月15日"
            frm.cmd名簿閲覧状況出力.PerformClick()
        End Using
        Assert.Equal(0, 未応答数)
        ' Sorting by user descending puts "tester" rows before "other" rows, then orders by
        ' sequence.
        Dim dt As DataTable = 検索("SELECT [a_jcd],[a_sqn],[a_frm],[a_process],[a_operation] FROM [senacclog] WHERE [a_operation] = '操作' ORDER BY [a_jcd] DESC,[a_sqn]")
        Assert.Equal(4, dt.Rows.Count)
        ' The tester's click rows are numbered 2 and 3, so another tester row already holds 1. The
        ' sequence for "other" starts again at 1.
        Assert.Equal({"tester", "2", "frm帳表出力", "cmd名簿閲覧状況出力", "操作"}, 行(dt.Rows(0)))
        Assert.Equal({"tester", "3", "frm帳表出力", "cmd名簿閲覧状況出力", "操作"}, 行(dt.Rows(1)))
        Assert.Equal({"other", "1", "frm帳表出力", "cmd名簿閲覧状況出力", "操作"}, 行(dt.Rows(2)))
        dt = 検索("SELECT [a_query] FROM [senacclog] WHERE [a_operation] = '検索' AND [a_jcd] = 'other'")
        ' The logged search statement contains the converted Western dates. The "x = '' OR" form
        ' lets a blank bound match every row.
        Assert.Contains("WHERE ('2026/12/01' = '' OR L.[閲覧日] >= '2026/12/01') AND ('2026/12/15' = '' OR L.[閲覧日] <= '2026/12/15')", CStr(dt.Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ＥＸＥ実行は終了まで待ち実行できないときは理由を返す()
        Dim strフォルダ As String = 開始()
        Dim strExe As String = IO.Path.Combine(strフォルダ, "run.sh")
        ' The script sleeps before writing done.txt, so finding the file right after the call
        ' shows that ＥＸＥ実行 waited for the process to end.
        IO.File.WriteAllText(strExe, "#!/bin/sh" & vbLf & "sleep 1" & vbLf & "echo $1 > """ & strフォルダ & "/done.txt""" & vbLf)
        ' chmod marks the script executable so it can be started directly.
        Process.Start("chmod", "+x " & strExe).WaitForExit()
        Dim strエラー As String = ""
        Assert.True(mdlLib.ＥＸＥ実行(strExe, "ok", strエラー), strエラー)
        Assert.Equal("ok", IO.File.ReadAllText(IO.Path.Combine(strフォルダ, "done.txt")).Trim())

        ' A program that does not exist returns False with a reason in strエラー.
        Assert.False(mdlLib.ＥＸＥ実行(IO.Path.Combine(strフォルダ, "none.exe"), "", strエラー))
        Assert.NotEqual("", strエラー)
    End Sub

    Private Shared Function 行(ByVal row As DataRow) As String()
        ' Turns every column of a DataRow into a string, in column order.
        Return Array.ConvertAll(row.ItemArray, Function(o) CStr(o))
    End Function

End Class
