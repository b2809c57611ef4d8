' Lists viewing requests whose request dates fall in a range entered on the form and opens the
' registration screen for a selected request in new, copy, update, reference or delete mode. The
' display button validates the two date boxes, runs the search through the request-management
' object and fills the grid with one row per viewer. Multi-viewer requests have their
' request-level columns merged across those rows. Every row also carries the request date and
' sequence number in the first two columns, which the registration call reads from the active row.
' After a registration screen reports that it did work, the list is searched again with the
' current dates.
Partial Public Class frm申出一覧
    Inherits EturanKanri.frmベース

    ''' <summary>
    ''' Reused for every search; after a search its count, per-index records and error text are read
    ''' by the display routine.
    ''' </summary>
    Private mobj閲覧申出管理 As New C閲覧申出管理

    '   一覧の列番号
    Private Enum col
        非表示_申請日 = 0
        非表示_申請連番 = 1
        申出日 = 2
        申出者 = 3
        代表者 = 4
        利用目的 = 5
        閲覧範囲 = 6
        閲覧者氏名 = 7
        閲覧者住所 = 8
    End Enum

    Friend Sub New()
        InitializeComponent()
    End Sub

#Region "フォームイベント処理"

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        '   画面を閉じる
        Me.Close()
    End Sub

    Private Sub frm申出一覧_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '   一覧の行の高さを設定
        Me.一覧１行高さ = 54

        '   カーソルを砂時計に
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor stays up only while the form is being initialised.
        Call 画面初期設定()
        '   カーソルを元に戻す
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub 画面初期設定()

        '   日付の初期値を設定
        Me.txt日付開始.Text = _
               C日付.和暦変換(Today.ToString("yyyy/MM/") & "01", "gy年M月d日")
        Me.txt日付終了.Text = C日付.和暦変換(Today, "gy年M月d日")

        '   一覧のクリア
        Me.一覧クリア(Me.elt申出, 0, -1)

        '   更新ができない場合は新規登録以外不可
        If gobjユーザー.IsＤＢ更新可 Then
            Me.cmd申出新規登録.Enabled = True
            Me.chk複写登録.Enabled = False
            Me.cmd申出修正登録.Enabled = False
            Me.cmd申出修正登録.Text = "申出修正登録"
            Me.cmd申出削除.Enabled = False
        Else
            Me.cmd申出新規登録.Enabled = False
            Me.chk複写登録.Enabled = False
            Me.cmd申出修正登録.Enabled = False
            Me.cmd申出修正登録.Text = "申出参照"
            Me.cmd申出削除.Enabled = False
        End If

    End Sub

    Private Sub cmd申出表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd申出表示.Click

        '   入力値で検索範囲を作成
        '   戻り値: 0=指定範囲に申出なし
        '           1以上=存在
        Dim strエラー内容 As String
        Dim strメッセージ As String = ""
        Dim str開始 As String = ""
        Dim str終了 As String = ""

        '   引数用に入力項目領域を作成
        '   入力チェック
        strエラー内容 = Me.入力チェック(str開始, str終了)
        If strエラー内容 <> "" Then
            '   エラー時メッセージ
            Call メッセージ表示_警告(strエラー内容, "")
            Exit Sub
        End If

        '   カーソルを砂時計に
        Me.Cursor = Cursors.WaitCursor

        Dim i検索数 As Integer
        '   閲覧申出
        i検索数 = Me.閲覧申出情報表示(str開始, str終了, strメッセージ)

        '   カーソルを元に戻す
        Me.Cursor = Cursors.Default

        ' A negative count means the search failed and 0 means nothing was found; a positive count
        ' needs no action because the grid is already filled.
        Select Case i検索数
            '   エラー時メッセージ
            Case Is < 0
                Call メッセージ表示_エラー(strメッセージ, "")
            Case 0
                '   表示対象なし
                Call メッセージ表示_情報(strメッセージ, "")
            Case Is > 0
        End Select

    End Sub

    ''' <summary>
    ''' 入力チェックと範囲指定
    ''' </summary>
    ''' <param name="str申出日開始"></param>
    ''' <param name="str申出日終了"></param>
    ''' <returns name="strエラーMsg">エラー時メッセージ</returns>
    ''' <remarks></remarks>
    Private Function 入力チェック(ByRef str申出日開始 As String, ByRef str申出日終了 As String) As String

        入力チェック = ""

        '   入力値の取得
        With Me.txt日付開始
            ' An empty start date is allowed; IsDate is only applied to text that is not empty.
            str申出日開始 = .Text.Trim

            '   入力チェック1　日付関連
            If str申出日開始.Length = 0 Then
                '   何もしない
            Else
                If Not IsDate(str申出日開始) Then
                    入力チェック = "正しい日付を入力してください。"
                    .Focus()
                End If
            End If
        End With

        ' The end box is only read when the start passed, so after a start error the end string
        ' keeps the caller's empty value.
        If 入力チェック = "" Then
            With Me.txt日付終了
                str申出日終了 = .Text.Trim

                '   入力チェック1　日付関連
                If str申出日終了.Length = 0 Then
                    '   何もしない
                Else
                    If Not IsDate(str申出日終了) Then
                        入力チェック = "正しい日付を入力してください。"
                        .Focus()
                    End If
                End If
            End With
        End If

        '   日付範囲の入力のチェック
        If str申出日開始.Length = 0 And str申出日終了.Length = 0 Then
            入力チェック = "閲覧する日付範囲を入力してください。"
            ' Both bounds empty is rejected; a single empty bound is passed to the search as an
            ' empty string.
            Me.txt日付開始.Focus()
        End If

        ' CDate here only sees strings that passed IsDate, and the two are compared only when both
        ' exist, so a reversed range reaches the search in ascending order.
        If 入力チェック = "" And str申出日開始 <> "" And str申出日終了 <> "" Then
            '   開始と終了が逆転していた場合入れ替える
            If CDate(str申出日開始) > CDate(str申出日終了) Then
                Dim str入替用 As String
                str入替用 = str申出日開始
                str申出日開始 = str申出日終了
                str申出日終了 = str入替用
            End If
        End If

    End Function

    ''' <summary>
    ''' 指定の範囲で閲覧申出を検索し表示する
    ''' </summary>
    ''' <param name="str申出日開始"></param>
    ''' <param name="str申出日終了"></param>
    ''' <param name="strメッセージ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 閲覧申出情報表示(ByVal str申出日開始 As String, ByVal str申出日終了 As String, ByRef strメッセージ As String) As Integer

        閲覧申出情報表示 = -1
        ' Grid row being written; it runs ahead of the request index because one request can take
        ' several rows.
        Dim i処理行 As Integer = 0

        '   さらに見るは非表示
        Me.chk複写登録.Enabled = False
        ' Actions are switched off and the copy box is cleared before searching, so a failed or
        ' empty search leaves nothing that acts on a stale row.
        Me.chk複写登録.Checked = False
        Me.cmd申出修正登録.Enabled = False
        Me.cmd申出削除.Enabled = False
        '   一覧のクリア
        Call Me.一覧クリア(Me.elt申出, 0, -1)

        '   閲覧申出を対象範囲でサーチ
        With Me.mobj閲覧申出管理
            ' On failure the return stays -1 and the message is combined with the management
            ' object's error text.
            If .閲覧申出検索(str申出日開始, str申出日終了, "", False) = False Then
                strメッセージ = "閲覧申出情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
                Return 閲覧申出情報表示
            End If
            '   表示
            閲覧申出情報表示 = .閲覧申出件数
            If 閲覧申出情報表示 = 0 Then
                strメッセージ = "入力された日付範囲の閲覧申出情報は登録されていません。"
                Return 閲覧申出情報表示
            End If

            '   一覧表示
            Me.elt申出.Redraw = False

            '   担当者分で最大行を判断
            If Me.elt申出.MaxRows < .閲覧申出件数 Then
                ' The grid needs at least one row per request; rows for extra viewers are added
                ' one at a time below.
                Me.elt申出.MaxRows = .閲覧申出件数
            End If

            Dim i申出先頭行 As Integer
            Dim i行 As Integer
            '   検索結果一覧ループ
            For i行 = 0 To .閲覧申出件数 - 1
                '   閲覧申出 
                With .閲覧申出(i行)
                    '   非表示行に申請日連番を設定
                    Me.elt申出.RowHeaders(i処理行).Value = CDate(.申請日).ToString("yyyyMMdd") & vbCrLf & .申請連番
                    '   申出日
                    Me.elt申出(col.申出日, i処理行).Value = _
                            C日付.和暦変換(.申請日, "gy年M月d日")
                    Me.elt申出(col.申出者, i処理行).Value = .申出者氏名
                    Me.elt申出(col.代表者, i処理行).Value = .責任者氏名 & vbCrLf & vbCrLf & .責任者住所
                    Me.elt申出(col.利用目的, i処理行).Value = .閲覧事項利用目的
                    Me.elt申出(col.閲覧範囲, i処理行).Value = .閲覧対象者範囲

                    '   申請日非表示
                    Me.elt申出(col.非表示_申請日, i処理行).Value = .申請日
                    '   申請連番非表示
                    Me.elt申出(col.非表示_申請連番, i処理行).Value = .申請連番

                    '   とりあえず閲覧者分行をマージ
                    '       --> ５閲覧者を超える場合は消す
                    i申出先頭行 = i処理行

                    '   閲覧者、（閲覧者住所）
                    For i閲覧者 As Integer = 0 To .閲覧者.GetUpperBound(0)
                        '   最初の閲覧者以外の分マージ
                        If i閲覧者 >= 1 Then
                            '   行数追加
                            i処理行 += 1
                            ' Example: one request with three viewers and one with one viewer take
                            ' rows 0 to 2 and row 3; the grid grows by two rows for the extra
                            ' viewers.
                            Me.elt申出.MaxRows += 1
                            '   閲覧者行のマージ不一致
                            Me.elt申出.RowHeaders.Merge(New GrapeCity.Win.ElTabelle.Range(col.非表示_申請日, i申出先頭行, col.非表示_申請日, i処理行))
                            ' Both rows on either side of the new boundary are set to half height,
                            ' so every row of a merged block ends up 27 high.
                            Me.elt申出.Rows(i処理行 - 1).Height = CInt(一覧１行高さ / 2)
                            Me.elt申出.Rows(i処理行).Height = CInt(一覧１行高さ / 2)
                            '   対象者行のマージ不一致
                            Me.elt申出.Merge(New GrapeCity.Win.ElTabelle.Range(col.申出日, i申出先頭行, col.申出日, i処理行))
                            ' Request-level columns are re-merged from the block's first row down
                            ' to the current row on each extra viewer, widening the merge one row
                            ' at a time.
                            Me.elt申出.Merge(New GrapeCity.Win.ElTabelle.Range(col.申出者, i申出先頭行, col.申出者, i処理行))
                            Me.elt申出.Merge(New GrapeCity.Win.ElTabelle.Range(col.代表者, i申出先頭行, col.代表者, i処理行))
                            Me.elt申出.Merge(New GrapeCity.Win.ElTabelle.Range(col.利用目的, i申出先頭行, col.利用目的, i処理行))
                            Me.elt申出.Merge(New GrapeCity.Win.ElTabelle.Range(col.閲覧範囲, i申出先頭行, col.閲覧範囲, i処理行))
                        End If
                        '   閲覧者
                        With .閲覧者(i閲覧者)
                            ' The date and sequence number are also written on every viewer row,
                            ' so a click on any row of a merged block identifies the request.
                            Me.elt申出(col.閲覧者氏名, i処理行).Value = .閲覧者氏名
                            Me.elt申出(col.閲覧者住所, i処理行).Value = .閲覧者住所
                        End With
                        '   申請日非表示
                        Me.elt申出(col.非表示_申請日, i処理行).Value = .申請日
                        '   申請連番非表示
                        Me.elt申出(col.非表示_申請連番, i処理行).Value = .申請連番
                    Next
                End With
                ' Moves past the last viewer row; a request with an empty viewer array still takes
                ' exactly one row.
                i処理行 += 1
            Next

            '   選択行をセット（更新不可の場合不一致）
            Me.elt申出.ActivePosition = New GrapeCity.Win.ElTabelle.Position(col.申出日, 0)
            '   再表示
            Me.elt申出.Redraw = True
            ' Modify/reference is always usable once rows exist; copy and delete also need update
            ' rights.
            Me.cmd申出修正登録.Enabled = True
            '   更新可能であれば
            If gobjユーザー.IsＤＢ更新可 Then
                Me.chk複写登録.Enabled = True
                Me.cmd申出削除.Enabled = True
            End If
        End With

    End Function

    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click

        Dim obj操作対象 As System.Windows.Forms.TextBox
        Dim objカレンダー As New frmカレンダー
        Dim dte選択日付 As Date

        ' One handler serves both calendar buttons and picks the target text box by comparing the
        ' sender's name.
        If CType(sender, Button).Name = Me.cmdカレンダー開始.Name Then
            obj操作対象 = Me.txt日付開始
        Else
            obj操作対象 = Me.txt日付終了
        End If

        With objカレンダー
            ' The calendar is only preset when the box holds a parsable date; otherwise the
            ' calendar keeps its own default.
            If C日付.TryParse(obj操作対象.Text, dte選択日付) Then
                .選択日付 = dte選択日付
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The chosen date is written back in the same era format that is used for the
                ' initial values.
                obj操作対象.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        objカレンダー.Dispose()
    End Sub

    ''' <summary>
    ''' With the copy box checked a copy is made from the selected row, so unlike plain new mode a
    ''' selection is required.
    ''' </summary>
    Private Sub cmd申出新規登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd申出新規登録.Click

        '   複写登録なら複写モード
        If Me.chk複写登録.Checked Then
            '   複写登録画面
            Call 申出登録画面表示(frm申出登録.処理モードenum.複写)
        Else
            '   新規登録画面
            Call 申出登録画面表示(frm申出登録.処理モードenum.新規)
        End If
    End Sub

    Private Sub cmd申出修正登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd申出修正登録.Click
        ' The same button opens update or reference mode depending on update rights, matching the
        ' label set during initialisation.
        If gobjユーザー.IsＤＢ更新可 Then
            '   更新登録画面
            Call 申出登録画面表示(frm申出登録.処理モードenum.更新)
        Else
            Call 申出登録画面表示(frm申出登録.処理モードenum.参照)
        End If
    End Sub

    Private Sub cmd申出削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd申出削除.Click
        '   更新登録画面
        Call 申出登録画面表示(frm申出登録.処理モードenum.削除)
    End Sub

    ''' <summary>
    ''' 閲覧申出登録画面の表示
    ''' </summary>
    ''' <param name="enm処理モード"></param>
    ''' <remarks></remarks>
    Private Sub 申出登録画面表示(ByVal enm処理モード As frm申出登録.処理モードenum)

        Dim strメッセージ As String = ""
        Dim str対象申請日 As String = ""
        Dim str対象申請連番 As String = ""

        '   選択行のチェック
        Select Case enm処理モード
            ' New mode skips the selection check, so the date and sequence number passed on stay
            ' empty.
            Case frm申出登録.処理モードenum.新規
                '   新規登録の場合チェックなし

            Case Else
                '   更新登録の場合
                '   一覧から対象行をチェック
                str対象申請連番 = Me.elt申出(col.非表示_申請連番, Me.elt申出.ActivePosition.Row).Text
                ' The key is read from the hidden columns of the active row, which every row of a
                ' merged block carries.
                str対象申請日 = Me.elt申出(col.非表示_申請日, Me.elt申出.ActivePosition.Row).Text

                ' An empty date means no request row is selected, for example after the grid was
                ' cleared; the message wording follows the mode.
                If str対象申請日.Length = 0 Then
                    Select Case enm処理モード
                        Case frm申出登録.処理モードenum.複写
                            strメッセージ = "複写する閲覧申出を選択してください。"
                        Case frm申出登録.処理モードenum.更新
                            strメッセージ = "修正する閲覧申出を選択してください。"
                        Case frm申出登録.処理モードenum.削除
                            strメッセージ = "削除する閲覧申出を選択してください。"
                        Case frm申出登録.処理モードenum.参照
                            strメッセージ = "参照する閲覧申出を選択してください。"
                    End Select
                End If
        End Select

        If strメッセージ <> "" Then
            Call メッセージ表示_情報(strメッセージ, "")
            Exit Sub
        End If

        '   閲覧申出登録画面の処理
        Dim obj閲覧申出登録 As New frm申出登録
        With obj閲覧申出登録
            '   プロパティの設定
            .処理モード = enm処理モード
            .表示対象申請日 = str対象申請日
            .表示対象申請連番 = str対象申請連番

            '   今は別フォームを開く
            .ShowDialog()

            ' Only when the registration screen reports a performed action is the search rerun
            ' through the display handler, which also re-validates the current date boxes.
            If .処理実行 Then
                '   再表示
                Call cmd申出表示_Click(Nothing, Nothing)
            End If
        End With
        '   閲覧申出登録画面の処理
        obj閲覧申出登録.Dispose()

    End Sub
#End Region

End Class
