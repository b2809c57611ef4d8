Imports System.Globalization

''' <summary>
''' 日付の変換(和暦・西暦)
''' </summary>
Public Class C日付

    ''' <summary>
    ''' A ja-JP culture whose calendar is JapaneseCalendar, so format "g" gives the era name and "y"
    ''' gives the year within the era.
    ''' </summary>
    Private Shared ReadOnly 和暦カルチャ As CultureInfo = 和暦カルチャ作成()
    ''' <summary>
    ''' ja-JP with its default Gregorian calendar, used to read Western-calendar text.
    ''' </summary>
    Private Shared ReadOnly 西暦カルチャ As New CultureInfo("ja-JP")

    Private Shared Function 和暦カルチャ作成() As CultureInfo
        Dim objCulture As New CultureInfo("ja-JP")
        objCulture.DateTimeFormat.Calendar = New JapaneseCalendar()
        Return objCulture
    End Function

    '------------------------------------------------------------------------------------------------
    '和暦変換:日付(Date、西暦または和暦の文字列)を和暦の文字列にする
    '引数:str書式:省略または""は"gy年M月d日"
    '戻り値:日付でないときは""
    '------------------------------------------------------------------------------------------------
    Public Shared Function 和暦変換(ByVal obj日付 As Object, Optional ByVal str書式 As String = "") As String
        Dim dte日付 As Date
        ' Date values are formatted directly. Anything else goes through CStr and TryParse, so
        ' Nothing becomes "" and returns "".
        If TypeOf obj日付 Is Date Then
            dte日付 = CDate(obj日付)
        ElseIf TryParse(CStr(obj日付), dte日付) = False Then
            Return ""
        End If
        If str書式 = "" Then str書式 = "gy年M月d日"
        Return dte日付.ToString(str書式, 和暦カルチャ)
    End Function

    '------------------------------------------------------------------------------------------------
    'TryParse:西暦または和暦の文字列を日付にする
    '------------------------------------------------------------------------------------------------
    Public Shared Function TryParse(ByVal str日付 As String, ByRef dte日付 As Date) As Boolean
        If str日付 Is Nothing OrElse str日付.Trim() = "" Then Return False
        ' The Gregorian culture is tried first. Only text it rejects is parsed as an era date, and
        ' the second call overwrites dte日付.
        Return Date.TryParse(str日付.Trim(), 西暦カルチャ, DateTimeStyles.None, dte日付) OrElse
               Date.TryParse(str日付.Trim(), 和暦カルチャ, DateTimeStyles.None, dte日付)
    End Function

    '------------------------------------------------------------------------------------------------
    '日付変換:書式を指定して日付・時刻の文字列の書式を変える
    '戻り値:変換できないときは""
    '------------------------------------------------------------------------------------------------
    Public Shared Function 日付変換(ByVal str日付 As String, ByVal str変換前書式 As String, ByVal str変換後書式 As String) As String
        Dim dte日付 As Date
        ' The input must match the pattern exactly, under the invariant culture. Any mismatch, or
        ' Nothing, yields "".
        If Date.TryParseExact(str日付, str変換前書式, CultureInfo.InvariantCulture, DateTimeStyles.None, dte日付) = False Then
            Return ""
        End If
        Return dte日付.ToString(str変換後書式, CultureInfo.InvariantCulture)
    End Function

End Class
