Imports System.Linq
Imports GrapeCity.Win.ElTabelle

''' <summary>
''' 項目名登録:区分の項目名を一覧で追加・修正・削除して登録する(キーは区分の中で重複しない、様式は行とともに保つ)
''' </summary>
Public Class 項目名登録Tests

    ''' <summary>
    ''' Column indexes into elt項目名, which takes (column, row): key 0, name 1, style 2.
    ''' </summary>
    Private Const キー As Integer = 0, 名称 As Integer = 1, 様式 As Integer = 2

    '行を追加して キー:名称:様式の位置 を入れる
    Private Shared Sub 行入力(ByVal frm As frm項目名登録, ByVal str行 As String)
        ' Adds a row first and then fills the last row (MaxRows - 1), so this relies on 行追加
        ' appending at the end. For example, "01:選挙運動:1" gives key 01, name 選挙運動 and style value
        ' 1.
        frm.cmd行追加.PerformClick()
        Dim str() As String = str行.Split(":"c)
        Dim i As Integer = frm.elt項目名.MaxRows - 1
        frm.elt項目名(キー, i).Value = str(0)
        frm.elt項目名(名称, i).Value = str(1)
        ' Only a third part sets the style, as a number through CInt; "02:公益" leaves that cell as
        ' the new row left it.
        If str.Length > 2 Then frm.elt項目名(様式, i).Value = CInt(str(2))
    End Sub

    Private Shared Function 一覧(ByVal frm As frm項目名登録) As String()
        ' Joins each row's displayed text, so the style shows the combo's label: value 0 shows "1
        ' 個人検索のみ" and value 2 shows "3 閲覧者・責任者あり".
        Return Enumerable.Range(0, frm.elt項目名.MaxRows).Select(Function(i) frm.elt項目名(キー, i).Text & ":" & frm.elt項目名(名称, i).Text & ":" & frm.elt項目名(様式, i).Text).ToArray()
    End Function

    Private Shared Function 行(ByVal str区分 As String) As String()
        ' Stored rows of one 区分, sorted by key. The expectations below show 活動の内容 stored under
        ' "32" and 投票区 under "1".
        Return 検索("SELECT [キー１], [翻訳１], [サブアイテム１] FROM [項目名] WHERE [区分] = '" & str区分 & "' ORDER BY [キー１]").Rows.Cast(Of DataRow) _
            .Select(Function(r) String.Join(":", r.ItemArray.Select(Function(o) CStr(o)))).ToArray()
    End Function

    <Fact>
    Public Sub 新しいデータベースで活動の内容を登録すると閲覧申出登録でその様式とともに選べる()
        開始()
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.新規}
            メッセージ応答()
            f.Show()
            ' On a fresh database there is no 活動の内容 master data yet, so registration is blocked.
            Assert.False(f.cmd登録.Enabled)
        End Using
        Assert.Equal("「活動の内容」のマスタデータが登録されていません。", 表示メッセージ(0))

        Using frm As New frm項目名登録
            frm.Show()
            行入力(frm, "01:選挙運動:1")
            行入力(frm, "02:本人確認:0")
            メッセージ応答()
            frm.cmd登録.PerformClick()
        End Using
        Using f As New frm申出登録 With {.処理モード = frm申出登録.処理モードenum.新規}
            f.Show()
            Assert.True(f.cmd登録.Enabled)
            Assert.Equal(2, f.cbo活動内容.Items.Count)
            f.cbo活動内容.SelectedValue = "02"
            Assert.Equal("本人確認", f.cbo活動内容.Text)
            ' Style 0 turns off the 閲覧者 group and the 抄本検索 option; style 1 turns them on but
            ' leaves 責任者 off.
            Assert.False(f.grp閲覧者.Enabled OrElse f.opt閲覧方法_抄本検索.Enabled)
            f.cbo活動内容.SelectedValue = "01"
            Assert.True(f.grp閲覧者.Enabled AndAlso f.opt閲覧方法_抄本検索.Enabled AndAlso Not f.grp責任者.Enabled)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub キーの重複は登録せず様式は行とともに保ち修正と削除は区分の中だけに効き参照のみの使用者は登録できない()
        開始()
        Using frm As New frm項目名登録
            frm.Show()
            Assert.Equal("活動の内容", frm.cbo区分.Text)
            Assert.Equal(0, frm.elt項目名.MaxRows)
            行入力(frm, "03:学術研究:1")
            行入力(frm, "01:世論調査:0")
            行入力(frm, "03:報道:1")
            行入力(frm, "02:公益")
            メッセージ応答()
            frm.cmd登録.PerformClick()
            Assert.Equal("キー「03」が重複しています。キーは区分の中で重複しないように入力してください。" & vbCrLf & "「様式」を選んでください。", 表示メッセージ(0))
            Assert.Equal({Drawing.Color.Red, Drawing.Color.Red, Drawing.Color.Red}, {frm.elt項目名(キー, 0).BackColor, frm.elt項目名(キー, 2).BackColor, frm.elt項目名(様式, 3).BackColor})
            Assert.Empty(行("32"))

            '重複した行を除き、様式を選ぶと登録してキーの順に表示し直す
            frm.elt項目名.ActivePosition = New Position(キー, 2)
            ' Deleting row 2 moves "02:公益" up from row 3 to row 2, so the next line sets its
            ' style.
            frm.cmd行削除.PerformClick()
            frm.elt項目名(様式, 2).Value = 2
            メッセージ応答()
            frm.cmd登録.PerformClick()
            Assert.Equal("項目名を登録しました。", 表示メッセージ(1))
            Assert.Equal({"01:世論調査:1 個人検索のみ", "02:公益:3 閲覧者・責任者あり", "03:学術研究:2 閲覧者あり"}, 一覧(frm))

            '投票区に切り替え(様式は選べない)、登録してから活動の内容の行を修正・削除する
            frm.cbo区分.SelectedIndex = 1
            Assert.Equal(0, frm.elt項目名.MaxRows)
            行入力(frm, "01:第一投票区")
            メッセージ応答()
            frm.cmd登録.PerformClick()
            frm.cbo区分.SelectedIndex = 0
            frm.elt項目名(キー, 1).Value = "04"
            frm.elt項目名(名称, 2).Value = "学術調査"
            frm.elt項目名.ActivePosition = New Position(名称, 0)
            frm.cmd行削除.PerformClick()

            '登録していない変更は区分を替えるとき確かめ、やめると元の区分のまま
            メッセージ応答(DialogResult.No)
            frm.cbo区分.SelectedIndex = 2
            Assert.Equal(0, frm.cbo区分.SelectedIndex)
            メッセージ応答()
            frm.cmd登録.PerformClick()
        End Using
        Assert.Equal({"03:学術調査:2", "04:公益:3"}, 行("32"))
        Assert.Equal({"01:第一投票区:"}, 行("1"))

        開始(False)
        Using frm As New frm項目名登録
            frm.Show()
            Assert.False(frm.cmd登録.Enabled OrElse frm.cmd行追加.Enabled OrElse frm.cmd行削除.Enabled)
            Assert.Equal(EditType.ReadOnly, frm.elt項目名.EditType)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

End Class
