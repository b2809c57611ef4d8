Imports System.Linq

''' <summary>
''' ホストデータ取り込み:設定更新、試食、取り込み(仮登録・台帳作成)、異動と、その規則(レイアウトのチェック、レコードの読み込み、識別)
''' </summary>
Public Class ホストデータ取り込みTests

    '新規の一覧の行:0 台帳番号 1 投票区コード 2 簿冊番号 3 頁番号 5 氏名 10 生年月日 11 １１条 12 ＤＶ
    Private Const 先頭 As Integer = 6, 幅 As Integer = 7, 該当値 As Integer = 8, 型 As Integer = 5

    '台帳番号,投票区コード,簿冊番号,氏名,生年月日,状態(1:11条 2:ＤＶ)のCSVを読む画面
    Private Function 画面(ByVal strファイル As String) As frmホストデータ取り込み
        ' Shows the form and pumps messages so Load finishes before fields are set.
        Dim frm As New frmホストデータ取り込み
        frm.Show()
        Application.DoEvents()
        frm.optファイル形式_ＣＳＶ.Checked = True
        frm.txtデータファイル.Text = strファイル
        frm.chk正常データ表示.Checked = True
        ' Each entry is row:CSV field[:matching value]. For example "11:6:1" makes the 11条 row
        ' read field 6 and flag the record when it is "1", and "12:6:2" reads the same field for
        ' ＤＶ with value "2".
        For Each s As String In {"0:1", "1:2", "2:3", "5:4", "10:5", "11:6:1", "12:6:2"}
            Dim str() As String = s.Split(":"c)
            frm.elt設定(先頭, CInt(str(0))).Value = str(1)
            If str.Length > 2 Then frm.elt設定(該当値, CInt(str(0))).Value = str(2)
        Next
        Return frm
    End Function

    Private Shared Function 行(ByVal dt As DataTable) As String()
        ' Turns each row into its values joined by commas, with DBNull written as "", so a NULL 桁数
        ' and 該当値 appear as ",,".
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray.Select(Function(o) If(IsDBNull(o), "", CStr(o))))).ToArray()
    End Function

    Private Shared Sub 詳細設定(ByVal str行数 As String, ByVal str附番 As String)
        ' Stores the lines-per-page count and the line-numbering switch that the ledger build
        ' reads.
        Assert.True(New C詳細設定管理 With {.名簿データ１頁行数 = str行数, .行番号も附番 = str附番}.詳細設定登録())
    End Sub

    <Fact>
    Public Sub 設定更新はファイルの設定とレイアウトを保存し次に開くと表示する()
        Dim strフォルダ As String = 開始()
        Dim strファイル As String = ファイル(strフォルダ, "a.csv", "1,01,1,山田,19800101,")
        Using frm As frmホストデータ取り込み = 画面(strファイル)
            frm.chk住所１分割.Checked = True
            frm.opt文字コード_UTF.Checked = True
            frm.elt設定(型, 10).Value = 2
            メッセージ応答()
            frm.cmd設定更新.PerformClick()
        End Using
        Assert.Equal("ホスト取込項目データを登録しました。", 表示メッセージ(0))
        ' For the birth-date item, the combo value 2 set above is stored as 型 3 and its start
        ' position 5, with no width or matching value.
        Assert.Equal({"3,5,,"}, 行(検索("SELECT [型],[先頭位置],[桁数],[該当値] FROM [ホスト取込項目] WHERE [取込区分]='1' AND [項目CD]='106'")))

        Using frm As New frmホストデータ取り込み
            frm.Show()
            Application.DoEvents()
            Assert.Equal(strファイル, frm.txtデータファイル.Text)
            Assert.True(frm.optファイル形式_ＣＳＶ.Checked AndAlso frm.opt文字コード_UTF.Checked AndAlso frm.chk住所１分割.Checked)
            Assert.False(frm.chk日付エラー修正.Checked)
            Assert.Equal("4", frm.elt設定(先頭, 5).Text)
            Assert.Equal("2", frm.elt設定(該当値, 12).Text)
            Assert.Equal(2, frm.elt設定(型, 10).Value)
        End Using

        '日付形式のマスタがないと後の処理が済んでもエラーを表示し、取り込みはできない
        Assert.True(iClassLibrary.idb_Win.DBExecute("DELETE FROM [ホスト取込日付形式]", Nothing, 0))
        Using frm As New frmホストデータ取り込み
            メッセージ応答()
            frm.Show()
            Application.DoEvents()
            Assert.Equal("日付形式のマスタデータが登録されていません。", 表示メッセージ(1))
            Assert.False(frm.cmd取り込み.Enabled)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 試食は固定長のファイルを読んで表示し何も登録しない()
        Dim strフォルダ As String = 開始()
        Dim strファイル As String = ファイル(strフォルダ, "a.txt", "0001  01山田　太郎3550505", "0002  02鈴木　花子4020100")
        Using frm As New frmホストデータ取り込み
            frm.Show()
            Application.DoEvents()
            frm.txtデータファイル.Text = strファイル
            frm.chk正常データ表示.Checked = True
            frm.chk日付エラー修正.Checked = True
            ' Entries are row:start:width, so the ledger number is the first 6 characters, "0002
            ' " with its spaces, and the birth date is 7 characters from position 14, "4020100".
            For Each s As String In {"0:1:6", "1:7:2", "5:9:5", "10:14:7"}
                Dim str() As String = s.Split(":"c)
                frm.elt設定(先頭, CInt(str(0))).Value = str(1)
                frm.elt設定(幅, CInt(str(0))).Value = str(2)
            Next
            frm.elt設定(型, 10).Value = 2
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd試食.PerformClick()
            Assert.Equal("指定ファイルの試食を完了しました。", 表示メッセージ(1))
            Dim frm参照 As frm取込データ参照 = CType(frm.OwnedForms(0), frm取込データ参照)
            Assert.Equal({"台帳番号", "投票区コード", "氏名", "生年月日"}, frm参照.項目名データ)
            Dim dgv As DataGridView = frm参照.dgv取込データ
            Assert.Equal(2, dgv.Rows.Count)
            ' The second grid row shows row number, status and the raw fields, with the birth date
            ' shown unconverted.
            Assert.Equal({"2", "正常", "0002  ", "02", "鈴木　花子", "4020100", ""}, Enumerable.Range(0, 7).Select(Function(i) CStr(dgv.Rows(1).Cells(i).Value)).ToArray())
            Assert.Equal(frm取込データ参照.状態enum.処理終了, frm参照.状態)
            Assert.False(frm参照.cmd中止.Enabled)
        End Using
        ' Both ledger tables stay empty because a trial read writes nothing.
        Assert.Equal(0, 検索("SELECT * FROM [仮選挙人台帳]").Rows.Count)
        Assert.Equal(0, 検索("SELECT * FROM [選挙人台帳]").Rows.Count)
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 取り込みは仮登録から名簿登録日の台帳を作り頁と行を附番する()
        Dim strフォルダ As String = 開始()
        詳細設定("2", "1")
        Dim strファイル As String = ファイル(strフォルダ, "a.csv", "1,01,1,山田,19800101,1", "2,02,1,鈴木,19810202,", "3,01,1,佐藤,19820303,2", "4,01,1,田中,19830404,")
        Using frm As frmホストデータ取り込み = 画面(strファイル)
            frm.txt登録日.Text = "令和6年4月1日"
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()
            Assert.Equal("指定ファイルの取り込みを完了しました。", 表示メッセージ(1))
            Assert.False(frm.chkテキスト取込.Enabled)

            '同じ名簿登録日は取り込まない
            メッセージ応答()
            frm.cmd取り込み.PerformClick()
            Assert.StartsWith("入力されている名簿登録日の名簿は既に登録済です。", 表示メッセージ(2))

            '次の台帳では前の台帳にいる人の初回登録フラグは"0"
            frm.txt登録日.Text = "2024/10/01"
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()
        End Using
        Assert.Equal({"1,2024/04/01,1,01", "2,2024/10/01,1,01"}, 行(検索("SELECT * FROM [名簿登録状況] ORDER BY [台帳ＤＢ番号]")))
        Assert.Equal({"1,1,01,1,1,1,山田,1980/01/01,1,0,0,0,1", "1,3,01,1,1,2,佐藤,1982/03/03,0,1,0,0,1", "1,4,01,1,2,1,田中,1983/04/04,0,0,0,0,1",
                      "1,2,02,1,1,1,鈴木,1981/02/02,0,0,0,0,1"},
                     行(検索("SELECT [台帳ＤＢ番号],[台帳番号],[投票区コード],[簿冊番号],[頁番号],[行番号],[氏名],[生年月日],[１１条フラグ],[ＤＶフラグ],[抹消フラグ],[転出フラグ],[初回登録フラグ] FROM [選挙人台帳] WHERE [台帳ＤＢ番号]=1 ORDER BY [投票区コード],[頁番号],[行番号]")))
        ' Everyone in the second ledger already existed in the first, so no one is marked as a
        ' first registration.
        Assert.Equal({"0"}, 行(検索("SELECT DISTINCT [初回登録フラグ] FROM [選挙人台帳] WHERE [台帳ＤＢ番号]=2")))
        Assert.Equal(0, 検索("SELECT * FROM [仮選挙人台帳]").Rows.Count)
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 何も仮登録しない新規の取り込みは前の仮登録から台帳を作らない()
        Dim strフォルダ As String = 開始()
        詳細設定("50", "1")
        Using frm As frmホストデータ取り込み = 画面(ファイル(strフォルダ, "a.csv", "P0001,01,1,山田,,", "P0002,01,1,鈴木,,"))
            ' The first run only registers provisional records. The second run reads an empty file
            ' with ledger creation on and must not turn the earlier records into a ledger.
            frm.chk台帳ＤＢ登録.Checked = False
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()

            frm.txtデータファイル.Text = IO.Path.Combine(strフォルダ, "b.csv")
            IO.File.WriteAllText(frm.txtデータファイル.Text, "")
            frm.chk台帳ＤＢ登録.Checked = True
            frm.txt登録日.Text = "令和6年4月1日"
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()
            ' Message 3 follows the two answers of the first run and the confirmation of the
            ' second.
            Assert.Contains("仮登録されたデータがありません。", 表示メッセージ(3))
        End Using
        ' The sum is zero only if the earlier provisional records were removed as well and no list
        ' was created.
        Assert.Equal(0, 検索("SELECT * FROM [名簿登録状況]").Rows.Count + 検索("SELECT * FROM [選挙人台帳]").Rows.Count + 検索("SELECT * FROM [仮選挙人台帳]").Rows.Count)
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 異動は異動事由の追加変更削除を台帳に行う()
        Dim strフォルダ As String = 開始(True, "Import_Compulsory=1")
        詳細設定("2", "1")
        Using frm As frmホストデータ取り込み = 画面(ファイル(strフォルダ, "a.csv", "1,01,1,山田,19800101,", "2,01,1,鈴木,19810202,"))
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()

            ' After a new import, switching to change data disables ledger creation. Rows 16 to 18
            ' are the add, change and delete reasons, matched on field 1 values A, C and D.
            frm.optデータ種別_異動.Checked = True
            Assert.Equal("異動事由(追加)", frm.elt設定(4, 16).Text)
            Assert.False(frm.chk台帳ＤＢ登録.Enabled)
            '異動事由,台帳番号,氏名,状態(3:抹消),投票区コード
            frm.txtデータファイル.Text = ファイル(strフォルダ, "b.csv", "A,3,佐藤,,02", "C,1,山田一,3,01", "D,2,,,", "C,9,なし,,01")
            ' Row 14 takes field 4 and sets 抹消 when it is "3".
            For Each s As String In {"1:2", "2:5", "6:3", "14:4:3", "16:1:A", "17:1:C", "18:1:D"}
                Dim str() As String = s.Split(":"c)
                frm.elt設定(先頭, CInt(str(0))).Value = str(1)
                If str.Length > 2 Then frm.elt設定(該当値, CInt(str(0))).Value = str(2)
            Next
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()
            ' The change for ledger number 9 is reported because no such voter exists, while the
            ' other records still apply.
            Assert.Contains("台帳番号 9:台帳にないため異動できません。", 表示メッセージ(3))
        End Using
        Assert.Equal({"1,01,1,1,山田一,1", "3,02,1,1,佐藤,0"}, 行(検索("SELECT [台帳番号],[投票区コード],[頁番号],[行番号],[氏名],[抹消フラグ] FROM [選挙人台帳] ORDER BY [台帳番号]")))
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 異動の追加は頁と行を最後の次にし台帳ＤＢ番号の台帳に行う()
        開始()
        詳細設定("2", "0")
        Dim obj As New C選挙人台帳管理
        Dim blnDB As Boolean
        Dim st As New C選挙人台帳管理.st選挙人 With {.台帳番号 = "1", .投票区コード = "01", .氏名 = "山田"}
        Assert.True(obj.BeginTrans())
        For Each str台帳番号 As String In {"1", "2"}
            st.台帳番号 = str台帳番号
            Assert.True(obj.選挙人台帳登録(st, False, blnDB))
        Next
        Assert.True(obj.CommitTrans())
        Assert.True(obj.台帳ＤＢ登録(True, True, New C選挙人台帳管理.st名簿登録状況 With {.名簿登録日 = "2024/04/01", .登録区分 = "1", .取り込み元 = "01"}))
        Dim str台帳ＤＢ番号 As String = ""
        ' The lookup accepts an era date and finds ledger 1.
        Assert.True(obj.名簿登録日指定台帳ＤＢ番号取得("令和6年4月1日", str台帳ＤＢ番号))
        Assert.Equal("1", str台帳ＤＢ番号)

        st = New C選挙人台帳管理.st選挙人 With {.台帳ＤＢ番号 = "1", .台帳番号 = "3", .投票区コード = "01", .氏名 = "佐藤", .異動区分 = "1"}
        Assert.True(obj.選挙人台帳登録(st, True, blnDB))
        st.台帳ＤＢ番号 = "5"
        blnDB = False
        ' Adding to a ledger number that does not exist fails and sets blnDB.
        Assert.False(obj.選挙人台帳登録(st, True, blnDB))
        Assert.True(blnDB)
        Assert.Equal({"1,1,1,1", "2,1,2,1", "3,2,1,1"}, 行(検索("SELECT [台帳番号],[頁番号],[行番号],[初回登録フラグ] FROM [選挙人台帳] ORDER BY [台帳番号]")))
    End Sub

    <Fact>
    Public Sub 設定チェックはレイアウトの誤りを行ごとに返す()
        Dim obj As New Cホスト項目設定管理
        Dim n As Integer = 0
        ' Each call adds one layout row whose item code and name come from the running counter n.
        Dim 追加 = Sub(str先頭 As String, str幅 As String, str属性 As String, str該当値 As String)
                     obj.設定追加(str先頭, New Cホスト項目設定管理.st項目設定 With {.str項目CD = "9" & n, .str項目名 = "項目" & n, .str属性 = str属性, .str型 = "X",
                                  .str幅 = str幅, .str該当値 = str該当値, .int行番号 = n})
                     n += 1
                 End Sub
        追加("1", "4", "text", "")       '0 先頭重複
        追加("1", "4", "flag", "1")      '1
        追加("5", "2", "flag", "1")      '2 幅不統一
        追加("５", "3", "flag", "1")     '3 該当値同一(全角の先頭も同じ先頭)
        追加("8", "2", "reason", "")     '4 該当値未設定_複数項目
        追加("8", "2", "reason", "ABC")  '5 該当値桁数オーバー
        追加("12", "2", "flag", "")      '6 該当値未設定_フラグ項目
        追加("13", "1", "text", "")      '7 項目重なり(12から2文字と重なる)
        Dim ary(n - 1) As Cホスト項目設定管理.st項目設定エラー
        Assert.False(obj.設定チェック(Cホスト項目設定管理.ファイル形式enum.固定長, ary))
        Dim str As String() = ary.Select(Function(e) String.Concat(If(e.bln先頭重複, "重", ""), If(e.bln項目重なり, "な", ""), If(e.bln幅不統一, "幅", ""),
                                         If(e.bln該当値未設定_複数項目, "複", ""), If(e.bln該当値未設定_フラグ項目, "フ", ""), If(e.bln該当値同一, "同", ""), If(e.bln該当値桁数オーバー, "桁", ""))).ToArray()
        ' One character per error flag. Row 0 shares start 1 with row 1 and has no matching value.
        ' The full-width ５ of row 3 is read as 5, so rows 2 and 3 clash on value 1, and row 3's
        ' width 3 differs from 2. Row 6 covers 12 to 13, overlapping row 7 at 13, and lacks a flag
        ' value.
        Assert.Equal({"重複", "", "同", "幅同", "複", "桁", "なフ", "な"}, str)

        '誤りのないレイアウトは項目の間も項目として切る(CSVは先頭番目の値)
        obj.設定クリア()
        n = 0
        追加("3", "2", "text", "")
        追加("6", "1", "flag", "1")
        追加("6", "1", "flag", "2")
        ary = New Cホスト項目設定管理.st項目設定エラー(n - 1) {}
        Assert.True(obj.設定チェック(Cホスト項目設定管理.ファイル形式enum.固定長, ary))
        ' Gaps become unnamed items: positions 1-2 (length 2), item 0 at 3-4, position 5, then
        ' position 6 shared by the two flags, whose names are joined with "/".
        Assert.Equal({2, 2, 1, 1}, obj.項目長配列)
        Assert.Equal({"", "項目0", "", "項目1/項目2"}, obj.項目名配列)
        Assert.True(obj.設定チェック(Cホスト項目設定管理.ファイル形式enum.ＣＳＶ, ary))
        ' In CSV form the name array is indexed by field number, so field 3 holds item 0 and field
        ' 6 the shared flag.
        Assert.Equal({"", "", "項目0", "", "", "項目1/項目2"}, obj.項目名配列)
    End Sub

    <Fact>
    Public Sub 固定長のファイルは文字数で切り読めないレコードは報告して次を読む()
        Dim strフォルダ As String = IO.Path.GetTempPath()
        Dim strデータ() As String = Nothing
        Dim blnEOF As Boolean
        For Each enc As Cテキストベース.EncodingEnum In [Enum].GetValues(GetType(Cテキストベース.EncodingEnum))
            ' The array is indexed by the enum value, matching each EncodingEnum member to the
            ' encoding used to write its file.
            Dim objEnc As Text.Encoding = {Text.Encoding.GetEncoding("Shift_JIS"), Text.Encoding.Unicode, Text.Encoding.BigEndianUnicode, Text.Encoding.UTF8}(enc)
            Dim strPath As String = IO.Path.Combine(strフォルダ, "fix_" & enc.ToString() & ".txt")
            IO.File.WriteAllText(strPath, "01山田太郎X" & vbCrLf & "02鈴木" & vbCrLf & "03佐藤花子Y" & vbCrLf, objEnc)
            Dim obj As New Cテキスト固定長改行あり With {.項目別文字数 = {2, 4, 1}}
            Assert.True(obj.Open(strPath, enc))
            Assert.True(obj.Read(strデータ, blnEOF))
            Assert.Equal({"01", "山田太郎", "X"}, strデータ)
            ' "02鈴木" is shorter than 2+4+1 characters, so that record fails with its text in
            ' エラー内容, and the next Read goes on to the third line.
            Assert.False(obj.Read(strデータ, blnEOF))
            Assert.Contains("02鈴木", obj.エラー内容)
            Assert.True(obj.Read(strデータ, blnEOF))
            Assert.Equal({"03", "佐藤花子", "Y"}, strデータ)
            ' The read after the last record succeeds and reports end of file.
            Assert.True(obj.Read(strデータ, blnEOF) AndAlso blnEOF)
            obj.Close()
        Next

        '改行なし:一行文字数ずつ。改行を含むレコード、足りない最後のレコードは誤り、終わりの改行はEOF
        Dim strPath2 As String = IO.Path.Combine(strフォルダ, "fix_noline.txt")
        ' The first content holds two whole 7-character records and a final line break that counts
        ' as end of file. In the second, the second record contains a line break and the remainder
        ' is too short.
        For Each strファイル内容 As String In {"01山田太郎X02鈴木次郎Y" & vbCrLf, "01山田太郎X02鈴" & vbCrLf & "次郎Y03佐"}
            IO.File.WriteAllText(strPath2, strファイル内容, Text.Encoding.GetEncoding("Shift_JIS"))
            Dim obj As New Cテキスト固定長改行なし With {.一行文字数 = 7, .項目別文字数 = {2, 4}}
            Assert.True(obj.Open(strPath2, Cテキストベース.EncodingEnum.ShiftJis))
            Assert.True(obj.Read(strデータ, blnEOF))
            Assert.Equal({"01", "山田太郎"}, strデータ)
            Dim bln2件目 As Boolean = obj.Read(strデータ, blnEOF)
            Assert.Equal(strファイル内容.StartsWith("01山田太郎X02鈴木"), bln2件目)
            If bln2件目 Then
                Assert.Equal({"02", "鈴木次郎"}, strデータ)
            Else
                Assert.Contains("改行", obj.エラー内容)
                Assert.False(obj.Read(strデータ, blnEOF))
                Assert.Contains("足りません", obj.エラー内容)
            End If
            Assert.True(obj.Read(strデータ, blnEOF) AndAlso blnEOF)
            obj.Close()
        Next
    End Sub

    <Fact>
    Public Sub 取込データ識別は項目を識別し日付を読み直しフラグと異動事由を該当値で決める()
        Dim obj As New Cホスト項目設定管理
        Dim n As Integer = 0
        Dim 追加 = Sub(str先頭 As String, str項目CD As String, str属性 As String, str型 As String, bln必須 As Boolean, str該当値 As String, str個別属性 As String)
                     n += 1
                     obj.設定追加(str先頭, New Cホスト項目設定管理.st項目設定 With {.str項目CD = str項目CD, .str項目名 = str項目CD, .str属性 = str属性,
                                  .str型 = str型, .bln必須 = bln必須, .str該当値 = str該当値, .str個別属性 = str個別属性, .int行番号 = n})
                 End Sub
        追加("1", "001", "text", "X", True, "", "")
        追加("2", "013", "text", "9", False, "", "")
        追加("3", "106", "date", "GyyMMdd", False, "", "")
        追加("4", "102", "text", "X", False, "", "")
        追加("5", "201", "flag", "", False, "1", "")
        追加("5", "202", "flag", "", False, "2", "")
        追加("6", "301", "reason", "", True, "A", "1")
        追加("6", "303", "reason", "", True, "D", "3")
        Dim ary(30) As Cホスト項目設定管理.st項目設定エラー
        Assert.True(obj.設定チェック(Cホスト項目設定管理.ファイル形式enum.ＣＳＶ, ary))
        obj.オプション_住所１分割 = True
        Dim stエラー() As Cホスト項目設定管理.st取込エラー = Nothing
        Dim bln有効 As Boolean

        ' " 1 " is trimmed, R060401 becomes 2024/04/01, the address is split at the full-width
        ' space, and value "2" sets ＤＶ but not 11条. "D" maps to 異動区分 "3" through 個別属性, and the
        ' unconfigured name stays Nothing.
        Assert.True(obj.取込データ識別({" 1 ", "12", "R060401", "東京都港区芝1　ABC101", "2", "D"}, stエラー, bln有効))
        With obj.ＤＢ登録データ
            Assert.Equal({"1", "12", "2024/04/01", "東京都港区芝1", "ABC101", "0", "1", "3"}, { .台帳番号, .頁番号, .生年月日, .住所１, .住所２, .第１１条フラグ, .ＤＶフラグ, .異動区分})
            Assert.Null(.氏名)
        End With
        Assert.Empty(stエラー)

        '必須でない項目の誤りは有効(その項目は登録しない)
        Assert.False(obj.取込データ識別({"1", "x", "3550500", "", "1", "A"}, stエラー, bln有効))
        Assert.True(bln有効)
        ' "x" in the numeric page field and day 00 without repair each give an error. Neither item
        ' is required, so the record stays valid and both fields are Nothing.
        Assert.Equal({"013", "106"}, stエラー.Select(Function(e) e.str項目名).ToArray())
        Assert.Null(obj.ＤＢ登録データ.頁番号)
        Assert.Null(obj.ＤＢ登録データ.生年月日)
        Assert.Equal({"1", "0", "1", ""}, {obj.ＤＢ登録データ.第１１条フラグ, obj.ＤＢ登録データ.ＤＶフラグ, obj.ＤＢ登録データ.異動区分, obj.ＤＢ登録データ.住所２})

        '必須項目がない、異動事由が該当しない、項目がないデータは有効でない
        Assert.False(obj.取込データ識別({"", "1", "", "", "", "X"}, stエラー, bln有効))
        Assert.False(bln有効)
        Assert.Equal({"001", "異動事由"}, stエラー.Select(Function(e) e.str項目名).ToArray())
        ' The reason error points at position 5, the sixth field, where "X" matched no reason.
        Assert.Equal(5, stエラー(1).int項目位置)
        Assert.False(obj.取込データ識別({"1"}, stエラー, bln有効))
        Assert.Contains("項目がありません。", stエラー(0).strエラー内容)

        '日付エラー修正:日00は01、月日00/00は01/01、閏年でない02/29は02/28
        For Each str As String In {"yyyyMMdd 19820229 1982/02/28", "yyyy/MM/dd 2023/00/00 2023/01/01", "GyyMMdd 3550500 1980/05/01", "Gyy.MM.dd H01.01.00 1989/01/01"}
            Dim str日付() As String = str.Split(" "c)
            obj.設定クリア()
            追加("1", "106", "date", str日付(0), False, "", "")
            Assert.True(obj.設定チェック(Cホスト項目設定管理.ファイル形式enum.ＣＳＶ, ary))
            ' Each input fails without repair and succeeds once 日付エラー修正 is on.
            Assert.False(obj.取込データ識別({str日付(1)}, stエラー, bln有効))
            obj.オプション_日付エラー修正 = True
            Assert.True(obj.取込データ識別({str日付(1)}, stエラー, bln有効))
            Assert.Equal(str日付(2), obj.ＤＢ登録データ.生年月日)
        Next
    End Sub

    <Fact>
    Public Sub Import_Compulsoryで誤りのあるデータの扱いが変わる()
        'データ:正常、必須でない頁番号の誤り(有効)、必須の台帳番号がない、正常
        For Each str設定 As String In {"", "1", "2"}
            Dim strフォルダ As String = 開始(True, "Import_Compulsory=" & str設定)
            Dim strファイル As String = ファイル(strフォルダ, "a.csv", "1,01,1,山田,,,1", ",01,1,鈴木,,,2", "3,01,1,佐藤,,,x", "4,01,1,田中,,,4")
            Using frm As frmホストデータ取り込み = 画面(strファイル)
                ' The page number is read from field 7. Record 2 lacks the required ledger number,
                ' and record 3 has an invalid but optional page number.
                frm.elt設定(先頭, 3).Value = "7"
                frm.chk台帳ＤＢ登録.Checked = False
                メッセージ応答(DialogResult.Yes)
                メッセージ応答()
                frm.cmd取り込み.PerformClick()
                Assert.StartsWith("「台帳作成」がチェックされていないため", 表示メッセージ(0))
                Assert.Contains(If(str設定 = "", "エラーのデータが 1 件", "エラーのデータが 2 件"), 表示メッセージ(1))
            End Using
            Dim dt As DataTable = 検索("SELECT [台帳番号],[頁番号] FROM [仮選挙人台帳] ORDER BY [連番]")
            ' With the empty setting nothing is stored and one error is counted. "1" keeps only
            ' the clean records 1 and 4, and "2" also keeps record 3 with its page number dropped.
            Assert.Equal(If(str設定 = "", New String() {}, If(str設定 = "1", {"1,1", "4,4"}, {"1,1", "3,", "4,4"})), 行(dt))
            Assert.Equal(0, 未応答数)
        Next
    End Sub

    <Fact>
    Public Sub 中止した取り込みは戻し後の台帳作成だけの取り込みは行う()
        Dim strフォルダ As String = 開始()
        詳細設定("50", "1")
        ' Polls every 20 ms and presses 中止 once, as soon as the reference form shows a count while
        ' the 3000-record run is still going.
        Dim tmr As New Timer With {.Interval = 20}
        Using frm As frmホストデータ取り込み = 画面(ファイル(strフォルダ, "a.csv", "1,01,1,山田,,", "2,01,1,鈴木,,"))
            frm.chk台帳ＤＢ登録.Checked = False
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()
            Assert.True(frm.chkテキスト取込.Enabled)

            '読み込みの途中で中止する
            frm.txtデータファイル.Text = ファイル(strフォルダ, "b.csv", Enumerable.Range(10, 3000).Select(Function(i) i & ",01,1,名前,,").ToArray())
            AddHandler tmr.Tick, Sub()
                                     For Each f As Form In Application.OpenForms
                                         Dim frm参照 = TryCast(f, frm取込データ参照)
                                         If frm参照 IsNot Nothing AndAlso frm参照.lbl件数.Text <> "" AndAlso frm参照.cmd中止.Enabled Then
                                             tmr.Stop()
                                             frm参照.cmd中止.PerformClick()
                                             Exit For
                                         End If
                                     Next
                                 End Sub
            tmr.Start()
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()
            Assert.Equal("指定ファイルの取り込みを中止しました。", 表示メッセージ(3))
            ' The cancelled run left nothing, and only the two records of the first run remain
            ' provisional.
            Assert.Equal({"1", "2"}, 行(検索("SELECT [台帳番号] FROM [仮選挙人台帳] ORDER BY [連番]")))

            '前の仮登録から台帳を作る
            frm.chkテキスト取込.Checked = False
            frm.chk台帳ＤＢ登録.Checked = True
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd取り込み.PerformClick()
            Assert.Equal("指定ファイルの取り込みを完了しました。", 表示メッセージ(5))
        End Using
        tmr.Dispose()
        Assert.Equal({"1", "2"}, 行(検索("SELECT [台帳番号] FROM [選挙人台帳] ORDER BY [台帳番号]")))
        Assert.Equal(0, 未応答数)
    End Sub

End Class
