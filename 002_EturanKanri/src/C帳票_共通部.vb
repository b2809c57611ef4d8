''' <summary>
''' 帳票の共通部:雛型ファイル(XLSDATA)を開いてヘッダーと明細を書き、作成ファイル(PRTTEMP)に保存する
''' </summary>
Public MustInherit Class C帳票_共通部

    ''' <summary>
    ''' Set once by the subclass constructor; it names both the template file and the output file.
    ''' </summary>
    Public ReadOnly 帳票名 As String
    ''' <summary>
    ''' Joined directly to the file name with no separator, so it must end with a backslash.
    ''' </summary>
    Public 雛型ファイルパス As String = ""      'フォルダ(末尾\)
    Public 作成ファイルパス As String = ""      'フォルダ(末尾\)
    ''' <summary>
    ''' Cleared at the start of each ファイル作成; holds the reason text when it returns False.
    ''' </summary>
    Public Message As String = ""

    Protected Sub New(ByVal str帳票名 As String)
        帳票名 = str帳票名
    End Sub

    Public ReadOnly Property 雛型ファイル名() As String
        Get
            Return 帳票名 & ".xls"
        End Get
    End Property

    ''' <summary>
    ''' 作成するファイルの名前(ファイル作成の前に決まっている)
    ''' </summary>
    Public ReadOnly Property 作成ファイル名() As String
        Get
            ' Same name as the template; the two files differ only by folder.
            Return 帳票名 & ".xls"
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
    'ファイル作成:雛型を開き、帳票出力で書き、作成ファイルパス\作成ファイル名に保存する
    '------------------------------------------------------------------------------------------------
    Public Function ファイル作成() As Boolean
        Dim objBook As New ExcelCreator6.XlsxCreator()
        Message = ""
        Try
            ' OpenBook takes the output path first, then the template path. A negative result
            ' means nothing was opened, so 帳票出力 is not called.
            If objBook.OpenBook(作成ファイルパス & 作成ファイル名, 雛型ファイルパス & 雛型ファイル名) < 0 Then
                Message = メッセージ編集("印刷用の雛型ファイルを開けません。", objBook.ErrorMessage)
                Return False
            End If
            帳票出力(objBook)
            objBook.CloseBook(True)
            ' ErrorNo is checked after CloseBook(True) so that a failure while closing the book is
            ' reported through Message.
            If objBook.ErrorNo <> 0 Then
                Message = メッセージ編集("帳票ファイルの作成でエラーが発生しました。", objBook.ErrorMessage)
                Return False
            End If
            Return True
        Catch ex As Exception
            Message = メッセージ編集("帳票ファイルの作成でエラーが発生しました。", ex.Message)
            Return False
        Finally
            ' Runs on every path, including the early return after OpenBook fails.
            objBook.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' ヘッダーと明細を雛型のセルに書く
    ''' </summary>
    Protected MustOverride Sub 帳票出力(ByVal objBook As ExcelCreator6.XlsxCreator)

    '------------------------------------------------------------------------------------------------
    'セル出力:文字列を書く(改行を含むときは折り返す)
    '------------------------------------------------------------------------------------------------
    Protected Shared Sub セル出力(ByVal objBook As ExcelCreator6.XlsxCreator, ByVal int列 As Integer, ByVal int行 As Integer, ByVal str値 As String)
        With objBook.Pos(int列, int行)
            .Str = str値
            ' Only text that contains a line feed gets wrapping; 改行付加 produces such text.
            If str値 IsNot Nothing AndAlso str値.Contains(vbLf) Then .WrapText = True
        End With
    End Sub

    '------------------------------------------------------------------------------------------------
    '期間編集:閲覧日の範囲を和暦で「開始 ～ 終了」にする(""は範囲なし)
    '------------------------------------------------------------------------------------------------
    Protected Shared Function 期間編集(ByVal str開始 As String, ByVal str終了 As String) As String
        ' 和暦変換 returns "" for a side that is not a date, and Trim removes the space left over.
        ' With only a start date the result is "<start> ～".
        Return (C日付.和暦変換(str開始) & " ～ " & C日付.和暦変換(str終了)).Trim()
    End Function

    '------------------------------------------------------------------------------------------------
    '改行付加:空白でない文字列の前にセル内の改行を付ける(空白だけのときは"")
    '------------------------------------------------------------------------------------------------
    Public Shared Function 改行付加(ByVal str値 As String) As String
        ' Nothing or whitespace yields "", so concatenating several results adds no blank lines.
        If str値 Is Nothing OrElse str値.Trim() = "" Then Return ""
        Return vbLf & str値
    End Function

    '------------------------------------------------------------------------------------------------
    '申出の先頭行:明細が申出(申請日・申請連番)の最初の行か(申出ごとの項目はこの行にだけ書く)
    '------------------------------------------------------------------------------------------------
    Protected Shared Function 申出の先頭行(ByVal str前申請日 As String, ByVal str前申請連番 As String,
                                       ByVal str申請日 As String, ByVal str申請連番 As String) As Boolean
        ' A difference in either the date or the sequence number starts a new application. Callers
        ' handle index 0 themselves.
        Return str前申請日 <> str申請日 OrElse str前申請連番 <> str申請連番
    End Function

End Class
