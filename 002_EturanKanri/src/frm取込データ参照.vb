''' <summary>
''' 取込データ参照画面:ホストデータの読み込み中に、件数と読み込んだデータ(誤りのある項目は色付き)を表示する(モードレス)
''' 誤りのあるデータは表示しないときも数え、論理エラーとしてログに書く
''' </summary>
Public Class frm取込データ参照
    Inherits frmベース

    ''' <summary>
    ''' The caller moves through these in order; 状態 enables 中止 only in the first state and 閉じる only
    ''' in the last.
    ''' </summary>
    Public Enum 状態enum
        取り込みデータ表示
        ＤＢ登録
        処理終了
    End Enum

    ''' <summary>中止ボタンで発生する(読み込みは次のデータの前に止まる)</summary>
    Public Event 取込中止()

    ''' <summary>
    ''' Set by the caller; when Nothing, errors are counted and shown but not logged.
    ''' </summary>
    Friend mobjログ As Cホストデータ取り込みログ

    ''' <summary>
    ''' Also decides the initial column count; rows with more items than names get extra columns in
    ''' 取込データ表示.
    ''' </summary>
    Private mstr項目名() As String = New String(-1) {}
    Private menm状態 As 状態enum = 状態enum.取り込みデータ表示
    Private mint読み込み件数 As Integer = 0
    Private mintエラーデータ件数 As Integer = 0
    Private mint有効データ件数 As Integer = 0
    Private Const 固定列数 As Integer = 2          '行、状態(この後に項目、最後にエラー内容)

    Friend Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>項目の見出し(取込データの項目の順)</summary>
    Public Property 項目名データ As String()
        Get
            Return mstr項目名
        End Get
        Set(ByVal value As String())
            ' Nothing becomes an empty array, and setting rebuilds all columns and drops all rows;
            ' e.g. 3 names give 6 columns: 行, 状態, 3 items, エラー内容.
            mstr項目名 = If(value, New String(-1) {})
            With dgv取込データ
                .Rows.Clear()
                .Columns.Clear()
                .Columns.Add("行", "行")
                .Columns.Add("状態", "状態")
                For i As Integer = 0 To mstr項目名.Length - 1
                    ' An empty name gets the header "(未使用)" so the column still has a visible
                    ' title.
                    .Columns.Add("項目" & i, If(mstr項目名(i) = "", "(未使用)", mstr項目名(i)))
                Next
                .Columns.Add("エラー内容", "エラー内容")
                .Columns(.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .Columns(.Columns.Count - 1).MinimumWidth = 200
            End With
        End Set
    End Property

    Public Property 状態 As 状態enum
        Get
            Return menm状態
        End Get
        Set(ByVal value As 状態enum)
            menm状態 = value
            Select Case value
                Case 状態enum.取り込みデータ表示 : lbl状態.Text = "ホストデータを読み込んでいます。"
                Case 状態enum.ＤＢ登録 : lbl状態.Text = "台帳を作成しています。"
                Case Else : lbl状態.Text = "処理が終了しました。"
            End Select
            cmd中止.Enabled = (value = 状態enum.取り込みデータ表示)
            cmd閉じる.Enabled = (value = 状態enum.処理終了)
            ' Refresh and DoEvents repaint the label and let pending clicks run while the caller's
            ' loop keeps the UI thread busy.
            Me.Refresh()
            Application.DoEvents()
        End Set
    End Property

    ''' <summary>
    ''' Only stores the count; it appears on screen with the next エラー件数表示 call.
    ''' </summary>
    Public Sub 読み込み件数表示(ByVal int件数 As Integer)
        mint読み込み件数 = int件数
    End Sub

    ''' <summary>
    ''' The DoEvents call is what lets a 中止 click be handled between rows during reading.
    ''' </summary>
    Public Sub エラー件数表示(ByVal int登録件数 As Integer, ByVal intエラー件数 As Integer, ByVal int有効件数 As Integer)
        lbl件数.Text = "読み込み " & mint読み込み件数 & " 件　正常 " & int登録件数 & " 件　エラー " & intエラー件数 & " 件(うち有効 " & int有効件数 & " 件)"
        '中止ボタンを受け付ける
        Application.DoEvents()
    End Sub

    '------------------------------------------------------------------------------------------------
    '取込データ表示:1件を一覧に出す(bln表示=Falseは数えてログに書くだけ)
    '誤り(項目の誤りがある、または有効でない)データは誤りをログに書く
    '------------------------------------------------------------------------------------------------
    Public Sub 取込データ表示(ByVal bln表示 As Boolean, ByVal blnテキスト有効 As Boolean, ByVal int行 As Integer, ByVal strデータ() As String,
                              ByVal stエラー() As Cホスト項目設定管理.st取込エラー, ByVal str新規登録区分 As String)
        ' Nothing arrays are replaced by empty ones so the length checks and Array.Copy below
        ' always work.
        If stエラー Is Nothing Then stエラー = New Cホスト項目設定管理.st取込エラー(-1) {}
        If strデータ Is Nothing Then strデータ = New String(-1) {}
        ' A row is in error when any item has an error or the whole text is invalid.
        Dim blnエラー As Boolean = (stエラー.Length > 0 OrElse Not blnテキスト有効)
        Dim strエラー As String = String.Join(" ", Array.ConvertAll(stエラー, Function(st) st.str項目名 & ":" & st.strエラー内容))

        If blnエラー Then
            mintエラーデータ件数 += 1
            ' 有効 counts error rows whose text is still valid, which エラーメッセージ reports separately.
            If blnテキスト有効 Then mint有効データ件数 += 1
            ' Invalid text with no item errors gets generic text, and only rows with item errors
            ' are written to the log.
            If stエラー.Length = 0 Then strエラー = "台帳に登録できませんでした。(ログ参照)"
            If mobjログ IsNot Nothing AndAlso stエラー.Length > 0 Then
                mobjログ.ログ出力(int行 & " 行目:" & strエラー, True)
            End If
        End If
        ' Counting and logging happen before this return, so hidden rows still count in エラーメッセージ.
        If Not bln表示 Then Return

        With dgv取込データ
            ' Adds item columns before the final エラー内容 column until the data fits; e.g. 6 columns
            ' and 5 data items need 8, adding headers "(4)" and "(5)".
            Do While .Columns.Count < strデータ.Length + 固定列数 + 1
                Dim int番号 As Integer = .Columns.Count - 固定列数
                .Columns.Insert(.Columns.Count - 1, New DataGridViewTextBoxColumn())
                .Columns(.Columns.Count - 2).HeaderText = "(" & int番号 & ")"
            Loop
            ' Sized to all columns, so data shorter than the headers leaves the trailing item
            ' cells empty.
            Dim obj値(.Columns.Count - 1) As Object
            obj値(0) = int行
            obj値(1) = If(Not blnエラー, "正常", If(blnテキスト有効, "有効", "エラー"))
            Array.Copy(strデータ, 0, obj値, 固定列数, strデータ.Length)
            obj値(.Columns.Count - 1) = strエラー
            Dim int行位置 As Integer = .Rows.Add(obj値)
            For Each st As Cホスト項目設定管理.st取込エラー In stエラー
                ' An item cell is its item position plus 固定列数; the warning colour is used when the
                ' text is valid, the error colour otherwise.
                .Rows(int行位置).Cells(st.int項目位置 + 固定列数).Style.BackColor = If(blnテキスト有効, 警告背景色, エラー背景色)
            Next
            If blnエラー Then .Rows(int行位置).Cells(1).Style.BackColor = If(blnテキスト有効, 警告背景色, エラー背景色)
        End With
    End Sub

    '------------------------------------------------------------------------------------------------
    'エラーメッセージ:誤りのあったデータのまとめ(""=なし)
    '------------------------------------------------------------------------------------------------
    Public Function エラーメッセージ() As String
        ' "" means no error rows were counted, so the caller can skip the message.
        If mintエラーデータ件数 = 0 Then Return ""
        Return "エラーのデータが " & mintエラーデータ件数 & " 件(うち必須項目以外の誤りの有効データ " & mint有効データ件数 & " 件)あります。" & vbCrLf &
               "内容は取込データ参照画面" & If(mobjログ IsNot Nothing AndAlso mobjログ.Is論理エラーログ出力, "またはログ", "") & "で確認してください。"
    End Function

    Private Sub cmd中止_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd中止.Click
        ' Disabled at once so repeated clicks do not raise the event again.
        cmd中止.Enabled = False
        lbl状態.Text = "中止しています。"
        RaiseEvent 取込中止()
    End Sub

    Private Sub cmd閉じる_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd閉じる.Click
        Me.Close()
    End Sub

    '呼び出し元が処理中(待機カーソル)は閉じない(読み込み中はこの画面を使うため。止めるには中止ボタン)
    Private Sub frm取込データ参照_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is cancelled, and only while work is unfinished and the owner shows
        ' the wait cursor; closing from code, or after 処理終了, goes through.
        If menm状態 <> 状態enum.処理終了 AndAlso e.CloseReason = CloseReason.UserClosing _
            AndAlso Me.Owner IsNot Nothing AndAlso Me.Owner.Cursor = Cursors.WaitCursor Then e.Cancel = True
    End Sub

End Class
