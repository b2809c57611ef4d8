' Loads the saved host-file import settings and the field layout for the chosen data kind into the
' form and the grid. It checks and saves them, and runs a trial read or a real import of the host
' text file. The two manager objects and the ledger check are created in Shown, and the buttons
' that depend on them are enabled only when all of that setup succeeds. Before each read, the grid
' is copied into the item-settings manager. Its length and name arrays, identification results and
' DB rows drive a row-by-row loop that can register into the ledger DB inside one transaction.
' Progress appears in a separate viewer window, whose cancel event sets a flag the loop checks
' between rows.
Option Strict On
Option Explicit On

Imports GrapeCity.Win.ElTabelle

''' <summary>
''' Setup happens in Load and Shown, not in the constructor; the handlers below rely on the objects
''' created in Shown.
''' </summary>
Public Class frmホストデータ取り込み
    Inherits frmベース

    'クラス内共通のデータ・クラス
    Private mobjホストデータ管理 As Cホストデータ管理      'ホストデータ管理クラス
    ''' <summary>
    ''' Rebuilt from the grid by 一覧項目設定値取得 before every content check. The reader then uses its
    ''' length array, name array, row identification and DB row data.
    ''' </summary>
    Private mobj項目設定管理 As Cホスト項目設定管理        '項目設定管理クラス
    ''' <summary>
    ''' Set True only by the viewer's cancel event. It is reset at the start of each import and of
    ''' each read loop, and it is tested after every row.
    ''' </summary>
    Private mbln取込中止 As Boolean = False                 '取り込み中の中止
    ''' <summary>
    ''' Exists only while a trial or import runs: created before reading, closed and set to Nothing
    ''' afterwards. The viewer window receives the same instance.
    ''' </summary>
    Private mobjログ As Cホストデータ取り込みログ          'ログ書き込み用クラス

    ''' <summary>
    ''' A non-empty 必須 cell is what the blank checks and 一覧項目設定値取得 treat as a required item,
    ''' whatever its text.
    ''' </summary>
    Private Const mc必須項目マーク As String = "○"

    'クラス内共通のウィンドウ
    Private WithEvents mfrm取込データ参照 As frm取込データ参照   '取込データ参照画面

    ''' <summary>
    ''' Holds the form's Top while the form is moved off screen during a read, so the viewer's
    ''' Disposed handler can put it back.
    ''' </summary>
    Dim mintMeTop As Integer = 0                            '表示前画面位置


    Friend Sub New()
        InitializeComponent()
    End Sub

    'クラス内共通のデータ
    Private mbln名簿閲覧ＤＢ内名簿データあり As Boolean    '名簿閲覧ＤＢ内に選挙人台帳データがある


    '****************************************************************************************************************
    '一覧項目
    Private Enum col As Integer
        項目CD = 0
        項目属性
        個別属性
        必須
        項目名
        型
        先頭
        幅
        該当値
        入力開始列 = 型
        入力終了列 = 該当値
    End Enum


    Private Sub cmd戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub


    'Sheetのクリックイベント
    Private Sub elt設定_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles elt設定.Click
        Call 一覧行選択(elt設定)
    End Sub

    ''' <summary>
    ''' The row height is read from row 0 before 画面初期設定 clears the grid.
    ''' </summary>
    Private Sub frmホストデータ取り込み_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        一覧１行高さ = elt設定.Rows(0).Height      '１行の高さを取得設定（共通変数）
        Call 画面初期設定()
    End Sub


    ''' <summary>
    ''' Each setup step runs only if every earlier step succeeded, so strメッセージ holds the error of
    ''' the first failing step only.
    ''' </summary>
    Private Sub frmホストデータ取り込み_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim bln設定状況 As Boolean
        Dim strメッセージ As String = ""
        Dim obj選挙人台帳管理 As C選挙人台帳管理

        'クラス処理
        mobjホストデータ管理 = New Cホストデータ管理()
        With mobjホストデータ管理
            bln設定状況 = .初期設定()
            If Not bln設定状況 Then
                strメッセージ = .エラー内容
            End If
        End With

        mobj項目設定管理 = New Cホスト項目設定管理()
        With mobj項目設定管理
            If bln設定状況 Then
                bln設定状況 = .初期設定()
                If Not bln設定状況 Then
                    strメッセージ = .エラー内容
                End If
            End If
        End With

        'その他の必要な処理
        obj選挙人台帳管理 = New C選挙人台帳管理()
        With obj選挙人台帳管理
            If bln設定状況 Then
                ' Fills mbln名簿閲覧ＤＢ内名簿データあり through its ByRef argument; 画面状態設定 uses that flag
                ' later.
                bln設定状況 = .名簿閲覧ＤＢ台帳データ存在チェック(mbln名簿閲覧ＤＢ内名簿データあり)
                If Not bln設定状況 Then
                    strメッセージ = .エラー内容
                End If
            End If
        End With

        If bln設定状況 Then
            bln設定状況 = 取込設定表示(strメッセージ)
        End If
        If bln設定状況 Then
            ' The layout loaded is the new-data one when 新規 is checked, otherwise the 異動 one.
            bln設定状況 = 取込項目設定表示(optデータ種別_新規.Checked(), strメッセージ)
        End If

        If bln設定状況 Then
            elt設定.EditType = GrapeCity.Win.ElTabelle.EditType.OverType
            ' The update, import and option controls become usable only when both setup succeeded
            ' and the user may update the DB; otherwise they keep their designer state.
            If gobjユーザー.IsＤＢ更新可 Then
                '管理者権限でない場合、いずれも使用することができない
                cmd設定更新.Enabled = True
                cmd取り込み.Enabled = True
                chkテキスト取込.Enabled = True
                chk台帳ＤＢ登録.Enabled = True

                ' With no roll data in the browse DB, 画面状態設定 forces the temporary-registration
                ' option on and locks it.
                Call 画面状態設定(Not mbln名簿閲覧ＤＢ内名簿データあり)
            End If
        Else
            mdlメイン.メッセージ表示_エラー(strメッセージ, "")
        End If


    End Sub

    ''' <summary>
    ''' Sets the defaults. 取込設定表示 changes an option only when the stored code differs from these
    ''' defaults, so any unknown code falls back to what is set here.
    ''' </summary>
    Private Sub 画面初期設定()
        ' The date is shown in Japanese era form, using the pattern gy年M月d日.
        txt登録日.Text = C日付.和暦変換(Today, "gy年M月d日")
        txtデータファイル.Text = ""

        txt文字数.Text = ""
        opt改行_あり.Checked = True
        optファイル形式_固定長.Checked = True
        opt文字コード_SJis.Checked = True

        chk日付エラー修正.Checked = False
        chk住所１分割.Checked = False
        ' Start row 1 and a blank row count mean the read covers the whole file: テキスト読み込み then
        ' uses end row -1, which never matches a row number.
        txt取り込み開始行.Text = "1"
        txt取り込み行数.Text = ""

        Call 一覧クリア(elt設定, 0, -1)

    End Sub

    '名簿閲覧ＤＢ内に、変更なしの保管済データがあるかどうかにより、取込設定を変更できないようにする。
    Private Sub 画面状態設定(ByVal bln仮登録必須 As Boolean)
        ' When temporary registration is required, the box is checked and locked. Otherwise it is
        ' only unlocked, and the user's current check stays as it was.
        With chkテキスト取込
            If bln仮登録必須 Then
                .Checked = True
                .Enabled = False
            Else
                .Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies the stored codes in the reverse of 取込設定登録: 改行 "0" means none, ファイル形式 "1" means CSV,
    ''' and 文字コード "2", "3" and "4" mean Unicode, big-endian Unicode and UTF-8. Any other value keeps
    ''' the Shift-JIS default.
    ''' </summary>
    Private Function 取込設定表示(ByRef strメッセージ As String) As Boolean
        Dim bln設定状況 As Boolean = False

        Dim st取込設定 As Cホストデータ管理.st取込設定

        With mobjホストデータ管理
            If Not .取込設定検索(st取込設定) Then
                strメッセージ = "ホスト取込設定情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
            Else
                bln設定状況 = True
                txtデータファイル.Text = st取込設定.ホストデータファイル
                txt文字数.Text = st取込設定.レコード長
                If st取込設定.改行コード有無 = "0" Then
                    opt改行_なし.Checked = True
                End If
                If st取込設定.ファイル形式 = "1" Then
                    optファイル形式_ＣＳＶ.Checked = True
                End If
                Select Case st取込設定.文字コード
                    Case "2"
                        opt文字コード_Uni.Checked = True
                    Case "3"
                        opt文字コード_UniBE.Checked = True
                    Case "4"
                        opt文字コード_UTF.Checked = True
                End Select

                If st取込設定.日付エラーシステム修正 = "1" Then
                    chk日付エラー修正.Checked = True
                End If
                If st取込設定.住所１分割 = "1" Then
                    chk住所１分割.Checked = True
                End If
            End If
        End With

        Return bln設定状況

    End Function

    ''' <summary>
    ''' 取込項目設定情報をクエリーして一覧に表示する
    ''' </summary>
    ''' <param name="bln新規用">新規データ用の項目設定の場合は、true</param>
    ''' <remarks></remarks>
    Private Function 取込項目設定表示(ByVal bln新規用 As Boolean, ByRef strメッセージ As String) As Boolean
        Dim int項目順 As Integer
        Dim cbo As GrapeCity.Win.ElTabelle.Editors.ComboBoxEditor
        Dim i As Integer

        Dim bln設定状況 As Boolean = False

        With mobjホストデータ管理
            ' Loads the item list for one data kind into mobjホストデータ管理; 取込項目件数 and 取込項目 then read
            ' it back.
            If Not .取込項目検索(bln新規用) Then
                strメッセージ = "レイアウト情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
            Else
                bln設定状況 = True
                ' With zero items this returns False, with the message set and the grid emptied.
                If .取込項目件数 = 0 Then
                    strメッセージ = "ホスト取込項目のマスタデータが登録されていません。"
                    bln設定状況 = False
                    Call 一覧クリア(elt設定, 0, -1)
                Else
                    ' Sizes the grid to exactly one row per item before the rows are filled.
                    Call 一覧クリア(elt設定, .取込項目件数, -1)

                    ' Repainting is suspended while the cells are filled and restored after the
                    ' loop; the empty-list branch does not touch Redraw.
                    elt設定.Redraw = False
                    '日付の場合
                    cbo = New GrapeCity.Win.ElTabelle.Editors.ComboBoxEditor()
                    With cbo
                        For i = 0 To mobjホストデータ管理.日付形式データ件数 - 1
                            .Items.Add(mobjホストデータ管理.日付形式データ(i).日付表示用)
                        Next
                        .Editable = False
                        .DropDownWidth = 300
                    End With

                    For int項目順 = 0 To .取込項目件数 - 1
                        With .取込項目(int項目順)
                            elt設定(col.項目CD, int項目順).Value = .項目CD
                            elt設定(col.項目属性, int項目順).Value = .項目属性
                            elt設定(col.個別属性, int項目順).Value = .個別属性
                            ' Only 必須区分 "1" shows the required mark; any other value leaves the
                            ' cell empty.
                            elt設定(col.必須, int項目順).Value = IIf(.必須区分 = "1", mc必須項目マーク, "")
                            elt設定(col.項目名, int項目順).Value = .項目名
                            Select Case .項目属性
                                Case "date"
                                    With elt設定
                                        ' CellPosition picks the cell that the following
                                        ' CellEditor and alignment settings apply to.
                                        .CellPosition = New GrapeCity.Win.ElTabelle.Position(col.型, int項目順)
                                        .CellEditor = cbo
                                        .CellAlignHorizontal = GrapeCity.Win.ElTabelle.AlignHorizontal.Left
                                    End With
                                    ' 日付形式CDtoIndex turns the stored format code into the combo
                                    ' index. 一覧項目設定値取得 maps it back through 日付形式データ(index).日付形式.
                                    elt設定(col.型, int項目順).Value = mobjホストデータ管理.日付形式CDtoIndex(.型)
                                Case Else
                                    elt設定(col.型, int項目順).Value = .型
                            End Select
                            elt設定(col.先頭, int項目順).Value = .先頭位置
                            elt設定(col.幅, int項目順).Value = .桁数
                            elt設定(col.該当値, int項目順).Value = .該当値
                        End With
                    Next
                    Call 一覧行選択(elt設定)
                    elt設定.Redraw = True
                End If
            End If
        End With

        Return bln設定状況

    End Function


    ''' <summary>
    ''' The steps run in order and stop at the first failure. Each save step overwrites strメッセージ, so
    ''' on success the dialog shows the item-save message only.
    ''' </summary>
    Private Sub cmd設定更新_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd設定更新.Click
        Dim blnチェック状況 As Boolean

        Dim strメッセージ As String = ""

        blnチェック状況 = 取込設定入力チェック(strメッセージ)
        If blnチェック状況 Then
            blnチェック状況 = 一覧入力チェック(strメッセージ)
        End If

        '取込設定の登録処理
        If blnチェック状況 Then
            blnチェック状況 = 取込設定登録(strメッセージ)
        End If

        '取込項目設定の登録処理
        If blnチェック状況 Then
            ' The items are saved under the data kind selected now, which is the same kind the
            ' grid was loaded for.
            blnチェック状況 = 取込項目設定登録(optデータ種別_新規.Checked, strメッセージ)
        End If

        If Not blnチェック状況 Then
            'エラー処理はその都度行っている
            mdlメイン.メッセージ表示_エラー(strメッセージ, "")
            Exit Sub
        Else
            mdlメイン.メッセージ表示_情報(strメッセージ, "")
        End If

    End Sub

    ''' <summary>
    ''' The file box must be non-empty and name an existing file. The character count is required
    ''' only for fixed-length files without line breaks. Messages pile up one per line, and focus
    ''' goes to the first failing control.
    ''' </summary>
    Private Function 取込設定入力チェック(ByRef strメッセージ As String) As Boolean
        Dim blnチェック状況 As Boolean = True
        Dim con最終フォーカス As Control = Nothing

        strメッセージ = ""

        '取込設定情報
        With txt登録日
            ' Only the colour of the registration date is reset here; its value is checked by
            ' データ取込入力チェック.
            .BackColor = 正常背景色
        End With

        With txtデータファイル
            .BackColor = 正常背景色
            If .Text.Trim.Length = 0 Then
                .BackColor = エラー背景色
                strメッセージ &= "取り込むファイルを入力してください。" & vbCrLf
                If con最終フォーカス Is Nothing Then
                    con最終フォーカス = txtデータファイル
                End If
            ElseIf Not My.Computer.FileSystem.FileExists(.Text) Then
                .BackColor = エラー背景色
                strメッセージ &= "入力されたファイルは存在しないため処理できません。" & vbCrLf
                If con最終フォーカス Is Nothing Then
                    con最終フォーカス = txtデータファイル
                End If
            End If
        End With

        With txt文字数
            .BackColor = 正常背景色
            If .Text.Trim.Length = 0 Then
                ' For example, a fixed-length file with line breaks and a blank count passes,
                ' because each line is one record; CSV passes as well.
                If optファイル形式_固定長.Checked AndAlso opt改行_なし.Checked Then
                    .BackColor = エラー背景色
                    strメッセージ &= "固定長・改行無の場合は文字数を入力してください。" & vbCrLf
                    If con最終フォーカス Is Nothing Then
                        con最終フォーカス = txt文字数
                    End If
                End If
            End If
        End With


        If con最終フォーカス IsNot Nothing Then
            con最終フォーカス.Focus()
            blnチェック状況 = False
        End If

        Return blnチェック状況
    End Function

    ''' <summary>
    ''' Called only for new data with the ledger option on. IsDate decides validity, and the message
    ''' is assigned, not appended.
    ''' </summary>
    Private Function データ取込入力チェック(ByRef strメッセージ As String) As Boolean
        Dim blnチェック状況 As Boolean = True
        Dim con最終フォーカス As Control = Nothing
        Dim str登録日 As String

        With txt登録日
            .BackColor = 正常背景色
            str登録日 = .Text.Trim()
            If str登録日.Length = 0 Then
                strメッセージ = "名簿登録日を入力してください。"
                con最終フォーカス = txt登録日
            ElseIf Not IsDate(str登録日) Then
                .BackColor = エラー背景色
                strメッセージ = "正しい日付を入力してください。"
                con最終フォーカス = txt登録日
            End If
        End With

        If con最終フォーカス IsNot Nothing Then
            con最終フォーカス.Focus()
            blnチェック状況 = False
        End If

        Return blnチェック状況
    End Function

    ''' <summary>
    ''' Repainting is off for both checks. The content check runs only when no required cell is
    ''' blank.
    ''' </summary>
    Private Function 一覧入力チェック(ByRef strメッセージ As String) As Boolean
        Dim blnチェック状況 As Boolean = False

        elt設定.Redraw = False

        If Not 一覧未入力チェック() Then
            strメッセージ = "未入力の欄があるため処理できません。"
        Else
            blnチェック状況 = 一覧設定内容チェック(mobj項目設定管理, strメッセージ)
        End If

        elt設定.Redraw = True

        Return blnチェック状況
    End Function

    ''' <summary>
    ''' A required row needs 先頭. In fixed-length mode, any row that is required or has 先頭 also needs
    ''' 幅. For example, an optional row with 先頭 10 and a blank 幅 fails for fixed-length but passes
    ''' for CSV.
    ''' </summary>
    Private Function 一覧未入力チェック() As Boolean
        Dim blnチェック状況 As Boolean = True
        Dim int項目順 As Integer = 0

        With elt設定
            ' Resets the colour of every row from 型 through 該当値 so that only this run's errors
            ' stay marked.
            .CellRange = New GrapeCity.Win.ElTabelle.Range(col.入力開始列, 0, col.入力終了列, elt設定.MaxRows - 1)
            .CellBackColor = 正常背景色
        End With

        For int項目順 = 0 To elt設定.MaxRows - 1
            If elt設定(col.必須, int項目順).Text.Length <> 0 Then
                With elt設定(col.先頭, int項目順)
                    If .Text.Length = 0 Then
                        .BackColor = エラー背景色
                        blnチェック状況 = False
                    End If
                End With
            End If
            If (optファイル形式_固定長.Checked) AndAlso ((elt設定(col.必須, int項目順).Text.Length <> 0) _
                        Or (elt設定(col.先頭, int項目順).Text.Length <> 0)) Then
                With elt設定(col.幅, int項目順)
                    If .Text.Length = 0 Then
                        .BackColor = エラー背景色
                        blnチェック状況 = False
                    End If
                End With
            End If

        Next

        Return blnチェック状況
    End Function

    ''' <summary>
    ''' Rebuilds the manager from the grid, so unsaved edits are checked too. 設定チェック fills one error
    ''' record per grid row. Flagged cells are coloured, each error kind found on any row is merged
    ''' into obj内容チェックエラー, and the message gets one line per kind. 台帳データ台帳ＤＢ登録 also calls this
    ''' method.
    ''' </summary>
    Private Function 一覧設定内容チェック(ByRef obj項目設定管理 As Cホスト項目設定管理, ByRef strメッセージ As String) As Boolean

        Dim blnチェック状況 As Boolean = False
        Dim int行 As Integer

        Dim obj内容チェックエラー As Cホスト項目設定管理.st項目設定エラー
        ' Sized to the grid, so each index is a grid row. 一覧項目設定値取得 stores that same row number
        ' with each setting.
        Dim ary内容チェックエラー(elt設定.MaxRows - 1) As Cホスト項目設定管理.st項目設定エラー

        Dim enm設定ファイル形式 As Cホスト項目設定管理.ファイル形式enum

        Call 一覧項目設定値取得(obj項目設定管理)

        If optファイル形式_ＣＳＶ.Checked Then
            enm設定ファイル形式 = Cホスト項目設定管理.ファイル形式enum.ＣＳＶ
        Else
            enm設定ファイル形式 = Cホスト項目設定管理.ファイル形式enum.固定長
        End If

        blnチェック状況 = obj項目設定管理.設定チェック(enm設定ファイル形式, ary内容チェックエラー)

        With elt設定
            ' Colours are reset after the check and before marking, so fixed cells lose their
            ' earlier red.
            .CellRange = New GrapeCity.Win.ElTabelle.Range(col.入力開始列, 0, col.入力終了列, elt設定.MaxRows - 1)
            .CellBackColor = 正常背景色
        End With

        If Not blnチェック状況 Then
            ' A kind of error flagged on several rows adds its message only once, through the
            ' merged flags.
            For int行 = 0 To ary内容チェックエラー.GetUpperBound(0)
                With ary内容チェックエラー(int行)
                    If .bln先頭重複 Then
                        obj内容チェックエラー.bln先頭重複 = .bln先頭重複
                        elt設定(col.先頭, int行).BackColor = エラー背景色
                    End If
                    If .bln項目重なり Then
                        obj内容チェックエラー.bln項目重なり = .bln項目重なり
                        elt設定(col.先頭, int行).BackColor = エラー背景色
                        elt設定(col.幅, int行).BackColor = エラー背景色
                    End If
                    If .bln幅不統一 Then
                        obj内容チェックエラー.bln幅不統一 = .bln幅不統一
                        elt設定(col.幅, int行).BackColor = エラー背景色
                    End If
                    If .bln該当値未設定_複数項目 Then
                        obj内容チェックエラー.bln該当値未設定_複数項目 = .bln該当値未設定_複数項目
                        elt設定(col.該当値, int行).BackColor = エラー背景色
                    End If
                    If .bln該当値未設定_フラグ項目 Then
                        obj内容チェックエラー.bln該当値未設定_フラグ項目 = .bln該当値未設定_フラグ項目
                        elt設定(col.該当値, int行).BackColor = エラー背景色
                    End If
                    If .bln該当値同一 Then
                        obj内容チェックエラー.bln該当値同一 = .bln該当値同一
                        elt設定(col.該当値, int行).BackColor = エラー背景色
                    End If
                    If .bln該当値桁数オーバー Then
                        obj内容チェックエラー.bln該当値桁数オーバー = .bln該当値桁数オーバー
                        elt設定(col.該当値, int行).BackColor = エラー背景色
                    End If
                End With
            Next

            ' Each message line starts with a line break, so the text begins with a blank line.
            strメッセージ = ""
            If obj内容チェックエラー.bln先頭重複 Then
                strメッセージ &= vbCrLf & "複数の項目に同一の先頭位置が設定されています。"
            End If
            If obj内容チェックエラー.bln項目重なり Then
                strメッセージ &= vbCrLf & "項目の位置が重なる先頭位置と幅の設定が行われています。"
            End If
            If obj内容チェックエラー.bln幅不統一 Then
                strメッセージ &= vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「幅」に同一値を設定してください。"
            End If
            If obj内容チェックエラー.bln該当値未設定_複数項目 Then
                strメッセージ &= vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「該当の値」も設定してください。"
            End If
            If obj内容チェックエラー.bln該当値未設定_フラグ項目 Then
                strメッセージ &= vbCrLf & "フラグ項目および異動事由の項目には「該当の値」も設定してください。"
            End If
            If obj内容チェックエラー.bln該当値同一 Then
                strメッセージ &= vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「該当の値」に異なる値を設定してください。"
            End If
            If obj内容チェックエラー.bln該当値桁数オーバー Then
                strメッセージ &= vbCrLf & "「該当の値」には「幅」に設定した文字数以下の値を設定してください。"
            End If

        End If

        Return blnチェック状況
    End Function

    ''' <summary>
    ''' Only rows with both a 項目CD and a 先頭 are handed to the manager; a row with a blank 先頭 is not
    ''' read. Splitting 住所１ turns on only when item 102 is present and 103 is not. For example, with
    ''' the box checked and both items present, the option stays False.
    ''' </summary>
    Private Sub 一覧項目設定値取得(ByRef obj項目設定管理 As Cホスト項目設定管理)
        Dim int行 As Integer
        Dim obj設定 As Cホスト項目設定管理.st項目設定
        Dim bln住所１あり As Boolean
        Dim bln住所２あり As Boolean

        With obj項目設定管理
            ' Clearing first keeps the rows of an earlier call out of this check.
            .設定クリア()
            .オプション_日付エラー修正 = chk日付エラー修正.Checked
        End With

        bln住所１あり = False
        bln住所２あり = False

        For int行 = 0 To elt設定.MaxRows - 1
            If elt設定(col.項目CD, int行).Text <> "" _
            AndAlso elt設定(col.先頭, int行).Text <> "" Then
                ' Every field of obj設定 is assigned again on each pass before 設定追加, so no value
                ' carries over from the previous row.
                obj設定.str項目CD = elt設定(col.項目CD, int行).Text
                If obj設定.str項目CD = "102" Then
                    bln住所１あり = True
                End If
                If obj設定.str項目CD = "103" Then
                    bln住所２あり = True
                End If

                obj設定.str項目名 = elt設定(col.項目名, int行).Text
                obj設定.bln必須 = (elt設定(col.必須, int行).Text.Length <> 0)

                obj設定.str属性 = elt設定(col.項目属性, int行).Text
                obj設定.str個別属性 = elt設定(col.個別属性, int行).Text
                'From Kanri2.50
                If obj設定.str属性 = "date" Then
                    ' A date cell's Value is the combo index, which is turned back into the format
                    ' code here.
                    obj設定.str型 = mobjホストデータ管理.日付形式データ(CInt(elt設定(col.型, int行).Value)).日付形式
                Else
                    obj設定.str型 = elt設定(col.型, int行).Text
                End If
                'Until
                obj設定.str幅 = elt設定(col.幅, int行).Text
                obj設定.str該当値 = elt設定(col.該当値, int行).Text
                obj設定.int行番号 = int行

                With obj項目設定管理
                    ' The 先頭 text goes as a separate argument alongside the row settings.
                    .設定追加(elt設定(col.先頭, int行).Text, obj設定)
                End With

            End If
        Next
        '住所１分割
        If (chk住所１分割.Checked) Then
            If (bln住所１あり AndAlso Not bln住所２あり) Then
                obj項目設定管理.オプション_住所１分割 = True
            Else
                obj項目設定管理.オプション_住所１分割 = False
            End If
        Else
            obj項目設定管理.オプション_住所１分割 = False
        End If

    End Sub


    ''' <summary>
    ''' Turns the controls into the stored codes. 改行 becomes "0" or "1", ファイル形式 "1" for CSV or "2"
    ''' for fixed-length, and 文字コード "1" to "3", falling back to "4" when none of the first three
    ''' options is checked. The check boxes become "1" or "0".
    ''' </summary>
    Private Function 取込設定登録(ByRef strメッセージ As String) As Boolean
        Dim blnチェック状況 As Boolean = False
        Dim st取込設定 As Cホストデータ管理.st取込設定

        With st取込設定

            .ホストデータファイル = txtデータファイル.Text

            .レコード長 = txt文字数.Text
            If opt改行_なし.Checked Then
                .改行コード有無 = "0"
            Else
                .改行コード有無 = "1"
            End If
            If optファイル形式_ＣＳＶ.Checked Then
                .ファイル形式 = "1"
            Else
                .ファイル形式 = "2"
            End If
            If opt文字コード_SJis.Checked Then
                .文字コード = "1"
            ElseIf opt文字コード_Uni.Checked Then
                .文字コード = "2"
            ElseIf opt文字コード_UniBE.Checked Then
                .文字コード = "3"
            Else
                .文字コード = "4"
            End If
            If chk日付エラー修正.Checked Then
                .日付エラーシステム修正 = "1"
            Else
                .日付エラーシステム修正 = "0"
            End If
            If chk住所１分割.Checked Then
                .住所１分割 = "1"
            Else
                .住所１分割 = "0"
            End If
        End With

        With mobjホストデータ管理
            blnチェック状況 = .取込設定登録(st取込設定)
            If Not blnチェック状況 Then
                strメッセージ = "取込設定データのデータベースへの登録でエラーが発生しました。"
                strメッセージ &= vbCrLf & "(" & .エラー内容 & ")"
            Else
                strメッセージ = "取込設定データを登録しました。"
            End If
        End With

        Return blnチェック状況
    End Function

    ''' <summary>
    ''' Gathers every row with a 項目CD, indexed by grid row, and saves them for the given data kind
    ''' in one call.
    ''' </summary>
    Private Function 取込項目設定登録(ByVal bln新規用 As Boolean, ByRef strメッセージ As String) As Boolean
        Dim blnチェック状況 As Boolean = False
        Dim ast取込項目() As Cホストデータ管理.st取込項目 = {}

        Dim int項目順 As Integer

        For int項目順 = 0 To elt設定.MaxRows - 1
            If elt設定(col.項目CD, int項目順).Text <> "" Then

                ' Grows the array to the current row index. A skipped row with an empty code
                ' leaves its slot at the default value.
                ReDim Preserve ast取込項目(int項目順)

                With ast取込項目(int項目順)
                    .項目CD = elt設定(col.項目CD, int項目順).Text
                    .項目属性 = elt設定(col.項目属性, int項目順).Text
                    'From Kanri2.50
                    If ast取込項目(int項目順).項目属性 = "date" Then
                        ' A date row saves the cell's Value, the combo index, as text instead of
                        ' its displayed Text.
                        .型 = elt設定(col.型, int項目順).Value.ToString
                    Else
                        .型 = elt設定(col.型, int項目順).Text
                    End If
                    'Until
                    .先頭位置 = elt設定(col.先頭, int項目順).Text
                    .桁数 = elt設定(col.幅, int項目順).Text
                    .該当値 = elt設定(col.該当値, int項目順).Text
                End With

            End If
        Next

        With mobjホストデータ管理
            blnチェック状況 = .取込項目登録(bln新規用, ast取込項目)
            If Not blnチェック状況 Then
                strメッセージ = "ホスト取込項目データの登録でエラーが発生しました。"
                strメッセージ &= vbCrLf & "(" & .エラー内容 & ")"
            Else
                blnチェック状況 = True
                strメッセージ = "ホスト取込項目データを登録しました。"
            End If
        End With

        Return blnチェック状況
    End Function

    Private Sub cmd登録日_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd登録日.Click
        Dim frmカレンダー As frmカレンダー
        Dim dte選択日付 As Date

        frmカレンダー = New frmカレンダー()
        With frmカレンダー
            ' The calendar opens on the current date only when the box text parses; the dialog is
            ' disposed after use.
            If C日付.TryParse(txt登録日.Text, dte選択日付) Then
                .選択日付 = dte選択日付
            End If

            If .ShowDialog() = DialogResult.OK Then
                txt登録日.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        frmカレンダー.Dispose()
    End Sub


    Private Sub cmd参照_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd参照.Click
        With New Cファイルダイアログ()
            Dim strパス As String = ""
            Dim str現在値親フォルダ As String = ""
            Dim str現在値 As String = txtデータファイル.Text
            Dim int位置 As Integer = str現在値.LastIndexOf("\")

            If int位置 > 0 Then str現在値親フォルダ = str現在値.Substring(0, int位置)

            If .ファイル選択(str現在値親フォルダ, strパス) Then
                txtデータファイル.Text = strパス
            ' A failed selection shows an error only when error text was set; a plain cancel shows
            ' nothing.
            ElseIf .strエラー情報 <> "" Then
                メッセージ表示_エラー("ファイル選択時にエラーが発生しました" & vbCrLf & "(" & .strエラー情報 & ")", "")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shared by the three numeric boxes; any key that 数字フィールド入力チェック rejects is dropped.
    ''' </summary>
    Private Sub txt文字数_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt文字数.KeyPress, txt取り込み開始行.KeyPress, txt取り込み行数.KeyPress

        If Not 数字フィールド入力チェック(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Also catches non-numeric text that did not come in by key, such as pasted text. A blank box
    ''' passes, and Cancel keeps focus in the box.
    ''' </summary>
    Private Sub txt文字数_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt取り込み開始行.Validating, txt取り込み行数.Validating, txt文字数.Validating

        With CType(sender, TextBox)
            If .Text.Trim.Length <> 0 Then
                If Not To半角整数値(.Text) Then
                    メッセージ表示_警告("数字を入力してください。", "")
                    e.Cancel = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Repeats the grid content check, which also rebuilds the manager, before ledger registration.
    ''' 登録区分 is fixed at "1" and 取り込み元 at "01". The first-registration and page-number flags are
    ''' passed negated. The processing time is logged whatever the result.
    ''' </summary>
    Private Function 台帳データ台帳ＤＢ登録(ByVal str名簿登録日 As String, ByRef strメッセージ As String) As Boolean
        Dim blnチェック状況 As Boolean = True
        Dim obj選挙人台帳管理 As New C選挙人台帳管理
        Dim obj名簿登録状況 As New C選挙人台帳管理.st名簿登録状況


        blnチェック状況 = 一覧設定内容チェック(mobj項目設定管理, strメッセージ)

        If blnチェック状況 Then
            With obj名簿登録状況
                .名簿登録日 = str名簿登録日
                .登録区分 = "1"
                .取り込み元 = "01"
            End With

            With obj選挙人台帳管理
                blnチェック状況 = .台帳ＤＢ登録(Not mobj項目設定管理.Is初回登録フラグ取り込み, Not mobj項目設定管理.Is頁番号取り込み, obj名簿登録状況)
                If blnチェック状況 = False Then
                    strメッセージ = "名簿データの台帳ＤＢへの登録でエラーが発生しました。" & vbCrLf & .エラー内容
                End If
                mobjログ.単純ログ出力(.mstr処理時間)
            End With
        End If

        Return blnチェック状況
    End Function

    ''' <summary>
    ''' The trial run makes the same checks as an import, then reads with the DB flag False, so no
    ''' transaction is opened and nothing is registered.
    ''' </summary>
    Private Sub cmd試食_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd試食.Click
        Dim blnチェック状況 As Boolean = True
        Dim strメッセージ As String = ""
        Dim strエラーメッセージ As String = ""
        Dim strメッセージ_取り込みデータ As String = ""

        blnチェック状況 = 取込設定入力チェック(strメッセージ)
        If blnチェック状況 Then
            blnチェック状況 = 一覧入力チェック(strメッセージ)
        End If

        If Not blnチェック状況 Then
            mdlメイン.メッセージ表示_エラー(strメッセージ, "")
            Exit Sub
        End If

        If Not mdlメイン.メッセージ表示_確認("試食を開始します。よろしいですか？", "") Then
            Exit Sub
        End If

        Application.DoEvents()

        Me.Cursor = Cursors.WaitCursor

        '読み込み開始。
        mobjログ = New Cホストデータ取り込みログ()
        ' Here the second argument receives the read errors and the third the viewer's error
        ' summary, the reverse of the names used in cmd取り込み_Click.
        blnチェック状況 = テキスト読み込み(False, strメッセージ, strエラーメッセージ)

        mobjログ.ファイルClose()
        mobjログ = Nothing

        Me.Cursor = Cursors.Default

        ' When the viewer reported errors, they are shown as an error, with the read message put
        ' first when the run succeeded. Otherwise a successful run shows a completed or cancelled
        ' notice.
        If strエラーメッセージ.Length <> 0 Then
            If blnチェック状況 And strメッセージ.Length > 0 Then
                メッセージ表示_エラー(strメッセージ & vbCrLf & strエラーメッセージ, "")
            Else
                メッセージ表示_エラー(strエラーメッセージ, "")
            End If
        ElseIf blnチェック状況 Then
            If Not mbln取込中止 Then
                strメッセージ_取り込みデータ = "指定ファイルの試食を完了しました。"
            Else
                strメッセージ_取り込みデータ = "指定ファイルの試食を中止しました。"
            End If
            If strメッセージ.Length > 0 Then
                strメッセージ_取り込みデータ &= vbCrLf & vbCrLf & strメッセージ
            End If
            メッセージ表示_情報(strメッセージ_取り込みデータ, "")
        End If

        ' A failed run with a read message shows it here, in a separate dialog from the viewer
        ' errors shown above.
        If (Not blnチェック状況) AndAlso (strメッセージ.Length > 0) Then
            メッセージ表示_エラー(strメッセージ, "")
        End If

    End Sub

    Private Sub cmd取り込み_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd取り込み.Click
        Dim blnチェック状況 As Boolean = True
        Dim strメッセージ As String = ""
        Dim strメッセージ_取り込みデータ As String = ""
        Dim strエラーメッセージ As String

        ' At least one of the temporary-registration and ledger options must be checked.
        If Not chkテキスト取込.Checked AndAlso Not chk台帳ＤＢ登録.Checked Then
            strメッセージ = "処理の詳細（「仮登録」、「台帳作成」）を指定してください。"
            メッセージ表示_情報(strメッセージ, "")
            Exit Sub
        End If


        ' New data with the ledger option needs a valid registration date that has no ledger yet.
        ' A non-empty number from 名簿登録日指定台帳ＤＢ番号取得 means one already exists.
        If optデータ種別_新規.Checked AndAlso chk台帳ＤＢ登録.Checked Then
            If Not データ取込入力チェック(strメッセージ) Then
                メッセージ表示_警告(strメッセージ, "")
                Exit Sub
            End If

            With New C選挙人台帳管理()
                Dim str新規取込台帳 As String = ""
                If Not .名簿登録日指定台帳ＤＢ番号取得(txt登録日.Text, str新規取込台帳) Then
                    strメッセージ = "名簿登録状況情報の取得でエラーが発生しました。" & vbCrLf & "(" & .エラー内容 & ")"
                ElseIf str新規取込台帳.Length <> 0 Then
                    With txt登録日
                        .BackColor = エラー背景色
                        .Focus()
                    End With
                    strメッセージ = "入力されている名簿登録日の名簿は既に登録済です。" & vbCrLf & _
                                     "別の名簿登録日を入力してください。"
                End If
            End With

            If strメッセージ.Length <> 0 Then
                メッセージ表示_エラー(strメッセージ, "")
                Exit Sub
            End If

        End If

        ' The settings checks run only when the text is read; a ledger-only run goes on without
        ' them.
        If chkテキスト取込.Checked Then
            blnチェック状況 = 取込設定入力チェック(strメッセージ)
            If blnチェック状況 Then
                blnチェック状況 = 一覧入力チェック(strメッセージ)
            End If

            If Not blnチェック状況 Then
                メッセージ表示_エラー(strメッセージ, "")
                Exit Sub
            End If
        End If


        If chkテキスト取込.Checked AndAlso Not chk台帳ＤＢ登録.Checked Then
            strメッセージ = "「台帳作成」がチェックされていないため、台帳は作成されません。" & vbCrLf
            strメッセージ = strメッセージ & "取り込みを行いますか？"
            If Not メッセージ表示_確認(strメッセージ, "") Then
                Exit Sub
            End If

        Else
            If Not mdlメイン.メッセージ表示_確認("取り込みを開始します。よろしいですか？", "") Then
                Exit Sub
            End If
        End If


        Application.DoEvents()

        Me.Cursor = Cursors.WaitCursor
        '読み込み開始。
        mobjログ = New Cホストデータ取り込みログ()

        'テキスト取込再実行しない場合も多いため、初期化しておく
        strメッセージ = ""
        strエラーメッセージ = ""
        ' A cancel of an earlier run must not skip the ledger step of this one.
        mbln取込中止 = False

        If chkテキスト取込.Checked Then
            ' The second argument gets the read and transaction errors, and the third gets the
            ' viewer's error summary.
            blnチェック状況 = テキスト読み込み(True, strエラーメッセージ, strメッセージ_取り込みデータ)
        End If

        '台帳ＤＢ登録処理
        If blnチェック状況 AndAlso Not mbln取込中止 _
                AndAlso optデータ種別_新規.Checked() Then
            mbln名簿閲覧ＤＢ内名簿データあり = True

            If chk台帳ＤＢ登録.Checked() Then
                mobjログ.単純ログ出力(Now.ToString & " 台帳ＤＢ登録開始")
                ' The viewer is Nothing when the text step was skipped or the viewer was already
                ' closed.
                If mfrm取込データ参照 IsNot Nothing Then
                    mfrm取込データ参照.状態 = frm取込データ参照.状態enum.ＤＢ登録
                End If
                blnチェック状況 = 台帳データ台帳ＤＢ登録(txt登録日.Text, strエラーメッセージ)
                If mfrm取込データ参照 IsNot Nothing Then
                    mfrm取込データ参照.状態 = frm取込データ参照.状態enum.処理終了
                End If
                If blnチェック状況 Then
                    mbln名簿閲覧ＤＢ内名簿データあり = False
                    mobjログ.単純ログ出力(Now.ToString & " 台帳ＤＢ登録完了")
                Else
                    mobjログ.ログ出力(strエラーメッセージ, False)
                End If
            End If

            Call 画面状態設定(Not mbln名簿閲覧ＤＢ内名簿データあり)

        End If

        mobjログ.ファイルClose()
        mobjログ = Nothing

        Me.Cursor = Cursors.Default

        ' On success, the notice is followed by any error text and then the viewer summary. On
        ' failure, both are appended to the error message.
        If blnチェック状況 Then
            If Not mbln取込中止 Then
                strメッセージ = "指定ファイルの取り込みを完了しました。"
                If strエラーメッセージ.Length > 0 Then
                    strメッセージ &= vbCrLf & vbCrLf & strエラーメッセージ
                End If

                If strメッセージ_取り込みデータ.Length > 0 Then
                    strメッセージ &= vbCrLf & vbCrLf & strメッセージ_取り込みデータ
                End If

            Else
                If mfrm取込データ参照 IsNot Nothing Then
                    mfrm取込データ参照.状態 = frm取込データ参照.状態enum.処理終了
                End If

                strメッセージ = "指定ファイルの取り込みを中止しました。"
                If strメッセージ_取り込みデータ.Length > 0 Then
                    strメッセージ &= vbCrLf & vbCrLf & strメッセージ_取り込みデータ
                End If
            End If
            メッセージ表示_情報(strメッセージ, "")
        Else
            If strエラーメッセージ.Length > 0 Then
                strメッセージ = strメッセージ & vbCrLf & vbCrLf & strエラーメッセージ
            End If
            If strメッセージ_取り込みデータ.Length > 0 Then
                strメッセージ = strメッセージ & vbCrLf & vbCrLf & strメッセージ_取り込みデータ
            End If
            メッセージ表示_エラー(strメッセージ, "")
        End If
    End Sub

    ''' <summary>
    ''' Works out the row range and opens a transaction when DB registration is wanted, clearing the
    ''' temporary roll for new data. It picks a reader for the file format, runs the loop with the
    ''' viewer open, and commits only on success without cancel; otherwise it rolls back. The
    ''' rollback result goes into bln戻り値 and is not returned.
    ''' </summary>
    Private Function テキスト読み込み(ByVal blnＤＢ登録 As Boolean, ByRef strメッセージ As String, ByRef strメッセージ_取り込みデータ As String) As Boolean
        Dim blnチェック状況 As Boolean = True
        Dim bln戻り値 As Boolean = False
        Dim str取込データファイル名 As String = txtデータファイル.Text

        Dim int取込開始行番号 As Integer = 1
        Dim int取込終了行番号 As Integer = -1

        ' Non-numeric text keeps the defaults. For example, start 5 with count 10 gives end row
        ' 14, and a blank count keeps end -1.
        If IsNumeric(txt取り込み開始行.Text) Then
            int取込開始行番号 = CInt(txt取り込み開始行.Text)
        End If
        If IsNumeric(txt取り込み行数.Text) Then
            int取込終了行番号 = int取込開始行番号 + CInt(txt取り込み行数.Text) - 1
        End If

        '初期化
        Dim obj選挙人台帳管理 As C選挙人台帳管理 = Nothing
        Dim objホストデータ As Cテキストベース = Nothing

        With mobjログ
            .ホストデータファイル = str取込データファイル名
            ' Uses the same encoding choice that is passed to Open below.
            .文字エンコーディング = Me.文字コード指定取得()

            '論理エラーログ出力ありの場合はtrue、フォルダが記述されていない場合ファイルが出力されない。
            .Is論理エラーログ出力 = (gobjIni情報.Import_LogOutput = "1")
        End With

        If blnＤＢ登録 Then
            obj選挙人台帳管理 = New C選挙人台帳管理()
            With obj選挙人台帳管理
                blnチェック状況 = .BeginTrans()
                If Not blnチェック状況 Then
                    strメッセージ = "トランザクションの開始でエラーが発生しました。" & vbCrLf & .エラー内容
                    mobjログ.ログ出力(strメッセージ, False)
                    ' Dropping the object means neither commit nor rollback runs later, and the
                    ' failed flag skips reading.
                    obj選挙人台帳管理 = Nothing
                ElseIf optデータ種別_新規.Checked Then
                    ' A new read starts from an empty temporary roll, inside this transaction, so a
                    ' cancel or a failure puts the earlier rows back.
                    blnチェック状況 = .仮登録クリア()
                    If Not blnチェック状況 Then
                        strメッセージ = "仮登録データの削除でエラーが発生しました。" & vbCrLf & .エラー内容
                        mobjログ.ログ出力(strメッセージ, False)
                    End If
                End If
            End With
        End If

        If blnチェック状況 Then
            If optファイル形式_固定長.Checked Then
                If opt改行_あり.Checked Then
                    objホストデータ = New Cテキスト固定長改行あり()
                Else
                    objホストデータ = New Cテキスト固定長改行なし()
                    ' Only fixed-length files without line breaks need a line length. 取込設定入力チェック
                    ' requires it in that case, and Validating allows digits only.
                    objホストデータ.一行文字数 = CInt(txt文字数.Text)
                End If
                ' Both fixed-length readers get the per-field lengths from the manager; the CSV
                ' reader gets none.
                objホストデータ.項目別文字数 = mobj項目設定管理.項目長配列
            Else
                objホストデータ = New CテキストＣＳＶ()
            End If

            With objホストデータ
                blnチェック状況 = .Open(str取込データファイル名, Me.文字コード指定取得())

                If Not blnチェック状況 Then
                    strメッセージ = "ホストデータのオープンでエラーが発生しました。" & vbCrLf & .エラー内容
                    mobjログ.ログ出力(strメッセージ, False)
                Else
                    ' The viewer must exist before the loop, because the loop updates it on every
                    ' row.
                    Call 取込データ参照画面表示(mobj項目設定管理.項目名配列)
                    blnチェック状況 = テキスト読み込み実行(int取込開始行番号, int取込終了行番号, mobj項目設定管理, objホストデータ, obj選挙人台帳管理, strメッセージ)
                    .Close()

                    '取込データ参照画面を、データセットの作成終了状態にする
                    'ＤＢ登録処理前

                    If Not (blnチェック状況 AndAlso blnＤＢ登録 AndAlso chk台帳ＤＢ登録.Checked AndAlso Not Me.optデータ種別_異動.Checked()) Then
                        ' The viewer is marked finished here, unless new-data ledger registration
                        ' follows; in that case cmd取り込み_Click sets the DB-registration state and
                        ' then the finished state.
                        mfrm取込データ参照.状態 = frm取込データ参照.状態enum.処理終了
                    End If

                    ' Returns the viewer's collected error text through the ByRef argument.
                    strメッセージ_取り込みデータ = mfrm取込データ参照.エラーメッセージ()
                End If
            End With
        End If


        If obj選挙人台帳管理 IsNot Nothing Then
            With obj選挙人台帳管理
                ' A failure or a cancel rolls back everything written in this transaction,
                ' including the cleared temporary roll.
                If (Not blnチェック状況) OrElse (mbln取込中止) Then
                    bln戻り値 = .RollbackTrans()
                Else
                    blnチェック状況 = .CommitTrans()
                    If Not blnチェック状況 Then
                        strメッセージ = "トランザクションの終了でエラーが発生しました。" & vbCrLf & .エラー内容
                        mobjログ.ログ出力(strメッセージ, False)
                    End If
                End If
            End With
        End If

        Return blnチェック状況

    End Function

    ''' <summary>
    ''' 設定に基づいて、データ取込を行う
    ''' </summary>
    ''' <param name="int読み込み開始行番号"></param>
    ''' <param name="int読み込み終了行番号"></param>
    ''' <param name="obj項目設定管理">読み込み項目の設定</param>
    ''' <param name="objテキスト">読み込むオブジェクト。Open済であること</param>
    ''' <param name="obj選挙人台帳管理">台帳ＤＢへの登録を行うオブジェクト。</param>
    ''' <returns></returns>
    Private Function テキスト読み込み実行(ByVal int読み込み開始行番号 As Integer, _
                                    ByVal int読み込み終了行番号 As Integer, _
                                    ByVal obj項目設定管理 As Cホスト項目設定管理, _
                                    ByVal objテキスト As Cテキストベース, _
                                    ByVal obj選挙人台帳管理 As C選挙人台帳管理, _
                                    ByRef strメッセージ As String) As Boolean

        ' Reads one record per pass until the reader reports the end. Records before the start row
        ' are counted and shown but not identified or registered. The loop stops after the end
        ' row, after a cancel, after a fatal DB or log error, or, under strict settings, at the
        ' first row that cannot be registered.
        Dim blnチェック状況 As Boolean = True
        Dim blnデータ読み込み状態 As Boolean = True
        Dim blnデータ登録 As Boolean = False

        Dim blnデータ登録状態 As Boolean = True
        Dim blnテキスト終了 As Boolean = False

        Dim int読み込み行番号 As Integer = 0
        Dim int登録データ件数 As Integer = 0
        Dim int取込エラー件数 As Integer = 0
        Dim int取込有効件数 As Integer = 0

        Dim ast取込データ() As String = Nothing
        Dim ast取込エラー() As Cホスト項目設定管理.st取込エラー = Nothing

        Dim str新規登録区分 As String = ""
        Dim str読み込みエラー As String = ""
        Dim str読み込みメッセージ As String = ""

        Dim str処理時間 As String = ""
        Dim okDB更新 As Boolean

        ' A cancel left over from an earlier run would otherwise stop this loop after its first
        ' row.
        mbln取込中止 = False


        Call 処理時間(str処理時間, "読み込み開始")

        Do While Not blnテキスト終了

            With objテキスト
                ' A failed read is logged with its 1-based line number, which is the counter plus
                ' one because it has not been incremented yet. The loop goes on and treats that
                ' record as invalid.
                If Not .Read(ast取込データ, blnテキスト終了) Then
                    ' ログへのエラー出力
                    blnデータ読み込み状態 = False
                    str読み込みメッセージ = "ホストデータの読み込みでエラーが発生しました。"
                    str読み込みメッセージ &= vbCrLf & "  読み込み行番号：" & (int読み込み行番号 + 1).ToString()
                    str読み込みメッセージ &= vbCrLf & "  " & .エラー内容
                    mobjログ.ログ出力(str読み込みメッセージ, False)
                    str読み込みエラー = "読み込みエラーとなったデータがあります。エラー内容をログで確認してください。"
                Else
                    blnデータ読み込み状態 = True
                End If
            End With

            If Not blnテキスト終了 Then
                int読み込み行番号 = int読み込み行番号 + 1
                Call mfrm取込データ参照.読み込み件数表示(int読み込み行番号)

                ' Time stamps are written at rows 1, 1001, 2001 and so on.
                If int読み込み行番号 Mod 1000 = 1 Then
                    Call 処理時間(str処理時間, int読み込み行番号.ToString() & " 行目読み込み開始")
                End If

                If int読み込み行番号 >= int読み込み開始行番号 Then
                    Dim blnテキスト有効 As Boolean = True
                    If Not blnデータ読み込み状態 Then
                        blnテキスト有効 = False
                        blnデータ登録 = False
                    Else
                        ' Returns whether the row can be registered, fills the row's errors and
                        ' sets whether the text itself is valid.
                        blnデータ登録 = obj項目設定管理.取込データ識別(ast取込データ, ast取込エラー, blnテキスト有効)
                    End If

                    If Not obj選挙人台帳管理 Is Nothing Then
                        '台帳ＤＢに登録する第一段階
                        If blnデータ登録 OrElse (blnテキスト有効 AndAlso gobjIni情報.Import_Compulsory = "2") Then
                            With obj選挙人台帳管理
                                okDB更新 = False
                                blnデータ登録状態 = .選挙人台帳登録(obj項目設定管理.ＤＢ登録データ, Me.optデータ種別_異動.Checked(), okDB更新)
                                If Not blnデータ登録状態 Then
                                    ' When okDB更新 is True, the failure is a row-level rejection:
                                    ' the row counts as an error, its reason is appended and
                                    ' logged, and the loop goes on unless the log write fails. Any
                                    ' other failure ends the loop as a DB error.
                                    If okDB更新 Then
                                        blnデータ登録状態 = True
                                        blnテキスト有効 = False
                                        blnデータ登録 = False
                                        strメッセージ &= .エラー内容 & vbCrLf
                                        If mobjログ.ログ出力(.エラー内容, True) = False Then
                                            'データ取り込み失敗
                                            blnチェック状況 = False
                                            Exit Do
                                        End If
                                    Else
                                        'データ取り込み失敗
                                        blnデータ登録状態 = False
                                        strメッセージ &= "ホストデータのＤＢ登録でエラーが発生しました。" & vbCrLf & .エラー内容
                                        mobjログ.ログ出力(strメッセージ, False)
                                        blnチェック状況 = False
                                        Exit Do
                                    End If
                                End If

                            End With
                        End If
                    End If

                    ' Registered rows increase one count. Other rows increase the error count, and
                    ' the valid-text error count as well when their text was valid.
                    If blnデータ登録 Then
                        int登録データ件数 = int登録データ件数 + 1
                        If chk正常データ表示.Checked Then
                            Call mfrm取込データ参照.取込データ表示(True, blnテキスト有効, int読み込み行番号, ast取込データ, ast取込エラー, str新規登録区分)
                        End If
                    Else
                        int取込エラー件数 = int取込エラー件数 + 1
                        If blnテキスト有効 Then
                            int取込有効件数 = int取込有効件数 + 1
                        End If

                        ' Records that failed to read are counted but not shown in the viewer.
                        If blnデータ読み込み状態 Then
                            Call mfrm取込データ参照.取込データ表示(chk異常データ表示.Checked, blnテキスト有効, int読み込み行番号, ast取込データ, ast取込エラー, str新規登録区分)
                        End If

                    End If

                    Call mfrm取込データ参照.エラー件数表示(int登録データ件数, int取込エラー件数, int取込有効件数)

                    ' When Import_Compulsory is neither "1" nor "2", the first row that cannot be
                    ' registered ends the whole run as a failure.
                    If (Not blnデータ登録) Then
                        If gobjIni情報.Import_Compulsory <> "2" _
                            AndAlso gobjIni情報.Import_Compulsory <> "1" Then
                            'データ登録せずに１件でも処理失敗した場合
                            blnチェック状況 = False
                            Exit Do
                        End If
                    End If
                End If

                '読み込み終了行
                If int読み込み終了行番号 = int読み込み行番号 Then
                    '読み込み終了
                    Exit Do
                End If
            End If

            ' The cancel flag is checked after each whole row, so a cancel takes effect once the
            ' current row is done.
            If mbln取込中止 Then
                Exit Do
            End If

            ' Any non-empty str新規登録区分 ends the loop as a failure. In this method it is only passed
            ' to 取込データ表示.
            If str新規登録区分 <> "" Then
                blnチェック状況 = False
                Exit Do
            End If
        Loop

        Call 処理時間(str処理時間, "読み込み処理終了")
        mobjログ.単純ログ出力(str処理時間)

        ' The read-error notice, if any, is placed before the DB messages.
        If strメッセージ.Length = 0 Then
            strメッセージ = str読み込みエラー
        Else
            strメッセージ = str読み込みエラー & vbCrLf & strメッセージ
        End If

        Return blnチェック状況


    End Function

    ''' <summary>
    ''' Adds one timestamped line per call, so the log receives the whole timeline at once.
    ''' </summary>
    Private Sub 処理時間(ByRef str処理時間 As String, ByVal str処理 As String)
        str処理時間 &= Now.ToString() & " " & str処理 & vbCrLf
    End Sub

    ''' <summary>
    ''' Uses the same order of precedence as 取込設定登録, so Shift-JIS applies when none of the other
    ''' three options is checked.
    ''' </summary>
    Private Function 文字コード指定取得() As Cテキストベース.EncodingEnum

        If opt文字コード_Uni.Checked Then
            Return Cテキストベース.EncodingEnum.Unicode
        ElseIf opt文字コード_UniBE.Checked Then
            Return Cテキストベース.EncodingEnum.UnicodeBigEndian
        ElseIf opt文字コード_UTF.Checked Then
            Return Cテキストベース.EncodingEnum.UTF8
        Else
            Return Cテキストベース.EncodingEnum.ShiftJis
        End If

    End Function


    ''' <summary>
    ''' The viewer shares the log, gets the field names and is owned by this form. This form is then
    ''' moved up by its own height so it is off screen until the viewer is disposed.
    ''' </summary>
    Private Sub 取込データ参照画面表示(ByVal str項目名配列() As String)
        mfrm取込データ参照 = New frm取込データ参照()
        With mfrm取込データ参照
            .mobjログ = Me.mobjログ
            .項目名データ = str項目名配列
            .状態 = frm取込データ参照.状態enum.取り込みデータ表示
            .Owner = Me
            .Show()
        End With

        mintMeTop = Me.Top
        Me.Top = Me.Height * -1
        Application.DoEvents()

    End Sub

    Private Sub mfrm取込データ参照_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfrm取込データ参照.Disposed
        Me.Top = mintMeTop
        mfrm取込データ参照 = Nothing
    End Sub

    ''' <summary>
    ''' Sorting changes row order, which is harmless because each check records the current row
    ''' index again.
    ''' </summary>
    Private Sub lbl先頭でソート_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl先頭でソート.Click
        elt設定.Sort(New GrapeCity.Win.ElTabelle.SortItem() _
                {New GrapeCity.Win.ElTabelle.SortItem(col.先頭, False, GrapeCity.Win.ElTabelle.SortOrder.Ascending)})

    End Sub

    '取込中止処理
    Private Sub mfrm取込データ参照_取込中止() Handles mfrm取込データ参照.取込中止
        ' Only raises the flag; the read loop and the commit or rollback step act on it.
        mbln取込中止 = True
    End Sub

    ''' <summary>
    ''' Switching the data kind reloads the grid with that kind's layout, dropping unsaved edits.
    ''' The Visible test skips the events raised while the form loads. 異動 forces both options on and
    ''' locks them; 新規 unlocks them and applies the roll-data rule again.
    ''' </summary>
    Private Sub optデータ種別_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optデータ種別_異動.CheckedChanged, _
                                                                                                                                                                                    optデータ種別_新規.CheckedChanged
        Dim blnチェック状況 As Boolean
        Dim RadioButton選択データ種別 As RadioButton
        Dim strメッセージ As String = ""

        'CheckedChangedは同一のイベント操作で複数回実行されるので、Checkedがtrueの場合のみ処理
        RadioButton選択データ種別 = CType(sender, RadioButton)
        If Me.Visible AndAlso RadioButton選択データ種別.Checked Then

            '取込項目設定データの表示
            blnチェック状況 = 取込項目設定表示(optデータ種別_新規.Checked(), strメッセージ)
            If Not blnチェック状況 Then
                メッセージ表示_エラー(strメッセージ, "")
            End If

            If optデータ種別_異動.Checked() Then
                With chkテキスト取込
                    .Checked = True
                    .Enabled = False
                End With
                With chk台帳ＤＢ登録
                    .Checked = True
                    .Enabled = False
                End With
            Else
                With chkテキスト取込
                    .Enabled = True
                End With
                With chk台帳ＤＢ登録
                    .Enabled = True
                End With

                Call 画面状態設定(Not mbln名簿閲覧ＤＢ内名簿データあり)
            End If

        End If

    End Sub
End Class
