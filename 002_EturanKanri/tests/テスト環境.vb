Imports System.Reflection
Imports iClassLibrary

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テストの準備:新しいデータベースで開始処理を行い、画面のダイアログにテスト自身が答える
''' </summary>
Public Module テスト環境

    ''' <summary>表示されたメッセージ(本文)</summary>
    Public 表示メッセージ As New List(Of String)

    ''' <summary>
    ''' A first-in-first-out list of pairs, each a test on a form and the action to perform on it.
    ''' Only the head is tried, so answers must be queued in the order the dialogs will open.
    ''' </summary>
    Private ReadOnly 応答 As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread even while a modal dialog runs its own message
    ''' loop, which is how queued answers reach dialogs that block the test.
    ''' </summary>
    Private WithEvents tmr応答 As Timer

    '------------------------------------------------------------------------------------------------
    '新しいフォルダに設定ファイルとスキーマを置き、開始処理を行う
    '------------------------------------------------------------------------------------------------
    Public Function 開始(Optional ByVal bln更新可 As Boolean = True, Optional ByVal str設定 As String = "") As String
        ' Each call gets its own new folder and database. The assembly attribute above turns off
        ' parallel runs because the program keeps its state in module-level globals.
        Dim strフォルダ As String = IO.Path.Combine(IO.Path.GetTempPath(), "eturan_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strフォルダ)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql"), IO.Path.Combine(strフォルダ, "Schema.sql"))
        ' DBFile is relative, so the database is created inside the new folder. str設定 is appended
        ' as extra setting lines, for example "Import_Compulsory=1".
        IO.File.WriteAllText(IO.Path.Combine(strフォルダ, "EturanKanri.ini"),
            "DBFile=test.db" & vbLf & "ユーザーID=tester" & vbLf & "DB更新可=" & If(bln更新可, "1", "0") & vbLf & str設定)
        応答.Clear()
        表示メッセージ.Clear()
        Dim strエラー As String = ""
        Assert.True(mdlメイン.初期処理(strフォルダ & "\", strエラー), strエラー)
        Return strフォルダ
    End Function

    Public Function 検索(ByVal strSql As String) As DataTable
        Dim dt As DataTable = Nothing
        ' A failed query fails the test with the database error text.
        Assert.True(idb_Win.DBSelect(strSql, Nothing, dt), idb_Win.ErrorMessage)
        Return dt
    End Function

    '------------------------------------------------------------------------------------------------
    '名簿登録日の台帳をホストデータ取り込みの仮登録と台帳作成で作る。選挙人は"台帳番号,投票区,簿冊,頁,行,氏名,11条[,カナ]"
    '------------------------------------------------------------------------------------------------
    Public Sub 台帳作成(ByVal str名簿登録日 As String, ByVal ParamArray str選挙人() As String)
        ' The voters are inserted inside one transaction, then 台帳ＤＢ登録 builds the ledger for the
        ' given date. The eighth field, カナ, is optional, and address and birth date are fixed.
        Dim obj As New C選挙人台帳管理
        Dim blnDB As Boolean
        Assert.True(obj.BeginTrans())
        For Each s As String In str選挙人
            Dim str() As String = s.Split(","c)
            Assert.True(obj.選挙人台帳登録(New C選挙人台帳管理.st選挙人 With {.台帳番号 = str(0), .投票区コード = str(1), .簿冊番号 = str(2), .頁番号 = str(3),
                        .行番号 = str(4), .氏名 = str(5), .カナ = If(str.Length > 7, str(7), Nothing), .住所１ = "東町1", .生年月日 = "1980/01/01", .第１１条フラグ = str(6)}, False, blnDB))
        Next
        Assert.True(obj.CommitTrans())
        Assert.True(obj.台帳ＤＢ登録(True, False, New C選挙人台帳管理.st名簿登録状況 With {.名簿登録日 = str名簿登録日, .登録区分 = "1", .取り込み元 = "01"}))
    End Sub

    'フォルダにShift_JISのファイルを書く
    Public Function ファイル(ByVal strフォルダ As String, ByVal strName As String, ByVal ParamArray str行() As String) As String
        Dim strPath As String = IO.Path.Combine(strフォルダ, strName)
        ' Lines are joined with CRLF and end with one, encoded as Shift_JIS.
        IO.File.WriteAllText(strPath, String.Join(vbCrLf, str行) & vbCrLf, Text.Encoding.GetEncoding("Shift_JIS"))
        Return strPath
    End Function

    '------------------------------------------------------------------------------------------------
    '次に開くメッセージボックスにボタンで答える(本文は表示メッセージに残す)
    '------------------------------------------------------------------------------------------------
    Public Sub メッセージ応答(Optional ByVal enm答え As DialogResult = DialogResult.OK)
        応答予約(Function(f) f.GetType().Name = "MessageBoxForm",
                 Sub(f)
                     表示メッセージ.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                     ' Setting DialogResult closes the modal box and makes the waiting call return
                     ' that button.
                     f.DialogResult = enm答え
                 End Sub)
    End Sub

    '------------------------------------------------------------------------------------------------
    '次に開くT型の画面で処理を行う(モーダルの画面を操作する)
    '------------------------------------------------------------------------------------------------
    Public Sub 画面応答(Of T As Form)(ByVal act As Action(Of T))
        応答予約(Function(f) TypeOf f Is T, Sub(f) act(CType(f, T)))
    End Sub

    Private Sub 応答予約(ByVal fnc As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        応答.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(fnc, act))
        ' The timer is created on first use and then keeps running for the rest of the process.
        If tmr応答 Is Nothing Then
            tmr応答 = New Timer With {.Interval = 50}
            tmr応答.Start()
        End If
    End Sub

    Private Sub tmr応答_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr応答.Tick
        If 応答.Count = 0 Then Return
        ' Walks the open forms from the most recently opened and acts only on visible ones. It
        ' performs at most one answer per 50 ms tick.
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            Dim f As Form = Application.OpenForms(i)
            If f.Visible AndAlso 応答.Peek().Key(f) Then
                応答.Dequeue().Value.Invoke(f)
                Return
            End If
        Next
    End Sub

    ''' <summary>答えていない予約の数(テストの終わりに0であること)</summary>
    Public ReadOnly Property 未応答数 As Integer
        Get
            ' A non-zero count means a dialog the test expected never appeared.
            Return 応答.Count
        End Get
    End Property

End Module
