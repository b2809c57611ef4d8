Imports iClassLibrary

''' <summary>
''' 公表用帳表(市情報 NGT の帳表出力から開く):fBUF1～fBUF2の閲覧日の閲覧ログを検索し、
''' 公示用帳票の画面と帳票クラスで出力する
''' </summary>
Public Class frm_公表用帳表
    Inherits frm公示用帳票出力

    Public Sub New()
        MyBase.New()
        帳票種類 = 帳票種類enum.公示用帳票
        obj閲覧ログ管理 = New C閲覧ログ管理
        Me.Name = "frm_公表用帳表"
        Me.Text = "公表用帳表出力"
    End Sub

    '------------------------------------------------------------------------------------------------
    '画面ロード(雛型の設定の後):閲覧ログを検索する。ないときは実行できない。
    '------------------------------------------------------------------------------------------------
    Private Sub frm_公表用帳表_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the execute button is already off, no log search is done.
        If cmdExec.Enabled = False Then Exit Sub
        '開始と終了が逆転していた場合入れ替える(帳表出力の他の帳票と同じ)
        Dim str開始 As String = fBUF1, str終了 As String = fBUF2
        ' Swaps only when both values parse as dates and the start is later; if either is not a
        ' date, both are passed unchanged.
        If IsDate(str開始) AndAlso IsDate(str終了) AndAlso CDate(str開始) > CDate(str終了) Then str開始 = fBUF2 : str終了 = fBUF1
        With obj閲覧ログ管理
            ' The two trailing "" arguments leave the other search conditions empty.
            If .閲覧ログ検索(str開始, str終了, "", "") = False Then
                メッセージ表示_エラー(メッセージ編集("閲覧ログ情報の取得でエラーが発生しました。", .エラー内容), "")
                cmdExec.Enabled = False
            ' A successful search with zero rows also disables execution, so an empty report
            ' cannot be run.
            ElseIf .閲覧ログ件数 = 0 Then
                メッセージ表示_情報("入力された日付範囲の閲覧ログは登録されていません。", "")
                cmdExec.Enabled = False
            End If
        End With
    End Sub

End Class
