' Stand-in for Microsoft Excel as the program drives it through CreateObject("Excel.Application")
' (a host program, not available here), and for the printer behind it: only the members the
' program calls. Mono's CreateObject makes the class whose ProgId matches, found among the
' assemblies next to the calling program. Open reads the workbook through NPOI (a missing or
' broken file fails, as in Excel) and releases the file; PrintPreview and PrintOut write the text
' of the active sheet's cells, a row a line and tab between cells, to a text file in the folder
' SPOOL in the program's folder, named preview_<book>_<time>.txt or print_<book>_<time>.txt,
' instead of a window or paper.
Option Strict On

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports NPOI.SS.UserModel

<ProgId("Excel.Application")>
Public Class Application
    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean = True
    Public ReadOnly Property Workbooks As New Workbooks()

    Public Sub Quit()
        Workbooks.CloseAll()
    End Sub
End Class

Public Class Workbooks
    Private ReadOnly mBooks As New List(Of Workbook)

    Public Function Open(ByVal Filename As String) As Workbook
        Dim book As New Workbook(Filename)
        mBooks.Add(book)
        Return book
    End Function

    Friend Sub CloseAll()
        mBooks.Clear()
    End Sub
End Class

Public Class Workbook
    Private mBook As IWorkbook
    Private ReadOnly mPath As String

    Friend Sub New(ByVal fileName As String)
        mPath = Path.GetFullPath(If(Path.DirectorySeparatorChar = "\"c, fileName, fileName.Replace("\"c, "/"c)))
        If Not File.Exists(mPath) Then Throw New FileNotFoundException("'" & fileName & "' が見つかりません。", fileName)
        Try
            Using stream As New FileStream(mPath, FileMode.Open, FileAccess.Read)
                mBook = WorkbookFactory.Create(stream)
            End Using
        Catch ex As Exception
            Throw New IOException("'" & fileName & "' のファイル形式が正しくありません。(" & ex.Message & ")", ex)
        End Try
    End Sub

    Public Sub PrintPreview()
        Spool("preview")
    End Sub

    Public Sub PrintOut()
        Spool("print")
    End Sub

    Public Sub Close(Optional ByVal SaveChanges As Boolean = False)
        If mBook Is Nothing Then Return
        If SaveChanges Then
            Using stream As New FileStream(mPath, FileMode.Create, FileAccess.Write)
                mBook.Write(stream)
            End Using
        End If
        mBook.Close()
        mBook = Nothing
    End Sub

    Private Sub Spool(ByVal kind As String)
        If mBook Is Nothing Then Throw New InvalidOperationException("The workbook is closed.")
        Dim sheet As ISheet = mBook.GetSheetAt(mBook.ActiveSheetIndex)
        Dim formatter As New DataFormatter()
        Dim text As New StringBuilder()
        For r As Integer = 0 To sheet.LastRowNum
            Dim row As IRow = sheet.GetRow(r)
            Dim cells As New List(Of String)
            If row IsNot Nothing Then
                For c As Integer = 0 To row.LastCellNum - 1
                    Dim cell As ICell = row.GetCell(c)
                    cells.Add(If(cell Is Nothing, "", formatter.FormatCellValue(cell).Replace(vbLf, " / ")))
                Next
            End If
            text.AppendLine(String.Join(vbTab, cells).TrimEnd(ControlChars.Tab))
        Next
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SPOOL")
        Directory.CreateDirectory(folder)
        Dim name As String = kind & "_" & Path.GetFileNameWithoutExtension(mPath) & "_" & Date.Now.ToString("yyyyMMddHHmmssfff") & ".txt"
        File.WriteAllText(Path.Combine(folder, name), text.ToString(), Encoding.UTF8)
    End Sub
End Class
