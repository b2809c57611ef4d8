''' <summary>
''' 名簿データ削除:登録されている名簿(名簿登録日)を選び、その選挙人と名簿登録状況を削除する
''' </summary>
Public Class frm名簿データ削除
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

    Private Sub frm名簿データ削除_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strmsg As String = ""

        Me.Cursor = Cursors.WaitCursor
        Dim blnret As Boolean = 名簿一覧表示(strmsg)
        Me.Cursor = Cursors.Default

        If blnret = False Then
            メッセージ表示_エラー(strmsg, "")
        ElseIf gobjユーザー.IsＤＢ更新可 Then
            '更新可能なときだけ削除できる
            Me.cmd削除.Enabled = True
        End If
    End Sub

    Private Sub cmd削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd削除.Click
        Dim strmsg As String = ""

        If Me.cbo名簿登録日.SelectedIndex < 0 Then
            メッセージ表示_警告("削除する名簿を選択してください。", "")
            Me.cbo名簿登録日.Focus()
            Exit Sub
        End If
        Dim st名簿 As C選挙人台帳管理.st名簿 = mast名簿(Me.cbo名簿登録日.SelectedIndex)
        If メッセージ表示_確認(C日付.和暦変換(st名簿.名簿登録日, "gy年M月d日") & "の名簿データ(" & st名簿.件数.ToString("#,0") & "件)を削除します。" & vbCrLf &
                              "削除した名簿データは元に戻せません。よろしいですか？", "") = False Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim obj選挙人台帳管理 As New C選挙人台帳管理
        If obj選挙人台帳管理.名簿データ削除(st名簿.台帳ＤＢ番号) = False Then
            Me.Cursor = Cursors.Default
            メッセージ表示_エラー(メッセージ編集("名簿データの削除でエラーが発生しました。", obj選挙人台帳管理.エラー内容), "")
            Exit Sub
        End If
        Dim blnret As Boolean = 名簿一覧表示(strmsg)
        Me.Cursor = Cursors.Default

        If blnret Then
            メッセージ表示_情報("名簿データを削除しました。", "")
        Else
            メッセージ表示_エラー(strmsg, "")
        End If
    End Sub
#End Region

#Region "内部メソッド"
    '------------------------------------------------------------------------------------------------
    '名簿一覧表示:登録されている名簿をコンボに並べる(名簿登録日と件数)
    '------------------------------------------------------------------------------------------------
    Private Function 名簿一覧表示(ByRef strメッセージ As String) As Boolean
        Dim obj選挙人台帳管理 As New C選挙人台帳管理
        If obj選挙人台帳管理.名簿登録状況一覧(mast名簿) = False Then
            strメッセージ = メッセージ編集("名簿登録状況の取得でエラーが発生しました。", obj選挙人台帳管理.エラー内容)
            Return False
        End If
        Me.cbo名簿登録日.Items.Clear()
        For Each st As C選挙人台帳管理.st名簿 In mast名簿
            Me.cbo名簿登録日.Items.Add(C日付.和暦変換(st.名簿登録日, "gy年M月d日") & "  (" & st.件数.ToString("#,0") & "件)")
        Next
        Return True
    End Function
#End Region

End Class
