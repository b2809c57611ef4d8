''' <summary>
''' 名簿登録日変更:登録されている名簿(名簿登録日)を選び、別の名簿登録日にする(ほかの名簿の名簿登録日にはできない)
''' </summary>
Public Class frm名簿登録日変更
    Inherits frmベース

#Region "内部プロパティ宣言"
    '名簿コンボの並びの名簿
    Private mast名簿() As C選挙人台帳管理.st名簿 = New C選挙人台帳管理.st名簿(-1) {}
#End Region

    Friend Sub New()
        InitializeComponent()
    End Sub

#Region "コントロールイベント"
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the combo and mast名簿 in one call, so combo item i always describes mast名簿(i). cmd変更 is
    ''' switched on only in the success branch, so a failed load never turns it on.
    ''' </summary>
    Private Sub frm名簿登録日変更_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strmsg As String = ""

        Me.txt名簿登録日.Text = ""
        Me.Cursor = Cursors.WaitCursor
        Dim blnret As Boolean = 名簿一覧表示(Me.cbo名簿登録日, mast名簿, strmsg)
        Me.Cursor = Cursors.Default

        If blnret = False Then
            メッセージ表示_エラー(strmsg, "")
        ElseIf gobjユーザー.IsＤＢ更新可 Then
            '更新可能なときだけ変更できる
            Me.cmd変更.Enabled = True
        End If
    End Sub

    Private Sub cbo名簿登録日_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo名簿登録日.SelectedIndexChanged
        '変更前の名簿登録日を初期値にする
        If Me.cbo名簿登録日.SelectedIndex >= 0 Then
            ' Indexing mast名簿 by the combo position is valid because both were built together by
            ' 名簿一覧表示. The stored date is reformatted with the pattern gy年M月d日.
            Me.txt名簿登録日.Text = C日付.和暦変換(mast名簿(Me.cbo名簿登録日.SelectedIndex).名簿登録日, "gy年M月d日")
        End If
    End Sub

    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー.Click
        Dim dte選択日付 As Date
        Dim objカレンダー As New frmカレンダー

        With objカレンダー
            ' A text that does not parse leaves the calendar on its own initial date. A parsed
            ' text preselects that day.
            If C日付.TryParse(Me.txt名簿登録日.Text, dte選択日付) Then
                .選択日付 = dte選択日付
            End If
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txt名簿登録日.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its date has been read.
        objカレンダー.Dispose()
    End Sub

    ''' <summary>
    ''' Validates the input, asks for confirmation, and changes the date of the list identified by
    ''' 台帳ＤＢ番号. It then reloads the combo and selects that list again.
    ''' </summary>
    Private Sub cmd変更_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd変更.Click
        Dim strmsg As String = 入力チェック()
        If strmsg <> "" Then
            メッセージ表示_警告(strmsg, "")
            Exit Sub
        End If

        ' SelectedIndex is at least 0 here because 入力チェック returns an empty string only after
        ' checking it.
        Dim st名簿 As C選挙人台帳管理.st名簿 = mast名簿(Me.cbo名簿登録日.SelectedIndex)
        If メッセージ表示_確認(C日付.和暦変換(st名簿.名簿登録日, "gy年M月d日") & "の名簿の名簿登録日を" & Me.txt名簿登録日.Text & "に変更します。" & vbCrLf & "よろしいですか？", "") = False Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim obj選挙人台帳管理 As New C選挙人台帳管理
        ' The text passed here is the era-formatted form that 入力チェック wrote back into the box, so
        ' it is the same text the confirmation showed.
        If obj選挙人台帳管理.名簿登録日変更(st名簿.台帳ＤＢ番号, Me.txt名簿登録日.Text) = False Then
            Me.Cursor = Cursors.Default
            メッセージ表示_エラー(メッセージ編集("名簿登録日の変更でエラーが発生しました。", obj選挙人台帳管理.エラー内容), "")
            Exit Sub
        End If
        '変更した名簿を選び直す
        Dim blnret As Boolean = 名簿一覧表示(Me.cbo名簿登録日, mast名簿, strmsg)
        ' The reloaded list may be in a different order, so the changed list is found again by
        ' 台帳ＤＢ番号. If it is missing, FindIndex gives -1 and the selection is cleared. A found index
        ' raises SelectedIndexChanged, which refreshes the text box.
        If blnret Then Me.cbo名簿登録日.SelectedIndex = Array.FindIndex(mast名簿, Function(st) st.台帳ＤＢ番号 = st名簿.台帳ＤＢ番号)
        Me.Cursor = Cursors.Default

        If blnret Then
            メッセージ表示_情報("名簿登録日を変更しました。", "")
        Else
            メッセージ表示_エラー(strmsg, "")
        End If
    End Sub
#End Region

#Region "内部メソッド"
    '------------------------------------------------------------------------------------------------
    '入力チェック(戻り値:メッセージ、""は誤りなし)
    '------------------------------------------------------------------------------------------------
    Private Function 入力チェック() As String
        ' Checks run in a fixed order and the first failure returns its message. A list must be
        ' selected, the text must be a date, the date must differ from the current one, and no
        ' other list may already use it.
        Dim dte As Date
        Dim str台帳ＤＢ番号 As String = ""

        ' Clears the highlight left by an earlier failed check before checking again.
        Me.txt名簿登録日.BackColor = Me.正常背景色
        If Me.cbo名簿登録日.SelectedIndex < 0 Then
            Me.cbo名簿登録日.Focus()
            Return "名簿登録日を変更する名簿を選択してください。"
        End If
        If C日付.TryParse(Me.txt名簿登録日.Text, dte) = False Then
            Me.txt名簿登録日.BackColor = Me.エラー背景色
            Me.txt名簿登録日.Focus()
            Return "新しい名簿登録日を正しい日付で入力してください。"
        End If
        ' The date is written as yyyy/MM/dd with the invariant culture so it can be compared as a
        ' string with the stored date. If the stored date is 2024/04/01, entering that same day in
        ' any accepted form yields the same string and is rejected.
        If dte.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) = mast名簿(Me.cbo名簿登録日.SelectedIndex).名簿登録日 Then
            Me.txt名簿登録日.Focus()
            Return "新しい名簿登録日が変更前と同じです。"
        End If
        '名簿登録日は1日に1つの名簿だけ
        Dim obj選挙人台帳管理 As New C選挙人台帳管理
        If obj選挙人台帳管理.名簿登録日指定台帳ＤＢ番号取得(Me.txt名簿登録日.Text, str台帳ＤＢ番号) = False Then
            Return メッセージ編集("名簿登録状況の取得でエラーが発生しました。", obj選挙人台帳管理.エラー内容)
        End If
        ' Any non-empty number means some list already has the new date. The selected list cannot
        ' be that match, because an unchanged date was rejected just above.
        If str台帳ＤＢ番号 <> "" Then
            Me.txt名簿登録日.BackColor = Me.エラー背景色
            Me.txt名簿登録日.Focus()
            Return "入力されている名簿登録日の名簿は既に登録済です。"
        End If
        ' Only a fully valid entry is rewritten into era format, so the confirmation and the
        ' update both see one normalized text.
        Me.txt名簿登録日.Text = C日付.和暦変換(dte, "gy年M月d日")
        Return ""
    End Function
#End Region

End Class
