Imports GrapeCity.Win.ElTabelle

Public Class frmレイアウト設定
    Inherits frmベース

    '****************************************************************
    ' フォーム名:	frmレイアウト設定
    ' 処理説明:	閲覧端末が名簿の項目を表示するレイアウト(表示するか・表示順・幅)を設定するフォーム
    '           一覧の行の順が表示順で、行見出しが項目名
    '****************************************************************
    Private mobjレイアウト設定管理 As Cレイアウト設定管理

    '   一覧の列番号
    Private Enum col
        非表示_項目CD = 0
        表示 = 1
        幅 = 2
    End Enum

    '   表示の選択肢(一覧の値は選択肢の位置)
    Private Const c表示する As Integer = 0
    ''' <summary>
    ''' The 表示 column stores the combo item position: 0 is 表示する and 1 is 表示しない.
    ''' </summary>
    Private Const c表示しない As Integer = 1
    ''' <summary>
    ''' Upper bound for both the width check and its error message.
    ''' </summary>
    Private Const c幅最大 As Integer = 999

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub frmレイアウト設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim blnRet As Boolean
        Dim strメッセージ As String = ""

        Me.Cursor = Cursors.WaitCursor

        '一覧の１行の高さ
        一覧１行高さ = elt項目.Rows(0).Height
        ' Starts read-only; only users allowed to update get OverType after a successful load.
        elt項目.EditType = EditType.ReadOnly

        'データアクセスクラス作成
        mobjレイアウト設定管理 = New Cレイアウト設定管理()

        'レイアウト表示
        blnRet = レイアウト表示(strメッセージ)

        Me.Cursor = Cursors.Default

        ' On failure the register and move buttons are left untouched and the grid stays
        ' read-only.
        If blnRet Then
            ' 登録と並べ替えは更新できる使用者だけ(デザイナでは使えない)。参照だけの使用者には一覧も入力させない
            If gobjユーザー.IsＤＢ更新可 Then
                Me.cmd登録.Enabled = True
                Me.cmd上へ.Enabled = True
                Me.cmd下へ.Enabled = True
                Me.elt項目.EditType = EditType.OverType
            End If
        Else
            メッセージ表示_エラー(strメッセージ, "")
        End If
    End Sub

    Private Function レイアウト表示(ByRef strメッセージ As String) As Boolean
        '****************************************************************
        '処理説明:	登録済みのレイアウトを一覧に表示する
        '引数:		strメッセージ:エラーメッセージ(ByRef)
        '返り:		True：取得成功	False：取得失敗
        '****************************************************************
        Dim cbo As Editors.ComboBoxEditor

        With mobjレイアウト設定管理
            If Not .レイアウト検索() Then
                strメッセージ = メッセージ編集("レイアウト情報の取得でエラーが発生しました。", .エラー内容)
                Return False
            End If
            ' A successful search that returns no rows is treated as an error, since there are no
            ' items to lay out.
            If .レイアウト件数 = 0 Then
                strメッセージ = "ホスト取込項目のマスタデータが登録されていません。"
                Return False
            End If

            Call 一覧クリア(elt項目, .レイアウト件数)
            elt項目.Redraw = False

            '表示は選択肢から選ぶ
            cbo = New Editors.ComboBoxEditor()
            cbo.Items.Add("表示する")
            cbo.Items.Add("表示しない")
            cbo.Editable = False
            ' The combo editor is limited to the 表示 column over rows 0 to レイアウト件数 - 1.
            elt項目.CellRange = New Range(col.表示, 0, col.表示, .レイアウト件数 - 1)
            elt項目.CellEditor = cbo

            For i As Integer = 0 To .レイアウト件数 - 1
                ' The item name lives in the row header and 項目CD in hidden column 0, so both move
                ' with the row when rows are swapped.
                elt項目.RowHeaders(i).Value = .Item(i).項目名
                elt項目(col.非表示_項目CD, i).Value = .Item(i).項目CD
                ' Stores the combo position, which cmd登録 compares with c表示する.
                elt項目(col.表示, i).Value = If(.Item(i).表示, c表示する, c表示しない)
                ' Stored as text so cmd登録 validates every width the same way through its Text.
                elt項目(col.幅, i).Value = .Item(i).幅.ToString()
            Next
            elt項目.Redraw = True
        End With

        Return True
    End Function

    Private Sub cmd上へ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd上へ.Click, cmd下へ.Click
        '****************************************************************
        '処理説明:	選択している行を一つ上(下)の行と入れ替える
        '****************************************************************
        Dim int行 As Integer = elt項目.ActivePosition.Row
        ' One handler serves both buttons; the sender picks the direction, -1 for 上へ and +1 for
        ' 下へ.
        Dim int先 As Integer = int行 + If(sender Is cmd上へ, -1, 1)
        Dim obj値 As Object

        ' No active row or a move past either end does nothing; e.g. row 0 with 上へ gives int先 -1
        ' and exits.
        If int行 < 0 OrElse int先 < 0 OrElse int先 >= elt項目.MaxRows Then Exit Sub

        With elt項目
            .Redraw = False
            obj値 = .RowHeaders(int行).Value
            .RowHeaders(int行).Value = .RowHeaders(int先).Value
            .RowHeaders(int先).Value = obj値
            ' Swaps every column from 0 to 2 plus the header so a row's data stays together;
            ' resetting the colour clears error marks left by cmd登録.
            For intCol As Integer = col.非表示_項目CD To col.幅
                obj値 = .Item(intCol, int行).Value
                .Item(intCol, int行).Value = .Item(intCol, int先).Value
                .Item(intCol, int先).Value = obj値
                .Item(intCol, int行).BackColor = 正常背景色
                .Item(intCol, int先).BackColor = 正常背景色
            Next
            ' The cursor follows the moved row, so repeated clicks keep moving the same item.
            .ActivePosition = New Position(col.表示, int先)
            .Redraw = True
        End With
    End Sub

    Private Sub cmd登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd登録.Click
        ' One element per grid row, so array order is the display order being saved.
        Dim ast() As Cレイアウト設定管理.stレイアウト = New Cレイアウト設定管理.stレイアウト(elt項目.MaxRows - 1) {}
        Dim strメッセージ As String = ""
        Dim str幅 As String

        '入力チェック:幅は1～999の整数(全角数字は半角にする)
        For i As Integer = 0 To elt項目.MaxRows - 1
            With elt項目(col.幅, i)
                str幅 = .Text
                .BackColor = 正常背景色
                ' CLng is checked before CInt so a very large number fails the range test instead
                ' of overflowing CInt.
                If To半角整数値(str幅) AndAlso CLng(str幅) >= 1 AndAlso CLng(str幅) <= c幅最大 Then
                    ' Writes the normalized value back; e.g. "012" becomes "12".
                    .Value = CInt(str幅).ToString()
                    ast(i).幅 = CInt(str幅)
                Else
                    .BackColor = エラー背景色
                    strメッセージ = "「幅」は1～" & c幅最大 & "の数字で入力してください。"
                End If
            End With
            ast(i).項目CD = elt項目(col.非表示_項目CD, i).Text
            ast(i).項目名 = CStr(elt項目.RowHeaders(i).Value)
            ' Only a value equal to c表示する counts as shown; anything else, including an empty cell,
            ' is saved as hidden.
            ast(i).表示 = Equals(elt項目(col.表示, i).Value, c表示する)
        Next
        ' Nothing is saved while any width is invalid.
        If strメッセージ <> "" Then
            メッセージ表示_エラー(strメッセージ, "")
            Exit Sub
        End If

        With mobjレイアウト設定管理
            If .レイアウト登録(ast) Then
                メッセージ表示_情報("レイアウトを登録しました。", "")
            Else
                メッセージ表示_エラー(メッセージ編集("レイアウトのデータベースへの登録でエラーが発生しました。", .エラー内容), "")
            End If
        End With
    End Sub

End Class
