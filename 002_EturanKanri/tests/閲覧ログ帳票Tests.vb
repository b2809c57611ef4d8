Imports iClassLibrary
Imports NPOI.SS.UserModel

''' <summary>
''' 使用者閲覧ログ、公示用帳票・名簿閲覧状況一覧表、帳表出力(ログ出力・公表帳表)
''' </summary>
Public Class 閲覧ログ帳票Tests

    '申出A(2024/04/01-1):閲覧3回(2人・2日)、範囲3つ。申出B(2024/04/05-2):閲覧1回、範囲なし、責任者なし
    Private Shared Function 準備(Optional ByVal str設定 As String = "") As String
        ' 開始(True) gives a user with update rights.
        Dim strフォルダ As String = 開始(True, str設定)
        'テストは実行ファイルを別のフォルダに写して動かすので、ビルドが実行ファイルの隣に置く雛型と作業フォルダをそこにも置く
        For Each strファイル As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "XLSDATA"))
            ' The templates are copied next to the program's actual folder, because the output
            ' forms look for XLSDATA there.
            IO.Directory.CreateDirectory(アプリ & "XLSDATA")
            ' Overwrite is enabled so the copy still succeeds when the files are already present
            ' from an earlier test.
            IO.File.Copy(strファイル, アプリ & "XLSDATA/" & IO.Path.GetFileName(strファイル), True)
        Next
        ' PRTTEMP holds the work file each report is built in before it is saved.
        IO.Directory.CreateDirectory(アプリ & "PRTTEMP")
        For Each strSql As String In {
            "INSERT INTO [項目名] VALUES ('32','01','学術調査研究',''), ('32','02','世論調査','')",
            "INSERT INTO [閲覧申出] VALUES ('2024/04/01',1,'調査会社A','新潟市中央区1-1','01','01','','20歳以上の男女','山田太郎','新潟市北区2-2','事項A','備考A')," &
            " ('2024/04/05',2,'新潟大学','新潟市西区3-3','02','01','選挙意識調査','18歳以上','','','','')",
            "INSERT INTO [閲覧申出範囲] VALUES ('2024/04/01',1,'1','001','第1投票区'), ('2024/04/01',1,'1','002','第2投票区'), ('2024/04/01',1,'2','0101','本町一丁目')",
            "INSERT INTO [閲覧ログ] VALUES ('2024/04/01',1,1,'2024/04/02','田中一郎','新潟市東区4-4','2024/03/01','運転免許証','','093000','103000')," &
            " ('2024/04/01',1,2,'2024/04/03','田中一郎','新潟市東区4-4','2024/03/01','運転免許証','','100000','113000')," &
            " ('2024/04/01',1,3,'2024/04/03','鈴木花子','新潟市南区5-5','2024/03/01','その他','社員証','130000','140000')," &
            " ('2024/04/05',2,1,'2024/04/10','佐藤次郎','新潟市秋葉区6-6','','旅券','','140000','150000')",
            "INSERT INTO [詳細設定] ([ログファイル出力先]) VALUES ('" & strフォルダ & "/logs')"}
            ' With these rows, application A has three viewings by two viewers on two days and
            ' three ranges. Application B has one viewing and no range.
            Assert.True(idb_Win.DBExecute(strSql, Nothing, 0), idb_Win.ErrorMessage)
        Next
        '閲覧端末が書く詳細ログ(申出Aの3回目はなく、申出Bは行なし)
        IO.Directory.CreateDirectory(strフォルダ & "/logs")
        Dim enc As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
        ' A's first viewing has two detail lines and its second viewing has one. A's third viewing
        ' has no file, and B's file is empty.
        IO.File.WriteAllText(strフォルダ & "/logs/20240401_001_001.log", "T1,u,x,20240402,093512,1234,001,01,3,12" & vbCrLf & "T1,u,x,20240402,094000,1235,001,01,4,5" & vbCrLf, enc)
        IO.File.WriteAllText(strフォルダ & "/logs/20240401_001_002.log", "T1,u,x,20240403,100500,2001,002,02,1,1" & vbCrLf, enc)
        IO.File.WriteAllText(strフォルダ & "/logs/20240405_002_001.log", "", enc)
        Return strフォルダ
    End Function

    ''' <summary>プログラムのフォルダ(My.Application.Info.DirectoryPath、末尾/)</summary>
    Private Shared ReadOnly Property アプリ As String
        Get
            ' The program's folder with "/" appended, so file names can be concatenated directly.
            Return EturanKanri.My.MyProject.Application.Info.DirectoryPath & "/"
        End Get
    End Property

    '保存ダイアログが開いたら(保存の前の)作業ファイルを読み、キャンセルする
    Private Shared Sub 保存ダイアログ応答(ByVal strファイル As String, ByVal act As Action(Of ISheet))
        画面応答(Of Form)(Sub(f)
                            ' 画面応答 fires for the next form of any type. When that form is not the
                            ' save dialog, the handler re-registers itself and waits for the
                            ' following form.
                            If f.GetType().Name <> "DialogForm" Then
                                保存ダイアログ応答(strファイル, act)
                                Return
                            End If
                            ' The work file is read while the save dialog is still open, because
                            ' it already exists at this point.
                            Using fs As New IO.FileStream(アプリ & "PRTTEMP/" & strファイル, IO.FileMode.Open, IO.FileAccess.Read)
                                act(WorkbookFactory.Create(fs).GetSheetAt(0))
                            End Using
                            ' Closing the dialog cancels the save. The tests then check that the
                            ' work file is gone.
                            f.Close()
                        End Sub)
    End Sub

    '応答はタイマーで行うので、その中で開くダイアログに答えられるよう、実行は画面の処理に回す
    Private Shared Sub 実行して閉じる(ByVal f As frm公示用帳票出力)
        ' BeginInvoke queues the click and close on the form's message loop so the handler returns
        ' first. Dialogs opened by cmdExec can then be answered by the next handler.
        f.BeginInvoke(New MethodInvoker(Sub()
                                            f.cmdExec.PerformClick()
                                            f.Close()
                                        End Sub))
    End Sub

    Private Shared Function 行(ByVal sheet As ISheet, ByVal int行 As Integer, ByVal int列数 As Integer) As String()
        Dim str() As String = New String(int列数 - 1) {}
        For i As Integer = 0 To int列数 - 1
            ' A missing row or cell reads as "". Any other cell is expected to hold a string
            ' value.
            Dim c As ICell = If(sheet.GetRow(int行) Is Nothing, Nothing, sheet.GetRow(int行).GetCell(i))
            str(i) = If(c Is Nothing, "", c.StringCellValue)
        Next
        Return str
    End Function

    Private Shared Function スプール(ByVal str種類 As String) As String()
        Dim strフォルダ As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SPOOL")
        Dim strファイル() As String = IO.Directory.GetFiles(strフォルダ, str種類 & "_*.txt")
        ' Sorting by name makes the last entry the newest file for that kind, given the
        ' "kind_*.txt" naming.
        Array.Sort(strファイル)
        Dim str行() As String = IO.File.ReadAllLines(strファイル(strファイル.Length - 1))
        ' The whole SPOOL folder is deleted after reading so the next test finds only its own
        ' output.
        IO.Directory.Delete(strフォルダ, True)
        Return str行
    End Function

    <Fact>
    Public Sub 使用者閲覧ログは申出ごとにまとめて表示し詳細ログと帳票の画面を開く()
        準備()
        Using frm As New frm使用者閲覧ログ
            frm.Show()
            ' The range is entered reversed to check that it is swapped.
            frm.txt日付開始.Text = "令和6年4月30日"     '逆の範囲は入れ替える
            frm.txt日付終了.Text = "令和6年4月1日"
            frm.cmdログ表示.PerformClick()
            With frm.eltログ
                ' Four rows: one per viewing, three for A and one for B.
                Assert.Equal(4, .MaxRows)
                Assert.Equal("20240401" & vbCrLf & "1", .RowHeaders(0).Value)
                Assert.Equal("調査会社A" & vbCrLf & "新潟市中央区1-1", .Item(3, 0).Value)
                Assert.Equal("学術調査研究", .Item(5, 0).Value)
                ' The second row is A's second viewing. Its time shows as "start ～ end", and its
                ' range column holds A's second district.
                Assert.Equal({"令和6年4月3日", "10:00:00 ～ 11:30:00", "田中一郎", "第2投票区"}, {.Item(2, 1).Text, .Item(8, 1).Text, .Item(9, 1).Text, .Item(7, 1).Text})
                Assert.Equal({"1", "2024/04/01", "鈴木花子", "本町一丁目"}, {.Item(0, 2).Text, .Item(1, 2).Text, .Item(9, 2).Text, .Item(7, 2).Text})
                Assert.Equal("新潟大学" & vbCrLf & "新潟市西区3-3", .Item(3, 3).Value)
                Assert.Equal("世論調査" & vbCrLf & " 選挙意識調査", .Item(5, 3).Value)
                ' Row 3 is B's viewing, so the detail button should open B.
                .ActivePosition = New GrapeCity.Win.ElTabelle.Position(9, 3)
            End With
            Dim str対象 As String = ""
            画面応答(Of frm使用者閲覧詳細ログ)(Sub(f)
                                          str対象 = f.表示対象申請日 & "-" & f.表示対象申請連番 & ":" & f.表示対象閲覧日開始
                                          f.Close()
                                      End Sub)
            frm.cmd詳細ログ表示.PerformClick()
            ' The detail form receives B's application key and the start box's text as typed, not
            ' the swapped start.
            Assert.Equal("2024/04/05-2:令和6年4月30日", str対象)
            Dim int件数 As Integer = -1
            画面応答(Of frm公示用帳票出力)(Sub(f)
                                       If f.帳票種類 = frm公示用帳票出力.帳票種類enum.名簿閲覧状況一覧表 Then int件数 = f.obj閲覧ログ管理.閲覧ログ件数
                                       f.Close()
                                   End Sub)
            frm.cmd名簿閲覧状況出力.PerformClick()
            ' The count of 2 matches the two applications in range, the same figure the printed
            ' list shows as 件数.
            Assert.Equal(2, int件数)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 公示用帳票は申出ごとの項目を先頭行にだけ書き改行のあるセルは折り返す()
        準備()
        Dim str行 As New List(Of String())
        Dim bln折り返し As Boolean = False
        Using frm As New frm使用者閲覧ログ
            frm.Show()
            frm.txt日付開始.Text = "令和6年4月1日"
            frm.txt日付終了.Text = "令和6年4月30日"
            frm.cmdログ表示.PerformClick()
            画面応答(Of frm公示用帳票出力)(Sub(f)
                                       Assert.Equal("公示用帳票", f.lblDatName.Text)
                                       f.txt公示日.Text = "令和6年5月1日"
                                       ' Preview is turned off and saving turned on, so running
                                       ' opens the save dialog that 保存ダイアログ応答 answers.
                                       f.chkPreview.Checked = False
                                       f.chkSave.Checked = True
                                       実行して閉じる(f)
                                   End Sub)
            保存ダイアログ応答("公示用帳票.xls", Sub(sheet)
                                              ' Five columns of every sheet row are collected, and
                                              ' the first data cell is checked for text wrapping.
                                              For r As Integer = 0 To sheet.LastRowNum
                                                  str行.Add(行(sheet, r, 5))
                                              Next
                                              bln折り返し = sheet.GetRow(5).GetCell(0).CellStyle.WrapText
                                          End Sub)
            frm.cmd帳票出力.PerformClick()
        End Using
        Assert.Equal(0, 未応答数)
        ' Row 2 carries the viewing period and the notice date entered on the form.
        Assert.Equal({"閲覧期間", "令和6年4月1日 ～ 令和6年4月30日", "", "公示日", "令和6年5月1日"}, str行(2))
        ' Only the first row of an application carries its applicant, responsible person and
        ' address, joined by LF with a leading space.
        Assert.Equal({"調査会社A" & vbLf & " 山田太郎" & vbLf & " 新潟市北区2-2", "学術調査研究", "令和6年4月2日", "第1投票区", ""}, str行(5))
        ' Each further row of the same application leaves the applicant columns blank. Viewing
        ' dates and ranges fill rows independently, so A's third range sits on a row without a
        ' date.
        Assert.Equal({"", "", "令和6年4月3日", "第2投票区", ""}, str行(6))
        Assert.Equal({"", "", "", "本町一丁目", ""}, str行(7))
        ' B has no range and no responsible person, so those cells are blank.
        Assert.Equal({"新潟大学", "選挙意識調査", "令和6年4月10日", "", ""}, str行(8))
        ' Five heading rows plus four data rows.
        Assert.Equal(9, str行.Count)
        Assert.True(bln折り返し)
        ' Cancelling the save removes the work file.
        Assert.False(IO.File.Exists(アプリ & "PRTTEMP/公示用帳票.xls"))
    End Sub

    <Fact>
    Public Sub 帳表出力から名簿閲覧状況一覧表を印刷しボタンごとに操作ログを書く()
        準備()
        Using frm As New frm帳表出力
            frm.Show()
            frm.txt日付開始.Text = "令和6年4月1日"
            frm.txt日付終了.Text = "令和6年4月30日"
            画面応答(Of frm公示用帳票出力)(Sub(f)
                                       ' Print is chosen, so the output goes to the spool instead
                                       ' of a save dialog.
                                       f.chkPrint.Checked = True
                                       実行して閉じる(f)
                                   End Sub)
            メッセージ応答()
            frm.cmd名簿閲覧状況出力.PerformClick()
        End Using
        Assert.Equal(0, 未応答数)
        Assert.Equal("印刷を実行しました。", 表示メッセージ(0))
        Dim str行() As String = スプール("print")
        ' The heading line shows the period and 件数 2.
        Assert.Equal("閲覧期間" & vbTab & "令和6年4月1日 ～ 令和6年4月30日" & vbTab & vbTab & vbTab & vbTab & vbTab & "件数" & vbTab & "2", str行(2))
        Assert.Equal({"令和6年4月1日", "1", "調査会社A", "山田太郎 /  新潟市北区2-2", "学術調査研究", "20歳以上の男女", "令和6年4月2日", "田中一郎 / 新潟市東区4-4"}, str行(5).Split(ControlChars.Tab))
        ' A's three viewings print as two lines. The second line leaves the application columns
        ' blank.
        Assert.Equal({"", "", "", "", "", "", "令和6年4月3日", "鈴木花子 / 新潟市南区5-5"}, str行(6).Split(ControlChars.Tab))
        Assert.Equal({"令和6年4月5日", "2", "新潟大学", "", "選挙意識調査", "18歳以上", "令和6年4月10日", "佐藤次郎 / 新潟市秋葉区6-6"}, str行(7).Split(ControlChars.Tab))
        Assert.Equal(8, str行.Length)
        Dim dt As DataTable = 検索("SELECT [a_frm],[a_process] FROM [senacclog] WHERE [a_operation] = '操作'")
        ' Only the 帳表出力 button writes an operation row. The cmdExec click on the output form adds
        ' none.
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("frm帳表出力 cmd名簿閲覧状況出力", dt.Rows(0)(0) & " " & dt.Rows(0)(1))
    End Sub

    <Fact>
    Public Sub 帳表出力のログ出力は詳細ログの行ごとに書き詳細ログのない閲覧は1行にする()
        Dim strフォルダ As String = 準備()
        Dim str行 As New List(Of String())
        ' A line with too few fields makes B's file unreadable.
        IO.File.WriteAllText(strフォルダ & "/logs/20240405_002_001.log", "T1,u,x,20240410")   '項目の足りない行は読めないログ
        Using frm As New frm帳表出力
            frm.Show()
            Application.DoEvents()
            Assert.True(frm.cmdログ出力.Enabled)
            frm.txt日付開始.Text = "令和6年4月1日"
            frm.txt日付終了.Text = "令和6年4月30日"
            メッセージ応答()
            保存ダイアログ応答("閲覧ログ.xlsx", Sub(sheet)
                                            For r As Integer = 0 To sheet.LastRowNum
                                                str行.Add(行(sheet, r, 25))
                                            Next
                                        End Sub)
            frm.cmdログ出力.PerformClick()
        End Using
        Assert.Equal(0, 未応答数)
        ' Both problems appear in one message: the missing file for A's third viewing and B's
        ' unreadable file.
        Assert.Contains("20240401_001_003.log", 表示メッセージ(0))
        Assert.Contains("20240405_002_001.log", 表示メッセージ(0))
        ' The header row, then A's three detail lines from two files, A's third viewing without a
        ' file, and B's viewing: 6 rows.
        Assert.Equal(6, str行.Count)
        Assert.Equal({"閲覧申請日", "閲覧連番", "閲覧申請備考"}, {str行(0)(0), str行(0)(2), str行(0)(24)})
        ' A detail time of "093512" shows as 09:35:12, and all of the application's ranges are
        ' joined with "、" into one cell.
        Assert.Equal({"20240401", "1", "1", "令和6年4月2日", "田中一郎", "新潟市東区4-4", "令和6年3月1日", "運転免許証", "", "09:30:00", "10:30:00",
                      "09:35:12", "001", "01", "3", "12", "調査会社A", "新潟市中央区1-1", "学術調査研究", "", "第1投票区、第2投票区、本町一丁目",
                      "山田太郎", "新潟市北区2-2", "事項A", "備考A"}, str行(1))
        ' The second line of the same file differs only in its detail columns.
        Assert.Equal({"09:40:00", "4", "5"}, {str行(2)(11), str行(2)(14), str行(2)(15)})
        ' A viewing with no detail file still gets one row, with the detail columns blank.
        Assert.Equal({"3", "鈴木花子", "", ""}, {str行(4)(2), str行(4)(4), str行(4)(11), str行(4)(12)})
        ' B's row has no ID date, no detail values and no range.
        Assert.Equal({"20240405", "2", "1", "佐藤次郎", "", "", ""}, {str行(5)(0), str行(5)(1), str行(5)(2), str行(5)(4), str行(5)(6), str行(5)(11), str行(5)(20)})
        Assert.False(IO.File.Exists(アプリ & "PRTTEMP/閲覧ログ.xlsx"))
        ' One operation row is written for the ログ出力 button.
        Assert.Equal(1, 検索("SELECT * FROM [senacclog] WHERE [a_process] = 'cmdログ出力'").Rows.Count)
    End Sub

    <Fact>
    Public Sub 市情報NGTでは公表帳表で期間の閲覧ログを公示用帳票の形でプレビューする()
        準備("市情報=NGT")
        Using frm As New frm帳表出力
            frm.Show()
            ' With 市情報 set to NGT, the 帳票出力 button is hidden and the 公表帳表 button is shown.
            Assert.False(frm.cmd帳票出力.Visible)
            Assert.True(frm.btn_公表帳表.Visible)
            frm.txt日付開始.Text = "令和6年4月30日"     '逆の範囲は入れ替える
            frm.txt日付終了.Text = "令和6年4月4日"
            画面応答(Of frm_公表用帳表)(Sub(f)
                                     Assert.True(f.grp公示日.Visible)
                                     f.txt公示日.Text = "令和6年5月1日"
                                     実行して閉じる(f)
                                 End Sub)
            frm.btn_公表帳表.PerformClick()
            Assert.Equal("", fBUF1)
        End Using
        Assert.Equal(0, 未応答数)
        ' Only B's viewing falls inside the swapped range, so the preview holds a single data line
        ' after the heading lines.
        Dim str行() As String = スプール("preview")
        Assert.Equal("閲覧期間" & vbTab & "令和6年4月4日 ～ 令和6年4月30日" & vbTab & vbTab & "公示日" & vbTab & "令和6年5月1日", str行(2))
        Assert.Equal("新潟大学" & vbTab & "選挙意識調査" & vbTab & "令和6年4月10日", str行(5))
        Assert.Equal(6, str行.Length)
    End Sub

    <Fact>
    Public Sub 雛型がないときは実行できず読めない雛型や開けないブックはエラーを返す()
        準備()
        Dim obj管理 As New C閲覧ログ管理
        ' The search succeeds first, so the later failures come only from the template file.
        Assert.True(obj管理.閲覧ログ検索("令和6年4月1日", "令和6年4月30日", "", ""))
        ' The template is renamed away to simulate a missing template. The Finally block puts it
        ' back even if an assertion fails.
        IO.File.Move(アプリ & "XLSDATA/名簿閲覧状況一覧表.xls", アプリ & "XLSDATA/名簿閲覧状況一覧表.bak")
        Try
            メッセージ応答()
            Using frm As New frm公示用帳票出力 With {.帳票種類 = frm公示用帳票出力.帳票種類enum.名簿閲覧状況一覧表, .obj閲覧ログ管理 = obj管理}
                frm.Show()
                ' Without a template the run button stays disabled.
                Assert.False(frm.cmdExec.Enabled)
            End Using
            Assert.StartsWith("印刷用の雛型ファイルが無いため処理できません。", 表示メッセージ(0))

            '雛型が壊れている:作成できないことを伝え、作業ファイルを残さない
            IO.File.WriteAllText(アプリ & "XLSDATA/名簿閲覧状況一覧表.xls", "not a workbook")
            メッセージ応答()
            Using frm As New frm公示用帳票出力 With {.帳票種類 = frm公示用帳票出力.帳票種類enum.名簿閲覧状況一覧表, .obj閲覧ログ管理 = obj管理}
                frm.Show()
                ' A template that is not a workbook lets the form open, but running it fails.
                frm.cmdExec.PerformClick()
            End Using
            Assert.StartsWith("印刷用の雛型ファイルを開けません。", 表示メッセージ(1))
            ' The failed run leaves no work file in PRTTEMP.
            Assert.False(IO.File.Exists(アプリ & "PRTTEMP/名簿閲覧状況一覧表.xls"))
        Finally
            ' The broken file is deleted first so the renamed original can be moved back under the
            ' same name.
            IO.File.Delete(アプリ & "XLSDATA/名簿閲覧状況一覧表.xls")
            IO.File.Move(アプリ & "XLSDATA/名簿閲覧状況一覧表.bak", アプリ & "XLSDATA/名簿閲覧状況一覧表.xls")
        End Try
        Assert.Equal(0, 未応答数)

        'Excel:開けないブックは理由を返す
        Dim objExcel As New Cエクセルアプリ
        ' Previewing a workbook that does not exist returns False, with the file name in strエラー情報.
        Assert.False(objExcel.プレビュー(アプリ & "PRTTEMP/none.xls", False))
        Assert.Contains("none.xls", objExcel.strエラー情報)
    End Sub

End Class
