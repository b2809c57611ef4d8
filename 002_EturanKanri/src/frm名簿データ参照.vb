Imports GrapeCity.Win.ElTabelle

''' <summary>
''' 名簿データ参照:登録されている名簿(名簿登録日)を選び、その選挙人を投票区・簿冊・頁で検索して一覧に表示する(参照のみ)
''' </summary>
Public Class frm名簿データ参照
    Inherits frmベース

#Region "内部プロパティ宣言"
    '名簿コンボの並びの名簿
    Private mast名簿() As C選挙人台帳管理.st名簿 = New C選挙人台帳管理.st名簿(-1) {}
#End Region

#Region "画面一覧用構造体宣言"
    ''' <summary>
    ''' 一覧列定義
    ''' </summary>
    Private Enum col
        台帳番号
        投票区
        簿冊
        頁
        行
        氏名
        住所
        生年月日
        性別
        第１１条
        ＤＶ
        抹消
        転出
    End Enum
#End Region

    Friend Sub New()
        InitializeComponent()
    End Sub

#Region "コントロールイベント"
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub frm名簿データ参照_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strmsg As String = ""

        ' The fixed row height is applied after each fill by SetAllRowsHeight in 選挙人表示.
        Me.一覧１行高さ = 24
        Me.elt名簿.EditType = EditType.ReadOnly
        Me.一覧クリア(Me.elt名簿, 0, -1)
        Me.lbl件数.Text = ""

        '処理中カーソル（砂時計）
        Me.Cursor = Cursors.WaitCursor
        ' AndAlso runs 検索条件設定 only after the roll list loads; a failure in either leaves its text
        ' in strmsg.
        Dim blnret As Boolean = 名簿一覧表示(Me.cbo名簿登録日, mast名簿, strmsg) AndAlso 検索条件設定(strmsg)
        Me.Cursor = Cursors.Default

        If blnret = False Then
            メッセージ表示_エラー(strmsg, "")
        ElseIf mast名簿.Length = 0 Then
            Me.lbl件数.Text = "登録されている名簿データはありません。"
        Else
            Me.cmd検索.Enabled = True
        End If
    End Sub

    Private Sub cmd検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd検索.Click
        Dim strmsg As String = 入力チェック()
        If strmsg <> "" Then
            メッセージ表示_警告(strmsg, "")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim int件数 As Integer = 選挙人表示(strmsg)
        Me.Cursor = Cursors.Default

        ' Math.Sign maps -1 to an error and 0 to "not found"; a positive count shows no message.
        Select Case Math.Sign(int件数)
            Case -1 : メッセージ表示_エラー(strmsg, "")
            Case 0 : メッセージ表示_情報("指定された条件の選挙人は登録されていません。", "")
        End Select
    End Sub

    Private Sub txt頁_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt頁.KeyPress
        ' Keys that 数字フィールド入力チェック rejects are dropped before reaching the box.
        If Not 数字フィールド入力チェック(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "内部メソッド"
    '------------------------------------------------------------------------------------------------
    '検索条件設定:詳細設定の検索条件で使用しない条件は入力できなくする
    '------------------------------------------------------------------------------------------------
    Private Function 検索条件設定(ByRef strメッセージ As String) As Boolean
        Dim obj詳細設定管理 As New C詳細設定管理
        If obj詳細設定管理.詳細設定検索() = False Then
            strメッセージ = メッセージ編集("詳細設定情報の取得でエラーが発生しました。", obj詳細設定管理.エラー内容)
            Return False
        End If
        ' The 簿冊 box is usable only when the setting is exactly "1"; otherwise it is disabled and
        ' greyed.
        Me.txt簿冊.Enabled = (obj詳細設定管理.閲覧検索条件_簿冊番号 = "1")
        Me.txt簿冊.BackColor = If(Me.txt簿冊.Enabled, Color.White, SystemColors.Control)
        Return True
    End Function

    '------------------------------------------------------------------------------------------------
    '入力チェック(戻り値:メッセージ、""は誤りなし)
    '------------------------------------------------------------------------------------------------
    Private Function 入力チェック() As String
        If Me.cbo名簿登録日.SelectedIndex < 0 Then
            Me.cbo名簿登録日.Focus()
            Return "名簿登録日を選択してください。"
        End If
        Dim str頁 As String = Me.txt頁.Text
        ' A blank 頁 is allowed, and 投票区 and 簿冊 are not checked here.
        If str頁.Trim() <> "" Then
            If To半角整数値(str頁) = False Then
                Me.txt頁.Focus()
                Return "頁には数字を入力してください。"
            End If
            ' Writes the checked value back to the box before the search reads it.
            Me.txt頁.Text = str頁
        End If
        Return ""
    End Function

    '------------------------------------------------------------------------------------------------
    '選挙人表示:選んだ名簿の選挙人を検索して一覧に表示する
    '戻り値:件数(-1:エラー)
    '------------------------------------------------------------------------------------------------
    Private Function 選挙人表示(ByRef strメッセージ As String) As Integer
        Dim ast選挙人() As C選挙人台帳管理.st選挙人 = Nothing
        Dim obj選挙人台帳管理 As New C選挙人台帳管理
        ' A disabled 簿冊 box is ignored even if it still holds text.
        Dim str簿冊 As String = If(Me.txt簿冊.Enabled, Me.txt簿冊.Text.Trim(), "")

        ' Cleared before searching, so a failure leaves an empty grid and count.
        Me.一覧クリア(Me.elt名簿, 0, -1)
        Me.lbl件数.Text = ""
        If obj選挙人台帳管理.選挙人検索(mast名簿(Me.cbo名簿登録日.SelectedIndex).台帳ＤＢ番号, Me.txt投票区.Text.Trim(), str簿冊, Me.txt頁.Text.Trim(), ast選挙人) = False Then
            strメッセージ = メッセージ編集("名簿データの検索でエラーが発生しました。", obj選挙人台帳管理.エラー内容)
            Return -1
        End If

        With Me.elt名簿
            .Redraw = False
            ' MaxRows matches the result count; zero results leave no rows.
            .MaxRows = ast選挙人.Length
            For i As Integer = 0 To ast選挙人.Length - 1
                With ast選挙人(i)
                    Me.elt名簿(col.台帳番号, i).Value = .台帳番号
                    Me.elt名簿(col.投票区, i).Value = .投票区コード
                    Me.elt名簿(col.簿冊, i).Value = .簿冊番号
                    Me.elt名簿(col.頁, i).Value = .頁番号
                    Me.elt名簿(col.行, i).Value = .行番号
                    Me.elt名簿(col.氏名, i).Value = .氏名
                    ' Trimmed so a missing half leaves no stray space.
                    Me.elt名簿(col.住所, i).Value = (.住所１ & " " & .住所２).Trim()
                    '日付でない生年月日はそのまま表示する
                    Me.elt名簿(col.生年月日, i).Value = If(C日付.和暦変換(.生年月日, "gy年M月d日") = "", .生年月日, C日付.和暦変換(.生年月日, "gy年M月d日"))
                    Me.elt名簿(col.性別, i).Value = .性別
                    ' Only "1" shows "○"; any other value leaves the cell blank.
                    Me.elt名簿(col.第１１条, i).Value = If(.第１１条フラグ = "1", "○", "")
                    Me.elt名簿(col.ＤＶ, i).Value = If(.ＤＶフラグ = "1", "○", "")
                    Me.elt名簿(col.抹消, i).Value = If(.抹消フラグ = "1", "○", "")
                    Me.elt名簿(col.転出, i).Value = If(.転出フラグ = "1", "○", "")
                End With
            Next
            .Rows.SetAllRowsHeight(Me.一覧１行高さ)
            .Redraw = True
        End With
        ' The count uses a thousands separator, e.g. 1234 shows "1,234 件".
        Me.lbl件数.Text = ast選挙人.Length.ToString("#,0") & " 件"
        Return ast選挙人.Length
    End Function
#End Region

End Class
