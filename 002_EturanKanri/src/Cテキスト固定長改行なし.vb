''' <summary>
''' 固定長・改行なしのファイルの読み込み:一行文字数ずつを1レコードとし、項目別文字数ずつ項目に切る
''' </summary>
Public Class Cテキスト固定長改行なし
    Inherits Cテキストベース

    Protected Overrides Function レコード読み込み(ByRef strデータ() As String, ByRef blnEOF As Boolean) As Boolean
        ' blnEOF is set as well, so a caller looping until end of file stops instead of repeating
        ' the same error.
        If 一行文字数 <= 0 Then
            エラー内容 = "1件の文字数が指定されていません。"
            blnEOF = True
            Return False
        End If
        Dim chr(一行文字数 - 1) As Char
        ' ReadBlock fills fewer than 一行文字数 characters only when the end of the file is reached.
        Dim int文字数 As Integer = mobjReader.ReadBlock(chr, 0, 一行文字数)
        Dim strレコード As String = New String(chr, 0, int文字数)
        '終わりの改行・EOF文字・空白だけの残りはレコードではない
        blnEOF = (int文字数 < 一行文字数 AndAlso strレコード.Trim(" "c, ChrW(13), ChrW(10), ChrW(26)) = "")
        If blnEOF Then Return True
        If int文字数 < 一行文字数 Then
            エラー内容 = "最後のレコードの文字数(" & int文字数 & ")が1件の文字数に足りません。(" & strレコード & ")"
            Return False
        End If
        ' A full-length record that contains a line break means the records are not 一行文字数
        ' characters long.
        If strレコード.IndexOfAny(New Char() {ChrW(13), ChrW(10)}) >= 0 Then
            エラー内容 = "レコードに改行があります。1件の文字数を確認してください。(" & strレコード & ")"
            Return False
        End If
        Return Cテキスト固定長改行あり.項目分割(strレコード, 項目別文字数, strデータ, エラー内容)
    End Function

End Class
