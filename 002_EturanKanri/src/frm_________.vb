' Shows, for a chosen date range, each viewing application with its applicant, its viewers and the
' record pages each viewer opened, in a merged grid. When the form is shown it reads the log
' folder from the detail settings. If an application date was preset, it then fills the date boxes
' and runs the display at once. The display queries C閲覧ログ管理 for applications and viewers. For each
' viewer it reads a Shift-JIS CSV detail log whose name is built from the application date,
' application serial and viewing serial. That log adds one grid row per viewed page.
Option Strict On
Option Explicit On

Imports GrapeCity.Win.ElTabelle


Public Class frm使用者閲覧詳細ログ
    Inherits frmベース
#Region "公開プロパティ宣言"
    ''' <summary>
    ''' When this is non-empty, Shown fills the date boxes and runs the display itself, and 閲覧ログ表示
    ''' leaves 処理モード unchanged; it is also passed to the log search.
    ''' </summary>
    Friend 表示対象申請日 As String = "" '一覧の指定行表示対象となる行の申請日
    Friend 表示対象申請連番 As String = "" '一覧の指定行表示対象となる行の申請連番

    ''' <summary>
    ''' Used only in Shown, and only when 表示対象申請日 is set, to prefill the date boxes through
    ''' C日付.和暦変換.
    ''' </summary>
    Friend 表示対象閲覧日開始 As String = "" '一覧の指定行表示範囲開始
    Friend 表示対象閲覧日終了 As String = "" '一覧の指定行表示範囲終了
#End Region

#Region "内部プロパティ宣言"
    ''' <summary>
    ''' Set in Shown from the detail settings and used as the folder part of each detail log path;
    ''' it stays "" if that lookup fails.
    ''' </summary>
    Private mstrログファイル出力先 As String = ""

    'データ制御
    Private mobj閲覧ログ管理 As New C閲覧ログ管理
#End Region

#Region "ネストイベント宣言"
#End Region

#Region "画面一覧用構造体宣言"
    ''' <summary>
    ''' 閲覧詳細ログ
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure st詳細ログ
        ''' <summary>
        ''' Filled from CSV columns 3 to 9 in order by テキスト読み込み実行; only the time, district, volume,
        ''' page and line fields reach the grid.
        ''' </summary>
        Friend 閲覧日 As String
        Friend 閲覧開始時刻 As String
        Friend 台帳番号 As String
        Friend 投票区コード As String
        Friend 簿冊番号 As String
        Friend 頁番号 As String
        Friend 行番号 As String
    End Structure

    ''' <summary>
    ''' 一覧列定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum col
        閲覧日
        閲覧申出者
        閲覧者
        閲覧時刻
        区簿冊頁
        行
    End Enum

#End Region

    ''' <summary>
    ''' Sets 一覧１行高さ to 40 before the initial settings run; the grid code later halves it, giving 20
    ''' per row, wherever an entry spans several rows.
    ''' </summary>
    Friend Sub New()
        InitializeComponent()
    End Sub

