''' <summary>
''' Sets or clears one of four flags (１１条, ＤＶ, 抹消, 転出) for every voter whose 台帳番号 is listed in a CSV
''' file, within the roll chosen by 名簿登録日. Load fills the roll combo and mast名簿 together through
''' 名簿一覧表示, so the combo's SelectedIndex indexes mast名簿. 更新 checks the inputs in a fixed order,
''' reads the file into two parallel arrays of numbers and their file line numbers, asks for
''' confirmation, and calls フラグ一括更新. That call returns positions into the number array for numbers
''' not in the roll, and these positions index both arrays to report the skipped lines.
''' </summary>
Public Class frm名簿データ一括更新
    Inherits frmベース

    '****************************************************************
    ' フォーム名:	frm名簿データ一括更新
    ' 処理説明:	CSVファイルに並べた台帳番号の選挙人の１１条・ＤＶ・抹消・転出フラグの1つを一括で設定・解除する
    '****************************************************************
    Private Const 該当なし表示行数 As Integer = 20

    Private mobj選挙人台帳管理 As New C選挙人台帳管理
    ''' <summary>
    ''' Kept in the combo's order; cmd更新 picks the roll by SelectedIndex.
    ''' </summary>
    Private mast名簿() As C選挙人台帳管理.st名簿 = New C選挙人台帳管理.st名簿(-1) {}

    Private Sub frm名簿データ一括更新_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '更新できない使用者は更新ボタンを使えない
        Me.cmd更新.Enabled = gobjユーザー.IsＤＢ更新可
        Me.txtファイル.Text = ""
        Dim strメッセージ As String = ""
        If 名簿一覧表示(Me.cbo名簿登録日, mast名簿, strメッセージ) = False Then
            メッセージ表示_エラー(strメッセージ, "")
        End If
    End Sub

    Private Sub cmd参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd参照.Click
        With New Cファイルダイアログ()
            Dim strパス As String = ""
            Dim str現在値 As String = Me.txtファイル.Text
            Dim str初期フォルダ As String = ""
            ' The start folder is the current path up to its last backslash, e.g.
            ' "C:\data\list.csv" gives "C:\data"; a path without one starts with "".
            If str現在値.LastIndexOf("\") > 0 Then str初期フォルダ = str現在値.Substring(0, str現在値.LastIndexOf("\"))
            If .ファイル選択(str初期フォルダ, strパス) Then
                Me.txtファイル.Text = strパス
            ' A cancelled dialog with no error text shows nothing.
            ElseIf .strエラー情報 <> "" Then
                メッセージ表示_エラー("ファイル選択時にエラーが発生しました" & vbCrLf & "(" & .strエラー情報 & ")", "")
            End If
        End With
    End Sub

    Private Sub cmd更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd更新.Click
        Dim strファイル As String = Me.txtファイル.Text.Trim()
        Dim str台帳番号() As String = Nothing
        Dim int行() As Integer = Nothing
        Dim int該当なし() As Integer = Nothing
        Dim strメッセージ As String = ""

        ' Rights are checked again here, not only through the button state.
        If Not gobjユーザー.IsＤＢ更新可 Then Exit Sub
        ' Select Case True takes the first true case in order; the ファイル読み込み case sets its own
        ' message, and the length test is reached only after a successful read.
        Select Case True
            Case Me.cbo名簿登録日.SelectedIndex < 0
                strメッセージ = "名簿登録日を選択してください。"
            Case strファイル = ""
                strメッセージ = "台帳番号のファイルを指定してください。"
            Case Not IO.File.Exists(strファイル)
                strメッセージ = "指定されたファイルがありません。"
            Case ファイル読み込み(strファイル, str台帳番号, int行, strメッセージ) = False
            Case str台帳番号.Length = 0
                strメッセージ = "ファイルに台帳番号がありません。"
        End Select
        If strメッセージ <> "" Then
            メッセージ表示_警告(strメッセージ, "")
            Exit Sub
        End If

        Dim enmフラグ As C選挙人台帳管理.フラグenum
        ' The array order must match フラグenum, since the checked position is cast to the enum; with
        ' none checked, enmフラグ keeps its default value.
        Dim optフラグ() As RadioButton = {Me.opt１１条, Me.optＤＶ, Me.opt抹消, Me.opt転出}
        For i As Integer = 0 To optフラグ.Length - 1
            If optフラグ(i).Checked Then enmフラグ = CType(i, C選挙人台帳管理.フラグenum)
        Next
        Dim str名簿登録日 As String = mast名簿(Me.cbo名簿登録日.SelectedIndex).名簿登録日
        strメッセージ = "名簿登録日 " & C日付.和暦変換(str名簿登録日, "gy年M月d日") & " の台帳で、ファイルの " & str台帳番号.Length & " 人の「" & optフラグ(enmフラグ).Text &
                        "」を" & If(Me.opt設定.Checked, "設定", "解除") & "します。よろしいですか？"
        If メッセージ表示_確認(strメッセージ, "") = False Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim bln結果 As Boolean = mobj選挙人台帳管理.フラグ一括更新(str名簿登録日, enmフラグ, Me.opt設定.Checked, str台帳番号, int該当なし)
        Me.Cursor = Cursors.Default
        If bln結果 = False Then
            メッセージ表示_エラー(メッセージ編集("フラグの一括更新でエラーが発生しました。どの選挙人も更新していません。", mobj選挙人台帳管理.エラー内容), "")
            Exit Sub
        End If

        ' The updated count is total minus not found; e.g. 100 numbers with 3 not found reports
        ' 97.
        strメッセージ = (str台帳番号.Length - int該当なし.Length) & " 人のフラグを更新しました。"
        If int該当なし.Length = 0 Then
            メッセージ表示_情報(strメッセージ, "")
            Exit Sub
        End If
        '台帳にない行を知らせる
        strメッセージ &= vbCrLf & "次の行の台帳番号は台帳にないため更新していません。(" & int該当なし.Length & " 行)"
        ' At most 20 lines are listed; e.g. 25 not found shows 20 lines, then "ほか 5 行".
        For i As Integer = 0 To Math.Min(int該当なし.Length, 該当なし表示行数) - 1
            ' int行 turns a number's position into its line in the file, so blank lines skipped
            ' while reading do not shift it.
            strメッセージ &= vbCrLf & "　" & int行(int該当なし(i)) & "行目:" & str台帳番号(int該当なし(i))
        Next
        If int該当なし.Length > 該当なし表示行数 Then strメッセージ &= vbCrLf & "　ほか " & (int該当なし.Length - 該当なし表示行数) & " 行"
        メッセージ表示_警告(strメッセージ, "")
    End Sub

    '------------------------------------------------------------------------------------------------
    'ファイル読み込み:CSVファイル(Shift_JIS)の各行の先頭の項目を台帳番号として読む(空の行は飛ばす)
    '引数:int行:台帳番号ごとのファイルの行番号
    '------------------------------------------------------------------------------------------------
    Private Function ファイル読み込み(ByVal strファイル As String, ByRef str台帳番号() As String, ByRef int行() As Integer, ByRef strメッセージ As String) As Boolean
        Dim objCSV As New CテキストＣＳＶ
        Dim lst台帳番号 As New List(Of String)
        Dim lst行 As New List(Of Integer)
        Dim strデータ() As String = Nothing
        Dim blnEOF As Boolean = False
        Dim int行番号 As Integer = 0

        With objCSV
            If .Open(strファイル, Cテキストベース.EncodingEnum.ShiftJis) = False Then
                strメッセージ = メッセージ編集("台帳番号のファイルを開けません。", .エラー内容)
                Return False
            End If
            Do
                ' Counted before each read, so numbers are 1-based and include skipped blank
                ' lines.
                int行番号 += 1
                If .Read(strデータ, blnEOF) = False Then
                    strメッセージ = メッセージ編集("台帳番号のファイルの " & int行番号 & " 行目が読めません。", .エラー内容)
                    ' The file is closed on a read failure as well as at the end.
                    .Close()
                    Return False
                End If
                If blnEOF Then Exit Do
                ' Only the first field, trimmed, is used; a line whose first field is blank is
                ' skipped but still counted.
                If strデータ(0).Trim() <> "" Then
                    lst台帳番号.Add(strデータ(0).Trim())
                    lst行.Add(int行番号)
                End If
            Loop
            .Close()
        End With
        str台帳番号 = lst台帳番号.ToArray()
        int行 = lst行.ToArray()
        Return True
    End Function

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

End Class
