' Stand-in for the Excel workbook writer ExcelCreator 6 (outside library, not available here):
' only the members the program calls. It writes real workbooks through NPOI: .xlsx (XSSF), or
' .xls (HSSF) when the file name ends in ".xls"; or a copy of a template workbook, in its format.
Option Strict On

Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Public Enum xlVersion
    Office2010
End Enum

Public Class XlsxCreator
    Implements IDisposable

    Private mBook As IWorkbook
    Private mFileName As String = ""
    Private ReadOnly mWrapStyles As New Dictionary(Of String, ICellStyle)

    ''' <summary>0 after a call that succeeded; otherwise the error's number.</summary>
    Public Property ErrorNo As Integer
    ''' <summary>The last error's text ("" after a call that succeeded).</summary>
    Public Property ErrorMessage As String = ""

    '-----------------------------------------------
    ' New workbook with sheetCount sheets, saved by CloseBook(True) as fileName.
    ' Returns 0, or -1 with ErrorNo and ErrorMessage set.
    '-----------------------------------------------
    Public Function CreateBook(ByVal fileName As String, ByVal sheetCount As Integer, ByVal version As xlVersion) As Integer
        CloseBook(False)
        ClearError()
        If String.IsNullOrEmpty(fileName) Then Return Fail(1, "No file name was given.")
        If sheetCount < 1 Then Return Fail(1, "The number of sheets must be 1 or more.")
        Try
            Dim name As String = LocalPath(fileName)
            Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(name))
            If Not Directory.Exists(folder) Then Return Fail(2, "The folder does not exist: " & folder)
            Dim isXls As Boolean = name.EndsWith(".xls", StringComparison.OrdinalIgnoreCase)
            mBook = If(isXls, DirectCast(New HSSFWorkbook(), IWorkbook), New XSSFWorkbook())
            For i As Integer = 1 To sheetCount
                mBook.CreateSheet("Sheet" & i)
            Next
            mFileName = name
            Return 0
        Catch ex As Exception
            mBook = Nothing
            Return Fail(9, ex.Message)
        End Try
    End Function

    '-----------------------------------------------
    ' Opens the workbook templateFile (left unchanged), to be saved by CloseBook(True) as fileName.
    ' Returns 0, or -1 with ErrorNo and ErrorMessage set (a missing or unreadable template).
    '-----------------------------------------------
    Public Function OpenBook(ByVal fileName As String, ByVal templateFile As String) As Integer
        CloseBook(False)
        ClearError()
        If String.IsNullOrEmpty(fileName) Then Return Fail(1, "No file name was given.")
        Try
            Using stream As New FileStream(LocalPath(templateFile), FileMode.Open, FileAccess.Read)
                mBook = WorkbookFactory.Create(stream)
            End Using
            mFileName = LocalPath(fileName)
            Return 0
        Catch ex As Exception
            mBook = Nothing
            Return Fail(4, ex.Message)
        End Try
    End Function

    '-----------------------------------------------
    ' The cell at column col, row row (both from 0) of the first sheet
    '-----------------------------------------------
    Public Function Pos(ByVal col As Integer, ByVal row As Integer) As XlsxCell
        If mBook Is Nothing Then Throw New InvalidOperationException("No workbook is open.")
        Return New XlsxCell(Me, mBook.GetSheetAt(0), col, row)
    End Function

    '-----------------------------------------------
    ' Closes the workbook, writing it first when save is True. Does nothing when none is open.
    '-----------------------------------------------
    Public Sub CloseBook(ByVal save As Boolean)
        If mBook Is Nothing Then Return
        Try
            If save Then
                ClearError()
                Using stream As New FileStream(mFileName, FileMode.Create, FileAccess.Write)
                    mBook.Write(stream)
                End Using
            End If
        Catch ex As Exception
            Fail(3, ex.Message)
        Finally
            mBook.Close()
            mBook = Nothing
            mWrapStyles.Clear()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseBook(False)
    End Sub

    ' A style with a date format, made once per workbook, for Date values.
    Friend Function DateStyle() As ICellStyle
        For i As Integer = 0 To mBook.NumCellStyles - 1
            Dim style As ICellStyle = mBook.GetCellStyleAt(i)
            If style.GetDataFormatString() = "yyyy/mm/dd" Then Return style
        Next
        Dim created As ICellStyle = mBook.CreateCellStyle()
        created.DataFormat = mBook.CreateDataFormat().GetFormat("yyyy/mm/dd")
        Return created
    End Function

    ' The style like style but with the given wrap, made once per workbook and style.
    Friend Function WrapStyle(ByVal style As ICellStyle, ByVal wrap As Boolean) As ICellStyle
        Dim key As String = style.Index & ":" & wrap
        If Not mWrapStyles.ContainsKey(key) Then
            Dim created As ICellStyle = mBook.CreateCellStyle()
            created.CloneStyleFrom(style)
            created.WrapText = wrap
            mWrapStyles(key) = created
        End If
        Return mWrapStyles(key)
    End Function

    Private Sub ClearError()
        ErrorNo = 0
        ErrorMessage = ""
    End Sub

    Private Function Fail(ByVal no As Integer, ByVal message As String) As Integer
        ErrorNo = no
        ErrorMessage = message
        Return -1
    End Function

    ' Paths written with "\" (as on Windows) name the same file here.
    Private Shared Function LocalPath(ByVal strPath As String) As String
        If Path.DirectorySeparatorChar = "\"c Then Return strPath
        Return strPath.Replace("\"c, "/"c)
    End Function

End Class

'-----------------------------------------------
' One cell, as returned by XlsxCreator.Pos
'-----------------------------------------------
Public Class XlsxCell

    Private ReadOnly mCreator As XlsxCreator
    Private ReadOnly mSheet As ISheet
    Private ReadOnly mCol As Integer
    Private ReadOnly mRow As Integer

    Friend Sub New(ByVal creator As XlsxCreator, ByVal sheet As ISheet, ByVal col As Integer, ByVal row As Integer)
        mCreator = creator
        mSheet = sheet
        mCol = col
        mRow = row
    End Sub

    ''' <summary>The cell's text; a value set here is always stored as text.</summary>
    Public Property Str As String
        Get
            Dim c As ICell = Find()
            Return If(c Is Nothing, "", New DataFormatter().FormatCellValue(c))
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then
                Me.Value = Nothing
            Else
                GetCell().SetCellValue(value)
            End If
        End Set
    End Property

    ''' <summary>The cell's value: numbers stay numbers, Date a date, Boolean a truth value,
    ''' Nothing (or DBNull) a blank cell, anything else its text.</summary>
    Public Property Value As Object
        Get
            Dim c As ICell = Find()
            If c Is Nothing Then Return Nothing
            Select Case c.CellType
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(c) Then Return c.DateCellValue
                    Return c.NumericCellValue
                Case CellType.String : Return c.StringCellValue
                Case CellType.Boolean : Return c.BooleanCellValue
                Case Else : Return Nothing
            End Select
        End Get
        Set(ByVal value As Object)
            Dim c As ICell = GetCell()
            Select Case Type.GetTypeCode(If(value Is Nothing, Nothing, value.GetType()))
                Case TypeCode.Empty, TypeCode.DBNull
                    c.SetBlank()
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    c.SetCellValue(Convert.ToDouble(value))
                Case TypeCode.Boolean
                    c.SetCellValue(CBool(value))
                Case TypeCode.DateTime
                    c.SetCellValue(CDate(value))
                    c.CellStyle = mCreator.DateStyle()
                Case Else
                    c.SetCellValue(value.ToString())
            End Select
        End Set
    End Property

    ''' <summary>Whether the cell's text wraps (shows its line breaks); the cell keeps the rest of
    ''' its style.</summary>
    Public Property WrapText As Boolean
        Get
            Dim c As ICell = Find()
            Return c IsNot Nothing AndAlso c.CellStyle.WrapText
        End Get
        Set(ByVal value As Boolean)
            Dim c As ICell = GetCell()
            If c.CellStyle.WrapText = value Then Return
            c.CellStyle = mCreator.WrapStyle(c.CellStyle, value)
        End Set
    End Property

    Private Function Find() As ICell
        Dim r As IRow = mSheet.GetRow(mRow)
        Return If(r Is Nothing, Nothing, r.GetCell(mCol))
    End Function

    Private Function GetCell() As ICell
        Dim r As IRow = If(mSheet.GetRow(mRow), mSheet.CreateRow(mRow))
        Return If(r.GetCell(mCol), r.CreateCell(mCol))
    End Function

End Class
