''' <summary>
''' 名簿閲覧状況一覧表:申出ごとの申出者・代表者・利用目的・対象者範囲と、閲覧年月日・閲覧者
''' </summary>
Public Class C帳票_名簿閲覧状況一覧表
    Inherits C帳票_共通部

    Public Structure st印刷ヘッダー
        Dim str閲覧日開始 As String
        Dim str閲覧日終了 As String
        Dim str公表件数 As String
    End Structure

    Public Structure st印刷明細
        Dim str閲覧申請日 As String
        Dim str閲覧申請連番 As String
        Dim str閲覧申出者 As String
        Dim str代表者 As String
        Dim str利用目的 As String
        Dim str選挙人の範囲 As String
        Dim str閲覧年月日 As String
        Dim str閲覧者 As String
    End Structure

    Public stt印刷ヘッダーデータ As st印刷ヘッダー
    Public stt印刷明細データ As st印刷明細
    Private mlst明細 As New List(Of st印刷明細)

    '雛型のセル:閲覧期間 B3、件数 H3、明細は6行目から
    '(A:申請日 B:連番 C:閲覧申出者 D:代表者 E:利用目的 F:選挙人の範囲 G:閲覧年月日 H:閲覧者)
    Private Const c明細開始行 As Integer = 5

    Public Sub New()
        MyBase.New("名簿閲覧状況一覧表")
    End Sub

    Public Sub 印刷明細データ初期化()
        mlst明細.Clear()
        stt印刷明細データ = New st印刷明細
    End Sub

    Public Sub 印刷明細データ追加(ByVal st明細 As st印刷明細)
        mlst明細.Add(st明細)
    End Sub

    Protected Overrides Sub 帳票出力(ByVal objBook As ExcelCreator6.XlsxCreator)
        ' (1,2) is B3 for the period and (7,2) is H3 for the published count.
        With stt印刷ヘッダーデータ
            セル出力(objBook, 1, 2, 期間編集(.str閲覧日開始, .str閲覧日終了))
            セル出力(objBook, 7, 2, .str公表件数)
        End With
        For i As Integer = 0 To mlst明細.Count - 1
            With mlst明細(i)
                ' Columns A–F belong to the application and appear only on its first row. Columns
                ' G and H belong to each viewing and appear on every row, so rows must arrive
                ' grouped by 申請日 and 連番.
                If i = 0 OrElse 申出の先頭行(mlst明細(i - 1).str閲覧申請日, mlst明細(i - 1).str閲覧申請連番, .str閲覧申請日, .str閲覧申請連番) Then
                    セル出力(objBook, 0, c明細開始行 + i, C日付.和暦変換(.str閲覧申請日))
                    セル出力(objBook, 1, c明細開始行 + i, .str閲覧申請連番)
                    セル出力(objBook, 2, c明細開始行 + i, .str閲覧申出者)
                    セル出力(objBook, 3, c明細開始行 + i, .str代表者)
                    セル出力(objBook, 4, c明細開始行 + i, .str利用目的)
                    セル出力(objBook, 5, c明細開始行 + i, .str選挙人の範囲)
                End If
                セル出力(objBook, 6, c明細開始行 + i, .str閲覧年月日)
                セル出力(objBook, 7, c明細開始行 + i, .str閲覧者)
            End With
        Next
    End Sub

End Class
