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
            ' A missing file is reported without trying to start anything.
            If IO.File.Exists(strEXE) = False Then
                strエラー = "ファイルが見つかりません。"
                Return False
            End If
            ' Runs the file directly rather than through the shell and blocks the calling thread
            ' until the process exits. The Process object is disposed after the wait, and True is
            ' returned whatever the exit code.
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
        ' Control characters such as backspace pass, so editing keys still work in a digits-only
        ' box.
        Return Char.IsDigit(chrキー) OrElse Char.IsControl(chrキー)
    End Function

    '------------------------------------------------------------------------------------------------
    'To半角整数値:全角数字を半角にし、整数かどうかを返す
    '------------------------------------------------------------------------------------------------
    Public Function To半角整数値(ByRef str値 As String) As Boolean
        Dim chr文字() As Char = str値.Trim().ToCharArray()
        For i As Integer = 0 To chr文字.Length - 1
            ' Full-width digits are shifted by the code-point distance between ０ and 0, so "１２"
            ' becomes "12". Other characters are kept as they are.
            If chr文字(i) >= "０"c AndAlso chr文字(i) <= "９"c Then chr文字(i) = ChrW(AscW(chr文字(i)) - AscW("０"c) + AscW("0"c))
        Next
        ' The trimmed, converted text is written back through ByRef even when the result is False.
        str値 = New String(chr文字)
        Dim lng値 As Long
        ' NumberStyles.None rejects signs, spaces and separators, so "-1", "1,000" and "" give
        ' False, as does a value beyond the Long range.
        Return Long.TryParse(str値, Globalization.NumberStyles.None, Nothing, lng値)
    End Function

    '------------------------------------------------------------------------------------------------
    '名簿一覧表示:登録されている名簿をコンボに並べる(名簿登録日と件数)
    '------------------------------------------------------------------------------------------------
    Public Function 名簿一覧表示(ByVal cbo As ComboBox, ByRef ast名簿() As C選挙人台帳管理.st名簿, ByRef strメッセージ As String) As Boolean
        Dim obj選挙人台帳管理 As New C選挙人台帳管理
        ' ast名簿 is replaced through ByRef by the fetched list. On failure the combo keeps its old
        ' items.
        If obj選挙人台帳管理.名簿登録状況一覧(ast名簿) = False Then
            strメッセージ = メッセージ編集("名簿登録状況の取得でエラーが発生しました。", obj選挙人台帳管理.エラー内容)
            Return False
        End If
        cbo.Items.Clear()
        For Each st As C選挙人台帳管理.st名簿 In ast名簿
            ' Items follow the order of ast名簿, and the count gets thousands separators, for
            ' example 12345 shows as 12,345件.
            cbo.Items.Add(C日付.和暦変換(st.名簿登録日, "gy年M月d日") & "  (" & st.件数.ToString("#,0") & "件)")
        Next
        Return True
    End Function

End Module
