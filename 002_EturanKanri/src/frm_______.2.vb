' Shows the browse log entries for a date range in an ElTabelle grid and opens report and detail
' forms for them. The load handler fills the date boxes, and the display button validates the
' range, has the shared C閲覧ログ管理 instance search, and spreads each record over one or more grid
' rows. The report buttons hand that same instance, still holding the last search result, to the
' output form. They and the detail button are enabled only after a search that returned at least
' one record.
Imports GrapeCity.Win.ElTabelle

Partial Class frm使用者閲覧ログ
    Inherits frmベース

#Region "□■□属性□■□"
    ''' <summary>
    ''' Holds the latest search result. The grid fill reads it, and both report buttons pass this
    ''' instance on, so a new search changes what they print.
    ''' </summary>
    Private mobj閲覧ログ管理 As New C閲覧ログ管理   ' 閲覧ログ管理クラス
#End Region

#Region "---------------------------- 初期処理 ----------------------------"
    ' -----------------------------------------------------------------------
    '
    ' クラス Ｉ Ｄ ==> C0703
    '
    ' -----------------------------------------------------------------------
    ' 
    '      機能      画面(frm使用者閲覧ログ.vb)のデザイン
    '                定義する属性・メソッドのインターフェース定義書
    ' 
    ' -----------------------------------------------------------------------

#Region " 閲覧ログ検索結果一覧表 列定義"
    ''' <summary>
    ''' 閲覧ログ検索結果一覧表 列定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum col
        非表示_申請連番
        非表示_申請日
        閲覧日
        閲覧申出者
        閲覧代表者
        閲覧目的
        閲覧範囲
        閲覧範囲詳細
        閲覧時間
        閲覧者氏名
        閲覧者住所
    End Enum
#End Region

    Friend Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 戻る
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Close()
    End Sub

    ''' <summary>
    ''' 画面ロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm使用者閲覧ログ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        一覧１行高さ = 51
        ' The wait cursor covers the date setup and grid clearing and is reset once they are done.
        Me.Cursor = Cursors.WaitCursor
        画面初期設定()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' 画面初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 画面初期設定()
        ' 表示範囲の設定
        txt日付開始.Text = C日付.和暦変換(Today.ToString("yyyy/MM/") & "01", "gy年M月d日")
        ' The default range runs from the first day of the current month to today, for example the
        ' 1st through the 20th when today is the 20th.
        txt日付終了.Text = C日付.和暦変換(Today, "gy年M月d日")

        ' 一覧のクリア
        一覧クリア(eltログ, 0, -1)
    End Sub

#End Region

    ''' <summary>
    ''' ログ表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdログ表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
               Handles cmdログ表示.Click
        Dim intRtn As Integer               ' ===> 戻り値 (検索件数・異常発生時：-1、該当なし：0）
        Dim strErrMsg As String = ""        ' ==> メッセージ文字列

        Dim str閲覧日開始 As String = ""        ' 閲覧日（開始）
        Dim str閲覧日終了 As String = ""        ' 閲覧日（終了）

        ' The buttons are disabled before validation, so a failed check or an empty or failed
        ' search leaves them off, and the report and detail forms never work from an older result.
        cmd帳票出力.Enabled = False
        cmd名簿閲覧状況出力.Enabled = False
        cmd詳細ログ表示.Enabled = False


        ' データ入力チェック
        strErrMsg = 入力チェック(str閲覧日開始, str閲覧日終了)
        If strErrMsg <> "" Then
            ' エラーがある場合、エラーメッセージを表示し中止
            メッセージ表示_警告(strErrMsg, "")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' 閲覧ログの検索・一覧表示
        intRtn = 閲覧ログ表示(str閲覧日開始, str閲覧日終了, strErrMsg)

        Me.Cursor = Cursors.Default

        ' 戻り値のチェック
        Select Case intRtn
            ' A negative value means 閲覧ログ表示 failed. 0 and positive counts are records, not grid
            ' rows. strErrMsg here holds the message filled in by 閲覧ログ表示.
            Case Is < 0
                ' （検索エラーの場合）
                メッセージ表示_エラー(strErrMsg, "")

            Case 0
                ' （該当するデータが無い場合）
                メッセージ表示_情報(strErrMsg, "")

            Case Is > 0
                ' （該当するデータが有る場合）
                ' 帳票出力可
                cmd帳票出力.Enabled = True
                cmd名簿閲覧状況出力.Enabled = True
                cmd詳細ログ表示.Enabled = True
        End Select
    End Sub

