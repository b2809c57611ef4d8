Imports System.Linq
Imports iClassLibrary

''' <summary>
''' 名簿データ参照・名簿登録日変更・名簿データ削除と、その規則(名簿登録日は1日に1名簿、名簿の持つものを1つのトランザクションで削除、更新権限)
''' </summary>
Public Class 名簿データ管理Tests

    ''' <summary>
    ''' Two ledgers are created: 2024/04/01 with three voters and 2024/10/01 with one. 山田's last
    ''' field is 1 in the first ledger, and it shows as ○ in the list.
    ''' </summary>
    Private Shared Sub 二つの台帳()
        台帳作成("2024/04/01", "1,01,1,1,1,山田,1", "2,01,2,1,1,鈴木,0", "3,02,1,1,1,佐藤,0")
        台帳作成("2024/10/01", "1,01,1,1,1,山田,0")
    End Sub

    Private Shared Function 行(ByVal dt As DataTable) As String()
        ' Each row's values are joined with commas, for example "1,2024/04/01".
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray.Select(Function(o) CStr(o)))).ToArray()
    End Function

    Private Shared Function 一覧(ByVal frm As frm名簿データ参照) As String()
        ' The displayed text of 13 columns is joined per row, so empty cells give runs of commas.
        Return Enumerable.Range(0, frm.elt名簿.MaxRows).Select(Function(r) String.Join(",", Enumerable.Range(0, 13).Select(Function(c) frm.elt名簿(c, r).Text))).ToArray()
    End Function

    <Fact>
    Public Sub 名簿データ参照は選んだ名簿の選挙人を投票区と詳細設定で使う簿冊と頁で検索して表示する()
        開始()
        ' 閲覧検索条件_簿冊番号 "1" turns on the 簿冊 filter used below.
        Assert.True(New C詳細設定管理 With {.閲覧検索条件_簿冊番号 = "1"}.詳細設定登録())
        二つの台帳()
        Using frm As New frm名簿データ参照
            frm.Show()
            ' The newest date is listed first with its count, so index 1 is the April ledger.
            Assert.Equal({"令和6年10月1日  (1件)", "令和6年4月1日  (3件)"}, frm.cbo名簿登録日.Items.Cast(Of String).ToArray())
            メッセージ応答()
            ' Searching before a date is chosen only shows the prompt.
            frm.cmd検索.PerformClick()
            Assert.Equal({"名簿登録日を選択してください。"}, 表示メッセージ)

            frm.cbo名簿登録日.SelectedIndex = 1
            frm.txt投票区.Text = "01"
            frm.cmd検索.PerformClick()
            Assert.Equal({"1,01,1,1,1,山田,東町1,昭和55年1月1日,,○,,,", "2,01,2,1,1,鈴木,東町1,昭和55年1月1日,,,,,"}, 一覧(frm))
            frm.txt簿冊.Text = "2"
            ' The full-width "１" for 頁 is accepted. Together with 簿冊 2, only 鈴木 is left of the two
            ' 投票区 01 voters.
            frm.txt頁.Text = "１"
            frm.cmd検索.PerformClick()
            Assert.Equal({"2,01,2,1,1,鈴木,東町1,昭和55年1月1日,,,,,"}, 一覧(frm))
            Assert.Equal("1 件", frm.lbl件数.Text)
        End Using

        '簿冊を使用しない設定では簿冊で絞らない
        Assert.True(New C詳細設定管理 With {.閲覧検索条件_簿冊番号 = "0"}.詳細設定登録())
        Using frm As New frm名簿データ参照
            frm.Show()
            ' With the setting at "0", txt簿冊 is disabled and its "2" is ignored. Because 投票区 is
            ' blank, all three April voters are listed.
            Assert.False(frm.txt簿冊.Enabled)
            frm.cbo名簿登録日.SelectedIndex = 1
            frm.txt簿冊.Text = "2"
            frm.cmd検索.PerformClick()
            Assert.Equal(3, frm.elt名簿.MaxRows)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 名簿登録日変更はカレンダーの日付に変えほかの名簿の名簿登録日には変えない()
        開始()
        二つの台帳()
        Using frm As New frm名簿登録日変更
            frm.Show()
            frm.cbo名簿登録日.SelectedIndex = 0
            Assert.Equal("令和6年10月1日", frm.txt名簿登録日.Text)
            ' 2024/04/01 already belongs to the April ledger, so this change is refused with the
            ' "already registered" message.
            frm.txt名簿登録日.Text = "2024/04/01"
            メッセージ応答()
            frm.cmd変更.PerformClick()

            画面応答(Of frmカレンダー)(Sub(f)
                                     f.Calendar.SelectionStart = New Date(2024, 11, 5)
                                     f.cmd選択.PerformClick()
                                 End Sub)
            frm.cmdカレンダー.PerformClick()
            Assert.Equal("令和6年11月5日", frm.txt名簿登録日.Text)
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd変更.PerformClick()
            Assert.Equal("令和6年11月5日  (1件)", frm.cbo名簿登録日.Text)
        End Using
        Assert.Equal({"入力されている名簿登録日の名簿は既に登録済です。", "令和6年10月1日の名簿の名簿登録日を令和6年11月5日に変更します。" & vbCrLf & "よろしいですか？", "名簿登録日を変更しました。"}, 表示メッセージ)
        ' Only ledger 2 (the October one) moved to 2024/11/05; ledger 1 is unchanged.
        Assert.Equal({"1,2024/04/01", "2,2024/11/05"}, 行(検索("SELECT [台帳ＤＢ番号], [名簿登録日] FROM [名簿登録状況] ORDER BY [台帳ＤＢ番号]")))

        '画面のチェックを通らなくても、ほかの名簿にある名簿登録日には変えない
        Dim obj As New C選挙人台帳管理
        ' The business class is called directly. It refuses a date that another ledger holds even
        ' without the screen's check, and the era date is read as 2024/04/01.
        Assert.False(obj.名簿登録日変更("2", "令和6年4月1日"))
        Assert.StartsWith("名簿登録日 2024/04/01 の台帳は既に登録済", obj.エラー内容)
        Assert.Equal({"2,2024/11/05"}, 行(検索("SELECT [台帳ＤＢ番号], [名簿登録日] FROM [名簿登録状況] WHERE [台帳ＤＢ番号] = 2")))
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 名簿データ削除は確認して名簿の選挙人と名簿登録状況を削除しほかの名簿は残す()
        開始()
        二つの台帳()
        Using frm As New frm名簿データ削除
            frm.Show()
            メッセージ応答()
            ' The first click, with nothing selected, gives message 0. The No answer gives message
            ' 1. Yes gives message 2, and the completion notice is message 3.
            frm.cmd削除.PerformClick()
            frm.cbo名簿登録日.SelectedIndex = 1
            メッセージ応答(DialogResult.No)
            frm.cmd削除.PerformClick()
            ' Answering No deletes nothing, so all four voters of both ledgers remain.
            Assert.Equal(4, 検索("SELECT * FROM [選挙人台帳]").Rows.Count)
            メッセージ応答(DialogResult.Yes)
            メッセージ応答()
            frm.cmd削除.PerformClick()
            Assert.Equal(1, frm.cbo名簿登録日.Items.Count)
        End Using
        Assert.Equal("削除する名簿を選択してください。", 表示メッセージ(0))
        Assert.StartsWith("令和6年4月1日の名簿データ(3件)を削除します。", 表示メッセージ(1))
        Assert.Equal("名簿データを削除しました。", 表示メッセージ(3))
        Assert.Equal({"2"}, 行(検索("SELECT [台帳ＤＢ番号] FROM [名簿登録状況]")))
        ' Only ledger 2's single voter remains.
        Assert.Equal({"2,1"}, 行(検索("SELECT [台帳ＤＢ番号], [台帳番号] FROM [選挙人台帳]")))
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 名簿データ削除は途中で失敗すると何も削除しない()
        開始()
        台帳作成("2024/04/01", "1,01,1,1,1,山田,0")
        '名簿登録状況の削除を失敗させる
        Assert.True(idb_Win.DBExecute("ALTER TABLE [名簿登録状況] RENAME TO [名簿登録状況_退避]", Nothing, 0))
        Dim obj As New C選挙人台帳管理
        Assert.False(obj.名簿データ削除("1"))
        Assert.NotEqual("", obj.エラー内容)
        Assert.Equal(1, 検索("SELECT * FROM [選挙人台帳]").Rows.Count)
    End Sub

    <Fact>
    Public Sub 更新権限のない使用者は名簿を参照できるが名簿登録日の変更も削除もできない()
        開始(False)
        台帳作成("2024/04/01", "1,01,1,1,1,山田,0")
        Using frm As New frm名簿データ参照
            frm.Show()
            Assert.True(frm.cmd検索.Enabled)
        End Using
        Using frm As New frm名簿登録日変更
            frm.Show()
            Assert.False(frm.cmd変更.Enabled)
        End Using
        Using frm As New frm名簿データ削除
            frm.Show()
            Assert.False(frm.cmd削除.Enabled)
        End Using
    End Sub

End Class
