' Exports browse-log details for a date range to an Excel workbook, and opens the report forms for
' the same range. On show, the form reads the detail-log folder from the detail settings. The log
' button then runs 入力チェック and Main閲覧ログ出力, which searches through the form-wide mobj閲覧ログ管理.
' OutputExcel reads the same object's results and joins each viewer with the lines of that
' viewer's own detail log file. The workbook is written to a temp file under the application
' folder, copied by SaveData to a path the user picks, and then deleted. The two report buttons
' fill a fresh log manager through 帳票出力事前準備 and hand it to frm公示用帳票出力, while the published-report
' button passes the raw date texts to frm_公表用帳表.
Imports iClassLibrary

''' <summary>
''' The sheet's columns come from the private col enum. Each member's value is its zero-based column
''' and its name, read back through GetColName, is the header text, so reordering or renaming a
''' member moves or relabels a column in the workbook.
''' </summary>
Public Class frm帳表出力
    Inherits frmベース

    '-----------------------------------------------
    ' 列挙体定義
    '-----------------------------------------------
    Private Enum col
        閲覧申請日          '0
        閲覧申請連番        '1
        閲覧連番            '2
        閲覧日              '3
        閲覧者              '4
        閲覧者住所          '5
        閲覧抄本登録日      '6
        閲覧者本人確認書類  '7
        閲覧者本人確認書類その他 '8
        ログイン時刻        '9
        ログアウト時刻      '10
        表示開始時刻        '11
        投票区              '12
        簿冊                '13
        頁                  '14
        行                  '15
        閲覧申出者          '16
        閲覧申出者住所      '17
        閲覧目的名          '18
        閲覧事項利用目的    '19
        閲覧対象範囲        '20
        調査研究の責任者    '21
        調査研究の責任者住所 '22
        閲覧者事項          '23
        閲覧申請備考        '24
    End Enum

    '-----------------------------------------------
    ' 構造体宣言
    '-----------------------------------------------
    Private Structure st詳細ログ
        ''' <summary>
        ''' Holds one line of a detail log file as text. 閲覧日 and 台帳番号 are filled by テキスト読み込み実行 but
        ''' not written to the sheet.
        ''' </summary>
        Friend 閲覧日 As String
        Friend 閲覧開始時刻 As String
        Friend 台帳番号 As String
        Friend 投票区コード As String
        Friend 簿冊番号 As String
        Friend 頁番号 As String
        Friend 行番号 As String
    End Structure

    '-----------------------------------------------
    ' メンバー変数定義
    '-----------------------------------------------
    Private mstrログファイル出力先 As String = ""
    ''' <summary>
    ''' Shared by Main閲覧ログ出力, which runs the search, and OutputExcel, which reads its results, so
    ''' the search must come first; the report buttons use their own instances instead.
    ''' </summary>
    Private mobj閲覧ログ管理 As New C閲覧ログ管理()

    '-----------------------------------------------
    ' 定数定義
    '-----------------------------------------------
    Private Const cTempFolder As String = "\PRTTEMP\"
    ''' <summary>
    ''' Also used as the suggested name in the save dialog. cTempFolder starts with a backslash
    ''' because My.Application.Info.DirectoryPath has no trailing separator.
    ''' </summary>
    Private Const cTempFile As String = "閲覧ログ.xlsx"

    '-----------------------------------------------
    ' 戻るボタンクリック
    '-----------------------------------------------
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    '-----------------------------------------------
    'フォームロード
    '-----------------------------------------------
    Private Sub frm帳表出力_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '画面初期設定
        画面初期設定()
        ' When the INI city code is "NGT", the two report buttons are hidden and the
        ' published-report button is shown; for any other value the designer's visibility is kept.
        If gobjIni情報.市情報 = "NGT" Then
            Me.cmd帳票出力.Visible = False
            Me.cmd名簿閲覧状況出力.Visible = False
            Me.btn_公表帳表.Visible = True
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub frm帳表出力_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim bln As Boolean = False
        Dim strメッセージ As String = ""

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'ログファイル出力先取得
        bln = ログファイル出力先取得(mstrログファイル出力先, strメッセージ)

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' The log button is enabled only after the folder is found, because OutputExcel builds
        ' every detail log path from mstrログファイル出力先; on failure it keeps whatever state the
        ' designer gave it.
        If bln = False Then
            メッセージ表示_エラー(strメッセージ, "")
            Exit Sub
        End If
        cmdログ出力.Enabled = True
    End Sub
    '-----------------------------------------------
    ' 画面初期設定
    '-----------------------------------------------
    Private Sub 画面初期設定()
        ' The default range runs from the first of the current month to today, both in era format;
        ' on the 20th of a month, for example, it covers days 1 to 20.
        txt日付開始.Text = C日付.和暦変換(Today.ToString("yyyy/MM/") & "01")
        txt日付終了.Text = C日付.和暦変換(Today)

    End Sub

    '-----------------------------------------------------
    ' ログファイル出力処理
    '-----------------------------------------------------
    Private Sub cmdログ出力_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdログ出力.Click

        Dim strメッセージ As String = ""
        Dim strTempFile As String = ""
        Dim lngRtn As Integer

        Dim str閲覧日開始 As String = ""
        Dim str閲覧日終了 As String = ""

        strTempFile = My.Application.Info.DirectoryPath + cTempFolder + cTempFile

        '入力チェック
        strメッセージ = 入力チェック(str閲覧日開始, str閲覧日終了)
        If strメッセージ <> "" Then
            メッセージ表示_警告(strメッセージ, "")
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Excel作成処理
        lngRtn = Main閲覧ログ出力(str閲覧日開始, str閲覧日終了, strメッセージ, strTempFile)

        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' A negative result means failure and zero means no records. A positive result is the
        ' number of log records found, and a non-empty message alongside it lists detail logs that
        ' could not be read, but the workbook is still offered for saving.
        Select Case lngRtn
            Case Is < 0
                '異常終了
                'メッセージ表示＆フォーカス移動
                メッセージ表示_エラー(strメッセージ, "")
            Case 0
                ' 対象データなし
                'メッセージ表示
                メッセージ表示_情報(strメッセージ, "")
            Case Is > 0
                'ワーニングあり
                If strメッセージ.Length <> 0 Then
                    メッセージ表示_警告(strメッセージ, "")
                End If
                'Excelデータ保存
                SaveData(strTempFile)
        End Select

        '作業ファイル削除
        Try
            ' Cleanup runs after every outcome, including a failed export or a cancelled save; Dir
            ' returns "" when the file is absent, so Kill is skipped then.
            If Dir(strTempFile, FileAttribute.Normal) <> "" Then
                Kill(strTempFile)
            End If
        Catch oExcept As Exception
            メッセージ表示_エラー("作業ファイル削除時にエラーが発生しました" + vbCrLf + _
                            "(" + oExcept.Message + ")", "")
        End Try

    End Sub

    '-----------------------------------------------------
    ' 入力チェック
    '-----------------------------------------------------
    Private Function 入力チェック(ByRef str閲覧日開始 As String, ByRef str閲覧日終了 As String) As String
        入力チェック = ""
        Dim tmp As String
        With txt日付開始
            ' A blank box passes validation and reaches the search as "".
            str閲覧日開始 = .Text.Trim
            If str閲覧日開始.Length <> 0 Then
                If IsDate(icom_Win.Day_Conv(str閲覧日開始, "S/")) = False Then
                    入力チェック = "正しい日付を入力してください。"
                    .Focus()
                End If
            End If
        End With
        ' The end date is read and checked only when the start date passed, so only the first bad
        ' box gets the message and the focus.
        If 入力チェック = "" Then
            With txt日付終了
                str閲覧日終了 = .Text.Trim
                If str閲覧日終了.Length <> 0 Then
                    If IsDate(icom_Win.Day_Conv(str閲覧日終了, "S/")) = False Then
                        入力チェック = "正しい日付を入力してください。"
                        .Focus()
                    End If
                End If
            End With
        End If

        ' At least one bound is required; this check runs last, so its message is the one returned
        ' when both boxes are blank.
        If (str閲覧日開始.Length = 0) And (str閲覧日終了.Length = 0) Then
            入力チェック = "閲覧する日付範囲を入力してください。"
            txt日付開始.Focus()
        End If

        If 入力チェック = "" And _
           str閲覧日開始 <> "" And str閲覧日終了 <> "" Then
            ' A reversed range is swapped rather than rejected: a start on the 10th with an end on
            ' the 1st is returned as 1st to 10th, and the boxes themselves are left unchanged.
            If CDate(icom_Win.Day_Conv(str閲覧日開始, "S/")) > CDate(icom_Win.Day_Conv(str閲覧日終了, "S/")) Then
                tmp = str閲覧日開始
                str閲覧日開始 = str閲覧日終了
                str閲覧日終了 = tmp
            End If
        End If
    End Function


    '-----------------------------------------------
    '閲覧ログ出力 MAIN処理
    ' 返り値  -1   ：異常終了
    '          0   ：該当データ無し
    '          1以上：データ件数
    '-----------------------------------------------
    Private Function Main閲覧ログ出力(ByVal str閲覧日開始 As String, _
                               ByVal str閲覧日終了 As String, _
                               ByRef strメッセージ As String, _
                               ByVal strファイルパス As String) As Integer

        ' Stays -1 when the search fails, which the caller treats as an error.
        Dim lngRecCnt As Integer = -1

        With mobj閲覧ログ管理
            ' The mode is set on each run before the search, so the shared object is always
            ' searched in detail-log mode here.
            .処理モード = C閲覧ログ管理.処理モードenum.閲覧詳細ログ
            '＜＜閲覧ログ情報検索＞＞
            If .閲覧ログ検索(str閲覧日開始, str閲覧日終了, "", "") = False Then
                strメッセージ = "閲覧ログ情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
            Else
                ' This counts log records, not sheet rows; one record can give many rows.
                lngRecCnt = .閲覧ログ件数

                Select Case lngRecCnt
                    Case 0
                        '対象データなし
                        strメッセージ = "入力された日付範囲の閲覧ログは登録されていません。"
                    ' A failed Excel export turns the count into -1, keeping the message that
                    ' OutputExcel set.
                    Case Else
                        'Excel出力
                        If OutputExcel(strファイルパス, strメッセージ) = False Then
                            '異常終了
                            lngRecCnt = -1
                        End If
                End Select
            End If
        End With
        Return lngRecCnt

    End Function


    '-----------------------------------------------
    ' Excelファイル保存
    '-----------------------------------------------
    Private Sub SaveData(str作成ファイル As String)
        Dim fileDialog As New Cファイルダイアログ()
        ' Starts as the suggested file name given to the dialog and is then used as the copy
        ' destination.
        Dim fileName As String = cTempFile


        With fileDialog
            If .ShowFileSaveDialog(gobjIni情報.ExcelFolder, fileName, "Excelファイル (*.xlsx)|*.xlsx") = True Then
                ' Excelファイル出力
                Try
                    FileCopy(str作成ファイル, fileName)
                    メッセージ表示_情報("ファイルを保存しました。", "ファイル保存")
                Catch oExcpt As Exception
                    メッセージ表示_エラー("ファイル出力時にエラーが発生しました" + vbCrLf + _
                                        "(" + oExcpt.Message + ")", "")
                End Try
            Else
                ' A false result with an empty strエラー情報 shows nothing and leaves the temp file to
                ' be deleted by the caller.
                If .strエラー情報 <> "" Then
                    メッセージ表示_エラー("ファイル出力時にエラーが発生しました" + vbCrLf + _
                                      "(" + .strエラー情報 + ")", "")
                End If
            End If
        End With


    End Sub

    '-----------------------------------------------
    'Excelデータ出力
    '-----------------------------------------------
    Private Function OutputExcel(strFilePath As String, ByRef strメッセージ As String) As Boolean

        ' Excelファイルクラス(ExcelCreator6.dll)
        Dim objExcelCreator As ExcelCreator6.XlsxCreator
        ' Row 0 holds the headers, so data rows start at 1.
        Dim RowCount As Integer = 0

        objExcelCreator = New ExcelCreator6.XlsxCreator()
        Dim bln処理結果 As Boolean = False

        Dim strLogFile As String = ""

        Try
            Dim intWS As Integer
            Dim i As Integer
            Dim colX As col

            Dim st閲覧ログ As C閲覧ログ管理.st閲覧ログ
            Dim strShinseiNengappi As String
            Dim strShinseiRenban As String
            Dim strHanniJoho As String

            Dim item() As st詳細ログ

            Dim st閲覧者情報 As C閲覧ログ管理.st閲覧者情報
            Dim strFName As String
            Dim intIdx As Integer

            ' ワークブック作成
            intWS = objExcelCreator.CreateBook(strFilePath, 1, ExcelCreator6.xlVersion.Office2010)
            ' Exit Try still runs the Finally block, so the book is closed and disposed and False
            ' is returned with the creator's message.
            If objExcelCreator.ErrorNo <> 0 Or intWS < 0 Then
                strメッセージ = "excelcreator error : " & objExcelCreator.ErrorMessage
                Exit Try
            End If
            ' ヘッダー設定
            For Each colX In [Enum].GetValues(GetType(col))
                ' Converts the enum value to its column index, which also serves as the key for
                ' the header name.
                i = colX
                objExcelCreator.Pos(i, RowCount).Str = GetColName(i)
            Next

            With mobj閲覧ログ管理
                ' The message is cleared here and then collects one line per unreadable detail
                ' log, which the caller shows as a warning.
                strメッセージ = ""
                For idx閲覧ログ As Integer = 0 To .閲覧ログ件数 - 1

                    st閲覧ログ = .閲覧ログ(idx閲覧ログ)
                    strShinseiNengappi = st閲覧ログ.申請日
                    strShinseiRenban = st閲覧ログ.申請連番
                    strHanniJoho = ""
                    ' Joins the range names with "、"; ranges A, B and C give "A、B、C". An empty
                    ' range array gives an upper bound of -1, so the text stays "".
                    For idx範囲件数 As Integer = 0 To st閲覧ログ.閲覧範囲情報.GetUpperBound(0)
                        strHanniJoho += st閲覧ログ.閲覧範囲情報(idx範囲件数).閲覧範囲名
                        If idx範囲件数 < st閲覧ログ.閲覧範囲情報.GetUpperBound(0) Then
                            strHanniJoho += "、"
                        End If
                    Next

                    For U_idx As Integer = 0 To st閲覧ログ.閲覧者情報.GetUpperBound(0)
                        ' Cleared for each viewer so rows never reuse the previous viewer's detail
                        ' lines.
                        item = Nothing

                        st閲覧者情報 = st閲覧ログ.閲覧者情報(U_idx)
                        ' The name is built from the folder, the converted application date, the
                        ' application number and the viewer number, each number padded to three
                        ' digits; application 7 and viewer 12 give "..._007_012.log".
                        strFName = mstrログファイル出力先 & "\" & icom_Win.Day_Conv(strShinseiNengappi, "S") & "_" & _
                                    CType(strShinseiRenban, Integer).ToString("000") & "_" & _
                                    CType(st閲覧者情報.閲覧連番, Integer).ToString("000") & ".log"

                        ' A failed read does not stop the export; the error text returned in
                        ' strLogFile is added to the message, and any lines read before the
                        ' failure are still written.
                        If テキスト読み込み実行(strFName, item, strLogFile) = False Then
                            strメッセージ += strLogFile + vbCrLf
                        End If

                        ' With no detail lines, intIdx is 0, so the viewer still gets one row with
                        ' its application and viewer columns filled.
                        If item.Length <= 0 Then
                            intIdx = 0
                        Else
                            intIdx = item.GetUpperBound(0)
                        End If
                        For log_idx As Integer = 0 To intIdx

                            RowCount += 1
                            objExcelCreator.Pos(col.閲覧連番, RowCount).Value = st閲覧者情報.閲覧連番
                            objExcelCreator.Pos(col.閲覧日, RowCount).Value = C日付.和暦変換(st閲覧者情報.閲覧日)
                            objExcelCreator.Pos(col.閲覧者, RowCount).Value = st閲覧者情報.閲覧者氏名
                            objExcelCreator.Pos(col.閲覧者住所, RowCount).Value = st閲覧者情報.閲覧者住所
                            objExcelCreator.Pos(col.閲覧抄本登録日, RowCount).Value = C日付.和暦変換(st閲覧者情報.閲覧抄本登録日)
                            objExcelCreator.Pos(col.閲覧者本人確認書類, RowCount).Value = st閲覧者情報.閲覧者本人確認書類
                            objExcelCreator.Pos(col.閲覧者本人確認書類その他, RowCount).Value = st閲覧者情報.閲覧者本人確認書類その他
                            objExcelCreator.Pos(col.ログイン時刻, RowCount).Value = st閲覧者情報.ログイン時刻
                            objExcelCreator.Pos(col.ログアウト時刻, RowCount).Value = st閲覧者情報.ログアウト時刻
                            objExcelCreator.Pos(col.閲覧申請日, RowCount).Value = icom_Win.Day_Conv(st閲覧ログ.申請日, "S")
                            objExcelCreator.Pos(col.閲覧申請連番, RowCount).Value = st閲覧ログ.申請連番
                            objExcelCreator.Pos(col.閲覧申出者, RowCount).Value = st閲覧ログ.申出者氏名
                            objExcelCreator.Pos(col.閲覧申出者住所, RowCount).Value = st閲覧ログ.申出者住所
                            objExcelCreator.Pos(col.閲覧目的名, RowCount).Value = st閲覧ログ.閲覧目的名
                            objExcelCreator.Pos(col.閲覧事項利用目的, RowCount).Value = st閲覧ログ.閲覧事項利用目的
                            objExcelCreator.Pos(col.閲覧対象範囲, RowCount).Value = strHanniJoho
                            objExcelCreator.Pos(col.調査研究の責任者, RowCount).Value = st閲覧ログ.責任者氏名
                            objExcelCreator.Pos(col.調査研究の責任者住所, RowCount).Value = st閲覧ログ.責任者住所
                            objExcelCreator.Pos(col.閲覧者事項, RowCount).Value = st閲覧ログ.閲覧者事項
                            objExcelCreator.Pos(col.閲覧申請備考, RowCount).Value = st閲覧ログ.備考
                            ' The five detail columns are filled only when detail lines exist;
                            ' otherwise they stay blank in that single row.
                            If 1 <= item.Length Then
                                objExcelCreator.Pos(col.表示開始時刻, RowCount).Value = item(log_idx).閲覧開始時刻
                                objExcelCreator.Pos(col.投票区, RowCount).Value = item(log_idx).投票区コード
                                objExcelCreator.Pos(col.簿冊, RowCount).Value = item(log_idx).簿冊番号
                                objExcelCreator.Pos(col.頁, RowCount).Value = item(log_idx).頁番号
                                objExcelCreator.Pos(col.行, RowCount).Value = item(log_idx).行番号
                            End If

                        Next
                    Next

                Next
            End With
            ' Set even when some detail logs failed; only an exception or a book-creation error
            ' returns False.
            bln処理結果 = True


        Catch ex As Exception
            strメッセージ = "Excelファイル出力時にエラーが発生しました" + vbCrLf + _
                            "(" + ex.Message + ")"

        Finally
            ' Runs on every path, including after an exception, so the creator is always closed
            ' and disposed.
            objExcelCreator.CloseBook(True)
            objExcelCreator.Dispose()
        End Try

        Return bln処理結果

    End Function

    '-----------------------------------------------
    'カレンダーコントロール表示
    '-----------------------------------------------
    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click

        Dim dte選択日付 As Date

        'カレンダーオープン設定
        Dim objFrm As New frmカレンダー

        Dim txtDate As TextBox

        ' One handler serves both calendar buttons; the sender's name decides which date box is
        ' read and written.
        With CType(sender, Button)
            If .Name = cmdカレンダー開始.Name Then
                txtDate = txt日付開始
            Else
                txtDate = txt日付終了
            End If
        End With

        With objFrm
            'デフォルト日付設定
            If C日付.TryParse(txtDate.Text, dte選択日付) Then
                .選択日付 = dte選択日付
            End If

            'カレンダー表示
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only an OK result writes back, in era format, so cancelling leaves the box as it
                ' was.
                txtDate.Text = C日付.和暦変換(.選択日付)
            End If
        End With
        objFrm.Dispose()

    End Sub


    '-----------------------------------------------
    ' 詳細設定のログファイル出力先取得
    ' 返り値 true：正常
    '        false：異常
    '-----------------------------------------------
    Private Function ログファイル出力先取得(ByRef strログファイル出力先 As String, _
                                    ByRef strメッセージ As String) As Boolean

        Dim obj詳細設定管理 As New C詳細設定管理()

        ログファイル出力先取得 = False

        With obj詳細設定管理
            '＜＜詳細設定情報検索＞＞
            If .詳細設定検索() = False Then
                strメッセージ = "詳細設定情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
                Exit Function
            End If
            strログファイル出力先 = .ログファイル出力先
            ' An empty folder setting also fails, since log file paths could not be built from it.
            If strログファイル出力先.Length = 0 Then
                strメッセージ = "詳細設定情報にログファイル出力先が設定されていません。"
                Exit Function
            End If
        End With
        ログファイル出力先取得 = True
    End Function

    '-----------------------------------------------
    ' 詳細ログ取得
    ' 返り値 true：正常
    '        false：異常
    '-----------------------------------------------
    Private Function テキスト読み込み実行(ByVal strログファイル As String, ByRef obj詳細ログ() As st詳細ログ, _
                                   ByRef strメッセージ As String) As Boolean

        Dim bln処理結果 As Boolean = False
        Dim bolEOF As Boolean = False
        Dim objCSV As CテキストＣＳＶ = Nothing
        Dim arrCSV() As String = Nothing

        ' Starts as an empty array, not Nothing, so the caller can read Length even when the open
        ' fails.
        ReDim obj詳細ログ(-1)
        objCSV = New CテキストＣＳＶ

        With objCSV
            ' Detail log files are read as Shift_JIS.
            bln処理結果 = .Open(strログファイル, Cテキストベース.EncodingEnum.ShiftJis)
            If bln処理結果 = False Then
                strメッセージ = "閲覧詳細ログファイルのオープンでエラーが発生しました。"
                strメッセージ += vbCrLf & .エラー内容
                Exit Function
            End If

            Dim i As Integer = -1
            If bln処理結果 = True Then
                ' Reads record by record until Read reports EOF; an EOF call adds no element, and
                ' the first failure ends the loop and keeps the lines read so far.
                Do While bolEOF = False
                    bln処理結果 = .Read(arrCSV, bolEOF)
                    '項目(行番号まで)の足りないレコードは読めないレコードとする
                    If bln処理結果 AndAlso Not bolEOF AndAlso arrCSV.Length < 10 Then .エラー内容 = "項目が足りません。(" & strログファイル & ")" : bln処理結果 = False
                    If bln処理結果 = False Then
                        strメッセージ = "閲覧詳細ログファイルの読み込みでエラーが発生しました。"
                        strメッセージ += vbCrLf & .エラー内容
                        Exit Do
                    End If
                    If bolEOF = False Then
                        i += 1
                        ' The array grows by one element per record, keeping earlier entries.
                        ReDim Preserve obj詳細ログ(i)
                        With obj詳細ログ(i)
                            ' Only fields 3 to 9 are used. A line with fewer than 10 fields is reported
                            ' above as unreadable.
                            .閲覧日 = arrCSV(3)
                            ' Field 4 holds the start time as HHmmss; "093015" becomes "09:30:15".
                            .閲覧開始時刻 = C日付.日付変換(arrCSV(4), "HHmmss", "HH:mm:ss")
                            .台帳番号 = arrCSV(5)
                            .投票区コード = arrCSV(6)
                            .簿冊番号 = arrCSV(7)
                            .頁番号 = arrCSV(8)
                            .行番号 = arrCSV(9)
                        End With
                    End If
                Loop
            End If
            Call .Close()
        End With
        ' Returns the last Read result, which is True after a clean end of file.
        Return bln処理結果

    End Function

    Private Function GetColName(intIndex As Integer) As String

        ' Returns the enum member name for the index, so the header text is the identifier as
        ' written.
        GetColName = [Enum].GetName(GetType(col), intIndex)

    End Function

    ''' <summary>
    ''' Validates the dates and searches with the caller's manager. It shows its own error or
    ''' no-data message and returns True only when at least one record is found.
    ''' </summary>
    Private Function 帳票出力事前準備(ByRef obj閲覧ログ管理 As C閲覧ログ管理) As Boolean
        Dim intRecCnt As Integer = -1

        Dim strメッセージ As String = ""
        Dim str閲覧日開始 As String = ""
        Dim str閲覧日終了 As String = ""
        帳票出力事前準備 = False

        strメッセージ = 入力チェック(str閲覧日開始, str閲覧日終了)
        If strメッセージ <> "" Then
            Call メッセージ表示_警告(strメッセージ, "")
            帳票出力事前準備 = False
            Exit Function
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Fills the object that was passed in, so the caller can hand the loaded results straight
        ' to the report form.
        With obj閲覧ログ管理
            '＜＜閲覧ログ情報検索＞＞
            If .閲覧ログ検索(str閲覧日開始, str閲覧日終了, "", "") = False Then
                strメッセージ = "閲覧ログ情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
            Else
                intRecCnt = .閲覧ログ件数

                Select Case intRecCnt
                    Case 0
                        '対象データなし
                        strメッセージ = "入力された日付範囲の閲覧ログは登録されていません。"
                End Select
            End If
        End With

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' intRecCnt stays -1 when the search failed, which selects the error branch.
        Select Case intRecCnt
            Case Is < 0
                '異常終了
                'メッセージ表示＆フォーカス移動
                Call メッセージ表示_エラー(strメッセージ, "")
                帳票出力事前準備 = False
            Case 0
                ' 対象データなし
                Call メッセージ表示_情報(strメッセージ, "")
                帳票出力事前準備 = False
            Case Is > 0
                '処理結果(件数)
                帳票出力事前準備 = True
        End Select
    End Function

    ''' <summary>
    ''' Uses a fresh manager per click, so it never touches the state of the log export's shared
    ''' object.
    ''' </summary>
    Private Sub cmd帳票出力_Click(sender As Object, e As EventArgs) Handles cmd帳票出力.Click
        Dim bln準備結果 As Boolean = False
        Dim obj閲覧ログ管理 As New C閲覧ログ管理()
        Dim frm公示用帳表出力 As frm公示用帳票出力

        bln準備結果 = 帳票出力事前準備(obj閲覧ログ管理)
        If bln準備結果 = True Then
            frm公示用帳表出力 = New frm公示用帳票出力

            With frm公示用帳表出力
                .帳票種類 = frm公示用帳票出力.帳票種類enum.公示用帳票
                .obj閲覧ログ管理 = obj閲覧ログ管理
                .ShowDialog()
            End With
            frm公示用帳表出力.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as cmd帳票出力_Click; only the report type passed to the form differs.
    ''' </summary>
    Private Sub cmd名簿閲覧状況_Click(sender As Object, e As EventArgs) Handles cmd名簿閲覧状況出力.Click
        Dim bln準備結果 As Boolean = False
        Dim obj閲覧ログ管理 As New C閲覧ログ管理()
        Dim frm公示用帳表出力 As frm公示用帳票出力

        bln準備結果 = 帳票出力事前準備(obj閲覧ログ管理)
        If bln準備結果 = True Then
            frm公示用帳表出力 = New frm公示用帳票出力

            With frm公示用帳表出力
                .帳票種類 = frm公示用帳票出力.帳票種類enum.名簿閲覧状況一覧表
                .obj閲覧ログ管理 = obj閲覧ログ管理
                .ShowDialog()
            End With
            frm公示用帳表出力.Dispose()
        End If
    End Sub
    Private Sub btn_公表帳表_Click(sender As Object, e As EventArgs) Handles btn_公表帳表.Click

        ' The raw date texts are passed through fBUF1 and fBUF2 without validation, for frm_公表用帳表
        ' to read.
        fBUF1 = Me.txt日付開始.Text
        fBUF2 = Me.txt日付終了.Text

        Dim objFrm As frm_公表用帳表 = New frm_公表用帳表
        Call icom_Win.ScreenOpen(objFrm, Me)
        ' Cleared once ScreenOpen returns, so stale dates are not left in the shared buffers.
        fBUF1 = ""
        fBUF2 = ""

    End Sub
End Class
