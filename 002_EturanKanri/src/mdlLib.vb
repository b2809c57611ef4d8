''' <summary>
''' 共通処理
''' </summary>
Public Module mdlLib

    '------------------------------------------------------------------------------------------------
    'ＥＸＥ実行:プログラムを実行し、終了まで待つ
    '戻り値:False=実行できなかった(strエラーに理由)
    '------------------------------------------------------------------------------------------------
    Public Function ＥＸＥ実行(ByVal strEXE As String, ByVal strParam As String, ByRef strエラー As String) As Boolean
        Try
            If IO.File.Exists(strEXE) = False Then
                strエラー = "ファイルが見つかりません。"
                Return False
            End If
            Using objProcess As Process = Process.Start(New ProcessStartInfo(strEXE, strParam) With {.UseShellExecute = False})
                objProcess.WaitForExit()
            End Using
            Return True
        Catch ex As Exception
            strエラー = ex.Message
            Return False
        End Try
    End Function

    '------------------------------------------------------------------------------------------------
    '数字フィールド入力チェック:KeyPressで数字と編集キーだけを通す
    '戻り値:True=入力可
    '------------------------------------------------------------------------------------------------
    Public Function 数字フィールド入力チェック(ByVal chrキー As Char) As Boolean
        Return Char.IsDigit(chrキー) OrElse Char.IsControl(chrキー)
    End Function

    '------------------------------------------------------------------------------------------------
    'To半角整数値:全角数字を半角にし、整数かどうかを返す
    '------------------------------------------------------------------------------------------------
    Public Function To半角整数値(ByRef str値 As String) As Boolean
        Dim chr文字() As Char = str値.Trim().ToCharArray()
        For i As Integer = 0 To chr文字.Length - 1
            If chr文字(i) >= "０"c AndAlso chr文字(i) <= "９"c Then chr文字(i) = ChrW(AscW(chr文字(i)) - AscW("０"c) + AscW("0"c))
        Next
        str値 = New String(chr文字)
        Dim lng値 As Long
        Return Long.TryParse(str値, Globalization.NumberStyles.None, Nothing, lng値)
    End Function

End Module
