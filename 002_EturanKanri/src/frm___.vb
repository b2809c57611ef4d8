''' <summary>
''' Serves as a base form that gives derived forms shared status background colours (red for errors,
''' yellow for warnings, pale green for selection, empty for normal) and helpers that keep this form
''' out of sight while other work runs. Running an external program hides the form and calls
''' mdlLib.ＥＸＥ実行. If that returns False, it shows an error naming the program and the returned
''' reason, then shows the form again. Showing another form works the same way, but modally, owned
''' by this form, and disposes that form once it closes. Clearing a list sheet suspends redraw,
''' drops every row, then allocates the requested count. It applies a row height only when that
''' height is zero or more, and copies the sheet font to the row headers.
''' </summary>
Public Class frmベース

    Protected エラー背景色 As System.Drawing.Color = Drawing.Color.Red
    Protected 警告背景色 As System.Drawing.Color = Drawing.Color.Yellow
    Protected 正常背景色 As System.Drawing.Color = Drawing.Color.Empty
    Protected 選択背景色 As System.Drawing.Color = Drawing.Color.PaleGreen
    ''' <summary>
    ''' The height of one list row, set by each form for the rows it fills.
    ''' </summary>
    Protected 一覧１行高さ As Integer = 0
    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub frmベース_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
    End Sub

    Private Sub frmベース_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Friend Sub EXE実行(ByVal strEXE As String, ByVal strParam As String)
        Dim strエラー As String = ""

        Me.Hide()
        If mdlLib.ＥＸＥ実行(strEXE, strParam, strエラー) = False Then
            strエラー = strEXE & "の実行ができませんでした。" & vbCrLf & "(" & strエラー & ")"
            メッセージ表示_エラー(strエラー, "")
        End If
        Me.Show()
    End Sub
    Friend Sub ShowForm(ByVal objForm As Form)
        Me.Hide()
        objForm.ShowDialog(Me)
        objForm.Dispose()
        Me.Show()
    End Sub

    '------------------------------------------------------------------------------------------------
    '一覧クリア
    '引数:obj一覧:処理フォーム上の一覧オブジェクト
    '     int一覧行数:一覧のクリア行数
    '------------------------------------------------------------------------------------------------
    Protected Sub 一覧クリア(ByRef obj一覧 As GrapeCity.Win.ElTabelle.Sheet, Optional ByVal int一覧行数 As Integer = 0, Optional ByVal int１行の高さ As Integer = -1)

        With obj一覧
            'スプレッド再描画しない
            .Redraw = False

            'スプレッドクリア
            .MaxRows = 0

            '行を確保
            .MaxRows = int一覧行数

            '行の高さ設定(-1:変更しない)
            If int１行の高さ >= 0 Then
                .Rows.SetAllRowsHeight(int１行の高さ)
            End If

            .RowHeaders.Font = .Font

            'スプレッド再描画する
            .Redraw = True
        End With
    End Sub

    '   一覧行選択処理
    Protected Sub 一覧行選択(ByRef obj一覧 As GrapeCity.Win.ElTabelle.Sheet)
    End Sub
End Class
