Imports iClassLibrary

''' <summary>
''' 使用者閲覧詳細ログ:閲覧ごとの詳細ログファイルを一覧にする、CSVの読み込み
''' </summary>
Public Class 詳細ログTests

    ''' <summary>
    ''' Folder that receives the detail log files. 準備 sets it and also stores it in 詳細設定 so the form
    ''' reads the same path, and ログ writes into it. 準備 must therefore run before any ログ call.
    ''' </summary>
    Private mstrログファイル出力先 As String

    '申出2件・閲覧3回と詳細ログファイル(閲覧端末が書くもの)を置く
    Private Sub 準備()
        ' The log folder sits under the folder returned by 開始, and the INSERT that follows records
        ' this exact path as the form's output folder.
        mstrログファイル出力先 = IO.Path.Combine(開始(), "log")
        ' The folder must exist before ログ runs, because File.WriteAllText does not create missing
        ' directories.
        IO.Directory.CreateDirectory(mstrログファイル出力先)
        実行("INSERT INTO [詳細設定] ([ログファイル出力先]) VALUES ('" & mstrログファイル出力先 & "')")
        実行("INSERT INTO [閲覧申出] ([申請日], [申請連番], [申出者氏名], [申出者住所]) VALUES ('2024/04/01', 1, '山田太郎', '東京都'), ('2024/04/02', 3, '調査会', '大阪府')")
        実行("INSERT INTO [閲覧ログ] ([申請日], [申請連番], [閲覧連番], [閲覧日], [閲覧者氏名], [ログイン時刻]) VALUES ('2024/04/01', 1, 2, '2024/04/20', '鈴木', '100000')," &
             " ('2024/04/01', 1, 1, '2024/04/05', '佐藤', '090000'), ('2024/04/02', 3, 1, '2024/04/10', '田中', '130000')")
        ログ("20240401_001_001.log", "20240401,1,1,2024/04/05,090105,000123,01,002,0005,12", "20240401,1,1,2024/04/05,090340,000124,01,002,0006,3")
        ログ("20240401_001_002.log", "20240401,1,2,2024/04/20,100510,000500,03,001,0001,1")
        ログ("20240402_003_001.log", "20240402,3,1,2024/04/10,130500,000900,05,020,0100,30")
    End Sub

    <Fact>
    Public Sub 期間の閲覧ごとに詳細ログの行を並べ申出を指定して開くとその申出をすぐ表示する()
        準備()
        ' Show followed by DoEvents lets the form's load-time work finish before the test fills in
        ' the date boxes.
        Using frm As New frm使用者閲覧詳細ログ
            frm.Show()
            Application.DoEvents()
            frm.txt日付開始.Text = "令和6年4月1日"
            frm.txt日付終了.Text = "令和6年4月30日"
            frm.cmdログ表示.PerformClick()
            ' Rows are grouped per application and ordered by 閲覧連番, even though the 閲覧ログ rows were
            ' inserted with 閲覧連番 2 first. Each line of a detail file becomes one grid row.
            ' Continuation rows leave the header, date and applicant cells blank. The field
            ' "090105" shows as 09:01:05, the three fields 01, 002 and 0005 are joined as
            ' 01-002-0005, and the last field is shown unchanged.
            Assert.Equal({"20240401" & vbCrLf & "1|令和6年4月5日|山田太郎" & vbCrLf & "東京都|佐藤|09:01:05|01-002-0005|12",
                          "||||09:03:40|01-002-0006|3",
                          "|令和6年4月20日||鈴木|10:05:10|03-001-0001|1",
                          "20240402" & vbCrLf & "3|令和6年4月10日|調査会" & vbCrLf & "大阪府|田中|13:05:00|05-020-0100|30"}, 一覧(frm))
        End Using
        ' Setting the 表示対象 properties before Show makes the form load that one application without
        ' pressing the button. An empty end date is allowed here.
        Using frm As New frm使用者閲覧詳細ログ With {.表示対象申請日 = "2024/04/02", .表示対象申請連番 = "3",
                                                   .表示対象閲覧日開始 = "令和6年4月1日", .表示対象閲覧日終了 = ""}
            frm.Show()
            Application.DoEvents()
            ' The preset start and end are copied into the date boxes exactly as given.
            Assert.Equal({"令和6年4月1日", ""}, {frm.txt日付開始.Text, frm.txt日付終了.Text})
            ' Only the named application appears, although the other application's viewing also
            ' falls inside the range.
            Assert.Equal({"20240402" & vbCrLf & "3|令和6年4月10日|調査会" & vbCrLf & "大阪府|田中|13:05:00|05-020-0100|30"}, 一覧(frm))
            Assert.True(frm.cmdログ表示.Enabled)
        End Using
        ' Neither form shows a message box along the way.
        Assert.Empty(表示メッセージ)
    End Sub

    <Fact>
    Public Sub 期間は片方を空けると開いた範囲で逆順は入れ替え両方空や日付でなければ警告する()
        準備()
        Using frm As New frm使用者閲覧詳細ログ
            frm.Show()
            Application.DoEvents()
            ' Each triple holds the start, the end, and the expected non-blank viewing-date cells
            ' joined by "|". The first case leaves the start blank. The second uses a
            ' Western-format start with a blank end, and shows that ordering follows the
            ' application rather than the viewing date. The third gives a start later than its
            ' end, which the form swaps.
            For Each str範囲 As String() In {({"", "令和6年4月9日", "令和6年4月5日"}), ({"2024/04/10", "", "令和6年4月20日|令和6年4月10日"}),
                                             ({"令和6年4月15日", "令和6年4月6日", "令和6年4月10日"})}
                frm.txt日付開始.Text = str範囲(0)
                frm.txt日付終了.Text = str範囲(1)
                frm.cmdログ表示.PerformClick()
                ' Column 1 of each row is the viewing date. Continuation rows have it blank, so
                ' they are filtered out before joining.
                Assert.Equal(str範囲(2), String.Join("|", Array.FindAll(Array.ConvertAll(一覧(frm), Function(s) s.Split("|"c)(1)), Function(s) s <> "")))
            Next
            ' Three failing inputs: both dates blank, an end date that is not a date, and a range
            ' with no viewing logs. Each is expected to raise exactly one message, in the order
            ' checked below.
            For Each str範囲 As String() In {({"", ""}), ({"令和6年4月1日", "4月の末"}), ({"令和6年5月1日", ""})}
                frm.txt日付開始.Text = str範囲(0)
                frm.txt日付終了.Text = str範囲(1)
                メッセージ応答()
                frm.cmdログ表示.PerformClick()
            Next
            Assert.Equal({"閲覧する日付範囲を入力してください。", "正しい日付を入力してください。", "入力された日付範囲の閲覧ログは登録されていません。"}, 表示メッセージ)
            ' The last failed search leaves the grid with no rows instead of keeping the earlier
            ' result.
            Assert.Empty(一覧(frm))
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 詳細ログファイルがないか読めないときは警告にまとめ残りを表示し保存先が未設定なら表示できない()
        準備()
        ' Removing one file makes opening it fail for that viewing.
        IO.File.Delete(IO.Path.Combine(mstrログファイル出力先, "20240401_001_002.log"))
        ログ("20240402_003_001.log", "20240402,3,1,2024/04/10,130500,000900,05,020,0100,30", "20240402,3,1,2024/04/10,1305")
        Using frm As New frm使用者閲覧詳細ログ
            frm.Show()
            Application.DoEvents()
            frm.txt日付開始.Text = "令和6年4月1日"
            メッセージ応答()
            frm.cmdログ表示.PerformClick()
            ' All problems are gathered into one message. After splitting on CRLF and dropping
            ' empty entries, it holds a heading for each kind of error followed by the file
            ' concerned, giving 4 parts.
            Dim str警告() As String = 表示メッセージ(0).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(4, str警告.Length)
            Assert.Equal("閲覧詳細ログファイルのオープンでエラーが発生しました。", str警告(0))
            Assert.Contains("20240401_001_002.log", str警告(1))
            Assert.Equal("閲覧詳細ログファイルの読み込みでエラーが発生しました。", str警告(2))
            Assert.Contains("20240402_003_001.log", str警告(3))
            ' The viewing whose file is missing still gets its row, with the time, location and
            ' line cells blank. The truncated file keeps its readable first line as a row.
            Assert.Equal({"20240401" & vbCrLf & "1|令和6年4月5日|山田太郎" & vbCrLf & "東京都|佐藤|09:01:05|01-002-0005|12",
                          "||||09:03:40|01-002-0006|3",
                          "|令和6年4月20日||鈴木|||",
                          "20240402" & vbCrLf & "3|令和6年4月10日|調査会" & vbCrLf & "大阪府|田中|13:05:00|05-020-0100|30"}, 一覧(frm))
        End Using

        実行("UPDATE [詳細設定] SET [ログファイル出力先] = ''")
        ' The reply is set up before Show because the missing-folder message appears while the
        ' form loads. It is index 1 because index 0 holds the earlier warning.
        Using frm As New frm使用者閲覧詳細ログ
            メッセージ応答()
            frm.Show()
            Application.DoEvents()
            Assert.Equal("詳細設定情報にログファイル出力先が設定されていません。", 表示メッセージ(1))
            ' Without an output folder the display button stays disabled.
            Assert.False(frm.cmdログ表示.Enabled)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub CSVは一行ずつ項目に分けて読み閉じない引用符は読めないレコードとし最後にEOFを返す()
        ' The file holds four lines: a record with a quoted comma and a doubled quote, an empty
        ' line, a line whose quote never closes, and a last line ending in a comma with no line
        ' break.
        Dim strファイル As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(strファイル, "閲覧,""a,b"",""c""""d""" & vbCrLf & vbCrLf & """閉じない,x" & vbCrLf & "最後,", Text.Encoding.GetEncoding("Shift_JIS"))
        Dim objCSV As New CテキストＣＳＶ
        Dim strデータ() As String = Nothing
        Dim blnEOF As Boolean
        Assert.True(objCSV.Open(strファイル, Cテキストベース.EncodingEnum.ShiftJis))
        ' A normal record returns True with EOF still False. The quoted comma stays inside its
        ' field, and "" becomes a single quote.
        Assert.True(objCSV.Read(strデータ, blnEOF) AndAlso Not blnEOF)
        Assert.Equal({"閲覧", "a,b", "c""d"}, strデータ)
        Assert.True(objCSV.Read(strデータ, blnEOF))
        ' An empty line reads as one empty field, not as zero fields.
        Assert.Equal({""}, strデータ)
        ' The unclosed quote makes Read return False with the reason in エラー内容. The next Read
        ' continues at the following line instead of consuming the rest of the file.
        Assert.False(objCSV.Read(strデータ, blnEOF))
        Assert.Contains("閉じていません", objCSV.エラー内容)
        Assert.True(objCSV.Read(strデータ, blnEOF))
        ' A trailing comma yields an empty last field.
        Assert.Equal({"最後", ""}, strデータ)
        ' After the last record, one more Read returns True with EOF set.
        Assert.True(objCSV.Read(strデータ, blnEOF) AndAlso blnEOF)
        objCSV.Close()
        ' Opening a file that does not exist returns False and leaves a non-empty エラー内容.
        Assert.False(objCSV.Open(strファイル & ".none", Cテキストベース.EncodingEnum.ShiftJis))
        Assert.NotEqual("", objCSV.エラー内容)
    End Sub

    ''' <summary>
    ''' Runs SQL through idb_Win and fails the test with its ErrorMessage when DBExecute returns
    ''' False.
    ''' </summary>
    Private Shared Sub 実行(ByVal strSql As String)
        Dim int件数 As Integer
        Assert.True(idb_Win.DBExecute(strSql, Nothing, int件数), idb_Win.ErrorMessage)
    End Sub

    ''' <summary>
    ''' Writes the given lines joined by CRLF, with a final CRLF, in Shift_JIS. Any existing file of
    ''' that name is overwritten, which the unreadable-file test relies on.
    ''' </summary>
    Private Sub ログ(ByVal strファイル As String, ByVal ParamArray str行() As String)
        IO.File.WriteAllText(IO.Path.Combine(mstrログファイル出力先, strファイル), String.Join(vbCrLf, str行) & vbCrLf, Text.Encoding.GetEncoding("Shift_JIS"))
    End Sub

    '一覧の行ごとに「行見出し|閲覧日|閲覧申出者|閲覧者|閲覧時刻|区簿冊頁|行」
    Private Shared Function 一覧(ByVal frm As frm使用者閲覧詳細ログ) As String()
        ' Builds one string per grid row: the row header followed by cells 0 to 5, seven
        ' "|"-separated parts in all.
        Dim str行 As New List(Of String)
        For r As Integer = 0 To frm.eltログ.MaxRows - 1
            Dim str列 As New List(Of String) From {CStr(frm.eltログ.RowHeaders(r).Value)}
            For c As Integer = 0 To 5
                str列.Add(CStr(frm.eltログ(c, r).Value))
            Next
            str行.Add(String.Join("|", str列))
        Next
        Return str行.ToArray()
    End Function

End Class
