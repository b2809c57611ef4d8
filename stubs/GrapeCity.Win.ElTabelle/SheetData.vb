' Stand-in for the El Tabelle spreadsheet grid (outside library, not available here): the sheet
' layout that a form's designer loads from its .resx, and the combo box cell editor.
Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' A sheet layout, written as a short string of key=value parts joined by ";":
'''   columns=3;rows=1;captions=氏名|住所|連番;widths=200|300|0;hidden=2
''' columns: column count (default: the number of captions). rows: rows at start (default 1).
''' captions, widths (pixels, default 80) and align (L, C or R; default L): one entry per column,
''' joined by "|"; "\n" in a caption breaks the line. hidden: hidden column indexes joined by "|".
''' rowheight and rowheader (row header width, 0 = none): pixels, optional.
''' </summary>
<TypeConverter(GetType(SheetDataConverter))>
Public Class SheetData
    Friend ColumnCount As Integer
    Friend RowCount As Integer = 1
    Friend Captions As String() = {}
    Friend Widths As Integer() = {}
    Friend Aligns As AlignHorizontal() = {}
    Friend Hidden As New List(Of Integer)
    Friend RowHeight As Integer = -1
    Friend RowHeaderWidth As Integer = -1

    Friend Shared Function Parse(ByVal text As String) As SheetData
        Dim data As New SheetData()
        Dim columns As Integer = -1
        Dim widths As String() = {}
        Dim aligns As String() = {}
        For Each part As String In text.Split(";"c)
            If part.Trim() = "" Then Continue For
            Dim eq As Integer = part.IndexOf("="c)
            If eq < 0 Then Throw New FormatException("SheetData: '" & part & "' has no '='.")
            Dim value As String = part.Substring(eq + 1).Trim()
            Select Case part.Substring(0, eq).Trim().ToLowerInvariant()
                Case "columns" : columns = Number(value)
                Case "rows" : data.RowCount = Number(value)
                Case "captions" : data.Captions = value.Split("|"c)
                Case "widths" : widths = value.Split("|"c)
                Case "align" : aligns = value.Split("|"c)
                Case "hidden"
                    For Each s As String In value.Split("|"c, ","c)
                        If s.Trim() <> "" Then data.Hidden.Add(Number(s))
                    Next
                Case "rowheight" : data.RowHeight = Number(value)
                Case "rowheader" : data.RowHeaderWidth = Number(value)
                Case Else : Throw New FormatException("SheetData: unknown key in '" & part & "'.")
            End Select
        Next
        data.ColumnCount = If(columns >= 0, columns, data.Captions.Length)
        Dim n As Integer = data.ColumnCount
        ReDim Preserve data.Captions(n - 1)
        ReDim data.Widths(n - 1)
        ReDim data.Aligns(n - 1)
        For i As Integer = 0 To n - 1
            data.Captions(i) = If(data.Captions(i), "").Trim().Replace("\n", vbLf)
            data.Widths(i) = If(i < widths.Length AndAlso widths(i).Trim() <> "", Number(widths(i)), 80)
            Dim a As String = If(i < aligns.Length, aligns(i).Trim().ToUpperInvariant(), "L")
            data.Aligns(i) = If(a = "R", AlignHorizontal.Right, If(a = "C", AlignHorizontal.Center, AlignHorizontal.Left))
        Next
        Return data
    End Function

    Private Shared Function Number(ByVal s As String) As Integer
        Return Integer.Parse(s.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture)
    End Function
End Class

''' <summary>Turns the layout string of a .resx entry into a SheetData.</summary>
Public Class SheetDataConverter
    Inherits TypeConverter

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then Return SheetData.Parse(CStr(value))
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
End Class

Namespace Editors
    ''' <summary>A combo box editor for cells: its Items are offered, Editable False allows only
    ''' the items (a drop-down list). A cell using it keeps the chosen item's index as an Integer
    ''' Value.</summary>
    Public Class ComboBoxEditor
        Public ReadOnly Property Items As New List(Of Object)
        Public Property Editable As Boolean = True
        Public Property DropDownWidth As Integer

        ''' <summary>The item index an integral Value stands for, or -1.</summary>
        Friend Function IndexOf(ByVal value As Object) As Integer
            If TypeOf value Is Integer OrElse TypeOf value Is Short OrElse TypeOf value Is Long OrElse TypeOf value Is Byte Then
                Dim i As Long = Convert.ToInt64(value, CultureInfo.InvariantCulture)
                If i >= 0 AndAlso i < Items.Count Then Return CInt(i)
            End If
            Return -1
        End Function
    End Class
End Namespace
