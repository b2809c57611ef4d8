''' <summary>
''' Serves as a menu of buttons that open the application's other screens or launch separate import
''' programs. Most handlers build a new form instance on each click and pass it to ShowForm. The two
''' import buttons call EXE実行 instead, with a path made from gstrMyPath plus a setting read from
''' gobjIni情報. On Load, the first import button is disabled when its setting cannot be turned into
''' an existing file.
''' </summary>
Public Class frmメインメニュー

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub cmd終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd終了.Click
        Me.Close()
    End Sub

    Private Sub cmd使用者閲覧ログ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd使用者閲覧ログ.Click

        ' A fresh instance is created on every click, so no state from an earlier opening of the
        ' same screen carries over; every form button below follows this pattern.
        Dim objForm As New frm使用者閲覧ログ

        ShowForm(objForm)

    End Sub

    Private Sub cmd使用者閲覧詳細ログ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd使用者閲覧詳細ログ.Click

        Dim objForm As New frm使用者閲覧詳細ログ

        ShowForm(objForm)

    End Sub

    Private Sub cmd閲覧申出一覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd閲覧申出一覧.Click

        Dim objForm As New frm申出一覧

        ShowForm(objForm)

    End Sub

    Private Sub cmdレイアウト設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdレイアウト設定.Click

        Dim objForm As New frmレイアウト設定

        ShowForm(objForm)

    End Sub

    Private Sub cmd項目名登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd項目名登録.Click

        Dim objForm As New frm項目名登録

        ShowForm(objForm)

    End Sub

    Private Sub cmd詳細設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd詳細設定.Click

        Dim objForm As New frm詳細設定

        ShowForm(objForm)

    End Sub

    Private Sub cmdホスト名簿データ取り込み_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdホスト名簿データ取り込み.Click

        Dim objForm As New frmホストデータ取り込み

        ShowForm(objForm)

    End Sub

    Private Sub cmd名簿データ削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd名簿データ削除.Click

        Dim objForm As New frm名簿データ削除

        ShowForm(objForm)

    End Sub

    Private Sub cmd名簿登録日変更_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd名簿登録日変更.Click

        Dim objForm As New frm名簿登録日変更

        ShowForm(objForm)

    End Sub

    Private Sub cmd名簿データ参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd名簿データ参照.Click

        Dim objForm As New frm名簿データ参照

        ShowForm(objForm)

    End Sub

    Private Sub cmd名簿データ更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd名簿データ更新.Click

        ' This button opens the bulk update form, while the 個別更新 button below opens the per-record
        ' update form.
        Dim objForm As New frm名簿データ一括更新

        ShowForm(objForm)

    End Sub

    Private Sub cmd名簿データ個別更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd名簿データ個別更新.Click

        Dim objForm As New frm名簿データ個別更新

        ShowForm(objForm)

    End Sub

    Private Sub cmd名簿管理システム名簿データ取り込み_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd名簿管理システム名簿データ取り込み.Click

        ' The path is built by plain string concatenation with no separator added, so any
        ' separator must already be part of gstrMyPath or the setting; the second argument is
        ' always passed empty.
        EXE実行(gstrMyPath & gobjIni情報.Import_EXE_MeiboKanri, "")

    End Sub

    Private Sub cmd期日前投票システム名簿データ取り込み_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd期日前投票システム名簿データ取り込み.Click

        ' The Load handler checks only the other import button, so this one keeps whatever Enabled
        ' state the designer gave it, even when its setting is empty.
        EXE実行(gstrMyPath & gobjIni情報.Import_EXE_Kijitsu, "")

    End Sub

    Private Sub frmメインメニュー_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The import button stays enabled only when the setting is non-empty and FileExists finds
        ' the program at the gstrMyPath-prefixed path that the click handler launches.
        If gobjIni情報.Import_EXE_MeiboKanri = "" Then
            Me.cmd名簿管理システム名簿データ取り込み.Enabled = False
        Else
            If My.Computer.FileSystem.FileExists(gstrMyPath & gobjIni情報.Import_EXE_MeiboKanri) = False Then
                Me.cmd名簿管理システム名簿データ取り込み.Enabled = False
            End If
        End If

    End Sub
End Class
