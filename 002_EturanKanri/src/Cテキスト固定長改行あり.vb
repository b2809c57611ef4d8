''' <summary>
''' 固定長・改行ありのファイルの読み込み:1行を項目別文字数の文字数ずつ項目に切る(文字数は文字で数える)
''' </summary>
Public Class Cテキスト固定長改行あり
    Inherits Cテキストベース

    ''' <summary>
    ''' ReadLine removes the line ending, so the field widths count only the characters before it.
    ''' </summary>
    Protected Overrides Function レコード読み込み(ByRef strデータ() As String, ByRef blnEOF As Boolean) As Boolean
        Dim str行 As String = mobjReader.ReadLine()
        blnEOF = (str行 Is Nothing)
        If blnEOF Then Return True
        ' エラー内容 is passed by reference so the shared splitter can report why the record is short.
        Return 項目分割(str行, 項目別文字数, strデータ, エラー内容)
    End Function

    '------------------------------------------------------------------------------------------------
    '項目分割:レコードを項目別文字数ずつに切る(項目の終わりより短いレコードは誤り。長い分は使わない)
    '------------------------------------------------------------------------------------------------
    Friend Shared Function 項目分割(ByVal strレコード As String, ByVal int文字数() As Integer, ByRef strデータ() As String, ByRef strエラー As String) As Boolean
        Dim int位置 As Integer = 0
        ' With no widths configured, the whole record is returned as a single field.
        If int文字数.Length = 0 Then
            strデータ = New String() {strレコード}
            Return True
        End If
        ' strデータ is replaced before the loop, so on a short record it holds the fields cut so far
        ' and the rest are Nothing.
        strデータ = New String(int文字数.Length - 1) {}
        For i As Integer = 0 To int文字数.Length - 1
            If int位置 + int文字数(i) > strレコード.Length Then
                strエラー = "レコードの文字数(" & strレコード.Length & ")が項目の位置に足りません。(" & strレコード & ")"
                Return False
            End If
            strデータ(i) = strレコード.Substring(int位置, int文字数(i))
            int位置 += int文字数(i)
        Next
        Return True
    End Function

End Class