#Region "コントロールイベント"
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub frm使用者閲覧詳細ログ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.一覧１行高さ = 40
        '処理中カーソル（砂時計）
        Me.Cursor = Cursors.WaitCursor

        '各種設定の取得
        Call 画面初期設定()

        '処理中カーソル解除
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The log folder is fetched here rather than in Load. If that fails, an error is shown and no
    ''' automatic display takes place.
    ''' </summary>
    Private Sub frm使用者閲覧詳細ログ_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim blnret As Boolean = False
        Dim strmsg As String = ""

        '処理中カーソル（砂時計）
        Me.Cursor = Cursors.WaitCursor

        blnret = ログファイル出力先取得(mstrログファイル出力先, strmsg)

        '処理中カーソル解除
        Me.Cursor = Cursors.Default

        If blnret = False Then
            メッセージ表示_エラー(strmsg, "")
            Exit Sub
        End If

        If Me.表示対象申請日.Length <> 0 Then
            Me.txt日付開始.Text = C日付.和暦変換(Me.表示対象閲覧日開始, "")
            Me.txt日付終了.Text = C日付.和暦変換(Me.表示対象閲覧日終了, "")
            ' The button is disabled while the automatic display runs, then enabled again whether
            ' or not that display found data.
            Me.cmdログ表示.Enabled = False

            Call cmdログ表示_Click(Nothing, Nothing)
        End If

        Me.cmdログ表示.Enabled = True

    End Sub

    ''' <summary>
    ''' インスタンス作成時の初期化を行います
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 画面初期設定()

        ' Defaults the range to the first day of the current month through today, both in Japanese
        ' era format.
        Me.txt日付開始.Text = C日付.和暦変換(Today.ToString("yyyy/MM/") & "01", "gy年M月d日")
        Me.txt日付終了.Text = C日付.和暦変換(Today, "gy年M月d日")

        Me.一覧クリア(Me.eltログ, 0, -1)
    End Sub

    ''' <summary>
    ''' Maps the sign of the returned count to a message. Below zero is a query error and zero is no
    ''' data. A positive count still warns if any detail log failed to load, since those errors are
    ''' collected in strmsg.
    ''' </summary>
    Private Sub cmdログ表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdログ表示.Click
        Dim intret As Integer
        Dim strmsg As String
        Dim str閲覧開始日 As String = ""
        Dim str閲覧終了日 As String = ""

        strmsg = ""
        str閲覧終了日 = ""
        strmsg = 入力チェック(str閲覧開始日, str閲覧終了日)
        If strmsg <> "" Then
            メッセージ表示_警告(strmsg, "")
            Exit Sub
        End If

        '処理中カーソル（砂時計）
        Me.Cursor = Cursors.WaitCursor

        intret = 閲覧ログ表示(str閲覧開始日, str閲覧終了日, strmsg)

        '処理中カーソル解除
        Me.Cursor = Cursors.Default

        Select Case Math.Sign(intret)
            Case -1
                'エラーの場合
                メッセージ表示_エラー(strmsg, "")
            Case 0
                '該当データなし
                メッセージ表示_情報(strmsg, "")
            Case 1
                '処理に失敗している場合
                If strmsg.Length <> 0 Then
                    メッセージ表示_警告(strmsg, "")
                End If
        End Select

    End Sub
#End Region

#Region "内部メソッド"
    ''' <summary>
    ''' 入力チェックを行います
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 入力チェック(ByRef str閲覧日開始 As String, ByRef str閲覧日終了 As String) As String
        Dim strmsg As String = ""
        Dim str一時 As String

        With Me.txt日付開始
            str閲覧日開始 = .Text.Trim
            If str閲覧日開始.Length <> 0 Then
                If IsDate(str閲覧日開始) = False Then
                    strmsg = "正しい日付を入力してください。"
                    .Focus()
                End If
            End If
        End With
        If strmsg = "" Then
            With Me.txt日付終了
                str閲覧日終了 = .Text.Trim
                If str閲覧日終了.Length <> 0 Then
                    If IsDate(str閲覧日終了) = False Then
                        strmsg = "正しい日付を入力してください。"
                        .Focus()
                    End If
                End If
            End With
        End If

        If str閲覧日開始.Length = 0 And _
            str閲覧日終了.Length = 0 Then
            ' This check runs even after a format error, so the blank-range message replaces any
            ' earlier one.
            strmsg = "閲覧する日付範囲を入力してください。"
            Me.txt日付開始.Focus()
        End If

        If strmsg = "" And _
            str閲覧日開始 <> "" And str閲覧日終了 <> "" Then
            If CDate(str閲覧日開始) > CDate(str閲覧日終了) Then
                '大小チェック逆転時処理
                str一時 = str閲覧日開始
                str閲覧日開始 = str閲覧日終了
                str閲覧日終了 = str一時
            End If
        End If

        Return strmsg
    End Function

    ''' <summary>
    ''' 閲覧ログ表示
    ''' </summary>
    ''' <param name="str閲覧日開始"></param>
    ''' <param name="str閲覧日終了"></param>
    ''' <param name="strメッセージ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 閲覧ログ表示(ByVal str閲覧日開始 As String, ByVal str閲覧日終了 As String, ByRef strメッセージ As String) As Integer
        ' The -1 start is what the caller reads as an error when the search fails.
        Dim lngログデータ件数 As Integer = -1
        ' Starts at -1 so the first application's increment lands on row 0.
        Dim int行 As Integer = -1
        Dim lng増加行数 As Integer = 0
        Dim strerror As String = ""

        Me.一覧クリア(Me.eltログ, 0, -1)

        With mobj閲覧ログ管理
            If Me.表示対象申請日 = "" Then
                .処理モード = C閲覧ログ管理.処理モードenum.閲覧詳細ログ
            End If

            If .閲覧ログ検索(str閲覧日開始, str閲覧日終了, 表示対象申請日, 表示対象申請連番) = False Then
                strメッセージ = "閲覧ログ情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
                GoTo end_p

            Else
                'データ該当件数を取得
                lngログデータ件数 = .閲覧ログ件数

                If lngログデータ件数 = 0 Then
                    strメッセージ = "入力された日付範囲の閲覧ログは登録されていません。"
                    GoTo end_p
                End If

            End If

            ' Redraw is turned off only after both early exits, so it is restored solely on the
            ' path that fills rows.
            Me.eltログ.Redraw = False

            strメッセージ = ""
            'メイン処理(閲覧ログ数分処理する)
            For inti As Integer = 0 To .閲覧ログ件数 - 1
                Me.eltログ.MaxRows += 1
                With .Item(inti)
                    int行 += 1
                    lng増加行数 += 1
                    '行見出し設定（申請情報）
                    Me.eltログ.RowHeaders(int行).Value = CDate(.申請日).ToString("yyyyMMdd") & vbCrLf & .申請連番
                    '行見出しに申請者の情報を設定
                    Me.eltログ(col.閲覧申出者, int行).Value = .申出者氏名 & vbCrLf & .申出者住所
                    Dim int結合開始行 As Integer = int行
                    Dim strtmp申請日 As String = .申請日
                    Dim strtmp申請連番 As String = .申請連番
                    ' The first viewer reuses the application's row; each later viewer adds one.
                    For intlp As Integer = 0 To .閲覧者情報.GetUpperBound(0)
                        '一覧に行追加
                        If intlp >= 1 Then
                            Me.eltログ.MaxRows += 1
                            int行 += 1
                        End If
                        '行の見出しを閲覧日で埋める
                        Dim struct閲覧一覧 As st詳細ログ() = Nothing
                        Dim strログファイル As String
                        '詳細ログファイル名を作成する
                        strログファイル = mstrログファイル出力先 & "\" & C日付.日付変換(strtmp申請日, "yyyy/MM/dd", "yyyyMMdd") & "_" & _
                            CInt(strtmp申請連番).ToString("000") & "_" & _
                            CInt(.閲覧者情報(intlp).閲覧連番).ToString("000") & ".log"
                        'データ読み込み
                        If テキスト読み込み実行(strログファイル, struct閲覧一覧, strerror) = False Then
                            strメッセージ &= strerror & vbCrLf
                        End If

                        Dim str閲覧日 As String = .閲覧者情報(intlp).閲覧日
                        Me.eltログ(col.閲覧日, int行).Value = C日付.和暦変換(str閲覧日, "")
                        Me.eltログ(col.閲覧者, int行).Value = .閲覧者情報(intlp).閲覧者氏名
                        Dim inttmp行 As Integer = int行
                        Dim inttmp閲覧一覧行 As Integer = int行
                        ' The first page entry uses the viewer's current row. Each further entry
                        ' adds a row, halves its height and the row above it, and merges the
                        ' viewing date and viewer cells from inttmp行 down. With three entries
                        ' starting at row r, rows r to r+2 are used and merged.
                        For intコマ As Integer = 0 To struct閲覧一覧.GetUpperBound(0)
                            If inttmp閲覧一覧行 > int行 Then
                                int行 = inttmp閲覧一覧行
                                '詳細ログのコマ数だけ行を追加
                                Me.eltログ.MaxRows += 1
                                With Me.eltログ
                                    .Rows(int行 - 1).Height = CInt(Me.一覧１行高さ / 2)
                                    .Rows(int行).Height = CInt(Me.一覧１行高さ / 2)
                                    .Merge(New GrapeCity.Win.ElTabelle.Range(col.閲覧日, inttmp行, col.閲覧日, int行))
                                    .Merge(New GrapeCity.Win.ElTabelle.Range(col.閲覧者, inttmp行, col.閲覧者, int行))
                                End With
                            End If

                            Me.eltログ(col.閲覧時刻, inttmp閲覧一覧行).Value = struct閲覧一覧(intコマ).閲覧開始時刻
                            Me.eltログ(col.区簿冊頁, inttmp閲覧一覧行).Value = struct閲覧一覧(intコマ).投票区コード & _
                                                                    "-" & struct閲覧一覧(intコマ).簿冊番号 & _
                                                                    "-" & struct閲覧一覧(intコマ).頁番号
                            Me.eltログ(col.行, inttmp閲覧一覧行).Value = struct閲覧一覧(intコマ).行番号
                            inttmp閲覧一覧行 += 1
                        Next
                    Next

                    ' Only applications spanning more than one row get their header and applicant
                    ' cells merged and every row of the span set to half height.
                    If int結合開始行 <> int行 Then

                        'データ件数分だけ値をまとめる
                        With Me.eltログ
                            .RowHeaders.Merge(New GrapeCity.Win.ElTabelle.Range(0, int結合開始行, 0, int行))
                            For inta As Integer = int結合開始行 To int行
                                .Rows(inta).Height = CInt(Me.一覧１行高さ / 2)
                            Next

                            '同一データ内の閲覧申出者をマージする
                            .Merge(New GrapeCity.Win.ElTabelle.Range(col.閲覧申出者, int結合開始行, col.閲覧申出者, int行))
                        End With

                    End If

                End With
            Next

            '「処理解除」を行う
            With Me.eltログ
                ' Puts focus at the top row's applicant cell before drawing resumes.
                .ActivePosition = New GrapeCity.Win.ElTabelle.Position(col.閲覧申出者, 0)
                .Redraw = True
            End With
        End With

end_p:
        Return lngログデータ件数
    End Function

    ''' <summary>
    ''' カレンダーボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click
        Dim dt日 As DateTime
        Dim objカレンダー As New frmカレンダー
        Dim txt対象 As TextBox

        '押されたボタンに応じて値を返す先を切り替え
        If CType(sender, Button).Name = Me.cmdカレンダー開始.Name Then
            txt対象 = Me.txt日付開始
        Else
            txt対象 = Me.txt日付終了
        End If
        With objカレンダー
            If C日付.TryParse(txt対象.Text, dt日) Then
                .選択日付 = dt日
            End If
            '画面を開く
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                '戻り値を利用
                txt対象.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        objカレンダー.Dispose()

    End Sub

#Region "実行メソッド　-----------------------------------------------------------------------"

    ''' <summary>
    ''' 詳細設定情報よりログファイル出力先を取得する
    ''' </summary>
    ''' <param name="strログファイル出力先"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ログファイル出力先取得(ByRef strログファイル出力先 As String, ByRef strメッセージ As String) As Boolean
        Dim blnret As Boolean
        Dim obj詳細設定管理 As New C詳細設定管理

        blnret = False

        With obj詳細設定管理
            If .詳細設定検索() = False Then
                strメッセージ = "詳細設定情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)

                Exit Function
            End If
            strログファイル出力先 = .ログファイル出力先

            '詳細設定にログファイル出力先が未設定の場合、処理しない
            If strログファイル出力先.Length = 0 Then
                strメッセージ = "詳細設定情報にログファイル出力先が設定されていません。"
                Exit Function
            End If

            blnret = True
        End With

        Return blnret
    End Function

    ''' <summary>
    ''' テキスト読込実行
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function テキスト読み込み実行(ByVal strログファイル As String, ByRef obj詳細ログ() As st詳細ログ, ByRef strメッセージ As String) As Boolean
        Dim blnret As Boolean = False
        Dim blnEOF As Boolean

        Dim intカウンタ As Integer = -1
        Dim obj読込ログ As CテキストＣＳＶ = Nothing
        Dim strデータ() As String = Nothing

        ReDim obj詳細ログ(-1)

        obj読込ログ = New CテキストＣＳＶ
        With obj読込ログ
            '排他モードをFalseにしてファイルオープン
            blnret = .Open(strログファイル, Cテキストベース.EncodingEnum.ShiftJis)
            If blnret = False Then
                strメッセージ = "閲覧詳細ログファイルのオープンでエラーが発生しました。" & vbCrLf & _
                    .エラー内容
                Exit Function
            End If

            If blnret = True Then
                '読込ログファイル内容を構造体に設定
                Do Until blnEOF
                    ' Read supplies one CSV record and sets blnEOF once no record is left; the
                    ' record is ignored when EOF is reported.
                    blnret = .Read(strデータ, blnEOF)
                    '項目(行番号まで)の足りないレコードは読めないレコードとする
                    If blnret = True AndAlso blnEOF = False AndAlso strデータ.Length < 10 Then
                        .エラー内容 = "項目が足りません。(" & strログファイル & ")"
                        blnret = False
                    End If
                    If blnret = False Then
                        strメッセージ = "閲覧詳細ログファイルの読み込みでエラーが発生しました。" & vbCrLf & _
                            .エラー内容
                        Exit Do
                    End If

                    If blnEOF = False Then
                        intカウンタ += 1
                        ReDim Preserve obj詳細ログ(intカウンタ)

                        With obj詳細ログ(intカウンタ)

                            '閲覧日
                            .閲覧日 = strデータ(3)
                            '閲覧開始時刻
                            .閲覧開始時刻 = C日付.日付変換(strデータ(4), "HHmmss", "HH:mm:ss")
                            '台帳番号
                            .台帳番号 = strデータ(5)
                            '投票区コード
                            .投票区コード = strデータ(6)
                            '簿冊番号
                            .簿冊番号 = strデータ(7)
                            '頁番号
                            .頁番号 = strデータ(8)
                            '行番号
                            .行番号 = strデータ(9)

                        End With
                    End If
                Loop
            End If

            ' Close is reached after the loop ends at EOF or on a read error, but not when Open
            ' fails, because that path exits the function earlier.
            .Close()
        End With


        Return blnret
    End Function
#End Region

#End Region

End Class
