Imports System.Linq
Imports iClassLibrary

''' <summary>
''' 登録者メンテナンス:個別変更(1人のフラグ)と一括更新(CSVファイルの台帳番号の選挙人のフラグ)
''' </summary>
Public Class 登録者メンテナンスTests

    '名簿登録日ごとの台帳に入れる同じ3人(1 山田太郎は11条)
    Private Shared ReadOnly 三人() As String = {"1,01,,,,山田　太郎,1,ヤマダ　タロウ", "2,01,,,,山田　花子,0,ヤマダ　ハナコ", "3,01,,,,鈴木　一郎,0,スズキ　イチロウ"}

    '台帳ＤＢ番号ごとの台帳番号:１１条ＤＶ抹消転出
    Private Shared Function フラグ() As String()
        ' Results are ordered by ledger and then number. "1-2:0101" means ledger 1, number 2, 11条
        ' 0, DV 1, 抹消 0, 転出 1. Skip(4) therefore leaves ledger 2's numbers 2 and 3.
        Return 検索("SELECT [台帳ＤＢ番号], [台帳番号], [１１条フラグ], [ＤＶフラグ], [抹消フラグ], [転出フラグ] FROM [選挙人台帳] ORDER BY [台帳ＤＢ番号], [台帳番号]").Rows _
            .Cast(Of DataRow).Select(Function(r) CStr(r(0) & "-" & r(1) & ":" & r(2) & r(3) & r(4) & r(5))).ToArray()
    End Function

    <Fact>
    Public Sub 個別変更は台帳の選挙人を氏名で探してフラグを変更する()
        開始()
        台帳作成("2024/04/01", 三人)
        台帳作成("2024/10/01", 三人)
        Using frm As New frm名簿データ個別更新
            frm.Show()
            Assert.Equal({"令和6年10月1日  (3件)", "令和6年4月1日  (3件)"}, frm.cbo名簿登録日.Items.Cast(Of String).ToArray())
            frm.txt氏名.Text = "ヤマダ"
            メッセージ応答()
            ' This search is made before a date is chosen, so it only gives the prompt. After
            ' index 1 (ledger 1) is chosen, the kana "ヤマダ" matches two voters.
            frm.cmd検索.PerformClick()
            frm.cbo名簿登録日.SelectedIndex = 1
            frm.cmd検索.PerformClick()
            Assert.Equal(2, frm.lst選挙人.Items.Count)
            ' The first match, 山田太郎, is loaded and shows his 11条 flag.
            Assert.True(frm.chk１１条.Checked)
            frm.lst選挙人.SelectedIndex = 1
            Assert.Equal({"2", "山田　花子（ヤマダ　ハナコ）"}, {frm.lbl台帳番号.Text, frm.lbl氏名.Text})
            frm.chkＤＶ.Checked = True
            frm.chk転出.Checked = True
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            ' Only ledger 1 number 2 gets DV and 転出 ("1-2:0101"). The same person in ledger 2
            ' stays "2-2:0000".
            frm.cmd更新.PerformClick()
        End Using
        Assert.Equal({"名簿登録日を選択してください。", "台帳番号 2（山田　花子）のフラグを更新します。よろしいですか？", "選挙人のフラグを更新しました。"}, 表示メッセージ)
        Assert.Equal({"1-1:1000", "1-2:0101", "1-3:0000", "2-1:1000", "2-2:0000", "2-3:0000"}, フラグ())
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 一括更新はファイルの台帳番号の選挙人のフラグを設定し台帳にない行を知らせる()
        Dim strフォルダ As String = 開始()
        台帳作成("2024/04/01", 三人)
        台帳作成("2024/10/01", 三人)
        Using frm As New frm名簿データ一括更新
            frm.Show()
            frm.txtファイル.Text = ファイル(strフォルダ, "list.csv", "2,山田　花子", "", "9,いない人", """3""")
            メッセージ応答()
            frm.cmd更新.PerformClick()
            frm.cbo名簿登録日.SelectedIndex = 0
            ' Index 0 is the October ledger, so DV is set on ledger 2's numbers 2 and 3.
            frm.optＤＶ.Checked = True
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd更新.PerformClick()
            Assert.Equal({"2-2:0100", "2-3:0100"}, フラグ().Skip(4).ToArray())

            '解除
            frm.txtファイル.Text = ファイル(strフォルダ, "list.csv", "3")
            ' Clearing with a file listing only 3 removes DV from 2-3. 2-2 keeps it.
            frm.opt解除.Checked = True
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd更新.PerformClick()
        End Using
        Assert.Equal({"名簿登録日を選択してください。",
                      "名簿登録日 令和6年10月1日 の台帳で、ファイルの 3 人の「ＤＶ」を設定します。よろしいですか？",
                      "2 人のフラグを更新しました。" & vbCrLf & "次の行の台帳番号は台帳にないため更新していません。(1 行)" & vbCrLf & "　3行目:9",
                      "名簿登録日 令和6年10月1日 の台帳で、ファイルの 1 人の「ＤＶ」を解除します。よろしいですか？",
                      "1 人のフラグを更新しました。"}, 表示メッセージ)
        Assert.Equal({"1-1:1000", "1-2:0000", "1-3:0000", "2-1:1000", "2-2:0100", "2-3:0000"}, フラグ())
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 一括更新はデータベースのエラーのとき1人も更新しない()
        Dim strフォルダ As String = 開始()
        台帳作成("2024/04/01", 三人)
        ' The trigger aborts only the update of number 3. Numbers 1 and 2 still stay unchanged, so
        ' the batch is all-or-nothing.
        Assert.True(idb_Win.DBExecute("CREATE TRIGGER [t] BEFORE UPDATE ON [選挙人台帳] WHEN NEW.[台帳番号] = '3' BEGIN SELECT RAISE(ABORT, 'ng'); END", Nothing, 0))
        Using frm As New frm名簿データ一括更新
            frm.Show()
            frm.cbo名簿登録日.SelectedIndex = 0
            frm.opt抹消.Checked = True
            frm.txtファイル.Text = ファイル(strフォルダ, "list.csv", "1", "2", "3")
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd更新.PerformClick()
        End Using
        ' Message 0 is the confirmation, and message 1 is the error.
        Assert.StartsWith("フラグの一括更新でエラーが発生しました。どの選挙人も更新していません。", 表示メッセージ(1))
        Assert.Equal({"1-1:1000", "1-2:0000", "1-3:0000"}, フラグ())
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 更新の権限がない使用者は選挙人を見るだけでフラグを変えられない()
        Dim strフォルダ As String = 開始(False)
        台帳作成("2024/04/01", 三人)
        Using frm As New frm名簿データ個別更新
            frm.Show()
            frm.cbo名簿登録日.SelectedIndex = 0
            frm.txt台帳番号.Text = "1"
            frm.cmd検索.PerformClick()
            Assert.Equal("山田　太郎（ヤマダ　タロウ）", frm.lbl氏名.Text)
            ' For a read-only user the lookup still works, but the button and the flag group are
            ' off. The clicks that follow show no message and change no flag.
            Assert.False(frm.cmd更新.Enabled OrElse frm.grpフラグ.Enabled)
            frm.cmd更新.PerformClick()
        End Using
        Using frm As New frm名簿データ一括更新
            frm.Show()
            frm.cbo名簿登録日.SelectedIndex = 0
            frm.txtファイル.Text = ファイル(strフォルダ, "list.csv", "2")
            Assert.False(frm.cmd更新.Enabled)
            frm.cmd更新.PerformClick()
        End Using
        Assert.Empty(表示メッセージ)
        Assert.Equal({"1-1:1000", "1-2:0000", "1-3:0000"}, フラグ())
    End Sub

End Class
