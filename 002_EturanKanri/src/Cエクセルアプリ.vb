Imports System.Runtime.InteropServices

''' <summary>
''' Excel(CreateObject("Excel.Application"))で作成したブックをプレビュー・印刷する
''' </summary>
Public Class Cエクセルアプリ

    ''' <summary>
    ''' エラーの内容
    ''' </summary>
    Public strエラー情報 As String = ""

    '------------------------------------------------------------------------------------------------
    'プレビュー・印刷:ブックを開いて出力し、閉じてExcelを終える(戻ったときファイルは解放している)
    '引数:bln保存:閉じるときにブックを保存するか
    '------------------------------------------------------------------------------------------------
    Public Function プレビュー(ByVal strファイル As String, ByVal bln保存 As Boolean) As Boolean
        ' Preview and print share one routine; this flag chooses the preview branch.
        Return Excel出力(strファイル, bln保存, True)
    End Function

    Public Function 印刷(ByVal strファイル As String, ByVal bln保存 As Boolean) As Boolean
        Return Excel出力(strファイル, bln保存, False)
    End Function

    ''' <summary>
    ''' Starts a new Excel instance, opens the book and previews or prints it. The Finally block
    ''' runs on both paths: it closes the book (saving it when bln保存 is set), quits Excel and
    ''' releases both COM references, so the file is no longer held when the call returns. If
    ''' closing fails after a successful output, the function still returns True but strエラー情報 holds
    ''' the message.
    ''' </summary>
    Private Function Excel出力(ByVal strファイル As String, ByVal bln保存 As Boolean, ByVal blnプレビュー As Boolean) As Boolean
        Dim objExcel As Object = Nothing
        Dim objBook As Object = Nothing
        strエラー情報 = ""
        Try
            objExcel = CreateObject("Excel.Application")
            ' Turning off alerts stops Close and Quit from waiting on dialogs, for example a save
            ' prompt when bln保存 is False.
            objExcel.DisplayAlerts = False
            objBook = objExcel.Workbooks.Open(strファイル)
            If blnプレビュー Then
                ' Excel is shown only while the preview is open and hidden again once PrintPreview
                ' returns, before the book is closed.
                objExcel.Visible = True
                objBook.PrintPreview()
                objExcel.Visible = False
            Else
                objBook.PrintOut()
            End If
            Return True
        Catch ex As Exception
            strエラー情報 = ex.Message
            Return False
        Finally
            Try
                If objBook IsNot Nothing Then objBook.Close(bln保存)
                If objExcel IsNot Nothing Then objExcel.Quit()
            Catch ex As Exception
                ' An error that is already recorded from opening or output is kept; the close
                ' error only fills an empty message.
                If strエラー情報 = "" Then strエラー情報 = ex.Message
            End Try
            解放(objBook)
            解放(objExcel)
        End Try
    End Function

    ''' <summary>
    ''' Objects that are Nothing or are not COM objects are skipped, so this can run whether or not
    ''' creation succeeded.
    ''' </summary>
    Private Shared Sub 解放(ByVal obj As Object)
        If obj IsNot Nothing AndAlso Marshal.IsComObject(obj) Then Marshal.ReleaseComObject(obj)
    End Sub

End Class
