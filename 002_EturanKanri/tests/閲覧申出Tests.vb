Imports iClassLibrary

''' <summary>
''' 閲覧申出一覧・閲覧申出登録(一覧、登録、修正、削除)と、それが拠る規則
''' </summary>
Public Class 閲覧申出Tests

    '活動の内容(様式1/2/3)と投票区・町丁目のマスタを置いて開始する
    Private Shared Sub マスタ開始(Optional ByVal bln更新可 As Boolean = True)
        開始(bln更新可)
        Dim int件数 As Integer
        ' 区分 32 holds the activity contents, whose fourth value is the form number they follow. 区分
        ' 1 holds voting districts and 区分 2 holds towns.
        For Each str行 As String In {"'32','01','選挙運動','2'", "'32','02','世論調査','3'", "'32','03','本人確認','1'",
                                     "'1','001','第1投票区',''", "'1','002','第2投票区',''", "'2','0101','本町一丁目',''"}
            Assert.True(idb_Win.DBExecute("INSERT INTO [項目名] VALUES (" & str行 & ")", Nothing, int件数), idb_Win.ErrorMessage)
        Next
    End Sub

    '登録画面に申出を入れる(閲覧者は氏名と住所の組、投票区は一覧の何番目を選ぶか)
    Private Shared Sub 入力(ByVal f As frm申出登録, ByVal str申出日 As String, ByVal str氏名 As String, ByVal str活動 As String,
                            ByVal str閲覧者() As String, ByVal int投票区() As Integer)
        f.txt申出日.Text = str申出日
        f.txt申出者氏名.Text = str氏名
        ' The address is derived from the name, so later checks can predict it.
        f.txt申出者住所.Text = str氏名 & "の住所"
        f.cbo活動内容.SelectedValue = str活動
        ' The extract-search method is chosen for every activity except "03".
        f.opt閲覧方法_抄本検索.Checked = (str活動 <> "03")
        ' One grid row per name/address pair plus one blank row. For example, four strings make
        ' two pairs and three rows, the last left empty.
        f.elt閲覧者.MaxRows = str閲覧者.Length \ 2 + 1
        For i As Integer = 0 To f.elt閲覧者.MaxRows - 1
            f.elt閲覧者(0, i).Value = If(i * 2 < str閲覧者.Length, str閲覧者(i * 2), "")
            f.elt閲覧者(1, i).Value = If(i * 2 < str閲覧者.Length, str閲覧者(i * 2 + 1), "")
        Next
        ' With no districts to choose, the range dialog is not opened.
        If int投票区.Length = 0 Then Return
        画面応答(Of frm表示範囲選択)(Sub(d)
                                    ' The listed indexes are checked in the dialog before pressing
                                    ' select.
                                    For Each i As Integer In int投票区 : d.lst範囲.SetItemChecked(i, True) : Next
                                    d.cmd選択.PerformClick()
                                End Sub)
        f.cmd投票区.PerformClick()
    End Sub

    Private Shared Function 新規登録(ByVal str申出日 As String, ByVal str氏名 As String, ByVal str活動 As String,
                                 ByVal str閲覧者() As String, ByVal int投票区() As Integer) As String
        ' Registration expects a Yes to the confirmation and then a reply to the completion
        ' message. The last message shown carries the registration number.
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.新規}
            f.Show()
            入力(f, str申出日, str氏名, str活動, str閲覧者, int投票区)
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            f.cmd登録.PerformClick()
            Assert.True(f.処理実行)
        End Using
        Return 表示メッセージ(表示メッセージ.Count - 1)
    End Function

    Private Shared Function 行(ByVal strSql As String) As String
        Dim lst As New List(Of String)
        For Each row As DataRow In 検索(strSql).Rows
            ' Columns are joined with "," and rows with "/". Convert.ToString turns DBNull into
            ' "", so empty columns still hold their place.
            lst.Add(String.Join(",", Array.ConvertAll(row.ItemArray, Function(o) Convert.ToString(o))))
        Next
        Return String.Join("/", lst)
    End Function

    <Fact>
    Public Sub 申出を登録すると申請日ごとの次の連番で閲覧者と範囲とともに読み返せる()
        マスタ開始()
        '必須の項目が空なら登録しない
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.新規}
            f.Show()
            f.txt申出日.Text = ""
            メッセージ応答()
            f.cmd登録.PerformClick()
            ' With the date cleared, the four required-field errors are listed in one message,
            ' each followed by CRLF.
            Assert.Equal("申出日を入力してください。" & vbCrLf & "申出者の氏名を入力してください。" & vbCrLf & "申出者の住所を入力してください。" & vbCrLf & "活動の内容を選択してください。" & vbCrLf, 表示メッセージ(0))
            Assert.Equal(System.Drawing.Color.Red, f.txt申出者氏名.BackColor)
        End Using

        ' The first application on a date gets 1.
        Assert.Contains("登録番号は 20240401-1です。", 新規登録("令和6年4月1日", "山田", "01", {"甲", "甲住所", "乙", "乙住所"}, {0, 1}))
        ' A second entry on the same date, given in Western format, gets 2, so both input formats
        ' count as the same day.
        Assert.Contains("登録番号は 20240401-2です。", 新規登録("2024/04/01", "田中", "02", {"丙", "丙住所"}, {1}))
        ' A new date starts again at 1.
        Assert.Contains("登録番号は 20240402-1です。", 新規登録("令和6年4月2日", "鈴木", "01", {"丁", "丁住所"}, {0}))
        ' Selecting both of the two districts stores 全投票区 as the summary. A single district stores
        ' its own name.
        Assert.Equal("2024/04/01,1,山田,01,01,全投票区/2024/04/01,2,田中,02,01,第2投票区/2024/04/02,1,鈴木,01,01,第1投票区",
                     行("SELECT [申請日],[申請連番],[申出者氏名],[閲覧目的CD],[閲覧方法CD],[閲覧対象者範囲] FROM [閲覧申出] ORDER BY 1,2"))

        Dim obj As New C閲覧申出管理
        Assert.True(obj.閲覧申出検索("令和6年4月1日", "", "1", True), obj.エラー内容)
        Assert.Equal(1, obj.閲覧申出件数)
        With obj(0)
            Assert.Equal("山田の住所", .申出者住所)
            Assert.Equal({"1甲甲住所", "2乙乙住所"}, Array.ConvertAll(.閲覧者, Function(v) v.閲覧者連番 & v.閲覧者氏名 & v.閲覧者住所))
            ' Individual district ranges are still stored when the summary reads 全投票区.
            Assert.Equal({"1001第1投票区", "1002第2投票区"}, Array.ConvertAll(.閲覧範囲_投票区, Function(r) r.区分 & r.閲覧範囲CD & r.閲覧範囲名))
            Assert.Empty(.閲覧範囲_町丁目)
        End With
        ' A sequence number that does not exist returns False and resets the count to 0.
        Assert.False(obj.閲覧申出検索("2024/04/01", "", "9", True))
        Assert.Equal(0, obj.閲覧申出件数)
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 一覧は申出日の範囲の申出を閲覧者の行をまとめて表示する()
        マスタ開始()
        新規登録("2024/03/31", "前", "01", {"甲", "甲住所"}, {0})
        新規登録("2024/04/01", "山田", "01", {"甲", "甲住所", "乙", "乙住所", "丙", "丙住所"}, {0})
        新規登録("2024/04/30", "田中", "02", {"丁", "丁住所"}, {1})
        表示メッセージ.Clear()
        Using f As New frm申出一覧
            f.Show()
            ' The copy option stays disabled until a list is shown.
            Assert.False(f.chk複写登録.Enabled)
            f.txt日付開始.Text = "令和6年4月30日"
            f.txt日付終了.Text = "令和6年4月1日"
            f.cmd申出表示.PerformClick()
            ' The application dated before the range is excluded. The three-viewer application
            ' fills three rows and the other fills one.
            Assert.Equal(4, f.elt申出.MaxRows)
            Assert.Equal({"2024/04/01", "1", "令和6年4月1日", "山田", "甲", "甲住所"}, 行セル(f, 0, 0, 1, 2, 3, 7, 8))
            ' Continuation rows keep the application key in columns 0 and 1 but not the applicant.
            Assert.Equal({"2024/04/01", "1", "丙"}, 行セル(f, 2, 0, 1, 7))
            Assert.Equal({"2024/04/30", "1", "田中", "丁"}, 行セル(f, 3, 0, 1, 3, 7))
            Assert.True(f.chk複写登録.Enabled AndAlso f.cmd申出修正登録.Enabled AndAlso f.cmd申出削除.Enabled)
            '終わりが空なら開始日以降の全て、範囲に申出がないときは知らせる
            f.txt日付開始.Text = "2024/04/01"
            f.txt日付終了.Text = ""
            f.cmd申出表示.PerformClick()
            ' A blank end includes every later application, giving the same four rows.
            Assert.Equal(4, f.elt申出.MaxRows)
            f.txt日付開始.Text = "令和6年5月1日"
            メッセージ応答()
            f.cmd申出表示.PerformClick()
            Assert.Equal({"入力された日付範囲の閲覧申出情報は登録されていません。"}, 表示メッセージ.ToArray())
            ' When no application matches, the grid is cleared as well as the message shown.
            Assert.Equal(0, f.elt申出.MaxRows)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    Private Shared Function 行セル(ByVal f As frm申出一覧, ByVal int行 As Integer, ByVal ParamArray int列() As Integer) As String()
        Return Array.ConvertAll(int列, Function(c) f.elt申出(c, int行).Text)
    End Function

    <Fact>
    Public Sub 修正は閲覧者と範囲を書き換え申請日を変えると新しい申請日の次の連番に移る()
        マスタ開始()
        新規登録("2024/04/01", "山田", "01", {"甲", "甲住所", "乙", "乙住所"}, {0, 1})
        新規登録("2024/04/02", "田中", "01", {"丙", "丙住所"}, {0})
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.更新, .表示対象申請日 = "2024/04/01", .表示対象申請連番 = "1"}
            f.Show()
            ' The registration number shows as the date digits, a hyphen, and the sequence.
            Assert.Equal("20240401-1", f.lbl登録番号.Text)
            Assert.Equal("甲", f.elt閲覧者(0, 0).Text)
            Assert.True(f.cmd登録.Enabled)
            '1行目の閲覧者を消し、投票区の選択を1つにして、申請日を変える
            f.elt閲覧者(0, 0).Value = "" : f.elt閲覧者(1, 0).Value = ""
            f.elt閲覧者(0, 2).Value = "丁" : f.elt閲覧者(1, 2).Value = "丁住所"
            画面応答(Of frm表示範囲選択)(Sub(d)
                                        ' Ranges already stored for the application start out
                                        ' checked.
                                        Assert.True(d.lst範囲.GetItemChecked(0) AndAlso d.lst範囲.GetItemChecked(1))
                                        d.lst範囲.SetItemChecked(0, False)
                                        d.cmd選択.PerformClick()
                                    End Sub)
            f.cmd投票区.PerformClick()
            f.txt申出日.Text = "令和6年4月2日"
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            f.cmd登録.PerformClick()
        End Using
        ' Moving to another date takes that date's next free sequence: 2, because the other
        ' application already holds 1.
        Assert.Contains("登録番号は 20240402-2です。", 表示メッセージ(表示メッセージ.Count - 1))
        Assert.Equal("2024/04/02,1/2024/04/02,2", 行("SELECT [申請日],[申請連番] FROM [閲覧申出] ORDER BY 1,2"))
        ' Viewers are renumbered from 1 in grid order and the blank row is skipped, so the old
        ' second viewer becomes 1 and the added one becomes 2.
        Assert.Equal("2024/04/02,1,1,丙/2024/04/02,2,1,乙/2024/04/02,2,2,丁", 行("SELECT [申請日],[申請連番],[閲覧者連番],[閲覧者氏名] FROM [閲覧申出閲覧者] ORDER BY 1,2,3"))
        ' Only the district still checked remains, now under the new key.
        Assert.Equal("2024/04/02,1,001/2024/04/02,2,002", 行("SELECT [申請日],[申請連番],[閲覧範囲CD] FROM [閲覧申出範囲] ORDER BY 1,2,3"))
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 一覧から選んだ申出を閲覧者と範囲ごと削除する()
        マスタ開始()
        新規登録("2024/04/01", "山田", "01", {"甲", "甲住所", "乙", "乙住所"}, {0})
        新規登録("2024/04/01", "田中", "01", {"丙", "丙住所"}, {1})
        Using f As New frm申出一覧
            f.Show()
            f.txt日付開始.Text = "2024/04/01"
            f.txt日付終了.Text = "2024/04/01"
            f.cmd申出表示.PerformClick()
            ' Row 2 is the second application, because the first one occupies rows 0 and 1 with
            ' its two viewers.
            f.elt申出.ActivePosition = New GrapeCity.Win.ElTabelle.Position(3, 2)
            画面応答(Of frm申出登録)(Sub(d)
                                     Assert.Equal("田中", d.txt申出者氏名.Text)
                                     Assert.True(d.cmd削除.Visible AndAlso d.cmd削除.Enabled)
                                     ' The click is queued so its confirmation message appears
                                     ' after this handler returns, where the waiting reply can
                                     ' answer it.
                                     d.BeginInvoke(New Action(AddressOf d.cmd削除.PerformClick))   '確認のメッセージは応答の処理を抜けてから出す
                                 End Sub)
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            f.cmd申出削除.PerformClick()
            Assert.Equal("閲覧申出データを削除しました。", 表示メッセージ(表示メッセージ.Count - 1))
            ' The two rows of the remaining application stay.
            Assert.Equal(2, f.elt申出.MaxRows)
        End Using
        Assert.Equal("2024/04/01,1", 行("SELECT [申請日],[申請連番] FROM [閲覧申出]"))
        ' The deleted application's viewers and ranges are removed with it.
        Assert.Equal("1,甲/1,乙/1,001", 行("SELECT [申請連番],[閲覧者氏名] FROM [閲覧申出閲覧者] UNION ALL SELECT [申請連番],[閲覧範囲CD] FROM [閲覧申出範囲]"))
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 閲覧済の申出は閲覧者の追加だけか表示だけになり削除できない()
        マスタ開始()
        新規登録("2024/04/01", "山田", "01", {"甲", "甲住所", "乙", "乙住所"}, {0})
        新規登録("2024/04/01", "本人", "03", {}, {})
        Dim int件数 As Integer
        ' Adding a viewing log row to each application marks both as already viewed.
        Assert.True(idb_Win.DBExecute("INSERT INTO [閲覧ログ] ([申請日],[申請連番],[閲覧連番],[閲覧日]) VALUES ('2024/04/01',1,1,'2024/04/05'),('2024/04/01',2,1,'2024/04/05')", Nothing, int件数))

        '閲覧方法が個人以外:閲覧者の追加だけ(範囲は表示だけでOKを返さない)
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.更新, .表示対象申請日 = "2024/04/01", .表示対象申請連番 = "1"}
            f.Show()
            Assert.Equal("この申出は閲覧済のため、閲覧者の追加のみ出来ます。", f.lblコメント.Text)
            ' A viewed application still allows registering, but its applicant name and date are
            ' read-only.
            Assert.True(f.cmd登録.Enabled AndAlso f.txt申出者氏名.ReadOnly AndAlso f.txt申出日.ReadOnly)
            画面応答(Of frm表示範囲選択)(Sub(d)
                                        d.lst範囲.SetItemChecked(0, False)
                                        d.cmd選択.PerformClick()
                                        ' Unchecking and pressing select leaves the dialog open
                                        ' with the check restored, so the test closes it itself.
                                        Assert.True(d.Visible AndAlso d.lst範囲.GetItemChecked(0))
                                        d.Close()
                                    End Sub)
            f.cmd投票区.PerformClick()
            f.elt閲覧者(0, 2).Value = "丙" : f.elt閲覧者(1, 2).Value = "丙住所"
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            f.cmd登録.PerformClick()
        End Using
        ' The added viewer is numbered after the existing ones, as 3.
        Assert.Equal("1,甲/2,乙/3,丙/1,本人", 行("SELECT [閲覧者連番],[閲覧者氏名] FROM [閲覧申出閲覧者] ORDER BY [申請連番],1"))
        ' The ranges are unchanged.
        Assert.Equal("001", 行("SELECT [閲覧範囲CD] FROM [閲覧申出範囲]"))

        '閲覧方法が個人:表示だけ
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.更新, .表示対象申請日 = "2024/04/01", .表示対象申請連番 = "2"}
            f.Show()
            ' An application viewed with activity "03" cannot be edited at all.
            Assert.Equal("この申出は閲覧済のため修正できません。", f.lblコメント.Text)
            Assert.False(f.cmd登録.Enabled)
        End Using
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.削除, .表示対象申請日 = "2024/04/01", .表示対象申請連番 = "1"}
            f.Show()
            Assert.Equal("この申出は閲覧済のため削除できません。", f.lblコメント.Text)
            ' Any viewed application blocks deletion.
            Assert.False(f.cmd削除.Enabled)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 様式1の申出は確認のうえ閲覧者を申出者だけに書き換える()
        マスタ開始()
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.新規}
            f.Show()
            入力(f, "2024/04/01", "本人", "01", {"甲", "甲住所", "乙", "乙住所"}, {0})
            f.cbo活動内容.SelectedValue = "03"
            ' Choosing activity "03" switches the method to 個人.
            Assert.True(f.opt閲覧方法_個人検索.Checked)
            '書き換えを断ると登録しない
            メッセージ応答(DialogResult.No)
            f.cmd登録.PerformClick()
            Assert.Contains("申出者の入力内容で閲覧者を書き換えてよろしいですか？", 表示メッセージ(表示メッセージ.Count - 1))
            ' Refusing the rewrite cancels registration and leaves the grid as entered.
            Assert.Equal("甲", f.elt閲覧者(0, 0).Text)
            メッセージ応答(DialogResult.Yes)
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            f.cmd登録.PerformClick()
        End Using
        ' The 個人 method is stored as code "02".
        Assert.Equal("2024/04/01,1,03,02", 行("SELECT [申請日],[申請連番],[閲覧目的CD],[閲覧方法CD] FROM [閲覧申出]"))
        ' The viewers are replaced by the applicant alone, using the applicant's name and address.
        Assert.Equal("1,本人,本人の住所", 行("SELECT [閲覧者連番],[閲覧者氏名],[閲覧者住所] FROM [閲覧申出閲覧者]"))
        ' The district chosen earlier is not stored for this method.
        Assert.Equal("", 行("SELECT * FROM [閲覧申出範囲]"))
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 更新の権限がない使用者は申出を参照だけできる()
        マスタ開始(False)
        Dim st As New C閲覧申出管理.st閲覧申出 With {.申請日 = "2024/04/01", .申出者氏名 = "山田", .閲覧目的CD = "01", .閲覧方法CD = "01"}
        ' The application is stored directly through the class, because the form gives this user
        ' no way to register.
        Assert.True(New C閲覧申出管理().閲覧申出登録(False, st, Nothing))
        Using f As New frm申出一覧
            f.Show()
            Assert.False(f.cmd申出新規登録.Enabled)
            f.txt日付開始.Text = "2024/04/01"
            f.cmd申出表示.PerformClick()
            Assert.False(f.chk複写登録.Enabled OrElse f.cmd申出削除.Enabled)
            ' For a user without update rights, the edit button becomes a view button.
            Assert.Equal("申出参照", f.cmd申出修正登録.Text)
            画面応答(Of frm申出登録)(Sub(d)
                                     Assert.Equal("山田", d.txt申出者氏名.Text)
                                     ' The opened form is fully read-only, and only the back
                                     ' button is used.
                                     Assert.True(d.txt申出者氏名.ReadOnly AndAlso d.elt閲覧者.EditType = GrapeCity.Win.ElTabelle.EditType.ReadOnly)
                                     Assert.False(d.cmd登録.Enabled OrElse d.cmd削除.Visible)
                                     d.cmd戻る.PerformClick()
                                 End Sub)
            f.cmd申出修正登録.PerformClick()
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

End Class
