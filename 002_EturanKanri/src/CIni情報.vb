''' <summary>
''' 設定ファイル(ini)の値。キー=値の行を読み、[セクション]と;で始まる行は読み飛ばす。
''' </summary>
Public Class CIni情報

    Public 市情報 As String = ""
    Public ExcelFolder As String = ""
    Public Import_EXE_MeiboKanri As String = ""
    Public Import_EXE_Kijitsu As String = ""
    Public Import_Compulsory As String = ""
    Public Import_LogOutput As String = ""
    Public DefaultPrint As String = ""
    Public DefaultFileSave As String = ""
    Public DBFile As String = ""
    Public ユーザーID As String = ""
    Public DB更新可 As String = ""

    ''' <summary>
    ''' Reads the whole file as UTF-8 and copies the trimmed value of each recognised key into its
    ''' field. Unknown keys are ignored, and a key that appears twice keeps its later value. On a
    ''' read failure it returns False with strエラー set, and fields are left as they were.
    ''' </summary>
    Public Function 読み込み(ByVal strファイル As String, ByRef strエラー As String) As Boolean
        Try
            For Each str行 As String In IO.File.ReadAllLines(strファイル, Text.Encoding.UTF8)
                Dim int位置 As Integer = str行.IndexOf("="c)
                ' int位置 < 1 drops lines with no "=" (-1) and lines whose key would be empty (0).
                ' The ";" and "[" tests look at the untrimmed line, so a line with leading spaces
                ' before ";" is still read as a key line.
                If str行.StartsWith(";") OrElse str行.StartsWith("[") OrElse int位置 < 1 Then Continue For
                ' Example: "DBFile = data.mdb" gives key "DBFile" and value "data.mdb". Everything
                ' after the first "=" is the value, so the value may itself contain "=".
                Dim str値 As String = str行.Substring(int位置 + 1).Trim()
                Select Case str行.Substring(0, int位置).Trim()
                    Case "市情報" : 市情報 = str値
                    Case "ExcelFolder" : ExcelFolder = str値
                    Case "Import_EXE_MeiboKanri" : Import_EXE_MeiboKanri = str値
                    Case "Import_EXE_Kijitsu" : Import_EXE_Kijitsu = str値
                    Case "Import_Compulsory" : Import_Compulsory = str値
                    Case "Import_LogOutput" : Import_LogOutput = str値
                    Case "DefaultPrint" : DefaultPrint = str値
                    Case "DefaultFileSave" : DefaultFileSave = str値
                    Case "DBFile" : DBFile = str値
                    Case "ユーザーID" : ユーザーID = str値
                    Case "DB更新可" : DB更新可 = str値
                End Select
            Next
            Return True
        Catch ex As Exception
            strエラー = 設定ファイル名 & "を読めません。" & ex.Message
            Return False
        End Try
    End Function

End Class
