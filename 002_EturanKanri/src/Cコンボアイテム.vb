''' <summary>
''' コンボボックスの項目(表示する文字と値)を集めてコンボボックスに設定する
''' </summary>
Public Class Cコンボアイテム

    ''' <summary>
    ''' Holds the items as rows with two string columns, "表示" and "値", in the order they were added.
    ''' </summary>
    Private mtbl項目 As New DataTable

    Public Sub New()
        mtbl項目.Columns.Add("表示", GetType(String))
        mtbl項目.Columns.Add("値", GetType(String))
    End Sub

    Public Sub アイテム追加(ByVal str表示 As String, ByVal str値 As String)
        mtbl項目.Rows.Add(str表示, str値)
    End Sub

    '------------------------------------------------------------------------------------------------
    'コンボ設定:表示を見せ、SelectedValueが値になるように項目を結び付ける(このクラスを捨てても残る)
    '------------------------------------------------------------------------------------------------
    Public Sub コンボ設定(ByVal cbo As ComboBox)
        ' The old source is cleared first so that the member names are not applied to whatever the
        ' combo was bound to before. The table is then bound with the display and value columns
        ' named above.
        cbo.DataSource = Nothing
        cbo.DisplayMember = "表示"
        cbo.ValueMember = "値"
        cbo.DataSource = mtbl項目
    End Sub

End Class
