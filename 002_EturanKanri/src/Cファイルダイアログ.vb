''' <summary>
''' ファイル選択・保存のダイアログ
''' </summary>
Public Class Cファイルダイアログ

    ''' <summary>
    ''' エラーの内容(キャンセルのときは"")
    ''' </summary>
    Public strエラー情報 As String = ""

    '------------------------------------------------------------------------------------------------
    'ファイル選択:開くファイルを選ぶ
    '引数:strパス:選んだファイルのフルパスを返す
    '------------------------------------------------------------------------------------------------
    Public Function ファイル選択(ByVal str初期フォルダ As String, ByRef strパス As String) As Boolean
        ' Using disposes the dialog after ダイアログ表示 returns, whatever the result.
        Using dlg As New OpenFileDialog
            Return ダイアログ表示(dlg, str初期フォルダ, strパス, "すべてのファイル (*.*)|*.*")
        End Using
    End Function

    '------------------------------------------------------------------------------------------------
    'ファイル保存:Excel(.xls)の保存先を選ぶ
    '引数:strファイル名:初期のファイル名を渡し、選んだフルパスを返す
    '------------------------------------------------------------------------------------------------
    Public Function ファイル保存(ByVal str初期フォルダ As String, ByRef strファイル名 As String) As Boolean
        ' Offers only the .xls filter; ShowFileSaveDialog takes any filter.
        Return ShowFileSaveDialog(str初期フォルダ, strファイル名, "Excelファイル (*.xls)|*.xls")
    End Function

    ''' <summary>
    ''' Same save dialog as ファイル保存, with a filter chosen by the caller.
    ''' </summary>
    Public Function ShowFileSaveDialog(ByVal str初期フォルダ As String, ByRef strファイル名 As String, ByVal strフィルタ As String) As Boolean
        Using dlg As New SaveFileDialog
            Return ダイアログ表示(dlg, str初期フォルダ, strファイル名, strフィルタ)
        End Using
    End Function

    ''' <summary>
    ''' Shared by the open and save dialogs. strエラー情報 is cleared first, so a False return with an
    ''' empty message means the user cancelled, and a False return with a message means an
    ''' exception. On cancel or error, strファイル名 keeps the value that was passed in.
    ''' </summary>
    Private Function ダイアログ表示(ByVal dlg As FileDialog, ByVal str初期フォルダ As String, ByRef strファイル名 As String, ByVal strフィルタ As String) As Boolean
        strエラー情報 = ""
        Try
            dlg.InitialDirectory = str初期フォルダ
            ' The value passed in is offered as the initial file name, which is how ファイル保存
            ' proposes a name.
            dlg.FileName = strファイル名
            dlg.Filter = strフィルタ
            If dlg.ShowDialog() <> DialogResult.OK Then Return False
            strファイル名 = dlg.FileName
            Return True
        Catch ex As Exception
            strエラー情報 = ex.Message
            Return False
        End Try
    End Function

End Class
