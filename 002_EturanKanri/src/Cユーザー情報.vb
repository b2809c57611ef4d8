''' <summary>
''' サインインの代わり(このプログラムにサインインはない):使用者IDと更新権限を設定ファイルの
''' [ユーザー]から受け取るだけの簡単な置き換え。
''' </summary>
Public Class Cユーザー情報
    Public ユーザーID As String = ""
    Public IsＤＢ更新可 As Boolean = False
End Class
