''' <summary>
''' Lists every code of one range kind as a checked list: voting districts when 閲覧範囲選択区分 is "1",
''' town blocks otherwise. It ticks the codes passed in through 閲覧範囲情報, and on 選択 writes the ticked
''' codes and names back with DialogResult OK. The caller sets the Friend fields before showing the
''' form and reads 閲覧範囲情報 and 全てを選択 afterwards. Codes present at load are kept in mlst登録済, so
''' ItemCheck can refuse to untick them when 閲覧済 is set, and refuses every change when 入力可 is False.
''' List index i matches mobj項目名管理.Item(i), which both ItemCheck and 選択 rely on.
''' </summary>
Public Class frm表示範囲選択
    Inherits frmベース

    ''' <summary>
    ''' 入力:入力可(False:表示だけでOKを返さない)、閲覧済(登録済の範囲は外せない)、閲覧範囲選択区分(1:投票区 2:町丁目)、
    ''' 閲覧範囲情報(今の選択)。出力(OKのとき):閲覧範囲情報(選んだ範囲)、全てを選択
    ''' </summary>
    Friend 入力可 As Boolean = True
    Friend 閲覧済 As Boolean = False
    Friend 閲覧範囲選択区分 As String = "1"
    Friend 閲覧範囲情報() As C閲覧申出管理.st閲覧範囲 = New C閲覧申出管理.st閲覧範囲(-1) {}
    Friend 全てを選択 As Boolean = False

    Private mobj項目名管理 As New C項目名管理
    Private mlst登録済 As New List(Of String)       '開いたときに選ばれていた範囲のコード
    Private mbln表示中 As Boolean = False

    Friend Sub New()
        InitializeComponent()
    End Sub

    Private Sub frm表示範囲選択_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim str範囲名 As String = If(Me.閲覧範囲選択区分 = "1", "投票区", "町丁目")
        Me.Text = str範囲名 & "の選択"
        ' 選択 stays off until the list is filled. The early returns for a lookup error or an empty
        ' master leave it off.
        Me.cmd選択.Enabled = False
        If Not Me.入力可 Then
            Me.cmd選択.Visible = False
            Me.cmd全選択.Enabled = False
            Me.cmd全解除.Enabled = False
            Me.cmdキャンセル.Text = "  戻る"
        End If
        If Me.閲覧範囲情報 IsNot Nothing Then
            For Each st As C閲覧申出管理.st閲覧範囲 In Me.閲覧範囲情報
                mlst登録済.Add(st.閲覧範囲CD)
            Next
        End If

        With mobj項目名管理
            If .項目名検索(Me.閲覧範囲選択区分, "") = False Then
                メッセージ表示_エラー(メッセージ編集("項目名情報の取得でエラーが発生しました。", .エラー内容), "")
                Return
            End If
            If .項目名件数 = 0 Then
                メッセージ表示_警告("「" & str範囲名 & "」のマスタデータが登録されていません。", "")
                Return
            End If
            '一覧に全ての範囲を並べ、今の選択にチェックを付ける
            mbln表示中 = True
            For i As Integer = 0 To .項目名件数 - 1
                Me.lst範囲.Items.Add(.Item(i).キー１ & "　" & .Item(i).翻訳１, mlst登録済.Contains(.Item(i).キー１))
            Next
            mbln表示中 = False
        End With
        Me.cmd選択.Enabled = Me.入力可
    End Sub

    Private Sub lst範囲_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lst範囲.ItemCheck
        ' mbln表示中 is set while Load adds items with their initial ticks, so those ticks are not
        ' vetoed when 入力可 is False.
        If mbln表示中 Then Return
        '表示だけのとき、閲覧済の申出で登録済の範囲を外すときは変えない
        If Not Me.入力可 OrElse (Me.閲覧済 AndAlso e.NewValue = CheckState.Unchecked AndAlso mlst登録済.Contains(mobj項目名管理.Item(e.Index).キー１)) Then
            e.NewValue = e.CurrentValue
        End If
    End Sub

    Private Sub cmd全選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd全選択.Click, cmd全解除.Click
        For i As Integer = 0 To Me.lst範囲.Items.Count - 1
            ' One handler serves both buttons, and the sender decides whether every item is ticked
            ' or unticked.
            Me.lst範囲.SetItemChecked(i, sender Is Me.cmd全選択)
        Next
    End Sub

    Private Sub cmd選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd選択.Click
        If Not Me.入力可 Then Return
        Dim lst As New List(Of C閲覧申出管理.st閲覧範囲)
        For Each i As Integer In Me.lst範囲.CheckedIndices
            Dim st As New C閲覧申出管理.st閲覧範囲
            st.区分 = Me.閲覧範囲選択区分
            st.閲覧範囲CD = mobj項目名管理.Item(i).キー１
            st.閲覧範囲名 = mobj項目名管理.Item(i).翻訳１
            lst.Add(st)
        Next
        Me.閲覧範囲情報 = lst.ToArray()
        ' True only when at least one range is ticked and every listed range is ticked, so an
        ' empty list never reports all.
        Me.全てを選択 = (lst.Count > 0 AndAlso lst.Count = Me.lst範囲.Items.Count)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdキャンセル.Click
        Me.Close()
    End Sub

End Class
