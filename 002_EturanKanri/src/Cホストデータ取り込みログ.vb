''' <summary>
''' ホストデータ取り込みのログ:アプリケーションフォルダのImportLogに取り込みごとに1ファイル(最初の書き込みで作る)。
''' システムエラーはいつも、論理エラー(データの誤り)はIs論理エラーログ出力のときだけ書く
''' </summary>
Public Class Cホストデータ取り込みログ

    ''' <summary>
    ''' Joined directly to gstrMyPath with no separator added, so gstrMyPath must end with a path
    ''' separator for the folder to sit inside it.
    ''' </summary>
    Public Const ログフォルダ As String = "ImportLog"

    Public Property ホストデータファイル As String = ""
    Public Property 文字エンコーディング As Cテキストベース.EncodingEnum = Cテキストベース.EncodingEnum.ShiftJis
    Public Property Is論理エラーログ出力 As Boolean = False

    ''' <summary>
    ''' Created on the first write and kept open until ファイルClose. A write after ファイルClose opens a
    ''' new file with a new time stamp.
    ''' </summary>
    Private mobjWriter As IO.StreamWriter

    '------------------------------------------------------------------------------------------------
    'ログ出力:日時と種類を付けて書く
    '戻り値:False=書けなかった
    '------------------------------------------------------------------------------------------------
    Public Function ログ出力(ByVal strメッセージ As String, ByVal bln論理エラー As Boolean) As Boolean
        ' A filtered-out data error still returns True, so callers do not treat the suppressed
        ' message as a write failure.
        If bln論理エラー AndAlso Not Is論理エラーログ出力 Then Return True
        ' Line format: the current date and time in the current culture's format, then the tag,
        ' then the message.
        Return 書き込み(Now.ToString() & If(bln論理エラー, " [データエラー] ", " [エラー] ") & strメッセージ)
    End Function

    Public Function 単純ログ出力(ByVal strテキスト As String) As Boolean
        Return 書き込み(strテキスト)
    End Function

    Public Sub ファイルClose()
        If mobjWriter IsNot Nothing Then
            mobjWriter.Dispose()
            mobjWriter = Nothing
        End If
    End Sub

    Private Function 書き込み(ByVal strテキスト As String) As Boolean
        Try
            If mobjWriter Is Nothing Then
                IO.Directory.CreateDirectory(gstrMyPath & ログフォルダ)
                ' The name is the time to the second, opened in append mode, so two logs started
                ' in the same second write to the same file. AutoFlush puts each line in the file
                ' as soon as it is written.
                mobjWriter = New IO.StreamWriter(gstrMyPath & ログフォルダ & "\" & Now.ToString("yyyyMMdd_HHmmss") & ".log", True, Cテキストベース.文字エンコーディング(文字エンコーディング))
                mobjWriter.AutoFlush = True
                ' The host file name is written once, when the file is created, and only if it was
                ' set before the first write.
                If ホストデータファイル <> "" Then mobjWriter.WriteLine("ホストデータファイル:" & ホストデータファイル)
            End If
            ' Trailing CR/LF is removed so WriteLine does not add a blank line.
            mobjWriter.WriteLine(strテキスト.TrimEnd(ChrW(13), ChrW(10)))
            Return True
        Catch ex As Exception
            ' Failures are swallowed and returned as False. If creation failed, mobjWriter stays
            ' Nothing and the next write tries again.
            Return False
        End Try
    End Function

End Class
