''' <summary>
''' Shows and edits one set of detailed settings held by a C詳細設定管理 object. On load, the screen is
''' cleared, the object is created and searched, and its string codes are mapped onto option
''' buttons, a check box and text boxes. The register button is enabled only when that load succeeds
''' and the user may update. Registering runs the two folder checks first, then copies the controls
''' back onto the same object's properties and calls its register method. That object's fields are
''' the state shared between load and save, so registering relies on the load having created it.
''' </summary>
Public Class frm詳細設定
	Inherits frmベース

	'****************************************************************
	' フォーム名:	frm詳細設定
	' 処理説明:	詳細情報を表示するフォーム
	'****************************************************************
	Private mobj詳細設定管理 As C詳細設定管理

	Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click

		Me.Close()

	End Sub

	Private Sub frm詳細設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'****************************************************************
		'処理説明:	フォームロード処理
		'引数:		なし
		'返り:		なし
		'****************************************************************
		Dim blnRet As Boolean
		Dim strメッセージ As String = ""

		Me.Cursor = Cursors.WaitCursor

		'画面クリア
		画面クリア()

		'データアクセスクラス作成
		mobj詳細設定管理 = New C詳細設定管理()

		'詳細設定表示
		blnRet = 詳細設定表示(strメッセージ)

		' Restored before any message box, so the error dialog does not appear under a wait
		' cursor.
		Me.Cursor = Cursors.Default

		If blnRet Then
			' Only a successful load together with the user's update flag turns on the register
			' button, and nothing else in this class enables it, so a failed search leaves saving
			' unavailable.
			If gobjユーザー.IsＤＢ更新可 Then
				'更新可能なら登録ボタンを表示する．
				Me.cmd登録.Enabled = True
			End If
		Else
			'エラーメッセージ表示
			メッセージ表示_エラー(strメッセージ, "")
		End If
	End Sub

	''' <summary>
	''' Every option group ends with nothing checked, so a stored code that matches no Case in
	''' 詳細設定表示 leaves its group blank instead of keeping an earlier choice.
	''' </summary>
	Private Sub 画面クリア()
		'****************************************************************
		'処理説明:	画面クリア処理
		'引数:		なし
		'返り:		なし
		'****************************************************************

		With Me
            '抹消
            .opt抹消者空白表示.Checked = False
			.opt抹消者表示しない.Checked = False
			.opt抹消者表示する.Checked = False
			'１１条
			.opt１１条空白表示.Checked = False
			.opt１１条表示しない.Checked = False
			.opt１１条表示する.Checked = False
			'DV
			.optＤＶ空白表示.Checked = False
			.optＤＶ表示しない.Checked = False
			.optＤＶ表示する.Checked = False
			'転出者
            .opt転出者空白表示.Checked = False
			.opt転出者表示しない.Checked = False
			.opt転出者表示する.Checked = False
			'閲覧日付書式
			.opt閲覧日付書式１.Checked = False
			.opt閲覧日付書式２.Checked = False
            .opt閲覧日付書式３.Checked = False
            '町丁目
            .opt町丁目使用しない.Checked = False
            .opt町丁目使用する.Checked = False
			'簿冊番号
            .opt簿冊番号使用しない.Checked = False
			.opt簿冊番号使用する.Checked = False
            '枝番
            .opt枝番使用しない.Checked = False
            .opt枝番使用する.Checked = False

			.txt閲覧最大頁数.Text = ""
			.txt閲覧画面一覧件数.Text = ""
			.txt名簿データ１頁行数.Text = ""

			' Defaults to checked, which matches 詳細設定表示: it checks the box for any stored value
			' other than "0".
			.chk行番号も附番する.Checked = True

			.txt使用者ログ時間.Text = ""
			.txtログファイル出力先.Text = ""
			.txt公開ファイル出力先.Text = ""
		End With

	End Sub

	Private Function 詳細設定表示(ByRef strメッセージ As String) As Boolean
		'****************************************************************
		'処理説明:	登録済みデータからデータを取得して表示
		'引数:		strメッセージ:エラーメッセージ(ByRef)
		'返り:		True：取得成功	False：取得失敗
		'****************************************************************
		Dim blnRet As Boolean = False

		With mobj詳細設定管理

			' Select Case True runs the search as the first case expression. When the search
			' returns False, the error text is built from the manager's エラー内容 and nothing is
			' copied to the screen.
			Select Case True
				Case Not .詳細設定検索()
					strメッセージ = "詳細設定情報の取得でエラーが発生しました。"
					strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
				Case Else
					blnRet = True

					'抄本/縦覧
                    '１１条
                    Select Case .表示方法_１１条
                        ' In each of the four display groups, codes "0", "1" and "2" check the
                        ' hide, show and blank buttons. Any other value checks no button, and
                        ' saving an unchecked group then writes "2".
                        Case "0"
                            Me.opt１１条表示しない.Checked = True
                        Case "1"
                            Me.opt１１条表示する.Checked = True
                        Case "2"
                            Me.opt１１条空白表示.Checked = True
                    End Select
                    'DV
                    Select Case .表示方法_ＤＶ
                        Case "0"
                            Me.optＤＶ表示しない.Checked = True
                        Case "1"
                            Me.optＤＶ表示する.Checked = True
                        Case "2"
                            Me.optＤＶ空白表示.Checked = True
                    End Select
                    '抹消
                    Select Case .表示方法_抹消者
                        Case "0"
                            Me.opt抹消者表示しない.Checked = True
                        Case "1"
                            Me.opt抹消者表示する.Checked = True
                        Case "2"
                            Me.opt抹消者空白表示.Checked = True
                    End Select
                    '転出者
                    Select Case .表示方法_転出者
                        Case "0"
                            Me.opt転出者表示しない.Checked = True
                        Case "1"
                            Me.opt転出者表示する.Checked = True
                        Case "2"
                            Me.opt転出者空白表示.Checked = True
                    End Select

                    '閲覧
                    Select Case .閲覧日付書式
                        ' Date format codes run from "1" to "3". An unknown code leaves all three
                        ' buttons unchecked, and saving then stores "3".
                        Case "1"
                            Me.opt閲覧日付書式１.Checked = True
                        Case "2"
                            Me.opt閲覧日付書式２.Checked = True
                        Case "3"
                            Me.opt閲覧日付書式３.Checked = True
                    End Select
                    '簿冊番号
                    Select Case .閲覧検索条件_簿冊番号
                        ' For these three use flags, only "1" and "0" check a button. Saving
                        ' writes "0" for anything not marked as used.
                        Case "1"
                            Me.opt簿冊番号使用する.Checked = True
                        Case "0"
                            Me.opt簿冊番号使用しない.Checked = True
                    End Select
                    '町丁目
                    Select Case .閲覧検索条件_町丁目
                        Case "1"
                            Me.opt町丁目使用する.Checked = True
                        Case "0"
                            Me.opt町丁目使用しない.Checked = True
                    End Select
                    '枝番
                    Select Case .閲覧検索条件_枝番
                        Case "1"
                            Me.opt枝番使用する.Checked = True
                        Case "0"
                            Me.opt枝番使用しない.Checked = True
                    End Select

                    ' Numeric settings are shown as raw text. They are checked only by the
                    ' KeyPress and Validating handlers below, not on load.
                    Me.txt閲覧最大頁数.Text = .閲覧最大頁数
                    Me.txt閲覧画面一覧件数.Text = .閲覧画面一覧表示件数
                    Me.txt名簿データ１頁行数.Text = .名簿データ１頁行数
                    ' Any value other than "0", including an empty one, checks the box. For
                    ' example, both "1" and "" show checked, and either is saved back as "1".
                    Me.chk行番号も附番する.Checked = Not (.行番号も附番 = "0")

                    Me.txt使用者ログ時間.Text = .使用者ログ時間
                    Me.txtログファイル出力先.Text = .ログファイル出力先
                    Me.txt公開ファイル出力先.Text = .公開ファイル出力先

            End Select

        End With

        Return blnRet
    End Function

	''' <summary>
	''' Input is checked first, and the register call runs only if the check passes. The same
	''' message variable then carries either the error text or the success text into the matching
	''' message box.
	''' </summary>
	Private Sub cmd登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd登録.Click
		Dim blnRet As Boolean
		Dim strメッセージ As String = ""

		'入力チェック
		blnRet = 入力チェック(strメッセージ)

		If blnRet Then
			'詳細設定登録
			blnRet = 詳細設定登録(strメッセージ)
		End If

		If Not blnRet Then
			メッセージ表示_エラー(strメッセージ, "")
		Else
			メッセージ表示_情報(strメッセージ, "")
		End If

	End Sub

	Private Function 入力チェック(ByRef strメッセージ As String) As Boolean

		Dim blnRet As Boolean = True

		strメッセージ = ""

		' The folder settings may be left empty. When filled in, the folder must exist and the
		' trimmed text must fit within the box's MaxLength.
		With txtログファイル出力先
			' The background is reset on every check, so a box highlighted by an earlier failed
			' attempt clears once it is corrected.
			.BackColor = 正常背景色

			If .Text.Trim().Length <> 0 Then
				If Not My.Computer.FileSystem.DirectoryExists(.Text) Then
					.BackColor = エラー背景色
					blnRet = False
					strメッセージ = "「詳細ログ保存先」に入力されたフォルダは存在しないため登録できません。" & vbCrLf
				Else
					' The length check runs only after the folder is found, so a path that is both
					' missing and too long reports only the missing folder. Existence is tested on
					' the untrimmed text, length on the trimmed text.
					If .Text.Trim().Length > .MaxLength Then
						'文字列が有効範囲を超えている場合はエラー
						.BackColor = エラー背景色
						blnRet = False
						strメッセージ = "「詳細ログ保存先」は" & StrConv(.MaxLength.ToString, VbStrConv.Wide) & "桁以下で入力してください。" & vbCrLf
					End If
				End If
			End If
		End With

		With txt公開ファイル出力先
			.BackColor = 正常背景色

			If .Text.Trim().Length <> 0 Then
				If Not My.Computer.FileSystem.DirectoryExists(.Text) Then
					.BackColor = エラー背景色
					blnRet = False
					' Appended with &= so that both folder errors can appear in one message. The
					' first box's text ends with a line break to separate them.
					strメッセージ &= "「抽出ファイル保存先」に入力されたフォルダは存在しないため登録できません。"
				Else
					If .Text.Trim().Length > .MaxLength Then
						'文字列が有効範囲を超えている場合はエラー
						.BackColor = エラー背景色
						blnRet = False
						strメッセージ &= "「抽出ファイル保存先」は" & StrConv(.MaxLength.ToString, VbStrConv.Wide) & "桁以下で入力してください。"
					End If
				End If
			End If
		End With

		Return blnRet

	End Function

	Private Function 詳細設定登録(ByRef strメッセージ As String) As Boolean
		'****************************************************************
		'処理説明:	詳細設定データの登録
		'引数:		strメッセージ:エラーメッセージ(ByRef)
		'返り:		True:成功	False;失敗
		'****************************************************************
		Dim blnRet As Boolean = False

		With mobj詳細設定管理
			' Select Case True picks the first checked button in each group. Case Else covers both
			' the blank option and the case where no button is selected.
			Select Case True
				Case Me.opt１１条表示しない.Checked
					.表示方法_１１条 = "0"
				Case Me.opt１１条表示する.Checked
					.表示方法_１１条 = "1"
				Case Else
					.表示方法_１１条 = "2"
			End Select
			Select Case True
				Case Me.optＤＶ表示しない.Checked
					.表示方法_ＤＶ = "0"
				Case Me.optＤＶ表示する.Checked
					.表示方法_ＤＶ = "1"
				Case Else
					.表示方法_ＤＶ = "2"
			End Select
			Select Case True
				Case Me.opt抹消者表示しない.Checked
					.表示方法_抹消者 = "0"
				Case Me.opt抹消者表示する.Checked
					.表示方法_抹消者 = "1"
				Case Else
					.表示方法_抹消者 = "2"
			End Select
			Select Case True
				Case Me.opt転出者表示しない.Checked
					.表示方法_転出者 = "0"
				Case Me.opt転出者表示する.Checked
					.表示方法_転出者 = "1"
				Case Else
					.表示方法_転出者 = "2"
			End Select

			Select Case True
				Case Me.opt閲覧日付書式１.Checked
					.閲覧日付書式 = "1"
				Case Me.opt閲覧日付書式２.Checked
					.閲覧日付書式 = "2"
				Case Else
					.閲覧日付書式 = "3"
			End Select

			If Me.opt簿冊番号使用する.Checked Then
				.閲覧検索条件_簿冊番号 = "1"
			Else
				.閲覧検索条件_簿冊番号 = "0"
			End If
			If Me.opt町丁目使用する.Checked Then
				.閲覧検索条件_町丁目 = "1"
			Else
				.閲覧検索条件_町丁目 = "0"
			End If
			If Me.opt枝番使用する.Checked Then
				.閲覧検索条件_枝番 = "1"
			Else
				.閲覧検索条件_枝番 = "0"
			End If

			.閲覧最大頁数 = Me.txt閲覧最大頁数.Text
			.閲覧画面一覧表示件数 = Me.txt閲覧画面一覧件数.Text
			.名簿データ１頁行数 = Me.txt名簿データ１頁行数.Text

			' IIf returns Object, so ToString is needed to get the "1" or "0" string the property
			' takes.
			.行番号も附番 = IIf(Me.chk行番号も附番する.Checked, "1", "0").ToString()

			.使用者ログ時間 = Me.txt使用者ログ時間.Text
			.ログファイル出力先 = Me.txtログファイル出力先.Text
			.公開ファイル出力先 = Me.txt公開ファイル出力先.Text

			'DBの登録処理を実行
            blnRet = .詳細設定登録()

            '失敗した場合のメッセージ編集
            If Not blnRet Then
                strメッセージ = "詳細設定データのデータベースへの登録でエラーが発生しました。"
                strメッセージ &= vbCrLf & "(" & .エラー内容 & ")"
            End If
        End With

        ' On success the message is overwritten, so cmd登録_Click shows the confirmation text
        ' through the information box.
        If blnRet Then
            strメッセージ = "詳細設定データを登録しました。"
        End If

        Return blnRet
    End Function

	Private Sub 数値フィールド_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt使用者ログ時間.KeyPress, txt閲覧最大頁数.KeyPress, txt閲覧画面一覧件数.KeyPress, txt名簿データ１頁行数.KeyPress

		' Setting Handled discards the key whenever the digit helper rejects it, so the four
		' numeric boxes take only keys that helper accepts.
		If Not 数字フィールド入力チェック(e.KeyChar) Then
			e.Handled = True
		End If

	End Sub

	''' <summary>
	''' Pasted text does not raise KeyPress, so each numeric box is checked again when it is left.
	''' Empty text passes, and a rejected value cancels validation, which keeps focus in the box.
	''' </summary>
	Private Sub 数値フィールド_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt使用者ログ時間.Validating, txt閲覧最大頁数.Validating, txt閲覧画面一覧件数.Validating, txt名簿データ１頁行数.Validating
		Dim txtTarget As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)

		'桁数チェック
		If txtTarget.Text.Trim().Length = 0 Then Exit Sub

		If Not To半角整数値(txtTarget.Text) Then
			メッセージ表示_警告("数字を入力してください。", "")
			e.Cancel = True
		End If

	End Sub

	Private Function フォルダ参照(ByRef strフォルダ As String, Optional ByVal strメッセージ As String = "フォルダを指定してください。") As Boolean
		'****************************************************************
		'処理説明:	フォルダ参照処理
		'引数:		strフォルダ：表示するフォルダのパス(ByRef)
		'			strメッセージ：表示するダイアログメッセージ
		'返り:		True：OK	False：キャンセル
		'****************************************************************
		Dim blnRet As Boolean = False

		'フォルダブラウザダイアログが終了したときにこのオブジェクトを破棄している
		Using objFolderBrowser As New System.Windows.Forms.FolderBrowserDialog()
			With objFolderBrowser
				'ダイアログの説明文
				.Description = strメッセージ
				'デフォルトの場所
				.RootFolder = Environment.SpecialFolder.Desktop
				'.SelectedPath選択された文字列の指定
				If My.Computer.FileSystem.DirectoryExists(strフォルダ) Then
					.SelectedPath = strフォルダ
				Else
					.SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
				End If
				'「新しいフォルダを作成する」ダイアログを表示する
				.ShowNewFolderButton = True
				'ダイアログの表示
				If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
					strフォルダ = .SelectedPath
					blnRet = True
				End If
			End With
		End Using

		Return blnRet
	End Function

    ''' <summary>
    ''' Passing the Text property ByRef makes VB copy the chosen path back into the box after the
    ''' call. On cancel the text stays as it was, and the Boolean result is not used.
    ''' </summary>
    Private Sub cmd参照_ログ用_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd参照_ログ用.Click
        With txtログファイル出力先
            フォルダ参照(.Text, "詳細ログ保存先とするフォルダを指定してください。")
        End With

    End Sub

    Private Sub cmd参照_公開用_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd参照_公開用.Click
        ' Works the same way as the log folder button, filling the output folder box from the
        ' dialog.
        With txt公開ファイル出力先
            フォルダ参照(.Text, "抽出ファイル保存先とするフォルダを指定してください。")
        End With

    End Sub

End Class