#Region "  入力チェック"
    ''' <summary>
    ''' データ入力チェック
    ''' </summary>
    ''' <param name="str閲覧日開始"></param>
    ''' <param name="str閲覧日終了"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 入力チェック(ByRef str閲覧日開始 As String, _
                                     ByRef str閲覧日終了 As String) _
                                     As String
        Dim strErrMsg As String = ""        ' エラーメッセージ
        Dim buf As String

        ' --- 画面項目のチェック ---
        ' 閲覧日（開始）のチェック
        With txt日付開始
            ' The trimmed texts go back to the caller through ByRef. If the start date is invalid,
            ' the end box is never read and str閲覧日終了 stays empty.
            str閲覧日開始 = .Text.Trim()
            ' 正しい日付かをチェック
            If str閲覧日開始.Length <> 0 AndAlso Not IsDate(str閲覧日開始) Then
                strErrMsg = "正しい日付を入力してください。"
                .Focus()
            End If
        End With

        ' 閲覧日（終了）のチェック
        If strErrMsg = "" Then
            With txt日付終了
                str閲覧日終了 = .Text.Trim()
                ' 正しい日付かをチェック
                If str閲覧日終了.Length <> 0 AndAlso Not IsDate(str閲覧日終了) Then
                    strErrMsg = "正しい日付を入力してください。"
                    .Focus()
                End If
            End With
        End If

        '※以下、エラーの状態でも続行する
        If str閲覧日開始.Length = 0 And str閲覧日終了.Length = 0 Then
            ' This check runs even after an earlier error and overwrites its message. One empty
            ' side is allowed and is passed on as an empty string.
            strErrMsg = "閲覧する日付範囲を入力してください。"
            txt日付開始.Focus()
        End If

        '日付範囲の入力の時、開始日>終了日の場合は対調
        If strErrMsg = "" And _
                str閲覧日開始 <> "" And str閲覧日終了 <> "" AndAlso _
                CDate(str閲覧日開始) > CDate(str閲覧日終了) Then
            ' And and AndAlso are evaluated left to right here, so CDate runs only when there is
            ' no error and both dates are filled in and passed IsDate. A reversed range such as
            ' 10th to 1st becomes 1st to 10th.
            buf = str閲覧日開始
            str閲覧日開始 = str閲覧日終了
            str閲覧日終了 = buf
        End If

        入力チェック = strErrMsg
    End Function
#End Region

#Region "  閲覧ログ表示"
    ''' <summary>
    ''' 閲覧ログの検索・一覧表示
    ''' </summary>
    ''' <param name="str閲覧日開始"></param>
    ''' <param name="str閲覧日終了"></param>
    ''' <param name="strメッセージ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 閲覧ログ表示(ByVal str閲覧日開始 As String, _
                                     ByVal str閲覧日終了 As String, _
                                     ByRef strメッセージ As String) _
                                    As Integer

        ' One record takes rows i結合開始行 through i行. i行 always holds the last grid row written so
        ' far, and it starts at -1 on an empty grid.
        Dim i結合開始行 As Integer      ' 行マージ開始行
        Dim intRtn As Integer = -1
        Dim i As Integer

        Dim i行 As Integer = -1         ' 行インデックス
        Dim i開始行 As Integer = 0

        ' 一覧のクリア
        一覧クリア(eltログ, 0, -1)

        With mobj閲覧ログ管理
            ' 履歴情報の取得
            If Not .閲覧ログ検索(str閲覧日開始, str閲覧日終了, "", "") Then
                strメッセージ = "閲覧ログ情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
                ' Returns -1 with the manager's error text merged into the message.
                Return intRtn
            End If

            ' 取得データを変数に保持
            intRtn = .閲覧ログ件数

            ' 戻り値のチェック
            If intRtn = 0 Then
                ' 該当するデータ発生ない場合、戻る
                strメッセージ = "入力された日付範囲の閲覧ログは登録されていません。"
                Return intRtn
            End If

            ' 一覧の描画中断
            eltログ.Redraw = False

            For i = 0 To .閲覧ログ件数 - 1
                ' 行数を1行追加する
                eltログ.MaxRows += 1
                With mobj閲覧ログ管理(i)
                    i行 += 1
                    i開始行 += 1

                    ' The row header shows the application date as yyyyMMdd and the serial number
                    ' on a second line, for example "20240105" over "12".
                    eltログ.RowHeaders(i行).Value = CDate(.申請日).ToString("yyyyMMdd") & vbCrLf & .申請連番

                    eltログ(col.閲覧申出者, i行).Value = .申出者氏名 & vbCrLf & .申出者住所
                    eltログ(col.閲覧代表者, i行).Value = .責任者氏名 & vbCrLf & .責任者住所
                    eltログ(col.閲覧目的, i行).Value = .閲覧目的名 & IIf(.閲覧事項利用目的.Length <> 0, vbCrLf & " " & .閲覧事項利用目的, "").ToString
                    eltログ(col.閲覧範囲, i行).Value = .閲覧対象者範囲

                    ' 非表示項目
                    eltログ(col.非表示_申請連番, i行).Value = .申請連番
                    eltログ(col.非表示_申請日, i行).Value = .申請日

                    i結合開始行 = i行

                    Dim ixUbound As Integer = 0
                    ' GetUpperBound returns -1 for an empty array, so the loop is skipped and the
                    ' viewer columns stay blank. The first viewer uses the record's first row, and
                    ' each further viewer adds a row below it.
                    ixUbound = .閲覧者情報.GetUpperBound(0)
                    For j As Integer = 0 To ixUbound
                        If j >= 1 Then
                            ' 行数を1行追加する
                            eltログ.MaxRows += 1
                            i行 += 1
                            eltログ(col.非表示_申請連番, i行).Value = .申請連番
                            eltログ(col.非表示_申請日, i行).Value = .申請日
                        End If

                        With .閲覧者情報(j)
                            eltログ(col.閲覧日, i行).Value = C日付.和暦変換(.閲覧日, "gy年M月d日")
                            eltログ(col.閲覧時間, i行).Value = .ログイン時刻 & " ～ " & .ログアウト時刻
                            eltログ(col.閲覧者氏名, i行).Value = .閲覧者氏名
                            eltログ(col.閲覧者住所, i行).Value = .閲覧者住所

                        End With
                    Next

                    ' Range names start again at the group's first row and go one per row. Rows
                    ' are added only when there are more ranges than viewers. For example, 1
                    ' viewer and 2 ranges add a second row whose viewer columns stay blank.
                    Dim i開始行_閲覧範囲 As Integer = i結合開始行
                    ixUbound = .閲覧範囲情報.GetUpperBound(0)
                    For j As Integer = 0 To ixUbound
                        If i開始行_閲覧範囲 > i行 Then
                            ' This condition is true only one row past i行, so the new row lands
                            ' exactly at the row added to MaxRows.
                            i行 = i開始行_閲覧範囲
                            eltログ.MaxRows += 1
                            eltログ(col.非表示_申請連番, i開始行_閲覧範囲).Value = .申請連番
                            eltログ(col.非表示_申請日, i開始行_閲覧範囲).Value = .申請日

                        End If

                        With .閲覧範囲情報(j)
                            eltログ(col.閲覧範囲詳細, i開始行_閲覧範囲).Value = .閲覧範囲名

                        End With
                        i開始行_閲覧範囲 += 1
                    Next

                    '１件のレコードで閲覧者が２行の時、行結合行
                    If i結合開始行 <> i行 Then
                        With eltログ
                            .RowHeaders.Merge(New Range(0, i結合開始行, 0, i行))

                            ' 一覧の行高さ
                            Dim height As Integer
                            ' IIf evaluates both branches, and CInt rounds half to even. A group
                            ' of 2 rows gives 51/2=25.5, so 26 each. A group of 3 or more rows
                            ' gives 51/3+3=20 each.
                            height = CInt(IIf(i行 - i結合開始行 = 1, 一覧１行高さ / 2, 一覧１行高さ / 3 + 3))
                            For iR = i結合開始行 To i行
                                .Rows(iR).Height = height
                            Next

                            ' The four columns that describe the application as a whole are merged
                            ' across the group. The viewer and range columns stay one per row.
                            .Merge(New Range(col.閲覧申出者, i結合開始行, col.閲覧申出者, i行))
                            .Merge(New Range(col.閲覧代表者, i結合開始行, col.閲覧代表者, i行))
                            .Merge(New Range(col.閲覧目的, i結合開始行, col.閲覧目的, i行))
                            .Merge(New Range(col.閲覧範囲, i結合開始行, col.閲覧範囲, i行))

                        End With
                    End If
                End With
            Next

            ' セルポジション設定、描画再開
            With eltログ
                ' The cursor lands on the applicant cell of the first row.
                .ActivePosition = New Position(col.閲覧申出者, 0)
                .Redraw = True

            End With

        End With
        ' Returns the record count, not the number of grid rows.
        Return intRtn
    End Function
#End Region

    ''' <summary>
    ''' カレンダー表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                    Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click

        Dim objDate As DateTime
        Dim objCalendar As New frmカレンダー
        Dim txt As TextBox = Nothing
        ' One handler serves both calendar buttons. The button's Name decides which date box is
        ' read and written.
        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            txt = txt日付開始
        Else
            txt = txt日付終了
        End If

        With objCalendar
            ' 日付にデータが存在する場合
            If C日付.TryParse(txt.Text, objDate) = True Then
                .選択日付 = objDate
            End If
            If .ShowDialog() = DialogResult.OK Then
                ' データのある選択をした場合
                txt.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With

        ' The dialog form is disposed here because ShowDialog does not dispose it on close.
        objCalendar.Dispose()
    End Sub

    Private Sub cmd帳票出力_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd帳票出力.Click
        Dim frm As New frm公示用帳票出力
        With frm
            .帳票種類 = frm公示用帳票出力.帳票種類enum.公示用帳票
            ' The report form receives the same manager object, not a copy of the grid, so it sees
            ' the records of the last successful search.
            .obj閲覧ログ管理 = mobj閲覧ログ管理
            .ShowDialog()
        End With
        frm.Dispose()
    End Sub

    Private Sub cmd名簿閲覧状況_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd名簿閲覧状況出力.Click
        Dim frm As New frm公示用帳票出力
        With frm
            ' Same flow as the report button. Only the report type passed differs.
            .帳票種類 = frm公示用帳票出力.帳票種類enum.名簿閲覧状況一覧表
            .obj閲覧ログ管理 = mobj閲覧ログ管理
            .ShowDialog()
        End With
        frm.Dispose()
    End Sub

    Private Sub cmd詳細ログ表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd詳細ログ表示.Click
        ' Every row of a group carries the hidden 申請連番 and 申請日, so any selected row identifies
        ' its application. A blank key is treated as no selection.
        Dim strSelect申請連番 As String = eltログ(col.非表示_申請連番, eltログ.ActivePosition.Row).Text
        ' With no rows, or on a row whose hidden key is empty, the length check below stops the
        ' handler.
        Dim strSelect申請日 As String = eltログ(col.非表示_申請日, eltログ.ActivePosition.Row).Text
        If strSelect申請連番.Length = 0 Then
            メッセージ表示_情報("詳細ログを表示する閲覧ログを選択してください。", "")
            Exit Sub
        End If

        Dim frm As New frm使用者閲覧詳細ログ
        With frm
            .表示対象申請日 = strSelect申請日
            .表示対象申請連番 = strSelect申請連番
            ' The raw text of the date boxes is passed, not the swapped values from 入力チェック, and it
            ' may have been edited since the last search.
            .表示対象閲覧日開始 = txt日付開始.Text
            .表示対象閲覧日終了 = txt日付終了.Text
            .ShowDialog()
        End With
        frm.Dispose()
    End Sub
End Class
