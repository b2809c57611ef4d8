Imports System.Linq
Imports iClassLibrary

''' <summary>
''' レイアウト設定:取込項目ごとに表示するか・順・幅を登録し、次に開くとその順で表示する
''' </summary>
Public Class レイアウト設定Tests

    ''' <summary>
    ''' Column indexes into elt項目: column 1 holds the show flag and column 2 the width, while the
    ''' item name sits in the row header, not in a column.
    ''' </summary>
    Private Const 表示 As Integer = 1, 幅 As Integer = 2

    '一覧の各行の 項目名:表示(0 する 1 しない):幅
    Private Shared Function 一覧(ByVal frm As frmレイアウト設定) As String()
        ' Each row becomes "name:show:width", for example "台帳番号:0:100". The show flag is read from
        ' Value and the width from the displayed Text.
        Return Enumerable.Range(0, frm.elt項目.MaxRows).Select(Function(i) CStr(frm.elt項目.RowHeaders(i).Value) & ":" & CStr(frm.elt項目(表示, i).Value) & ":" & frm.elt項目(幅, i).Text).ToArray()
    End Function

    <Fact>
    Public Sub 並べ替えて表示と幅を登録すると次に開いたときその順と値で表示する()
        開始()
        Using frm As New frmレイアウト設定
            frm.Show()
            ' Before anything is registered there are 16 items, each shown (0) with width 100.
            Assert.Equal(16, frm.elt項目.MaxRows)
            Assert.Equal({"台帳番号:0:100", "投票区コード:0:100", "簿冊番号:0:100"}, 一覧(frm).Take(3))
            ' The item at row 5 is moved up twice to row 3. The reopened list shows 氏名 fourth, so
            ' the moved item is 氏名.
            frm.elt項目.ActivePosition = New GrapeCity.Win.ElTabelle.Position(表示, 5)
            frm.cmd上へ.PerformClick()
            frm.cmd上へ.PerformClick()
            ' Setting row 0 to 1 means "do not show", and the reopened list returns it as
            ' "台帳番号:1:100".
            frm.elt項目(表示, 0).Value = 1
            ' Row 3 now holds the moved item. The full-width "１５０" is accepted and comes back as
            ' width 150.
            frm.elt項目(幅, 3).Value = "１５０"
            メッセージ応答()
            frm.cmd登録.PerformClick()
        End Using
        Assert.Equal({"レイアウトを登録しました。"}, 表示メッセージ)
        ' Registering writes one row per item, 16 rows for 16 items.
        Assert.Equal(16, 検索("SELECT * FROM [レイアウト設定]").Rows.Count)

        Using frm As New frmレイアウト設定
            frm.Show()
            Assert.Equal({"台帳番号:1:100", "投票区コード:0:100", "簿冊番号:0:100", "氏名:0:150", "頁番号:0:100"}, 一覧(frm).Take(5))
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 幅は1から999の数字に限りまだ設定していない項目は設定した項目の後に並び参照のみの使用者は登録できない()
        開始()
        Dim int件数 As Integer
        Using frm As New frmレイアウト設定
            frm.Show()
            ' Row 15 is the last row, so 下へ leaves 初回登録フラグ where it is.
            frm.elt項目.ActivePosition = New GrapeCity.Win.ElTabelle.Position(表示, 15)
            frm.cmd下へ.PerformClick()
            ' Both 0 and a non-digit break the 1–999 rule. Only one message is shown, and nothing
            ' is saved.
            frm.elt項目(幅, 1).Value = "0"
            frm.elt項目(幅, 2).Value = "a"
            メッセージ応答()
            frm.cmd登録.PerformClick()
            Assert.Equal("「幅」は1～999の数字で入力してください。", 表示メッセージ(0))
            Assert.Equal(Drawing.Color.Red, frm.elt項目(幅, 2).BackColor)
            Assert.Equal(0, 検索("SELECT * FROM [レイアウト設定]").Rows.Count)
            Assert.Equal("初回登録フラグ", frm.elt項目.RowHeaders(15).Value)

            '最後の項目を先頭にして登録した後に取込項目が増えると、その項目は最後に並ぶ
            For i As Integer = 1 To 16
                frm.cmd上へ.PerformClick()
            Next
            ' After the shift, rows 2 and 3 are 投票区コード and 簿冊番号. 999 and 1 are the two bounds, and
            ' both are accepted.
            frm.elt項目(幅, 2).Value = "999"
            frm.elt項目(幅, 3).Value = "1"
            メッセージ応答()
            frm.cmd登録.PerformClick()
        End Using
        ' The new item has 表示順 0, yet it is listed last with default width 100. A registered
        ' layout decides the order, and unregistered items follow it.
        Assert.True(idb_Win.DBExecute("INSERT INTO [ホスト取込項目] ([取込区分], [項目CD], [表示順], [項目名]) VALUES ('1', '000', 0, '追加項目')", Nothing, int件数))
        Using frm As New frmレイアウト設定
            frm.Show()
            Assert.Equal({"初回登録フラグ:0:100", "台帳番号:0:100", "投票区コード:0:999", "簿冊番号:0:1"}, 一覧(frm).Take(4))
            Assert.Equal("追加項目:0:100", 一覧(frm).Last())
        End Using

        開始(False)
        Using frm As New frmレイアウト設定
            frm.Show()
            ' 開始(False) gives a user who cannot register, so all three buttons are off and the
            ' grid is read-only.
            Assert.False(frm.cmd登録.Enabled OrElse frm.cmd上へ.Enabled OrElse frm.cmd下へ.Enabled)
            Assert.Equal(GrapeCity.Win.ElTabelle.EditType.ReadOnly, frm.elt項目.EditType)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

End Class
