' Stand-in for the vendor's common library iClassLibrary (outside library, not available here):
' icom_Win, the date conversion and screen helpers that the program calls.
Option Strict On

Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Public Class icom_Win

    ' Era names in the order of JapaneseCalendar's era numbers (1 = 明治 ... 5 = 令和), with
    ' their one-letter abbreviations.
    Private Shared ReadOnly mEraNames As String() = {"明治", "大正", "昭和", "平成", "令和"}
    Private Const ERA_LETTERS As String = "MTSHR"

    Private Shared ReadOnly mEraPattern As New Regex(
        "^(明治|大正|昭和|平成|令和|[MTSHR])\s*(元|[0-9]{1,2})\s*[年./\-]\s*([0-9]{1,2})\s*[月./\-]\s*([0-9]{1,2})\s*日?$",
        RegexOptions.IgnoreCase)
    Private Shared ReadOnly mWesternPattern As New Regex(
        "^([0-9]{4})\s*[年./\-]\s*([0-9]{1,2})\s*[月./\-]\s*([0-9]{1,2})\s*日?$")
    Private Shared ReadOnly mDigitsPattern As New Regex("^([0-9]{4})([0-9]{2})([0-9]{2})$")

    '-----------------------------------------------
    ' 日付変換: Japanese-era or western date text to western text.
    '   Read: 令和6年4月1日, 令和元年5月1日, 令和6/4/1, R6.4.1, 2024/4/1, 2024-04-01, 2024年4月1日, 20240401
    '   (full-width letters and digits too). "S/" -> "yyyy/MM/dd", "S" -> "yyyyMMdd".
    '   Text that is not a valid date gives "".
    '-----------------------------------------------
    Public Shared Function Day_Conv(ByVal strDate As String, ByVal strMode As String) As String
        Dim d As Date
        If Not TryParseDate(strDate, d) Then Return ""
        Select Case strMode
            Case "S/" : Return d.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
            Case "S" : Return d.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
            Case Else : Throw New ArgumentException("Day_Conv: unknown mode """ & strMode & """", NameOf(strMode))
        End Select
    End Function

    Private Shared Function TryParseDate(ByVal strDate As String, ByRef d As Date) As Boolean
        If strDate Is Nothing Then Return False
        ' Full-width letters, digits and signs (Ｒ６．４．１) become their ASCII forms.
        Dim chars As Char() = strDate.Trim().ToCharArray()
        For i As Integer = 0 To chars.Length - 1
            If chars(i) >= ChrW(&HFF01) AndAlso chars(i) <= ChrW(&HFF5E) Then chars(i) = ChrW(AscW(chars(i)) - &HFEE0)
        Next
        Dim s As String = New String(chars).Trim()
        If s = "" Then Return False
        Try
            Dim m As Match = mEraPattern.Match(s)
            If m.Success Then
                Dim era As String = m.Groups(1).Value
                Dim eraNo As Integer
                If era.Length = 1 Then
                    eraNo = ERA_LETTERS.IndexOf(era.ToUpperInvariant()) + 1
                Else
                    eraNo = Array.IndexOf(mEraNames, era) + 1
                End If
                Dim year As Integer = If(m.Groups(2).Value = "元", 1, Integer.Parse(m.Groups(2).Value))
                d = New JapaneseCalendar().ToDateTime(year, Integer.Parse(m.Groups(3).Value),
                                                      Integer.Parse(m.Groups(4).Value), 0, 0, 0, 0, eraNo)
                Return True
            End If
            m = mWesternPattern.Match(s)
            If Not m.Success Then m = mDigitsPattern.Match(s)
            If m.Success Then
                d = New Date(Integer.Parse(m.Groups(1).Value), Integer.Parse(m.Groups(2).Value),
                             Integer.Parse(m.Groups(3).Value))
                Return True
            End If
        Catch ex As ArgumentException
            Return False    ' a day, month or era year out of range
        End Try
        Return False
    End Function

    '-----------------------------------------------
    ' 画面表示: shows objForm modally over objOwner, then disposes it.
    '-----------------------------------------------
    Public Shared Sub ScreenOpen(ByVal objForm As Form, ByVal objOwner As Form)
        Try
            objForm.ShowDialog(objOwner)
        Finally
            objForm.Dispose()
        End Try
    End Sub

End Class
