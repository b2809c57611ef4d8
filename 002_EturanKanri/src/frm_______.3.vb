' Builds one of two Excel reports, either a public notice or a viewing-status list, from the
' viewing logs held in obj閲覧ログ管理, then previews, prints or saves it. Load picks the report object
' from 帳票種類 and finds its template file; if no template is found, the run button is disabled. The
' run button fills the report's header and detail rows from the logs and creates a working file in
' the temp folder. That file is then handed to the Excel helper or copied to a user-chosen path,
' and is deleted at the end whatever the outcome.
Imports EturanKanri.C閲覧ログ管理

Public Class frm公示用帳票出力
    Inherits frmベース


    Friend 帳票種類 As 帳票種類enum 'インスタンス初期化時に呼出し元から指定

    Friend obj閲覧ログ管理 As C閲覧ログ管理 'インスタンス初期化時に呼出し元から指定

    Friend Enum 帳票種類enum
        公示用帳票 = 0
        名簿閲覧状況一覧表
    End Enum

    ''' <summary>
    ''' Report object made in Load: C帳票_公示用 or C帳票_名簿閲覧状況一覧表. The two file-building functions narrow
    ''' it back to the concrete type they need.
    ''' </summary>
    Private mobj帳票 As C帳票_共通部

    Private Const cSourceFolder As String = "\XLSDATA\"
    Private Const cTempFolder As String = "\PRTTEMP\"

    Friend Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frm公示用帳票出力_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only the two enum values create a report object, so 帳票種類 must be set before the form
        ' loads.
        Select Case 帳票種類
            Case 帳票種類enum.公示用帳票
                grp公示日.Visible = True
                txt公示日.Text = C日付.和暦変換(Today, "gy年M月d日")
                mobj帳票 = New C帳票_公示用
            Case 帳票種類enum.名簿閲覧状況一覧表
                mobj帳票 = New C帳票_名簿閲覧状況一覧表
        End Select

        ' Setting one of these boxes fires its CheckedChanged handler, which clears the other, so
        ' preview and print start out exclusive.
        If gobjIni情報.DefaultPrint = "1" Then
            chkPrint.Checked = True
        Else
            chkPreview.Checked = True
        End If
        If gobjIni情報.DefaultFileSave = "1" Then
            chkSave.Checked = True
        End If

        If 帳票ファイル設定() = False Then
            cmdExec.Enabled = False
        End If

    End Sub

    Private Sub chkPreview_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPreview.CheckedChanged
        ' Preview and print cancel each other out; the save box is independent and can be combined
        ' with either.
        If chkPreview.Checked = True Then
            chkPrint.Checked = False
        End If
    End Sub

    Private Sub chkPrint_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrint.CheckedChanged
        If chkPrint.Checked = True Then
            chkPreview.Checked = False
        End If
    End Sub

    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー.Click
        Dim dt As Date

        'フォームを表示するフォームを作成
        Dim frmカレンダー As New frmカレンダー
        'フォームを表示する

        With frmカレンダー
            ' If the text does not parse as a date, the calendar opens with its own default date.
            If C日付.TryParse(txt公示日.Text, dt) = True Then
                .選択日付 = dt
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txt公示日.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmカレンダー.Dispose()
    End Sub

    Private Function 帳票ファイル設定() As Boolean
        Dim strファイル As String
        Dim strPath As String
        Dim str市区町村コード As String

        帳票ファイル設定 = False
        str市区町村コード = ""
        strファイル = ""

        strPath = My.Application.Info.DirectoryPath & cSourceFolder

        ' The city subfolder is tried first. For example, with 市情報 "A" it looks in
        ' <app>\XLSDATA\A\, and only if the template is missing there does it fall back to
        ' <app>\XLSDATA\.
        If gobjIni情報.市情報.Length > 0 Then
            strPath = strPath & gobjIni情報.市情報 & "\"
            ' Dir returns the matching file name, or "" when nothing matches, which drives the
            ' fallback and the error branch below.
            strファイル = Dir(strPath & mobj帳票.雛型ファイル名, FileAttribute.Normal)
        End If

        If strファイル = "" Then
            strPath = My.Application.Info.DirectoryPath & cSourceFolder
            strファイル = Dir(strPath & mobj帳票.雛型ファイル名, FileAttribute.Normal)
        End If


        ' The error message shows the last folder tried, which is the base XLSDATA folder.
        If strファイル = "" Then
            Me.lblDatName.Text = ""
            メッセージ表示_エラー("印刷用の雛型ファイルが無いため処理できません。" & vbNewLine & strPath & mobj帳票.雛型ファイル名, "印刷")
        Else
            ' The output folder is always <app>\PRTTEMP\, whichever folder supplied the template.
            mobj帳票.雛型ファイルパス = strPath
            mobj帳票.作成ファイルパス = My.Application.Info.DirectoryPath & cTempFolder

            Me.lblDatName.Text = mobj帳票.帳票名
            帳票ファイル設定 = True
        End If

    End Function

    Private Sub cmdExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExec.Click
        'Excel印刷処理

        '帳票作成処理
        Dim blnファイル作成 As Boolean = False
        Dim strメッセージ As String
        Dim strPrintFile As String

        ' The working file path is built from the report object's properties before the file is
        ' created. The same path is then used for preview, print, save and the final delete.
        strPrintFile = mobj帳票.作成ファイルパス & mobj帳票.作成ファイル名
        strメッセージ = ""

        ' At least one output option must be chosen; otherwise nothing is built.
        If chkPreview.Checked = False And _
            chkPrint.Checked = False And _
            chkSave.Checked = False Then
            メッセージ表示_エラー("出力形式を指定してください。", "")
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'PrintFileの雛型を変更し、作成ファイルを作成する
        Select Case 帳票種類
            Case 帳票種類enum.公示用帳票
                ' On failure strメッセージ comes back holding the error message, which is shown below.
                blnファイル作成 = 帳票ファイル作成(strメッセージ)
            Case 帳票種類enum.名簿閲覧状況一覧表
                blnファイル作成 = 帳票ファイル作成_状況一覧表(strメッセージ)
        End Select

        Me.Cursor = System.Windows.Forms.Cursors.Default

        If blnファイル作成 = False Then
            メッセージ表示_エラー(strメッセージ, "")
        Else
            ' Preview runs before print, and print before save, on the same working file.
            If chkPreview.Checked = True Then
                Call PrintData(strPrintFile, True)
            End If

            If chkPrint.Checked = True Then
                'ダイアログを表示し、印刷を行う
                Call PrintData(strPrintFile, False)

            End If

            ' Lets the form repaint after the Excel preview or print step before the save dialog
            ' opens.
            System.Windows.Forms.Application.DoEvents()
            Me.Refresh()

            If chkSave.Checked = True Then
                Call SaveData(strPrintFile)
            End If
        End If

        'ファイルを削除
        If Dir(strPrintFile, FileAttribute.Normal) <> "" Then
            Kill(strPrintFile)
        End If
        Exit Sub
    End Sub

    Private Sub SaveData(ByVal str作成ファイル As String)
        'Excelで作成した、出力ファイルを保存する
        Dim fd As Cファイルダイアログ = New Cファイルダイアログ()
        Dim stFileName As String
        Dim stException As Exception

        stFileName = mobj帳票.帳票名 & ".xls"
        With fd
            If .ファイル保存(gobjIni情報.ExcelFolder, stFileName) = True Then
                'ファイルの保存を行う
                Try
                    ' Copies to whatever stFileName holds after the dialog call; a copy failure is
                    ' reported rather than thrown.
                    FileCopy(str作成ファイル, stFileName)
                    メッセージ表示_情報("ファイルを保存しました。", "ファイル保存")
                Catch stException
                    メッセージ表示_エラー("ファイル出力時にエラーが発生しました" & vbNewLine & "(" & stException.Message & ")", "")
                End Try

            Else
                ' A False result with no error text gets no message; only a non-empty error text
                ' is reported.
                If Not .strエラー情報 = "" Then
                    メッセージ表示_エラー("ファイル出力時にエラーが発生しました" & vbNewLine & "(" & .strエラー情報 & ")", "")
                End If
            End If
        End With

    End Sub

    Private Sub PrintData(ByVal str作成ファイル As String, ByVal pView As Boolean)
        'Excelで作成した、出力ファイルの出力を行う
        Dim エクセル As Cエクセルアプリ = New Cエクセルアプリ()
        'プレビューか印刷

        With エクセル
            If pView = True Then
                If .プレビュー(str作成ファイル, False) = False Then
                    メッセージ表示_エラー("プレビュー時にエラーが発生しました" & vbNewLine & "(" & .strエラー情報 & ")", "")
                End If
            Else
                If .印刷(str作成ファイル, False) = True Then
                    メッセージ表示_情報("印刷を実行しました。", "")
                Else
                    メッセージ表示_エラー("印刷時にエラーが発生しました" & vbNewLine & "(" & .strエラー情報 & ")", "")
                End If
            End If

        End With

    End Sub

    Private Function 帳票ファイル作成(ByRef strメッセージ As String) As Boolean
        Dim 帳票 As C帳票_公示用
        Dim i As Integer
        Dim j As Integer
        Dim log As st閲覧ログ
        Dim 閲覧者情報() As st閲覧者情報
        Dim 閲覧日付情報() As st閲覧者情報
        Dim strログ閲覧者 As String

        帳票 = mobj帳票
        With 帳票
            .印刷明細データ初期化()
            ' The header carries the viewing period from the log manager and the notice date
            ' exactly as typed in the text box.
            .stt印刷ヘッダーデータ.str閲覧日開始 = obj閲覧ログ管理.閲覧日開始
            .stt印刷ヘッダーデータ.str閲覧日終了 = obj閲覧ログ管理.閲覧日終了
            .stt印刷ヘッダーデータ.str公示日 = txt公示日.Text

            For i = 0 To obj閲覧ログ管理.閲覧ログ件数 - 1
                strログ閲覧者 = ""
                log = obj閲覧ログ管理(i)

                閲覧者情報 = Nothing
                閲覧日付情報 = Nothing
                ' Fills the two arrays for this log; row j pairs the j-th viewing date with the
                ' j-th viewing range.
                log.閲覧者情報重複なし(閲覧者情報, 閲覧日付情報)

                '閲覧者カウンタ
                j = 0
                ' Runs at least once per log and continues while j is within either array. For
                ' example, 2 dates and 3 ranges give rows (date0, range0), (date1, range1) and
                ' ("", range2).
                Do
                    .stt印刷明細データ.str閲覧申請日 = log.申請日
                    .stt印刷明細データ.str閲覧申請連番 = log.申請連番

                    '１行目のみ各項目セット
                    If j = 0 Then
                        ' Applicant name and the responsible person's name and address are set
                        ' only on the first row of a log.
                        .stt印刷明細データ.str申請者氏名等 = log.申出者氏名 & C帳票_共通部.改行付加(" " & log.責任者氏名) & C帳票_共通部.改行付加(" " & log.責任者住所)
                        ' The stated purpose of use wins when non-empty; otherwise the purpose
                        ' name is used. ToString is needed because IIf returns Object.
                        .stt印刷明細データ.str利用目的 = IIf(log.閲覧事項利用目的.Length <> 0, log.閲覧事項利用目的, log.閲覧目的名).ToString()
                    End If

                    If j <= 閲覧日付情報.GetUpperBound(0) Then
                        .stt印刷明細データ.str閲覧年月日 = C日付.和暦変換(閲覧日付情報(j).閲覧日, "gy年M月d日")
                    Else
                        .stt印刷明細データ.str閲覧年月日 = ""
                    End If

                    If j <= log.閲覧範囲情報.GetUpperBound(0) Then
                        .stt印刷明細データ.str選挙人の範囲 = log.閲覧範囲情報(j).閲覧範囲名
                    Else
                        .stt印刷明細データ.str選挙人の範囲 = ""
                    End If

                    ' A row with neither a date nor a range is not added.
                    If .stt印刷明細データ.str閲覧年月日 <> "" OrElse .stt印刷明細データ.str選挙人の範囲 <> "" Then
                        .印刷明細データ追加(.stt印刷明細データ)
                    End If

                    j = j + 1
                Loop While j <= 閲覧日付情報.GetUpperBound(0) OrElse j <= log.閲覧範囲情報.GetUpperBound(0)
            Next
        End With

        帳票ファイル作成 = 帳票.ファイル作成()
        If 帳票ファイル作成 = False Then
            strメッセージ = 帳票.Message
        End If
        帳票 = Nothing
    End Function
    Private Function 帳票ファイル作成_状況一覧表(ByRef strメッセージ As String) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim 帳票 As C帳票_名簿閲覧状況一覧表
        Dim log As st閲覧ログ
        Dim 閲覧者情報() As st閲覧者情報
        Dim 閲覧日付情報() As st閲覧者情報

        帳票 = mobj帳票

        With 帳票
            .印刷明細データ初期化()
            .stt印刷ヘッダーデータ.str閲覧日開始 = obj閲覧ログ管理.閲覧日開始
            .stt印刷ヘッダーデータ.str閲覧日終了 = obj閲覧ログ管理.閲覧日終了
            ' The header's published count is the number of logs, not the number of rows printed.
            .stt印刷ヘッダーデータ.str公表件数 = obj閲覧ログ管理.閲覧ログ件数.ToString()

            For i = 0 To obj閲覧ログ管理.閲覧ログ件数 - 1

                log = obj閲覧ログ管理(i)

                閲覧者情報 = Nothing
                閲覧日付情報 = Nothing
                log.閲覧者情報重複なし(閲覧者情報, 閲覧日付情報)

                '閲覧者カウンタ
                j = 0
                Do
                    .stt印刷明細データ.str閲覧申請日 = log.申請日
                    .stt印刷明細データ.str閲覧申請連番 = log.申請連番

                    '１行目のみ各項目セット
                    If j = 0 Then
                        .stt印刷明細データ.str閲覧申出者 = log.申出者氏名
                        .stt印刷明細データ.str代表者 = log.責任者氏名 & C帳票_共通部.改行付加(" " & log.責任者住所)
                        .stt印刷明細データ.str利用目的 = IIf(log.閲覧事項利用目的.Length <> 0, log.閲覧事項利用目的, log.閲覧目的名).ToString()
                        ' Unlike the notice, the range here is a single per-log value set on the
                        ' first row only.
                        .stt印刷明細データ.str選挙人の範囲 = log.閲覧対象者範囲
                    End If


                    If j <= 閲覧日付情報.GetUpperBound(0) Then
                        .stt印刷明細データ.str閲覧年月日 = C日付.和暦変換(閲覧日付情報(j).閲覧日, "gy年M月d日")
                    Else
                        .stt印刷明細データ.str閲覧年月日 = ""
                    End If

                    ' Each later row pairs the j-th deduplicated viewer's name and address with
                    ' the j-th viewing date.
                    If j <= 閲覧者情報.GetUpperBound(0) Then
                        .stt印刷明細データ.str閲覧者 = 閲覧者情報(j).閲覧者氏名 & C帳票_共通部.改行付加(閲覧者情報(j).閲覧者住所)
                    Else
                        .stt印刷明細データ.str閲覧者 = ""
                    End If

                    If .stt印刷明細データ.str閲覧年月日 <> "" OrElse .stt印刷明細データ.str閲覧者 <> "" Then
                        .印刷明細データ追加(.stt印刷明細データ)
                    End If

                    j = j + 1
                Loop While j <= 閲覧者情報.GetUpperBound(0) OrElse j <= 閲覧日付情報.GetUpperBound(0)
            Next

        End With

        帳票ファイル作成_状況一覧表 = 帳票.ファイル作成()
        ' On failure, the report's Message is passed back for cmdExec_Click to display.
        If 帳票ファイル作成_状況一覧表 = False Then
            strメッセージ = 帳票.Message
        End If
        帳票 = Nothing
    End Function

End Class
