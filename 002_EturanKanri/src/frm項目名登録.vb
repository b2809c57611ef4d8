Imports GrapeCity.Win.ElTabelle

Public Class frm項目名登録
    Inherits frmベース

    '****************************************************************
    ' フォーム名:	frm項目名登録
    ' 処理説明:	項目名マスタを区分ごとに一覧で追加・修正・削除して登録するフォーム
    '           行追加・行削除と一覧への入力で編集し、登録で区分の項目名を一覧の内容にする
    '****************************************************************
    Private mobj項目名管理 As C項目名管理
    ''' <summary>
    ''' Set by any grid value change or row deletion and cleared when a category is reloaded.
    ''' Leaving the form or switching category asks before discarding while it is set.
    ''' </summary>
    Private mbln変更 As Boolean = False
    ''' <summary>
    ''' Index of the category currently shown. Starting at -1 guarantees the first selection made in
    ''' Load is treated as a change and loads the grid.
    ''' </summary>
    Private mint区分位置 As Integer = -1

    '   区分(cbo区分の順)
    Private ReadOnly m区分() As String = {c区分_活動の内容, "1", "2"}
    ''' <summary>
    ''' m区分 follows the item order of cbo区分. Its first entry is this code, the only category whose
    ''' rows have a selectable 様式.
    ''' </summary>
    Private Const c区分_活動の内容 As String = "32"

    '   様式(活動の内容のサブアイテム１):一覧の値は選択肢の位置
    Private ReadOnly m様式() As String = {"1", "2", "3"}

    '   一覧の列番号
    Private Enum col
        キー = 0
        名称 = 1
        様式 = 2
    End Enum

    ''' <summary>
    ''' Setting cbo区分.SelectedIndex to 0 at the end raises SelectedIndexChanged, which loads the
    ''' first category because mint区分位置 is still -1.
    ''' </summary>
    Private Sub frm項目名登録_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '一覧の１行の高さ
        一覧１行高さ = elt項目名.Rows(0).Height
        mobj項目名管理 = New C項目名管理()

        ' 更新できる使用者だけが一覧に入力して登録できる(デザイナでは使えない)
        If gobjユーザー.IsＤＢ更新可 Then
            elt項目名.EditType = EditType.OverType
            cmd行追加.Enabled = True
            cmd行削除.Enabled = True
            cmd登録.Enabled = True
        Else
            elt項目名.EditType = EditType.ReadOnly
        End If

        '区分を選ぶと一覧を表示する
        cbo区分.SelectedIndex = 0
    End Sub

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        If 変更破棄確認() Then Me.Close()
    End Sub

    Private Sub cbo区分_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo区分.SelectedIndexChanged
        Dim strメッセージ As String = ""

        ' Setting the index back to mint区分位置 below re-enters this handler, and this check ends
        ' that second call at once.
        If cbo区分.SelectedIndex = mint区分位置 Then Exit Sub
        If Not 変更破棄確認() Then
            '選んでいた区分に戻す
            cbo区分.SelectedIndex = mint区分位置
            Exit Sub
        End If
        ' Recorded only after the user agreed to discard, so a refused switch keeps the old
        ' position.
        mint区分位置 = cbo区分.SelectedIndex

        If Not 一覧表示(strメッセージ) Then
            メッセージ表示_エラー(strメッセージ, "")
        End If
    End Sub

    Private Function 変更破棄確認() As Boolean
        ' Returns True without asking when nothing has changed.
        Return Not mbln変更 OrElse メッセージ表示_確認("登録していない変更があります。変更を破棄してよろしいですか？", "")
    End Function

    Private Function 一覧表示(ByRef strメッセージ As String) As Boolean
        '****************************************************************
        '処理説明:	選んだ区分の項目名をキーの順に一覧に表示する
        '引数:		strメッセージ:エラーメッセージ(ByRef)
        '返り:		True：取得成功	False：取得失敗
        '****************************************************************
        With mobj項目名管理
            Call 一覧クリア(elt項目名, 0)
            mbln変更 = False
            ' On a failed lookup the grid is left cleared and the caller shows the message.
            If Not .項目名検索(m区分(cbo区分.SelectedIndex), "") Then
                strメッセージ = メッセージ編集("項目名情報の取得でエラーが発生しました。", .エラー内容)
                Return False
            End If

            elt項目名.Redraw = False
            For i As Integer = 0 To .項目名件数 - 1
                行追加()
                elt項目名(col.キー, i).Value = .Item(i).キー１
                elt項目名(col.名称, i).Value = .Item(i).翻訳１
                ' The 様式 cell holds the position of サブアイテム１ in m様式, for example "2" becomes 1, the
                ' second combo entry. A value not in m様式 leaves the cell empty.
                If m区分(cbo区分.SelectedIndex) = c区分_活動の内容 AndAlso Array.IndexOf(m様式, .Item(i).サブアイテム１) >= 0 Then
                    elt項目名(col.様式, i).Value = Array.IndexOf(m様式, .Item(i).サブアイテム１)
                End If
            Next
            elt項目名.Redraw = True
        End With

        Return True
    End Function

    Private Sub 行追加()
        '****************************************************************
        '処理説明:	一覧の最後に行を加える。様式は活動の内容だけ選べる(他の区分は選択肢なし)
        '****************************************************************
        Dim cbo As New Editors.ComboBoxEditor()
        ' MaxRows before it is raised is the zero-based index of the row being added.
        Dim int行 As Integer = elt項目名.MaxRows

        If m区分(cbo区分.SelectedIndex) = c区分_活動の内容 Then
            cbo.Items.AddRange({"1 個人検索のみ", "2 閲覧者あり", "3 閲覧者・責任者あり"})
        End If
        cbo.Editable = False
        With elt項目名
            .MaxRows = int行 + 1
            ' The combo editor is attached to the 様式 cell of the new row only. For other
            ' categories the combo has no items, and the cell is greyed to show there is nothing
            ' to choose.
            .CellPosition = New Position(col.様式, int行)
            .CellEditor = cbo
            If cbo.Items.Count = 0 Then .CellBackColor = Color.LightGray
        End With
    End Sub

    Private Sub elt項目名_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelle.ValueChangedEventArgs) Handles elt項目名.ValueChanged
        mbln変更 = True
    End Sub

    Private Sub cmd行追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd行追加.Click
        '最後に空き行を加えてそのキーから入力する
        行追加()
        ' Puts the cursor on the key cell of the row just appended.
        elt項目名.ActivePosition = New Position(col.キー, elt項目名.MaxRows - 1)
        elt項目名.Focus()
    End Sub

    Private Function 空き行(ByVal int行 As Integer) As Boolean
        ' A row is blank when key and name are empty after trimming and 様式 has no text. Blank rows
        ' are skipped at registration.
        Return elt項目名(col.キー, int行).Text.Trim() = "" AndAlso elt項目名(col.名称, int行).Text.Trim() = "" AndAlso elt項目名(col.様式, int行).Text = ""
    End Function

    Private Sub cmd行削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd行削除.Click
        '****************************************************************
        '処理説明:	選択している行を一覧から除く(登録で削除される)
        '****************************************************************
        Dim int行 As Integer = elt項目名.ActivePosition.Row

        ' Does nothing when no row is active.
        If int行 < 0 OrElse int行 >= elt項目名.MaxRows Then Exit Sub
        With elt項目名
            .Redraw = False
            ' Each row below the deleted one takes the values and back colours of the row after
            ' it, then the last row is dropped. Deleting row 1 of 4 copies 2 to 1 and 3 to 2,
            ' leaving 3 rows.
            For r As Integer = int行 To .MaxRows - 2
                For intCol As Integer = col.キー To col.様式
                    .Item(intCol, r).Value = .Item(intCol, r + 1).Value
                    .Item(intCol, r).BackColor = .Item(intCol, r + 1).BackColor
                Next
            Next
            .MaxRows -= 1
            .Redraw = True
        End With
        ' The row leaves only the grid. The database loses it when 登録 replaces the category.
        mbln変更 = True
    End Sub

    ''' <summary>
    ''' Validates every non-blank row and collects each distinct message. Only when none were found
    ''' does it hand the whole category to 項目名登録 and reload the grid.
    ''' </summary>
    Private Sub cmd登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd登録.Click
        Dim lst As New List(Of C項目名管理.st項目名)
        Dim lst行 As New List(Of Integer)
        Dim lstメッセージ As New List(Of String)
        Dim str区分 As String = m区分(cbo区分.SelectedIndex)
        Dim strキー As String
        Dim str名称 As String
        Dim int様式 As Integer
        Dim int重複 As Integer

        '入力チェック:空き行は除く。キーは区分の中で重複しないこと
        For i As Integer = 0 To elt項目名.MaxRows - 1
            For intCol As Integer = col.キー To col.様式
                ' Resets every checked cell's colour. The 様式 column keeps its grey for categories
                ' without 様式.
                If intCol <> col.様式 OrElse str区分 = c区分_活動の内容 Then elt項目名(intCol, i).BackColor = 正常背景色
            Next
            If 空き行(i) Then Continue For
            strキー = elt項目名(col.キー, i).Text.Trim()
            str名称 = elt項目名(col.名称, i).Text.Trim()
            ' A chosen 様式 is stored as an Integer index, and anything else counts as not chosen
            ' (-1).
            int様式 = If(TypeOf elt項目名(col.様式, i).Value Is Integer, CInt(elt項目名(col.様式, i).Value), -1)
            If strキー = "" OrElse strキー.Length > 20 Then
                入力エラー(col.キー, i, "「キー」を20文字以内で入力してください。", lstメッセージ)
            Else
                ' lst holds the earlier non-blank rows, and lst行 gives their grid rows, so both
                ' copies are marked. If rows 0 and 3 are both "A", row 3 finds index 0 and rows 0
                ' and 3 turn red.
                int重複 = lst.FindIndex(Function(st) st.キー１ = strキー)
                If int重複 >= 0 Then
                    elt項目名(col.キー, lst行(int重複)).BackColor = エラー背景色
                    入力エラー(col.キー, i, "キー「" & strキー & "」が重複しています。キーは区分の中で重複しないように入力してください。", lstメッセージ)
                End If
            End If
            If str名称 = "" OrElse str名称.Length > 100 Then
                入力エラー(col.名称, i, "「名称」を100文字以内で入力してください。", lstメッセージ)
            End If
            If str区分 = c区分_活動の内容 AndAlso int様式 < 0 Then
                入力エラー(col.様式, i, "「様式」を選んでください。", lstメッセージ)
            End If
            ' Rows with errors are still added so lst and lst行 stay in step. Nothing is saved
            ' while any message exists.
            lst.Add(New C項目名管理.st項目名 With {.区分 = str区分, .キー１ = strキー, .翻訳１ = str名称,
                                              .サブアイテム１ = If(str区分 = c区分_活動の内容 AndAlso int様式 >= 0, m様式(int様式), "")})
            lst行.Add(i)
        Next
        If lstメッセージ.Count > 0 Then
            メッセージ表示_エラー(String.Join(vbCrLf, lstメッセージ.ToArray()), "")
            Exit Sub
        End If

        With mobj項目名管理
            If Not .項目名登録(str区分, lst.ToArray()) Then
                メッセージ表示_エラー(メッセージ編集("項目名のデータベースへの登録でエラーが発生しました。", .エラー内容), "")
                Exit Sub
            End If
        End With
        メッセージ表示_情報("項目名を登録しました。", "")

        '登録した内容をキーの順に表示し直す
        Dim strメッセージ As String = ""
        ' Reloading shows the saved rows in key order and clears mbln変更.
        If Not 一覧表示(strメッセージ) Then メッセージ表示_エラー(strメッセージ, "")
    End Sub

    Private Sub 入力エラー(ByVal intCol As Integer, ByVal int行 As Integer, ByVal strメッセージ As String, ByVal lstメッセージ As List(Of String))
        elt項目名(intCol, int行).BackColor = エラー背景色
        ' Each message text appears once, so three rows with empty keys give one message but three
        ' red cells.
        If Not lstメッセージ.Contains(strメッセージ) Then lstメッセージ.Add(strメッセージ)
    End Sub

End Class
