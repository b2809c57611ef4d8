''' <summary>
''' Finds voters in the roll chosen by 名簿登録日 by 台帳番号 or name, and edits the １１条, ＤＶ, 抹消 and 転出 flags
''' of one of them. A search fills mst選挙人 and lst選挙人 in the same order, so the list's SelectedIndex
''' indexes the array. Selecting a list entry copies that voter into the labels and check boxes, and
''' 更新 builds the flags from the boxes, saves them, and stores the changed entry back in mst選挙人 only
''' on success. 選挙人クリア runs on load, on a roll change, and before each search, which empties the
''' list and disables 更新 until someone is selected again.
''' </summary>
Public Class frm名簿データ個別更新
    Inherits frmベース

    '****************************************************************
    ' フォーム名:	frm名簿データ個別更新
    ' 処理説明:	台帳の選挙人を1人探して１１条・ＤＶ・抹消・転出フラグを変更する
    '****************************************************************
    Private mobj選挙人台帳管理 As New C選挙人台帳管理
    Private mast名簿() As C選挙人台帳管理.st名簿 = New C選挙人台帳管理.st名簿(-1) {}
    Private mst選挙人() As C選挙人台帳管理.st選挙人 = New C選挙人台帳管理.st選挙人(-1) {}

    Private Sub frm名簿データ個別更新_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '更新できない使用者はフラグを見るだけ
        Me.grpフラグ.Enabled = gobjユーザー.IsＤＢ更新可
        Dim strメッセージ As String = ""
        If 名簿一覧表示(Me.cbo名簿登録日, mast名簿, strメッセージ) = False Then
            メッセージ表示_エラー(strメッセージ, "")
        End If
        Call 選挙人クリア()
    End Sub

    ''' <summary>
    ''' Changing the roll drops the shown voters, so an update cannot use a voter found in another
    ''' roll.
    ''' </summary>
    Private Sub cbo名簿登録日_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo名簿登録日.SelectedIndexChanged
        Call 選挙人クリア()
    End Sub

    Private Sub cmd検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd検索.Click
        Dim str台帳番号 As String = Me.txt台帳番号.Text.Trim()
        Dim str氏名 As String = Me.txt氏名.Text.Trim()

        ' Cleared before validation, so a rejected or failed search leaves nothing selected.
        Call 選挙人クリア()
        Select Case True
            Case Me.cbo名簿登録日.SelectedIndex < 0
                メッセージ表示_警告("名簿登録日を選択してください。", "")
                Me.cbo名簿登録日.Focus()
                Exit Sub
            ' Either field is enough; both may be given.
            Case str台帳番号 = "" AndAlso str氏名 = ""
                メッセージ表示_警告("台帳番号または氏名を入力してください。", "")
                Me.txt台帳番号.Focus()
                Exit Sub
        End Select

        Me.Cursor = Cursors.WaitCursor
        Dim bln結果 As Boolean = mobj選挙人台帳管理.選挙人検索(mast名簿(Me.cbo名簿登録日.SelectedIndex).名簿登録日, str台帳番号, str氏名, mst選挙人)
        Me.Cursor = Cursors.Default
        If bln結果 = False Then
            メッセージ表示_エラー(メッセージ編集("選挙人の検索でエラーが発生しました。", mobj選挙人台帳管理.エラー内容), "")
            Exit Sub
        End If
        If mst選挙人.Length = 0 Then
            メッセージ表示_情報("該当する選挙人は台帳に登録されていません。", "")
            Exit Sub
        End If

        '該当者を一覧にし、先頭の人を表示する
        For Each st As C選挙人台帳管理.st選挙人 In mst選挙人
            Me.lst選挙人.Items.Add(st.台帳番号 & vbTab & st.氏名 & vbTab & C日付.和暦変換(st.生年月日) & vbTab & st.住所１ & st.住所２)
        Next
        ' Selecting the first entry fires lst選挙人_SelectedIndexChanged, which fills in the details.
        Me.lst選挙人.SelectedIndex = 0
    End Sub

    Private Sub lst選挙人_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst選挙人.SelectedIndexChanged
        ' The index is -1 after the list is cleared.
        If Me.lst選挙人.SelectedIndex < 0 Then Exit Sub
        With mst選挙人(Me.lst選挙人.SelectedIndex)
            Me.lbl台帳番号.Text = .台帳番号
            Me.lbl氏名.Text = .氏名 & If(.カナ = "", "", "（" & .カナ & "）")
            Me.lbl生年月日.Text = C日付.和暦変換(.生年月日) & "　" & .性別
            Me.lbl住所.Text = .住所１ & .住所２
            Me.lbl投票区.Text = .投票区コード & " - " & .簿冊番号 & " - " & .頁番号 & " - " & .行番号
            ' Only "1" counts as set; any other value shows unchecked.
            Me.chk１１条.Checked = (.第１１条フラグ = "1")
            Me.chkＤＶ.Checked = (.ＤＶフラグ = "1")
            Me.chk抹消.Checked = (.抹消フラグ = "1")
            Me.chk転出.Checked = (.転出フラグ = "1")
        End With
        Me.cmd更新.Enabled = gobjユーザー.IsＤＢ更新可
    End Sub

    Private Sub cmd更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd更新.Click
        Dim int位置 As Integer = Me.lst選挙人.SelectedIndex
        If int位置 < 0 OrElse Not gobjユーザー.IsＤＢ更新可 Then Exit Sub

        Dim st As C選挙人台帳管理.st選挙人 = mst選挙人(int位置)
        ' Flags are written as "1" or "0" from the boxes, whatever the earlier stored value was.
        st.第１１条フラグ = If(Me.chk１１条.Checked, "1", "0")
        st.ＤＶフラグ = If(Me.chkＤＶ.Checked, "1", "0")
        st.抹消フラグ = If(Me.chk抹消.Checked, "1", "0")
        st.転出フラグ = If(Me.chk転出.Checked, "1", "0")
        If メッセージ表示_確認("台帳番号 " & st.台帳番号 & "（" & st.氏名 & "）のフラグを更新します。よろしいですか？", "") = False Then Exit Sub

        If mobj選挙人台帳管理.選挙人フラグ更新(st) = False Then
            メッセージ表示_エラー(メッセージ編集("選挙人のフラグの更新でエラーが発生しました。", mobj選挙人台帳管理.エラー内容), "")
            Exit Sub
        End If
        ' The list entry is updated only after the save succeeds, so a failed save keeps the
        ' earlier values.
        mst選挙人(int位置) = st
        メッセージ表示_情報("選挙人のフラグを更新しました。", "")
    End Sub

    '表示している選挙人を消す
    Private Sub 選挙人クリア()
        Me.lst選挙人.Items.Clear()
        ' The same labels that lst選挙人_SelectedIndexChanged fills.
        For Each lbl As Label In {Me.lbl台帳番号, Me.lbl氏名, Me.lbl生年月日, Me.lbl住所, Me.lbl投票区}
            lbl.Text = ""
        Next
        For Each chk As CheckBox In {Me.chk１１条, Me.chkＤＶ, Me.chk抹消, Me.chk転出}
            chk.Checked = False
        Next
        ' Disabled until a voter is selected again.
        Me.cmd更新.Enabled = False
    End Sub

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

End Class
