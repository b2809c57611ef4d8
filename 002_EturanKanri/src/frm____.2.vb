' Runs a single-record entry form for a viewing request (閲覧申出). The form creates, copies, updates,
' deletes or only displays one request, depending on 処理モード. On Load it fills the activity combo,
' clears the screen and, for an existing record, loads it and counts its viewing logs. That log
' count decides which buttons are usable, and whether already-saved viewer rows in the grid stay
' locked. On registration the input is checked, the viewer list may be rewritten for the
' applicant-only style, the screen is copied into mobj閲覧申出データ and handed to C閲覧申出管理. The range
' buttons open a child dialog that fills the ward and block range arrays in the same structure.
Imports GrapeCity.Win.ElTabelle

Public Class frm申出登録 : Inherits frmベース

    ''' <summary>
    ''' Key of the record to load. The caller must set it, together with 表示対象申請連番 and 処理モード, before
    ''' Load runs. It is also the key used for deletion and, in 更新 mode, for the update.
    ''' </summary>
    Friend 表示対象申請日 As String = ""
    Friend 表示対象申請連番 As String = ""
    ''' <summary>
    ''' Chosen by the caller. Every enabled or read-only decision on this form branches on it,
    ''' either directly or through Is申出入力可.
    ''' </summary>
    Friend 処理モード As 処理モードenum
    ''' <summary>
    ''' Set to True only after a successful registration or deletion, just before the form closes.
    ''' It stays False when the form is closed with the back button.
    ''' </summary>
    Friend 処理実行 As Boolean = False

    Friend Enum 処理モードenum As Integer
        新規
        複写
        更新
        削除
        参照
    End Enum

    ''' <summary>
    ''' 参照 also locks the viewer grid. 閲覧者追加のみ leaves the grid editable so that new rows can be
    ''' added, while EnterEdit and the Delete key protect rows that are already saved.
    ''' </summary>
    Friend Enum 画面状態enum As Integer
        参照
        閲覧者追加のみ
    End Enum

    ''' <summary>
    ''' Grid column indexes in order 0, 1, 2. The hidden third column holds the stored viewer
    ''' sequence number, and a non-empty value there marks a row that came from the database.
    ''' </summary>
    Private Enum col As Integer
        閲覧者氏名
        閲覧者住所
        非表示_閲覧者連番
    End Enum

    ''' <summary>
    ''' -1 means the logs were never checked, which is the case in 新規 and 複写. Only a value of
    ''' exactly 0 unlocks update or delete, and any value above 0 locks saved viewer rows.
    ''' </summary>
    Private mint閲覧ログ件数 As Integer = -1

    Private mobj閲覧申出管理 As C閲覧申出管理                                               'C閲覧申出管理クラスの実体
    ''' <summary>
    ''' Filled by 閲覧目的コンボ設定 at Load and kept, because 活動内容申出様式取得 looks up the selected activity's
    ''' style in it later.
    ''' </summary>
    Private mobj項目名管理 As C項目名管理
    Private mobj閲覧申出データ As C閲覧申出管理.st閲覧申出 = Nothing         'C閲覧申出管理クラスから取得したデータ

    Friend Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The order matters. The combo must exist before 画面クリア and the style lookups. The range arrays
    ''' are set to empty (upper bound -1, length 0) so the Length checks in 入力チェック work on a new
    ''' record. The manager is created before 閲覧申出表示 uses it.
    ''' </summary>
    Private Sub frm申出登録_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim bln成功 As Boolean
        Dim msg As String = ""

        一覧１行高さ = Me.elt閲覧者.Rows(0).Height

        Me.Cursor = Cursors.WaitCursor

        '活動内容コンボ設定
        bln成功 = 閲覧目的コンボ設定(msg)

        '画面クリア(コントロールの初期状態設定)
        Call 画面クリア()

        '閲覧申出データクラスの初期化
        mobj閲覧申出データ.閲覧範囲_投票区 = New C閲覧申出管理.st閲覧範囲(-1) {}
        ' An array declared with bound -1 has zero elements, so both ranges count as "not
        ' selected" until the range dialog or a loaded record fills them.
        mobj閲覧申出データ.閲覧範囲_町丁目 = New C閲覧申出管理.st閲覧範囲(-1) {}

        '閲覧申出管理クラスの生成
        mobj閲覧申出管理 = New C閲覧申出管理

        If bln成功 Then

            ' Modes other than 新規 load the stored record. 複写 then stamps today's date instead of
            ' checking logs, because the copy becomes a new request.
            If Me.処理モード <> 処理モードenum.新規 Then

                '表示対象のデータをＤＢより取得し表示する
                bln成功 = 閲覧申出表示(Me.表示対象申請日, Me.表示対象申請連番, msg)

                If bln成功 Then
                    If Me.処理モード <> 処理モードenum.複写 Then
                        ' The log count is fetched for 更新, 削除 and 参照 alike. Only 更新 and 削除 act on
                        ' it below, and it also drives the grid locks and the range dialog's 閲覧済
                        ' flag.
                        bln成功 = 閲覧ログ存在チェック(Me.表示対象申請日, Me.表示対象申請連番, Me.mint閲覧ログ件数, msg)
                    Else
                        Me.txt申出日.Text = C日付.和暦変換(Today, "gy年M月d日")
                    End If
                End If

            Else
                Me.txt申出日.Text = C日付.和暦変換(Today, "gy年M月d日")
            End If

        End If

        Me.Cursor = Cursors.Default

        If bln成功 Then
            Select Case Me.処理モード
                Case 処理モードenum.新規, 処理モードenum.複写
                    '新規モードなので常に登録ボタンを表示／使用可
                    Me.cmd登録.Enabled = True
                Case 処理モードenum.更新
                    ' Example: in 更新 mode with 2 logs and method code "02", the form becomes fully
                    ' read-only. With method code "01" and 2 logs, only new viewer rows can be
                    ' added and saved.
                    If Me.mint閲覧ログ件数 = 0 Then '閲覧ログが存在しない場合
                        '閲覧ログがなければ更新可
                        Me.cmd登録.Enabled = True
                    Else
                        '閲覧ログが存在する場合
                        If Me.mobj閲覧申出データ.閲覧方法CD = "02" Then
                            '閲覧方法が「個人」
                            '表示のみ
                            Me.lblコメント.Text = "この申出は閲覧済のため修正できません。"
                            Call Me.画面状態設定(画面状態enum.参照)
                        Else
                            '閲覧方法が「個人」以外
                            '閲覧者の追加のみ可能
                            Me.cmd登録.Enabled = True
                            Me.lblコメント.Text = "この申出は閲覧済のため、閲覧者の追加のみ出来ます。"
                            Call Me.画面状態設定(画面状態enum.閲覧者追加のみ)
                        End If
                    End If
                Case 処理モードenum.削除
                    If Me.mint閲覧ログ件数 = 0 Then
                        '閲覧ログがなければ削除可
                        Me.cmd削除.Enabled = True
                    Else
                        '閲覧ログが存在する場合は削除は出来ない
                        Me.lblコメント.Text = "この申出は閲覧済のため削除できません。"
                    End If
            End Select
        Else
            メッセージ表示_エラー(msg, "")
        End If
    End Sub

    ''' <summary>
    ''' Holding Ctrl temporarily enables a visible but disabled delete button, and Tag records that
    ''' this happened. Releasing Ctrl calls 削除機能ＯＦＦ, which disables the button only when Tag is set.
    ''' So a button enabled by Load in 削除 mode (Tag Nothing) stays enabled.
    ''' </summary>
    Private Sub frm申出登録_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '削除ボタン使用可

        If e.KeyCode = Keys.ControlKey Then
            With Me.cmd削除
                If .Visible Then
                    If .Enabled = False Then
                        .Enabled = True
                        .Tag = True
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub frm申出登録_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        '削除ボタン使用不可
        '削除ボタン使用可となっていれば削除機能OFF
        If e.KeyCode = Keys.ControlKey Then
            削除機能ＯＦＦ()
        End If
    End Sub

    ''' <summary>
    ''' Undoes only a Ctrl-triggered enable. A button whose Tag is Nothing is left as it is.
    ''' </summary>
    Private Sub 削除機能ＯＦＦ()
        With Me.cmd削除
            If .Visible Then
                If .Enabled Then
                    If Not IsNothing(.Tag) Then
                        .Enabled = False
                        .Tag = Nothing
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Resets every input and its background colour. Editable modes (新規, 複写, 更新) get one blank
    ''' viewer row to type into. 削除 and 参照 are made read-only, and in 削除 mode the delete button
    ''' takes the register button's place and position.
    ''' </summary>
    Private Sub 画面クリア()
        With Me
            .lbl登録番号.Text = ""
            ' In 複写 mode the number shown is the source record's number, so the label says so.
            If .処理モード = 処理モードenum.複写 Then
                .lbl登録番号項目名.Text = "登録番号(複写元)"
            Else
                .lbl登録番号項目名.Text = "登録番号"
            End If

            .txt申出日.Text = ""
            .txt申出者氏名.Text = ""
            .txt申出者住所.Text = ""
            .cbo活動内容.SelectedIndex = -1
            .txt活動内容.Text = ""
            .opt閲覧方法_個人検索.Checked = False
            .opt閲覧方法_抄本検索.Checked = False
            .opt閲覧方法_特定条件抽出.Checked = False
            .txt利用目的.Text = ""
            Call Me.一覧クリア(.elt閲覧者, 0, -1)
            .txt閲覧対象者範囲.Text = ""
            .txt責任者氏名.Text = ""
            .txt責任者住所.Text = ""
            .txt閲覧者事項.Text = ""
            .txt備考.Text = ""

            'タブの背景色のクリア
            .txt申出日.BackColor = 正常背景色
            .txt申出者住所.BackColor = 正常背景色
            .txt申出者氏名.BackColor = 正常背景色
            .txt利用目的.BackColor = 正常背景色
            .txt閲覧対象者範囲.BackColor = 正常背景色
            .txt責任者氏名.BackColor = 正常背景色
            .txt責任者住所.BackColor = 正常背景色
            .txt閲覧者事項.BackColor = 正常背景色
            .txt備考.BackColor = 正常背景色

            .lblコメント.Text = ""

            If Is申出入力可() Then
                閲覧者一覧行追加()
            Else
                Call 画面状態設定(画面状態enum.参照)

                If Me.処理モード = 処理モードenum.削除 Then
                    .cmd登録.Visible = False
                    .cmd削除.Visible = True
                    .cmd削除.Left = .cmd登録.Left
                End If
            End If

            .ActiveControl = .txt申出者氏名
        End With
    End Sub

    ''' <summary>
    ''' Locks every applicant field the same way for both states. The activity combo is swapped for
    ''' a text box placed at the same spot, which shows the selected text copied in by 閲覧申出表示. The
    ''' method radio buttons are disabled. Only 参照 also makes the grid read-only.
    ''' </summary>
    Private Sub 画面状態設定(ByVal 画面状態 As 画面状態enum)
        With Me
            .cmd申出日.Enabled = False
            .txt申出日.ReadOnly = True
            .SetBackColor(.txt申出日)

            .txt申出者住所.ReadOnly = True
            .SetBackColor(.txt申出者住所)
            .txt申出者氏名.ReadOnly = True
            .SetBackColor(.txt申出者氏名)

            .txt利用目的.ReadOnly = True
            .SetBackColor(.txt利用目的)

            Select Case 画面状態
                Case 画面状態enum.参照
                    .elt閲覧者.EditType = EditType.ReadOnly
                ' 閲覧者追加のみ deliberately leaves the grid editable.
                Case 画面状態enum.閲覧者追加のみ
            End Select

            .txt閲覧対象者範囲.ReadOnly = True
            .SetBackColor(.txt閲覧対象者範囲)

            .txt責任者氏名.ReadOnly = True
            .SetBackColor(.txt責任者氏名)
            .txt責任者住所.ReadOnly = True
            .SetBackColor(.txt責任者住所)

            .txt閲覧者事項.ReadOnly = True
            .SetBackColor(.txt閲覧者事項)

            .txt備考.ReadOnly = True
            .SetBackColor(.txt備考)

            .cbo活動内容.Visible = False
            .txt活動内容.Visible = True
            .txt活動内容.Left = .cbo活動内容.Left
            .txt活動内容.Top = .cbo活動内容.Top
            .SetBackColor(.txt活動内容)

            .opt閲覧方法_個人検索.Enabled = False
            .opt閲覧方法_抄本検索.Enabled = False
            .opt閲覧方法_特定条件抽出.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Gives disabled boxes the default colour and enabled ones white. ReadOnly does not change
    ''' Enabled, so read-only boxes come out white.
    ''' </summary>
    Private Function SetBackColor(ByRef objText As TextBox) As System.Drawing.Color
        With objText
            If .Enabled = False Then
                .BackColor = System.Drawing.Color.Empty
            Else
                .BackColor = System.Drawing.Color.White
            End If
        End With
    End Function

    ''' <summary>
    ''' Searches by request date and sequence number and takes the first hit as the working record,
    ''' so later edits and range selections change this copy. It then fills every control from it.
    ''' It returns False with a formatted message when the search fails.
    ''' </summary>
    Private Function 閲覧申出表示(ByVal str申請日 As String, _
                      ByVal 申請連番 As String, _
                      ByRef strメッセージ As String) As Boolean

        Dim bln成功 As Boolean = False

        With Me.mobj閲覧申出管理

            If .閲覧申出検索(str申請日, "", 申請連番, True) = False Then
                strメッセージ = "閲覧申出情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
            Else

                '選択された閲覧申出データをメンバー変数にコピー
                Me.mobj閲覧申出データ = .Item(0)

                bln成功 = True

                With Me.mobj閲覧申出データ

                    ' The registration number is the request date as yyyyMMdd digits, a hyphen,
                    ' then the sequence number. 閲覧申出登録 builds the same format.
                    Me.lbl登録番号.Text = CDate(.申請日).ToString("yyyyMMdd") & "-" & .申請連番
                    Me.txt申出日.Text = C日付.和暦変換(.申請日, "gy年M月d日")
                    Me.txt申出者氏名.Text = .申出者氏名
                    Me.txt申出者住所.Text = .申出者住所

                    '閲覧範囲選択状態更新
                    Call 範囲選択状態表示(.閲覧範囲_投票区.Length > 0, .閲覧範囲_町丁目.Length > 0)

                    Me.cbo活動内容.SelectedValue = .閲覧目的CD

                    ' Method codes map to radio buttons as "02" personal search, "01" 抄本検索 and
                    ' "03" 特定条件抽出. 閲覧申出登録 must use the same mapping when saving.
                    Select Case .閲覧方法CD
                        Case "02"
                            With Me.opt閲覧方法_個人検索
                                .Checked = True
                                .Enabled = True
                            End With
                        Case "01"
                            With Me.opt閲覧方法_抄本検索
                                .Checked = True
                                .Enabled = True
                            End With
                        Case "03"
                            With Me.opt閲覧方法_特定条件抽出
                                .Checked = True
                                .Enabled = True
                            End With
                    End Select
                    ' Copies the combo's display text so the read-only text box that replaces the
                    ' combo shows the same activity.
                    Me.txt活動内容.Text = Me.cbo活動内容.Text
                    Me.txt利用目的.Text = .閲覧事項利用目的

                    ' Redraw is turned off so the ValueChanged handler, which checks Redraw, does
                    ' not append extra rows while the grid is filled from code.
                    Me.elt閲覧者.Redraw = False

                    For i As Integer = 0 To .閲覧者.GetUpperBound(0)
                        閲覧者一覧行追加()
                        Me.elt閲覧者(col.閲覧者氏名, i).Value = .閲覧者(i).閲覧者氏名
                        Me.elt閲覧者(col.閲覧者住所, i).Value = .閲覧者(i).閲覧者住所
                        ' Stores the saved sequence number in the hidden column. This is what
                        ' later marks the row as protected once logs exist.
                        Me.elt閲覧者(col.非表示_閲覧者連番, i).Value = .閲覧者(i).閲覧者連番
                    Next i
                    Me.elt閲覧者.Redraw = True

                    Me.txt閲覧対象者範囲.Text = .閲覧対象者範囲
                    Me.txt責任者氏名.Text = .責任者氏名
                    Me.txt責任者住所.Text = .責任者住所
                    Me.txt閲覧者事項.Text = .閲覧者事項
                    Me.txt備考.Text = .備考

                End With

            End If
        End With

        Return bln成功

    End Function

    ''' <summary>
    ''' Uses a throwaway log manager in detail-log mode to count the logs of one request. The count
    ''' is returned through the ByRef argument, and the Boolean result reports only whether the
    ''' search succeeded.
    ''' </summary>
    Private Function 閲覧ログ存在チェック(ByVal str申請日 As String, _
                                     ByVal str申請連番 As String, _
                                     ByRef int閲覧ログ件数 As Integer, _
                                     ByRef strメッセージ As String) As Boolean
        Dim bln成功 As Boolean = False

        With New C閲覧ログ管理
            .処理モード = C閲覧ログ管理.処理モードenum.閲覧詳細ログ

            If .閲覧ログ検索("", "", str申請日, str申請連番) = False Then
                strメッセージ = "閲覧ログ情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
            Else
                int閲覧ログ件数 = .閲覧ログ件数
                bln成功 = True
            End If
        End With

        Return bln成功
    End Function

    ''' <summary>
    ''' Asks for confirmation, deletes by key and closes on success with 処理実行 set. The final 削除機能ＯＦＦ
    ''' puts a Ctrl-enabled button back to disabled when the user cancels or the delete fails.
    ''' </summary>
    Private Sub cmd削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd削除.Click

        Dim strメッセージ As String = ""

        strメッセージ = "この閲覧申出情報を削除します。よろしいですか？"

        If メッセージ表示_確認(strメッセージ, "") Then
            If 閲覧申出削除(strメッセージ) = False Then
                メッセージ表示_エラー(strメッセージ, "")
            Else
                strメッセージ = "閲覧申出データを削除しました。"
                メッセージ表示_情報(strメッセージ, "")
                Me.処理実行 = True
                Me.Close()
            End If
        End If
        削除機能ＯＦＦ()

    End Sub

    ''' <summary>
    ''' Runs checks in a fixed order. Field validation runs first, then 閲覧者チェック, which may ask to
    ''' overwrite the grid. Confirmation and saving come last. On success, 閲覧申出登録 returns the new
    ''' registration number through strメッセージ, which is then embedded in the information message.
    ''' </summary>
    Private Sub cmd登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd登録.Click

        Dim strメッセージ As String = ""
        Dim bln成功 As Boolean = False

        bln成功 = 入力チェック(strメッセージ)

        If bln成功 = False Then
            '***エラーメッセージ表示
            メッセージ表示_エラー(strメッセージ, "")
            Return
        Else
            bln成功 = 閲覧者チェック()
            If Not bln成功 Then Return
        End If

        strメッセージ = "この閲覧申出情報を登録します。よろしいですか？"

        If メッセージ表示_確認(strメッセージ, "") Then
            If 閲覧申出登録(strメッセージ) = False Then
                メッセージ表示_エラー(strメッセージ, "")
            Else
                strメッセージ = "閲覧申出データを登録しました。" & vbCrLf & vbCrLf & _
                                "登録番号は " & strメッセージ & "です。"
                メッセージ表示_情報(strメッセージ, "")
                Me.処理実行 = True
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates all fields in one pass and joins every error line into strメッセージ. Each failing
    ''' field is painted with the error colour, and the first failing control is remembered and
    ''' focused. Every error path sets First_Ctrl when it is still empty, so the result is False
    ''' exactly when at least one message was added.
    ''' </summary>
    Private Function 入力チェック(ByRef strメッセージ As String) As Boolean

        Dim bln成功 As Boolean = True   '結果を格納する変数
        Dim First_Ctrl As Control = Nothing

        strメッセージ = ""              'エラーメッセージ格納文字列

        With Me

            With .txt申出日
                ' The colour is reset before checking so errors from an earlier attempt disappear
                ' once the field is fixed.
                Me.SetBackColor(Me.txt申出日)


                If .Text.Trim.Length = 0 Then
                    strメッセージ &= "申出日を入力してください。" & vbCrLf

                    .BackColor = エラー背景色

                    If First_Ctrl Is Nothing Then
                        First_Ctrl = Me.txt申出日
                    End If

                Else

                    If Not IsDate(.Text) Then
                        strメッセージ &= "正しい日付を入力してください。" & vbCrLf
                        .BackColor = エラー背景色

                        If First_Ctrl Is Nothing Then
                            First_Ctrl = Me.txt申出日
                        End If

                    End If

                End If

            End With

            With .txt申出者氏名
                Me.SetBackColor(Me.txt申出者氏名)

                If .Text.Trim.Length = 0 Then
                    strメッセージ &= "申出者の氏名を入力してください。" & vbCrLf

                    .BackColor = エラー背景色

                    If First_Ctrl Is Nothing Then
                        First_Ctrl = Me.txt申出者氏名
                    End If
                End If

            End With

            With .txt申出者住所
                Me.SetBackColor(Me.txt申出者住所)

                If .Text.Trim.Length = 0 Then
                    strメッセージ &= "申出者の住所を入力してください。" & vbCrLf

                    .BackColor = エラー背景色

                    If First_Ctrl Is Nothing Then
                        First_Ctrl = Me.txt申出者住所
                    End If
                End If

            End With

            With .cbo活動内容
                .BackColor = 正常背景色

                If .SelectedIndex < 0 Then
                    strメッセージ &= "活動の内容を選択してください。" & vbCrLf

                    .BackColor = エラー背景色

                    If First_Ctrl Is Nothing Then
                        First_Ctrl = Me.cbo活動内容
                    End If
                End If

            End With

            With .elt閲覧者

                ' Clears any earlier error or warning colour on every grid cell before the rows
                ' are checked again.
                .CellRange = New GrapeCity.Win.ElTabelle.Range(0, 0, .MaxColumns - 1, .MaxRows - 1)
                .CellBackColor = 正常背景色
                .DisabledBackColor = 正常背景色

            End With

            If Me.cbo活動内容.SelectedIndex >= 0 Then    '「活動内容」コンボボックスが改定されており、選択されている場合

                '活動内容様式名判定
                If Me.活動内容申出様式取得 <> "1" Then  '２．活動内容１．閲覧などの活動以外

                    '２．閲覧などの活動、　３．その他の活動
                    '閲覧方法チェック
                    If Not Me.opt閲覧方法_抄本検索.Checked AndAlso Not Me.opt閲覧方法_特定条件抽出.Checked Then
                        strメッセージ &= "閲覧方法を選択してください。" & vbCrLf

                        If First_Ctrl Is Nothing Then
                            First_Ctrl = Me.cbo活動内容
                        End If
                    End If

                    Dim int入力行数 As Integer = 0
                    Dim bln行エラー As Boolean = False
                    Dim str閲覧者氏名 As String
                    Dim str閲覧者住所 As String

                    For i As Integer = 0 To Me.elt閲覧者.MaxRows - 1

                        str閲覧者氏名 = Me.elt閲覧者(col.閲覧者氏名, i).Text.Trim
                        str閲覧者住所 = Me.elt閲覧者(col.閲覧者住所, i).Text.Trim

                        ' A row counts only when both cells are filled. A fully blank row is
                        ' ignored, and a half-filled row paints its empty cell. Example: rows
                        ' ("A","x"), ("","y"), ("","") give one counted row and mark row 1's name
                        ' cell. The reported message is then the "both" message, not "enter a
                        ' viewer".
                        If str閲覧者氏名 <> "" AndAlso str閲覧者住所 <> "" Then
                            int入力行数 += 1
                        ElseIf str閲覧者氏名 = "" AndAlso str閲覧者住所 = "" Then
                            Continue For
                        ElseIf str閲覧者氏名 = "" Then
                            Me.elt閲覧者(col.閲覧者氏名, i).BackColor = エラー背景色
                            bln行エラー = True
                        ElseIf str閲覧者住所 = "" Then
                            Me.elt閲覧者(col.閲覧者住所, i).BackColor = エラー背景色
                            bln行エラー = True
                        End If
                    Next i

                    If bln行エラー Then
                        strメッセージ &= "閲覧者は氏名および住所の両方を入力してください。" & vbCrLf
                    Else

                        ' The "no viewer" error is reported only when no row is half-filled. It
                        ' marks row 0 so the user sees where to type.
                        If int入力行数 = 0 Then
                            Me.elt閲覧者(col.閲覧者氏名, 0).BackColor = エラー背景色
                            Me.elt閲覧者(col.閲覧者住所, 0).BackColor = エラー背景色
                            strメッセージ &= "閲覧者を入力してください。" & vbCrLf
                            bln行エラー = True
                        End If
                    End If

                    If bln行エラー = True AndAlso First_Ctrl Is Nothing Then
                        First_Ctrl = Me.elt閲覧者
                    End If

                    '閲覧範囲入力チェック
                    If Me.mobj閲覧申出データ.閲覧範囲_投票区.Length <= 0 And Me.mobj閲覧申出データ.閲覧範囲_町丁目.Length <= 0 Then
                        If First_Ctrl Is Nothing Then
                            First_Ctrl = Me.cmd投票区
                        End If
                        strメッセージ &= "閲覧範囲の投票区または町丁目を選択してください。" & vbCrLf
                    End If

                    With Me.txt閲覧対象者範囲
                        Call Me.SetBackColor(Me.txt閲覧対象者範囲)
                        ' The limit is 100 characters of the text as entered, including any lines
                        ' added by the range dialog.
                        If .Text.Length > 100 Then
                            strメッセージ &= "閲覧対象者の範囲は１００文字以下で入力してください。" & vbCrLf

                            .BackColor = エラー背景色

                            If First_Ctrl Is Nothing Then
                                First_Ctrl = Me.txt閲覧対象者範囲
                            End If
                        End If
                    End With
                End If
            End If

            'フォーカス表示用
            If Not IsNothing(First_Ctrl) Then
                bln成功 = False
                First_Ctrl.Focus()
            End If

        End With

        Return bln成功
    End Function

    ''' <summary>
    ''' Applies only to style "1", where the applicant must be the only viewer. Rows that differ
    ''' from the applicant are painted with the warning colour. If any row differs or more than one
    ''' row is filled, the user is asked to overwrite. Declining returns False and stops
    ''' registration. Otherwise the grid is cut to one row holding the trimmed applicant name and
    ''' address.
    ''' </summary>
    Private Function 閲覧者チェック() As Boolean

        Dim bln成功 As Boolean = True
        With Me
            If 活動内容申出様式取得() = "1" Then
                '申出者と閲覧者が異なる場合に警告
                Dim int閲覧者入力行数 As Integer = 0
                Dim bln警告 As Boolean = False
                Dim str閲覧者氏名 As String
                Dim str閲覧者住所 As String

                Dim strメッセージ As String

                For i As Integer = 0 To .elt閲覧者.MaxRows - 1

                    str閲覧者氏名 = .elt閲覧者(col.閲覧者氏名, i).Text.Trim
                    str閲覧者住所 = .elt閲覧者(col.閲覧者住所, i).Text.Trim

                    If str閲覧者氏名 = "" AndAlso str閲覧者住所 = "" Then
                        Continue For
                    End If
                    int閲覧者入力行数 += 1

                    If str閲覧者氏名 <> .txt申出者氏名.Text.Trim OrElse str閲覧者住所 <> .txt申出者住所.Text.Trim Then
                        bln警告 = True
                        .elt閲覧者(col.閲覧者氏名, i).BackColor = 警告背景色
                        .elt閲覧者(col.閲覧者氏名, i).DisabledBackColor = 警告背景色
                        .elt閲覧者(col.閲覧者住所, i).BackColor = 警告背景色
                        .elt閲覧者(col.閲覧者住所, i).DisabledBackColor = 警告背景色
                    End If
                Next i

                ' Example: applicant "A"/"x" with rows ("A","x") and ("B","y"). Row 1 is warned
                ' and the count is 2, so the prompt appears. Answering yes leaves the single row
                ' ("A","x").
                If bln警告 OrElse int閲覧者入力行数 > 1 Then
                    strメッセージ = "申出者と異なる閲覧者または複数の閲覧者が入力されています。" & vbCrLf
                    strメッセージ = strメッセージ + "「登録の確認」の場合は閲覧者は申出者のみです。" & vbCrLf
                    strメッセージ = strメッセージ + "申出者の入力内容で閲覧者を書き換えてよろしいですか？"
                    If Not メッセージ表示_確認(strメッセージ, "") Then
                        bln成功 = False
                    End If
                End If

                If bln成功 = True Then
                    With .elt閲覧者
                        .Redraw = False
                        .MaxRows = 1
                        Me.elt閲覧者(col.閲覧者氏名, 0).Text = Me.txt申出者氏名.Text.Trim
                        Me.elt閲覧者(col.閲覧者住所, 0).Text = Me.txt申出者住所.Text.Trim
                        .Redraw = True
                    End With
                End If
            End If
        End With
        Return bln成功
    End Function

    ''' <summary>
    ''' Finds the selected activity's key in the item-name data and returns that item's サブアイテム１,
    ''' which the form treats as style "1", "2" or "3". Every caller shown runs it only while the
    ''' combo has a selection.
    ''' </summary>
    Private Function 活動内容申出様式取得() As String
        Dim int検索 As Integer
        With Me.mobj項目名管理
            int検索 = .項目名抽出データ検索(Me.cbo活動内容.SelectedValue.ToString)
            Return .Item(int検索).サブアイテム１
        End With
    End Function

    ''' <summary>
    ''' Builds a key holding only the request date and sequence number. The manager's error text is
    ''' appended in parentheses when the delete fails.
    ''' </summary>
    Private Function 閲覧申出削除(ByRef strメッセージ As String) As Boolean
        Dim bln成功 As Boolean = False
        Dim stキー As C閲覧申出管理.st閲覧申出
        stキー = Nothing
        stキー.申請日 = Me.表示対象申請日
        stキー.申請連番 = Me.表示対象申請連番
        With Me.mobj閲覧申出管理
            bln成功 = .閲覧申出削除(stキー)
            If bln成功 = False Then
                strメッセージ = "閲覧申出データのデータベースからの削除でエラーが発生しました。"
                strメッセージ = strメッセージ & vbCrLf & "(" & .エラー内容 & ")"
            End If
        End With
        Return bln成功
    End Function

    ''' <summary>
    ''' Copies the whole screen into the working structure and passes it to the manager. The range
    ''' arrays are not copied here, because they are already in the structure.
    ''' </summary>
    Private Function 閲覧申出登録(ByRef strメッセージ As String) As Boolean

        Dim bln成功 As Boolean = False
        Dim stキー As C閲覧申出管理.st閲覧申出
        stキー = Nothing
        ' Only 更新 passes the existing key. 新規 and 複写 leave stキー as Nothing.
        If Me.処理モード = 処理モードenum.更新 Then
            stキー.申請日 = Me.表示対象申請日
            stキー.申請連番 = Me.表示対象申請連番
        End If

        '入力された閲覧申出データをメンバー変数にコピーする
        Me.mobj閲覧申出データ.申請日 = Me.txt申出日.Text
        Me.mobj閲覧申出データ.申出者氏名 = Me.txt申出者氏名.Text
        Me.mobj閲覧申出データ.申出者住所 = Me.txt申出者住所.Text
        Me.mobj閲覧申出データ.閲覧目的CD = Me.cbo活動内容.SelectedValue.ToString

        ' When no radio button is checked, 閲覧方法CD keeps whatever value the structure already had.
        If Me.opt閲覧方法_個人検索.Checked Then
            Me.mobj閲覧申出データ.閲覧方法CD = "02"
        ElseIf Me.opt閲覧方法_抄本検索.Checked Then
            Me.mobj閲覧申出データ.閲覧方法CD = "01"
        ElseIf Me.opt閲覧方法_特定条件抽出.Checked Then
            Me.mobj閲覧申出データ.閲覧方法CD = "03"
        End If

        Me.mobj閲覧申出データ.閲覧事項利用目的 = Me.txt利用目的.Text

        ' The viewer array is rebuilt from rows with a non-empty name, using a running index that
        ' starts at -1. For example, names in rows 0 and 2 become elements 0 and 1.
        Dim int適正行 As Integer = -1
        For i As Integer = 0 To Me.elt閲覧者.MaxRows - 1
            '値があるかどうかは、閲覧者氏名の有無で判断(閲覧者住所は必須入力)
            If Me.elt閲覧者(col.閲覧者氏名, i).Text <> "" Then
                int適正行 += 1
                ReDim Preserve Me.mobj閲覧申出データ.閲覧者(int適正行)
                Me.mobj閲覧申出データ.閲覧者(int適正行).閲覧者氏名 = Me.elt閲覧者(col.閲覧者氏名, i).Text
                Me.mobj閲覧申出データ.閲覧者(int適正行).閲覧者住所 = Me.elt閲覧者(col.閲覧者住所, i).Text
            End If
        Next

        Me.mobj閲覧申出データ.閲覧対象者範囲 = Me.txt閲覧対象者範囲.Text

        ' Fields in a disabled group are saved as empty strings. This happens for the responsible
        ' person in styles "1" and "2", and for viewer matters in style "1".
        If Me.grp責任者.Enabled Then
            Me.mobj閲覧申出データ.責任者氏名 = Me.txt責任者氏名.Text
            Me.mobj閲覧申出データ.責任者住所 = Me.txt責任者住所.Text
        Else
            Me.mobj閲覧申出データ.責任者氏名 = ""
            Me.mobj閲覧申出データ.責任者住所 = ""
        End If

        If Me.grp事項.Enabled Then
            Me.mobj閲覧申出データ.閲覧者事項 = Me.txt閲覧者事項.Text
        Else
            Me.mobj閲覧申出データ.閲覧者事項 = ""
        End If

        Me.mobj閲覧申出データ.備考 = Me.txt備考.Text

        With Me.mobj閲覧申出管理
            '***DBに登録
            Dim bln申出者 As Boolean = True
            ' Style "1" passes False as the first argument to the manager's register call. Every
            ' other style passes True.
            If 活動内容申出様式取得() = "1" Then
                bln申出者 = False
            End If
            bln成功 = .閲覧申出登録(bln申出者, Me.mobj閲覧申出データ, stキー)

            If bln成功 = False Then
                strメッセージ = "閲覧申出データのデータベースへの登録でエラーが発生しました。"
                strメッセージ = strメッセージ & vbCrLf & "(" & .エラー内容 & ")"
            Else
                'DB上の連番をフォームに表示
                strメッセージ = CDate(Me.mobj閲覧申出データ.申請日).ToString("yyyyMMdd") & "-" & Me.mobj閲覧申出データ.申請連番
            End If
        End With
        Return bln成功
    End Function

    ''' <summary>
    ''' Loads item-name category "32" into mobj項目名管理, which later lookups depend on. It adds each
    ''' item to the combo with 翻訳１ as the text and キー１ as the value. The call fails when the search
    ''' fails or returns no items, and in that case the combo is not enabled.
    ''' </summary>
    Private Function 閲覧目的コンボ設定(ByRef strメッセージ As String) As Boolean

        Dim objコンボアイテム As Cコンボアイテム
        Dim bln成功 As Boolean = False

        '■活動内容コンボ設定
        Me.mobj項目名管理 = New C項目名管理
        Dim i As Integer

        With Me.mobj項目名管理

            If .項目名検索("32", "") = False Then
                strメッセージ = "項目名情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
            Else
                If .項目名件数 = 0 Then
                    strメッセージ = "「活動の内容」のマスタデータが登録されていません。"
                Else
                    bln成功 = True
                    'コンボ設定
                    objコンボアイテム = New Cコンボアイテム

                    For i = 0 To .項目名件数 - 1
                        objコンボアイテム.アイテム追加(.Item(i).翻訳１, .Item(i).キー１)
                    Next

                    With objコンボアイテム
                        .コンボ設定(Me.cbo活動内容)
                    End With
                    objコンボアイテム = Nothing
                End If
            End If

        End With

        If bln成功 = True Then
            With Me.cbo活動内容
                .Enabled = True
            End With
        End If

        Return bln成功

    End Function

    ''' <summary>
    ''' Pre-selects the current field date in the calendar when it parses. On OK the field is
    ''' written back in the same era format used elsewhere on the form.
    ''' </summary>
    Private Sub cmd申出日_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd申出日.Click

        Dim objカレンダー As frmカレンダー
        Dim dte As Date

        objカレンダー = New frmカレンダー

        With objカレンダー
            If C日付.TryParse(Me.txt申出日.Text, dte) Then .選択日付 = dte

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txt申出日.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        objカレンダー.Dispose()

    End Sub

    '活動内容コンボアイテム選択イベント
    Private Sub cbo活動内容_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo活動内容.SelectedValueChanged

        With Me.cbo活動内容

            ' Changes are ignored while the combo is disabled or empty, so clearing the selection
            ' does not reapply any style.
            If .Enabled And .SelectedIndex >= 0 Then
                '活動に応じた入力項目の制限解除
                活動内容別項目設定(.SelectedValue.ToString)
            End If
        End With
    End Sub

    '活動内容に応じた入力項目の制限解除
    Private Sub 活動内容別項目設定(ByVal str活動内容CD As String)

        Dim str様式 As String = 活動内容申出様式取得()

        If str様式 = "1" Then

            With Me
                .grp閲覧者.Enabled = False
                .grp責任者.Enabled = False
                .txt責任者氏名.BackColor = 正常背景色
                .txt責任者住所.BackColor = 正常背景色
                .grp事項.Enabled = False
                .txt閲覧者事項.BackColor = 正常背景色
                ' Style "1" forces personal search. That radio button stays enabled only in
                ' editable modes, and the other methods, range buttons and viewer grid are
                ' disabled.
                .opt閲覧方法_個人検索.Checked = True
                .opt閲覧方法_個人検索.Enabled = Me.Is申出入力可()
                .opt閲覧方法_抄本検索.Enabled = False
                .opt閲覧方法_特定条件抽出.Enabled = False

                .cmd町丁目.Enabled = False
                .cmd投票区.Enabled = False

                .elt閲覧者.Enabled = False

            End With
        ElseIf str様式 = "2" Then

            With Me
                .grp閲覧者.Enabled = True
                .grp責任者.Enabled = False
                .txt責任者氏名.BackColor = 正常背景色
                .txt責任者住所.BackColor = 正常背景色
                .grp事項.Enabled = True
                ' Styles "2" and "3" cannot use personal search, so a checked personal option is
                ' cleared. The user must then choose one of the other two methods, which 入力チェック
                ' requires.
                If .opt閲覧方法_個人検索.Checked Then
                    .opt閲覧方法_個人検索.Checked = False
                End If
                .opt閲覧方法_個人検索.Enabled = False
                .opt閲覧方法_抄本検索.Enabled = Me.Is申出入力可()
                .opt閲覧方法_特定条件抽出.Enabled = Me.Is申出入力可()

                .cmd町丁目.Enabled = True
                .cmd投票区.Enabled = True

                .elt閲覧者.Enabled = True

            End With
        ElseIf str様式 = "3" Then

            With Me
                .grp閲覧者.Enabled = True
                .grp責任者.Enabled = True
                .grp事項.Enabled = True
                If .opt閲覧方法_個人検索.Checked Then
                    .opt閲覧方法_個人検索.Checked = False
                End If
                .opt閲覧方法_個人検索.Enabled = False
                .opt閲覧方法_抄本検索.Enabled = Me.Is申出入力可()
                .opt閲覧方法_特定条件抽出.Enabled = Me.Is申出入力可()

                .cmd町丁目.Enabled = True
                .cmd投票区.Enabled = True

                .elt閲覧者.Enabled = True

            End With
        End If

    End Sub

    ''' <summary>
    ''' Once logs exist, rows loaded from the database (hidden sequence number set) cannot be
    ''' edited. Newly added rows stay editable, which is how "add viewers only" is enforced.
    ''' </summary>
    Private Sub elt閲覧者_EnterEdit(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelle.EnterEditEventArgs) Handles elt閲覧者.EnterEdit
        If Me.mint閲覧ログ件数 > 0 Then
            With Me.elt閲覧者
                If .Item(col.非表示_閲覧者連番, .ActivePosition.Row).Text <> "" Then
                    e.Cancel = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Puts the cursor on the first name cell when no cell is active. On the first focus only, it
    ''' switches that cell to Hiragana input, and Tag records that this was done.
    ''' </summary>
    Private Sub elt閲覧者_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles elt閲覧者.GotFocus
        With Me.elt閲覧者
            If .ActivePosition.Row < 0 Then
                .ActivePosition = New GrapeCity.Win.ElTabelle.Position(col.閲覧者氏名, 0)
            End If
            If .Tag Is Nothing Then .Item(col.閲覧者氏名, 0).ImeMode = Windows.Forms.ImeMode.Hiragana : .Tag = "*"
        End With
    End Sub

    ''' <summary>
    ''' Keeps one spare row at the end: editing the last row appends another. The Redraw check skips
    ''' this while rows are filled from code.
    ''' </summary>
    Private Sub elt閲覧者_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelle.ValueChangedEventArgs) Handles elt閲覧者.ValueChanged
        With Me.elt閲覧者
            If .Redraw Then
                If .ActivePosition.Row = .MaxRows - 1 Then
                    閲覧者一覧行追加()
                End If
            End If
        End With
    End Sub

    Private Sub elt閲覧者_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles elt閲覧者.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                With Me.elt閲覧者
                    If .EditType <> EditType.ReadOnly Then
                        Dim pos As GrapeCity.Win.ElTabelle.Position = .ActivePosition
                        ' Pressing Down on the last row adds a row only when that row already has
                        ' some text, so blank rows do not pile up.
                        If pos.Row = .MaxRows - 1 Then
                            If (Me.elt閲覧者(col.閲覧者氏名, .ActivePosition.Row).Text.Trim <> "" OrElse _
                                    Me.elt閲覧者(col.閲覧者住所, .ActivePosition.Row).Text.Trim <> "") Then
                                閲覧者一覧行追加()
                            End If
                        End If
                    End If
                End With
            Case Keys.Delete
                ' Suppresses the Delete key on saved rows once logs exist, matching the EnterEdit
                ' lock.
                If Me.mint閲覧ログ件数 > 0 Then
                    If Me.elt閲覧者(col.非表示_閲覧者連番, Me.elt閲覧者.ActivePosition.Row).Text <> "" Then
                        e.SuppressKeyPress = True
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Grows the grid by one row and sets Hiragana input and left alignment on the new row's name
    ''' and address cells. The hidden column is left untouched.
    ''' </summary>
    Private Sub 閲覧者一覧行追加()
        Me.elt閲覧者.MaxRows += 1
        With Me.elt閲覧者.Item(col.閲覧者氏名, Me.elt閲覧者.MaxRows - 1)
            .ImeMode = Windows.Forms.ImeMode.Hiragana
            .AlignHorizontal = HorizontalAlignment.Left
        End With
        With Me.elt閲覧者.Item(col.閲覧者住所, Me.elt閲覧者.MaxRows - 1)
            .ImeMode = Windows.Forms.ImeMode.Hiragana
            .AlignHorizontal = HorizontalAlignment.Left
        End With
    End Sub


    '町丁目の選択
    Private Sub cmd町丁目_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd町丁目.Click
        Call 表示範囲選択(False)                             '町丁目表示
    End Sub

    '投票区の選択
    Private Sub cmd投票区_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd投票区.Click
        Call 表示範囲選択(True)                              '投票区表示
    End Sub

    '***表示範囲選択子画面表示
    Private Sub 表示範囲選択(ByVal bln投票区 As Boolean)

        Dim objForm As frm表示範囲選択

        '表示範囲選択区分
        Dim str閲覧範囲選択区分 As String

        If bln投票区 Then
            str閲覧範囲選択区分 = "1"      '投票区表示
        Else
            str閲覧範囲選択区分 = "2"      '町丁目表示
        End If

        objForm = New frm表示範囲選択

        Dim str選択範囲 As String

        With objForm
            .入力可 = Not Me.txt閲覧対象者範囲.ReadOnly
            .閲覧済 = (Me.mint閲覧ログ件数 > 0)
            .閲覧範囲選択区分 = str閲覧範囲選択区分
            If Not IsNothing(Me.mobj閲覧申出データ) Then
                If bln投票区 Then
                    .閲覧範囲情報 = Me.mobj閲覧申出データ.閲覧範囲_投票区
                Else
                    .閲覧範囲情報 = Me.mobj閲覧申出データ.閲覧範囲_町丁目
                End If
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                ' A confirmed selection makes the range text box editable again, even if it was
                ' locked earlier.
                Me.txt閲覧対象者範囲.ReadOnly = False

                If bln投票区 Then
                    Me.mobj閲覧申出データ.閲覧範囲_投票区 = .閲覧範囲情報
                Else
                    Me.mobj閲覧申出データ.閲覧範囲_町丁目 = .閲覧範囲情報
                End If

                str選択範囲 = ""

                ' Example: choosing all gives "全投票区". Choosing wards A, B and C gives "A、B、C". An
                ' empty result leaves the text and the buttons unchanged, although the empty array
                ' is still stored.
                If .全てを選択 Then
                    If bln投票区 Then
                        str選択範囲 = "全投票区"
                    Else
                        str選択範囲 = "全町丁目"
                    End If
                Else
                    For ii As Integer = 0 To .閲覧範囲情報.GetUpperBound(0)
                        If ii >= 1 Then
                            str選択範囲 += "、"
                        End If
                        str選択範囲 = str選択範囲 & .閲覧範囲情報(ii).閲覧範囲名
                    Next
                End If

                If str選択範囲.Length Then
                    If Me.txt閲覧対象者範囲.Text.Length Then

                        ' The new summary goes above the existing text on its own line, so earlier
                        ' text is kept.
                        Me.txt閲覧対象者範囲.Text = str選択範囲 & vbCrLf & Me.txt閲覧対象者範囲.Text

                    Else
                        Me.txt閲覧対象者範囲.Text = str選択範囲
                    End If

                    'アイコンの表示
                    範囲選択状態表示(Me.mobj閲覧申出データ.閲覧範囲_投票区.Length > 0, Me.mobj閲覧申出データ.閲覧範囲_町丁目.Length > 0)

                End If
            End If
        End With
        objForm.Dispose()
    End Sub

    ''' <summary>
    ''' Resets both range buttons to the normal colour and to the mode's editability. It then
    ''' highlights and force-enables any button whose range has entries, so stored ranges can be
    ''' viewed even when the form is read-only.
    ''' </summary>
    Private Sub 範囲選択状態表示(ByVal bln投票区 As Boolean, ByVal bln町丁目 As Boolean)

        '背景・文字色をクリア
        Me.cmd投票区.BackColor = 正常背景色
        Me.cmd町丁目.BackColor = 正常背景色

        '使用不可状態の初期化
        Me.cmd投票区.Enabled = Me.Is申出入力可()
        Me.cmd町丁目.Enabled = Me.Is申出入力可()

        If bln投票区 Then
            With Me.cmd投票区
                .BackColor = 選択背景色
                .Enabled = True
            End With
        End If

        If bln町丁目 Then
            With Me.cmd町丁目
                .BackColor = 選択背景色
                .Enabled = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' True for 新規, 複写 and 更新, and False for 削除 and 参照. It is the single switch for whether request
    ''' input is allowed.
    ''' </summary>
    Private Function Is申出入力可() As Boolean
        Dim bln入力可 As Boolean = False
        If (Me.処理モード = 処理モードenum.更新 OrElse _
        Me.処理モード = 処理モードenum.複写 OrElse _
        Me.処理モード = 処理モードenum.新規) Then
            bln入力可 = True
        End If
        Return bln入力可
    End Function


End Class
