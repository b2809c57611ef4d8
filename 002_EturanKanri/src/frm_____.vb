''' <summary>
''' Lets the user pick a date in a dialog derived from frmベース, passing the date through 選択日付, which
''' starts at the 1000/01/01 marker meaning no date. On load, a preset value other than the marker
''' becomes the calendar's selection. Select stores the calendar's first selected day and closes,
''' while Cancel closes and leaves the field as it was.
''' </summary>
Public Class frmカレンダー
    Inherits frmベース

    Const 日付未設定値 As String = "1000/01/01"
    Friend 選択日付 As Date = Date.ParseExact(日付未設定値, "yyyy/MM/dd", Nothing)
    Friend Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    'キャンセル処理
    Private Sub cmdキャンセル_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdキャンセル.Click
        Me.Close()
    End Sub

    '選択処理
    Private Sub cmd選択_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd選択.Click
        Me.選択日付 = Me.Calendar.SelectionStart
        Me.Close()
    End Sub

    Private Sub DateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker.ValueChanged, DateTimePicker.TextChanged
    End Sub

    Private Sub frmカレンダー_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.選択日付.ToString("yyyy/MM/dd") <> 日付未設定値 Then
            Me.Calendar.SelectionStart = Me.選択日付
        End If
    End Sub

    Private Sub Calendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calendar.DateChanged
    End Sub
End Class
