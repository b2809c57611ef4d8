''' <summary>
''' CSVファイルの読み込み(カンマ区切り、"で囲んだ項目は中の""を"とする)
''' </summary>
Public Class CテキストＣＳＶ
    Inherits Cテキストベース

    ''' <summary>
    ''' Parses a single line with a quote state machine. A quote toggles quoting, a doubled quote
    ''' inside quotes gives one quote, and a comma splits only outside quotes. Example:
    ''' a,"b,""c""",d gives a | b,"c" | d. Because it reads a single line, a quoted field cannot
    ''' span lines.
    ''' </summary>
    Protected Overrides Function レコード読み込み(ByRef strデータ() As String, ByRef blnEOF As Boolean) As Boolean
        Dim str行 As String = mobjReader.ReadLine()
        blnEOF = (str行 Is Nothing)
        If blnEOF Then Return True

        Dim lst項目 As New List(Of String)
        Dim sb As New Text.StringBuilder
        Dim blnクォート中 As Boolean = False
        For i As Integer = 0 To str行.Length - 1
            Dim c As Char = str行(i)
            If blnクォート中 Then
                If c = """"c AndAlso i + 1 < str行.Length AndAlso str行(i + 1) = """"c Then
                    sb.Append(c)
                    i += 1
                ElseIf c = """"c Then
                    blnクォート中 = False
                Else
                    sb.Append(c)
                End If
            ElseIf c = """"c Then
                blnクォート中 = True
            ElseIf c = ","c Then
                lst項目.Add(sb.ToString())
                sb.Clear()
            Else
                sb.Append(c)
            End If
        Next
        ' The last field is added after the loop, so n commas give n+1 fields. An empty line gives
        ' one empty field, and a trailing comma gives a final empty field.
        lst項目.Add(sb.ToString())
        ' The fields are returned even when a quote is left open, alongside the False result.
        strデータ = lst項目.ToArray()
        If blnクォート中 Then
            エラー内容 = """が閉じていません。(" & str行 & ")"
            Return False
        End If
        Return True
    End Function

End Class
