''' <summary>
''' 詳細設定:1行の設定を表示し、確認して登録する
''' </summary>
Public Class 詳細設定Tests

    <Fact>
    Public Sub 詳細設定を登録すると次に開いたときその値を表示し再登録は同じ行を更新する()
        ' The folder from 開始 exists, so it passes the check that a storage folder must exist when
        ' used for both output settings.
        Dim strフォルダ As String = 開始()
        Using frm As New frm詳細設定
            frm.Show()
            Assert.True(frm.cmd登録.Enabled)
            ' With no 詳細設定 row stored yet, none of the ＤＶ options starts selected.
            Assert.False(frm.optＤＶ表示する.Checked OrElse frm.optＤＶ表示しない.Checked OrElse frm.optＤＶ空白表示.Checked)
            frm.optＤＶ表示しない.Checked = True
            frm.opt１１条表示する.Checked = True
            frm.opt抹消者空白表示.Checked = True
            frm.opt転出者表示しない.Checked = True
            frm.opt閲覧日付書式１.Checked = True
            frm.opt簿冊番号使用する.Checked = True
            frm.opt町丁目使用しない.Checked = True
            frm.txt閲覧最大頁数.Text = "50"
            frm.txt閲覧画面一覧件数.Text = "20"
            frm.txt名簿データ１頁行数.Text = "40"
            frm.chk行番号も附番する.Checked = False
            frm.txt使用者ログ時間.Text = "30"
            frm.txtログファイル出力先.Text = strフォルダ
            frm.txt公開ファイル出力先.Text = strフォルダ
            メッセージ応答()
            frm.cmd登録.PerformClick()
        End Using
        ' Registering writes one row. Each option group is stored as a code, the unchecked box as
        ' "0", and the two folders come last. Neither 枝番 option was chosen, which is stored as
        ' "0".
        Assert.Equal({"詳細設定データを登録しました。"}, 表示メッセージ)
        '枝番はどちらも選んでいないので使用しない("0")
        Assert.Equal({"1", "0", "2", "0", "1", "1", "0", "0", "50", "20", "40", "0", "30", strフォルダ, strフォルダ},
                     Array.ConvertAll(検索("SELECT * FROM [詳細設定]").Rows(0).ItemArray, Function(o) CStr(o)))

        ' A fresh form reads the stored row back and restores every option and text box.
        Using frm As New frm詳細設定
            frm.Show()
            Assert.True(frm.optＤＶ表示しない.Checked AndAlso frm.opt１１条表示する.Checked AndAlso frm.opt抹消者空白表示.Checked AndAlso
                        frm.opt転出者表示しない.Checked AndAlso frm.opt閲覧日付書式１.Checked AndAlso frm.opt簿冊番号使用する.Checked AndAlso
                        frm.opt町丁目使用しない.Checked AndAlso frm.opt枝番使用しない.Checked AndAlso Not frm.chk行番号も附番する.Checked)
            Assert.Equal({"50", "20", "40", "30", strフォルダ, strフォルダ}, {frm.txt閲覧最大頁数.Text, frm.txt閲覧画面一覧件数.Text,
                         frm.txt名簿データ１頁行数.Text, frm.txt使用者ログ時間.Text, frm.txtログファイル出力先.Text, frm.txt公開ファイル出力先.Text})
            frm.txt閲覧最大頁数.Text = "0"
            frm.opt閲覧日付書式３.Checked = True
            メッセージ応答()
            frm.cmd登録.PerformClick()
        End Using
        Dim dt As DataTable = 検索("SELECT [閲覧最大頁数], [閲覧日付書式], [表示方法_ＤＶ] FROM [詳細設定]")
        ' Registering again updates the single existing row instead of adding a second one.
        Assert.Equal(1, dt.Rows.Count)
        ' "0" is accepted for the maximum page count, the third date format is stored as "3", and
        ' the ＤＶ code is unchanged from the first registration.
        Assert.Equal({"0", "3", "0"}, Array.ConvertAll(dt.Rows(0).ItemArray, Function(o) CStr(o)))
        Assert.Equal(0, 未応答数)
    End Sub

    <Fact>
    Public Sub 保存先は桁数内の存在するフォルダに限り数字欄は半角の整数にし参照のみの使用者は登録できない()
        Dim strフォルダ As String = 開始()
        ' A 130-character folder name pushes the full path past the 120-character limit, while the
        ' folder itself still exists.
        Dim str長い As String = IO.Path.Combine(strフォルダ, New String("a"c, 130))
        IO.Directory.CreateDirectory(str長い)
        Using frm As New frm詳細設定
            frm.Show()
            frm.txtログファイル出力先.Text = str長い
            frm.txt公開ファイル出力先.Text = IO.Path.Combine(strフォルダ, "none")
            メッセージ応答()
            frm.cmd登録.PerformClick()
            ' All field errors are reported together in one message, joined by CRLF. The field
            ' holding a missing folder is painted red.
            Assert.Equal("「詳細ログ保存先」は１２０桁以下で入力してください。" & vbCrLf & "「抽出ファイル保存先」に入力されたフォルダは存在しないため登録できません。", 表示メッセージ(0))
            Assert.Equal(Drawing.Color.Red, frm.txt公開ファイル出力先.BackColor)
            ' A failed check stores nothing.
            Assert.Equal(0, 検索("SELECT * FROM [詳細設定]").Rows.Count)

            '欄を離れるとき全角数字は半角にし、整数でなければ警告してとどまる
            frm.txt閲覧最大頁数.Text = "１２０"
            ' ValidateChildren raises each field's validation. The full-width digits pass and are
            ' rewritten as half-width.
            Assert.True(frm.ValidateChildren())
            Assert.Equal("120", frm.txt閲覧最大頁数.Text)
            frm.txt名簿データ１頁行数.Text = "4a"
            メッセージ応答()
            ' A value that is not an integer fails validation, so ValidateChildren returns False
            ' and a message is shown.
            Assert.False(frm.ValidateChildren())
            Assert.Equal("数字を入力してください。", 表示メッセージ(1))
        End Using

        開始(False)
        Using frm As New frm詳細設定
            frm.Show()
            ' A user without update rights cannot register settings.
            Assert.False(frm.cmd登録.Enabled)
        End Using
        Assert.Equal(0, 未応答数)
    End Sub

End Class
