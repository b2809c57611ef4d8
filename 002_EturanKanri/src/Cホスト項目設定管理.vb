Imports System.Linq

''' <summary>
''' ホスト項目設定管理クラス:取込項目のレイアウトを持ってチェックし、読み込んだレコードを項目に識別する
''' </summary>
Public Class Cホスト項目設定管理

    Public Enum ファイル形式enum
        ＣＳＶ
        固定長
    End Enum

    ''' <summary>取込項目の設定(一覧の1行)。dateのstr型は日付形式、CSVのstr幅は""</summary>
    Public Structure st項目設定
        ''' <summary>
        ''' int行番号 indexes the error array in 設定チェック, so the caller's array needs an element for
        ''' every row number that is used.
        ''' </summary>
        Dim str項目CD As String
        Dim str項目名 As String
        Dim bln必須 As Boolean
        Dim str属性 As String
        Dim str個別属性 As String
        Dim str型 As String
        Dim str幅 As String
        Dim str該当値 As String
        Dim int行番号 As Integer
    End Structure

    ''' <summary>設定チェックの誤り(一覧の行ごと)</summary>
    Public Structure st項目設定エラー
        Dim bln先頭重複 As Boolean
        Dim bln項目重なり As Boolean
        Dim bln幅不統一 As Boolean
        Dim bln該当値未設定_複数項目 As Boolean
        Dim bln該当値未設定_フラグ項目 As Boolean
        Dim bln該当値同一 As Boolean
        Dim bln該当値桁数オーバー As Boolean
    End Structure

    ''' <summary>取込データの項目の誤り。int項目位置は取込データ(項目名配列)の位置</summary>
    Public Structure st取込エラー
        Dim int項目位置 As Integer
        Dim str項目名 As String
        Dim strエラー内容 As String
    End Structure

    '先頭が同じ項目のまとまり
    Private Class C先頭
        ''' <summary>
        ''' One group per normalised start. 設定チェック fills int先頭 and int幅, and 位置設定 fills int位置.
        ''' </summary>
        Public str先頭 As String
        Public int先頭 As Integer
        Public int幅 As Integer
        Public int位置 As Integer              '取込データの位置
        Public lst項目 As New List(Of st項目設定)
    End Class

    Public エラー内容 As String = ""
    Public Property オプション_日付エラー修正 As Boolean
    Public Property オプション_住所１分割 As Boolean

    ''' <summary>
    ''' Groups are kept in the order their starts were first added. For fixed length, 設定チェック
    ''' re-sorts them by start.
    ''' </summary>
    Private mlst先頭 As New List(Of C先頭)
    ''' <summary>
    ''' Filled only by a 設定チェック that finds no errors, and emptied by 設定クリア.
    ''' </summary>
    Private mint項目長() As Integer = New Integer(-1) {}
    Private mstr項目名() As String = New String(-1) {}
    ''' <summary>
    ''' Rebuilt from scratch by each 取込データ識別 call, so it describes only the last record.
    ''' </summary>
    Private mstＤＢ登録 As C選挙人台帳管理.st選挙人

    '元号の元年(元号コード 1:明治 2:大正 3:昭和 4:平成 5:令和、または頭文字)
    Private Shared ReadOnly 元号 As String = "MTSHR"
    ''' <summary>
    ''' The era at index i begins in 元年(i). Example: code "4" or "H" is index 3, which is 1989.
    ''' </summary>
    Private Shared ReadOnly 元年() As Integer = {1868, 1912, 1926, 1989, 2019}

    ''' <summary>
    ''' Initialisation only clears the settings.
    ''' </summary>
    Public Function 初期設定() As Boolean
        Call 設定クリア()
        Return True
    End Function

    ''' <summary>
    ''' The options are reset too, so callers must set them again after clearing.
    ''' </summary>
    Public Sub 設定クリア()
        mlst先頭.Clear()
        mint項目長 = New Integer(-1) {}
        mstr項目名 = New String(-1) {}
        オプション_日付エラー修正 = False
        オプション_住所１分割 = False
    End Sub

    '------------------------------------------------------------------------------------------------
    '設定追加:項目を先頭ごとにまとめて持つ(先頭の数字は半角にしてまとめる)
    '------------------------------------------------------------------------------------------------
    Public Sub 設定追加(ByVal str先頭 As String, ByVal st As st項目設定)
        Dim obj先頭 As C先頭 = Nothing
        ' When To半角整数値 accepts the start, CLng(...).ToString() drops leading zeros, so "01" and
        ' "1" end up in the same group.
        If To半角整数値(str先頭) Then str先頭 = CLng(str先頭).ToString()
        ' Starts that are not numbers are grouped by their exact text.
        obj先頭 = mlst先頭.Find(Function(o) o.str先頭 = str先頭)
        If obj先頭 Is Nothing Then
            obj先頭 = New C先頭 With {.str先頭 = str先頭}
            mlst先頭.Add(obj先頭)
        End If
        ' Items keep the order they were added within their group; the first item sets the group
        ' width in 設定チェック.
        obj先頭.lst項目.Add(st)
    End Sub

    '------------------------------------------------------------------------------------------------
    '設定チェック:レイアウトの誤りを一覧の行(int行番号)ごとに返す。誤りがなければ項目の位置を決める
    '・先頭が同じ項目はフラグ・異動事由だけで、幅が同じ、該当値があり異なること
    '・固定長は項目(先頭から幅の文字)が重ならないこと、該当値が幅以内であること
    '・フラグ・異動事由は該当値があること
    '------------------------------------------------------------------------------------------------
    Public Function 設定チェック(ByVal enm As ファイル形式enum, ByRef ary() As st項目設定エラー) As Boolean
        ' Errors are set by int行番号 and only ever set to True, so the caller passes a freshly
        ' cleared array. The result is False if any flag anywhere in ary is set.
        Dim blnエラー As Boolean = False
        Dim bln固定長 As Boolean = (enm = ファイル形式enum.固定長)
        Dim obj前 As C先頭 = Nothing

        For Each obj先頭 As C先頭 In mlst先頭
            With obj先頭
                .int先頭 = 数値(.str先頭)
                ' The group width comes from its first item. CSV uses 1, so each start stands for
                ' one column.
                .int幅 = If(bln固定長, 数値(.lst項目(0).str幅), 1)
                For Each st As st項目設定 In .lst項目
                    Dim blnフラグ As Boolean = (st.str属性 = "flag" OrElse st.str属性 = "reason")
                    Dim str該当値 As String = (st.str該当値 & "").Trim()
                    With ary(st.int行番号)
                        If obj先頭.int先頭 < 1 OrElse obj先頭.int幅 < 1 Then .bln項目重なり = True
                        ' A shared start is allowed only for flag or reason items with the same
                        ' width and distinct, non-empty 該当値. Example: two flags at start 50 with
                        ' values "1" and "2" pass; if both are "1", both rows get bln該当値同一.
                        If obj先頭.lst項目.Count > 1 Then
                            If Not blnフラグ Then .bln先頭重複 = True
                            If bln固定長 AndAlso 数値(st.str幅) <> obj先頭.int幅 Then .bln幅不統一 = True
                            If str該当値 = "" Then .bln該当値未設定_複数項目 = True
                            ' FindAll also counts the item itself, so a count above 1 means
                            ' another item in the group has the same value.
                            If str該当値 <> "" AndAlso obj先頭.lst項目.FindAll(Function(o) (o.str該当値 & "").Trim() = str該当値).Count > 1 Then .bln該当値同一 = True
                        ElseIf blnフラグ AndAlso str該当値 = "" Then
                            .bln該当値未設定_フラグ項目 = True
                        End If
                        ' Each 該当値 is checked against its own item's width, and only for fixed
                        ' length.
                        If bln固定長 AndAlso str該当値.Length > 数値(st.str幅) Then .bln該当値桁数オーバー = True
                    End With
                Next
            End With
        Next

        If bln固定長 Then
            mlst先頭.Sort(Function(a, b) a.int先頭.CompareTo(b.int先頭))
            For Each obj先頭 As C先頭 In mlst先頭
                ' Compares each group with the one just before it in start order. Example: start 1
                ' width 5 covers positions 1 to 5; a group at start 5 gives 1+5 > 5, so every row
                ' in both groups is flagged, while start 6 passes.
                If obj前 IsNot Nothing AndAlso obj前.int先頭 + obj前.int幅 > obj先頭.int先頭 Then
                    For Each st As st項目設定 In obj前.lst項目.Concat(obj先頭.lst項目)
                        ary(st.int行番号).bln項目重なり = True
                    Next
                End If
                obj前 = obj先頭
            Next
        End If

        For Each st As st項目設定エラー In ary
            With st
                blnエラー = blnエラー OrElse .bln先頭重複 OrElse .bln項目重なり OrElse .bln幅不統一 OrElse .bln該当値未設定_複数項目 _
                            OrElse .bln該当値未設定_フラグ項目 OrElse .bln該当値同一 OrElse .bln該当値桁数オーバー
            End With
        Next
        ' Positions are set only when there are no errors, so 項目長配列 and 項目名配列 keep their old
        ' values after a failed check.
        If Not blnエラー Then Call 位置設定(bln固定長)
        Return Not blnエラー
    End Function

    '取込データの項目の位置:固定長は先頭順に項目の間も1項目として切る。CSVは先頭番目の値
    Private Sub 位置設定(ByVal bln固定長 As Boolean)
        ' Example (fixed length): groups at start 3 width 2 and start 5 width 4 give lengths
        ' {2,2,4} and names {"", first, second}, with int位置 1 and 2. Characters after the last
        ' group are not in the lengths, so the splitter ignores them. For CSV, start 3 gives int位置
        ' 2, and the name list is padded, so the order of the groups does not matter. The length
        ' array stays empty for CSV.
        Dim lst長 As New List(Of Integer)
        Dim lst名 As New List(Of String)
        Dim int位置 As Integer = 1
        For Each obj先頭 As C先頭 In mlst先頭
            ' Items that share a start show as one name joined with "/".
            Dim str名 As String = String.Join("/", obj先頭.lst項目.ConvertAll(Function(o) o.str項目名))
            If bln固定長 Then
                If obj先頭.int先頭 > int位置 Then
                    lst長.Add(obj先頭.int先頭 - int位置)
                    lst名.Add("")
                End If
                obj先頭.int位置 = lst長.Count
                lst長.Add(obj先頭.int幅)
                lst名.Add(str名)
                int位置 = obj先頭.int先頭 + obj先頭.int幅
            Else
                obj先頭.int位置 = obj先頭.int先頭 - 1
                Do While lst名.Count < obj先頭.int先頭
                    lst名.Add("")
                Loop
                lst名(obj先頭.int位置) = str名
            End If
        Next
        mint項目長 = lst長.ToArray()
        mstr項目名 = lst名.ToArray()
    End Sub

    Public ReadOnly Property 項目長配列 As Integer()
        Get
            Return mint項目長
        End Get
    End Property

    Public ReadOnly Property 項目名配列 As String()
        Get
            Return mstr項目名
        End Get
    End Property

    ''' <summary>
    ''' True when any group holds an item with code "205".
    ''' </summary>
    Public ReadOnly Property Is初回登録フラグ取り込み As Boolean
        Get
            Return 項目あり("205")
        End Get
    End Property

    ''' <summary>
    ''' True when any group holds an item with code "013".
    ''' </summary>
    Public ReadOnly Property Is頁番号取り込み As Boolean
        Get
            Return 項目あり("013")
        End Get
    End Property

    Public ReadOnly Property ＤＢ登録データ As C選挙人台帳管理.st選挙人
        Get
            Return mstＤＢ登録
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
    '取込データ識別:1レコードの項目を識別してＤＢ登録データにする
    '・フラグは値が該当値のとき"1"、異動事由は値が該当値の項目の個別属性を異動区分にする
    '・日付は日付形式で読んで yyyy/MM/dd にする(オプションで日付エラーを修正)
    '・オプションで住所１を最初の空白で住所１と住所２に分ける
    '引数:ast取込エラー:項目ごとの誤り  blnテキスト有効:必須項目に誤りがない(誤りのある項目は登録しない)
    '戻り値:True=誤りがない
    '------------------------------------------------------------------------------------------------
    Public Function 取込データ識別(ByVal ast取込データ() As String, ByRef ast取込エラー() As st取込エラー, ByRef blnテキスト有効 As Boolean) As Boolean
        ' Relies on int位置 being set by a successful 設定チェック. For each group it takes the value at
        ' int位置 and trims half- and full-width spaces, then converts it for each item in the group
        ' and stores it with 項目値設定. Items with errors are stored as Nothing.
        Dim lstエラー As New List(Of st取込エラー)
        Dim obj異動事由 As C先頭 = Nothing
        Dim str異動事由 As String = ""
        blnテキスト有効 = True
        mstＤＢ登録 = New C選挙人台帳管理.st選挙人

        For Each obj先頭 As C先頭 In mlst先頭
            ' A record that is Nothing or too short leaves the group without a value, and each of
            ' its items is reported as missing below.
            Dim blnあり As Boolean = ast取込データ IsNot Nothing AndAlso obj先頭.int位置 < ast取込データ.Length
            Dim str値 As String = If(blnあり, ast取込データ(obj先頭.int位置), "").Trim(" "c, "　"c)
            For Each st As st項目設定 In obj先頭.lst項目
                Dim strエラー As String = ""
                Dim str結果 As String = str値
                Select Case st.str属性
                    Case "flag"
                        ' Both sides are trimmed. Example: with 該当値 "1", the value "1" gives "1"
                        ' and anything else gives "0".
                        str結果 = If(str値 = st.str該当値.Trim(), "1", "0")
                    Case "reason"
                        ' Records the reason group for the error message below; only an item whose
                        ' 該当値 matches sets 異動区分.
                        obj異動事由 = obj先頭
                        str異動事由 = str値
                        If str値 = st.str該当値.Trim() Then mstＤＢ登録.異動区分 = st.str個別属性
                    Case "date"
                        ' An empty date is neither converted nor an error here; only the required
                        ' check below can reject it.
                        If str値 <> "" Then strエラー = 日付変換(str値, st.str型, str結果)
                    Case Else
                        ' 型 "9", half-width or full-width, requires ASCII digits. An empty value
                        ' passes this test, because All is True on an empty string.
                        If (st.str型 = "9" OrElse st.str型 = "９") AndAlso Not str値.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
                            strエラー = "数字ではありません。"
                        End If
                End Select
                ' A missing field replaces any other error for the item.
                If Not blnあり Then
                    strエラー = "項目がありません。"
                ElseIf strエラー = "" AndAlso st.bln必須 AndAlso str値 = "" AndAlso st.str属性 <> "flag" AndAlso st.str属性 <> "reason" Then
                    strエラー = "必須項目が入力されていません。"
                End If
                If strエラー <> "" Then
                    lstエラー.Add(New st取込エラー With {.int項目位置 = obj先頭.int位置, .str項目名 = st.str項目名, .strエラー内容 = strエラー & "(" & str値 & ")"})
                    ' Only errors in required items make the record invalid; errors in optional
                    ' items are still listed and make the function return False.
                    If st.bln必須 Then blnテキスト有効 = False
                    str結果 = Nothing
                End If
                Call 項目値設定(st.str項目CD, str結果)
            Next
        Next

        ' 異動区分 starts as Nothing in the new structure, so it is still Nothing here when no reason
        ' item matched.
        If obj異動事由 IsNot Nothing AndAlso mstＤＢ登録.異動区分 Is Nothing Then
            lstエラー.Add(New st取込エラー With {.int項目位置 = obj異動事由.int位置, .str項目名 = "異動事由", .strエラー内容 = "該当する異動事由がありません。(" & str異動事由 & ")"})
            blnテキスト有効 = False
        End If

        ' Example: "A町 1-2" becomes 住所１ "A町" and 住所２ "1-2". With no space, 住所２ becomes "". Either
        ' way this replaces any value read for item 103.
        If オプション_住所１分割 AndAlso mstＤＢ登録.住所１ IsNot Nothing Then
            With mstＤＢ登録
                Dim int空白 As Integer = .住所１.IndexOfAny(New Char() {" "c, "　"c})
                .住所２ = If(int空白 < 0, "", .住所１.Substring(int空白 + 1).Trim(" "c, "　"c))
                If int空白 >= 0 Then .住所１ = .住所１.Substring(0, int空白)
            End With
        End If

        ast取込エラー = lstエラー.ToArray()
        ' The result is True only when there are no errors at all, required or optional.
        Return lstエラー.Count = 0
    End Function

    '------------------------------------------------------------------------------------------------
    '内部処理
    '------------------------------------------------------------------------------------------------
    Private Function 項目あり(ByVal str項目CD As String) As Boolean
        Return mlst先頭.Exists(Function(o) o.lst項目.Exists(Function(st) st.str項目CD = str項目CD))
    End Function

    ''' <summary>
    ''' Nothing, or text that is not an integer, gives 0, which 設定チェック treats as invalid for a start
    ''' or a width.
    ''' </summary>
    Private Shared Function 数値(ByVal str As String) As Integer
        Dim int As Integer
        If str Is Nothing OrElse Not To半角整数値(str) OrElse Not Integer.TryParse(str, int) Then Return 0
        Return int
    End Function

    '項目CDの項目に値を入れる(Nothing:取り込まない)
    Private Sub 項目値設定(ByVal str項目CD As String, ByVal str値 As String)
        ' Codes not listed are ignored, so such items are checked but not stored.
        With mstＤＢ登録
            Select Case str項目CD
                Case "001" : .台帳番号 = str値
                Case "002" : .台帳ＤＢ番号 = str値
                Case "011" : .投票区コード = str値
                Case "012" : .簿冊番号 = str値
                Case "013" : .頁番号 = str値
                Case "014" : .行番号 = str値
                Case "101" : .氏名 = str値
                Case "102" : .住所１ = str値
                Case "103" : .住所２ = str値
                Case "104" : .カナ = str値
                Case "105" : .性別 = str値
                Case "106" : .生年月日 = str値
                Case "201" : .第１１条フラグ = str値
                Case "202" : .ＤＶフラグ = str値
                Case "203" : .抹消フラグ = str値
                Case "204" : .転出フラグ = str値
                Case "205" : .初回登録フラグ = str値
            End Select
        End With
    End Sub

    '------------------------------------------------------------------------------------------------
    '日付変換:日付形式(yyyy 西暦年, G 元号, yy 元号の年, MM 月, dd 日, ほかはそのままの文字)で読み、yyyy/MM/dd にする
    '日付エラー修正:日が00は01、月日が00/00は01/01、閏年でない02/29は02/28にする
    '戻り値:誤りの内容(""=なし)
    '------------------------------------------------------------------------------------------------
    Private Function 日付変換(ByVal str値 As String, ByVal str形式 As String, ByRef str結果 As String) As String
        ' Walks the format and the value side by side. Example: format "GyyMMdd" with value
        ' "4310101" gives era 3 (1989), year 31, and 01/01, so the year is 1989+31-1 = 2019 and
        ' the result is "2019/01/01".
        Dim int年 As Integer = 0, int月 As Integer = 0, int日 As Integer = 0, int元号 As Integer = -1
        Dim i As Integer = 0
        ' Equal lengths keep each format character lined up with the same position in the value.
        If str値.Length <> str形式.Length Then Return "日付の形式が違います。"
        Do While i < str形式.Length
            ' "yyyy" takes 4 characters, G takes 1, and y, M or d take 2, so "yy", "MM" and "dd"
            ' are consumed as one unit. Any other character is a literal of width 0 that must
            ' match exactly.
            Dim int桁 As Integer = If(str形式.Substring(i).StartsWith("yyyy"), 4, If(str形式(i) = "G"c, 1, If("yMd".IndexOf(str形式(i)) >= 0, 2, 0)))
            Dim str部分 As String = str値.Substring(i, Math.Max(int桁, 1))
            Dim int値 As Integer
            If int桁 = 0 Then
                If str部分 <> str形式(i) Then Return "日付の形式が違います。"
            ElseIf str形式(i) = "G"c Then
                ' A digit counts from "1" as index 0; a letter is looked up, upper-cased, in 元号.
                int元号 = If(Char.IsDigit(str部分(0)), AscW(str部分(0)) - AscW("1"c), 元号.IndexOf(Char.ToUpperInvariant(str部分(0))))
                If int元号 < 0 OrElse int元号 >= 元年.Length Then Return "元号が正しくありません。"
            ElseIf Not str部分.All(Function(c) c >= "0"c AndAlso c <= "9"c) OrElse Not Integer.TryParse(str部分, int値) Then
                Return "日付が数字ではありません。"
            ElseIf str形式(i) = "y"c Then
                int年 = int値
            ElseIf str形式(i) = "M"c Then
                int月 = int値
            Else
                int日 = int値
            End If
            i += Math.Max(int桁, 1)
        Loop
        ' The era's first year is year 1, hence the - 1.
        If int元号 >= 0 Then int年 = 元年(int元号) + int年 - 1
        If オプション_日付エラー修正 Then
            ' 00/00 becomes 01/01 and day 00 becomes 01. Month 00 with a non-zero day is still
            ' rejected.
            If int月 = 0 AndAlso int日 = 0 Then int月 = 1
            If int日 = 0 Then int日 = 1
            ' The year is range-checked first so that IsLeapYear receives a valid year. Example:
            ' 2021/02/29 becomes 2021/02/28.
            If int月 = 2 AndAlso int日 = 29 AndAlso int年 >= 1 AndAlso int年 <= 9999 AndAlso Not Date.IsLeapYear(int年) Then int日 = 28
        End If
        ' OrElse stops at the first failed test, so DaysInMonth is reached only with a year and
        ' month in range.
        If int年 < 1 OrElse int年 > 9999 OrElse int月 < 1 OrElse int月 > 12 OrElse int日 < 1 OrElse int日 > Date.DaysInMonth(int年, int月) Then
            Return "日付が正しくありません。"
        End If
        ' The invariant culture keeps "/" as the separator whatever the machine's date settings.
        str結果 = New Date(int年, int月, int日).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        Return ""
    End Function

End Class
