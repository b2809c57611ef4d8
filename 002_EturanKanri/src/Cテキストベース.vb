''' <summary>
''' テキストファイル読み込みの基本クラス:開く・1レコードずつ読む・閉じる
''' </summary>
Public MustInherit Class Cテキストベース

    ''' <summary>
    ''' Values that 文字エンコーディング does not list, including ShiftJis, fall back to Shift_JIS.
    ''' </summary>
    Public Enum EncodingEnum As Integer
        ShiftJis = 0
        Unicode = 1
        UnicodeBigEndian = 2
        UTF8 = 3
    End Enum

    ''' <summary>
    ''' Set by Open, Read and the subclasses when they fail and never cleared on success, so read it
    ''' only after a False return.
    ''' </summary>
    Public エラー内容 As String = ""

    ''' <summary>
    ''' 1レコードの文字数(固定長で使う)
    ''' </summary>
    Public 一行文字数 As Integer = 0

    ''' <summary>
    ''' 項目ごとの文字数(固定長で使う)
    ''' </summary>
    Public 項目別文字数 As Integer() = New Integer(-1) {}

    ''' <summary>
    ''' Created by Open, read by the subclasses in レコード読み込み, and disposed and cleared by Close. If
    ''' Read is called before Open, the error is caught in Read and returned as False.
    ''' </summary>
    Protected mobjReader As IO.StreamReader

    '------------------------------------------------------------------------------------------------
    'Open:文字コードを指定してファイルを開く
    '------------------------------------------------------------------------------------------------
    Public Function Open(ByVal strファイル As String, ByVal enm文字コード As EncodingEnum) As Boolean
        Try
            ' With the last argument False, a byte-order mark is not used to pick the encoding;
            ' the encoding chosen by the caller is used.
            mobjReader = New IO.StreamReader(strファイル, 文字エンコーディング(enm文字コード), False)
            Return True
        Catch ex As Exception
            エラー内容 = ex.Message
            Return False
        End Try
    End Function

    '------------------------------------------------------------------------------------------------
    '文字エンコーディング:文字コードのEncoding
    '------------------------------------------------------------------------------------------------
    Public Shared Function 文字エンコーディング(ByVal enm文字コード As EncodingEnum) As Text.Encoding
        Select Case enm文字コード
            Case EncodingEnum.Unicode : Return Text.Encoding.Unicode
            Case EncodingEnum.UnicodeBigEndian : Return Text.Encoding.BigEndianUnicode
            Case EncodingEnum.UTF8 : Return Text.Encoding.UTF8
            Case Else : Return Text.Encoding.GetEncoding("Shift_JIS")
        End Select
    End Function

    '------------------------------------------------------------------------------------------------
    'Read:1レコード読む
    '引数:strデータ:レコードの項目
    '     blnEOF:ファイルの終わりでTrue(このときレコードはない)
    '戻り値:False=読めないレコード(エラー内容に理由。次のReadは次のレコードを読む)
    '------------------------------------------------------------------------------------------------
    Public Function Read(ByRef strデータ() As String, ByRef blnEOF As Boolean) As Boolean
        ' Exceptions from the subclass reader, such as a failed read, become a False return with
        ' the message in エラー内容. blnEOF keeps whatever value it had before the exception.
        Try
            Return レコード読み込み(strデータ, blnEOF)
        Catch ex As Exception
            エラー内容 = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Subclass contract: set blnEOF and return True with no record at the end; return False with
    ''' エラー内容 set for a bad record, after consuming it so the next Read goes on to the next record.
    ''' </summary>
    Protected MustOverride Function レコード読み込み(ByRef strデータ() As String, ByRef blnEOF As Boolean) As Boolean

    ''' <summary>
    ''' After the reader is disposed it is set to Nothing, so a second Close does nothing.
    ''' </summary>
    Public Sub Close()
        If mobjReader IsNot Nothing Then
            mobjReader.Dispose()
            mobjReader = Nothing
        End If
    End Sub

End Class
