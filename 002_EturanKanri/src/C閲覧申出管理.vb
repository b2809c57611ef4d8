''' <summary>
''' 閲覧申出管理クラス(閲覧申出・その閲覧者・閲覧範囲)
''' </summary>
Public Class C閲覧申出管理
    Inherits C管理ベース

    ''' <summary>
    ''' 閲覧申出(配列は空の配列で返し、Nothingにしない)
    ''' </summary>
    Public Structure st閲覧申出
        Dim 申請日 As String                 'yyyy/MM/dd
        Dim 申請連番 As String
        Dim 申出者氏名 As String
        Dim 申出者住所 As String
        Dim 閲覧目的CD As String             '項目名 区分32(活動の内容)のキー１
        Dim 閲覧方法CD As String             '01:抄本 02:個人 03:特定条件抽出
        Dim 閲覧事項利用目的 As String
        Dim 閲覧対象者範囲 As String
        Dim 責任者氏名 As String
        Dim 責任者住所 As String
        Dim 閲覧者事項 As String
        Dim 備考 As String
        Dim 閲覧者() As st閲覧者
        Dim 閲覧範囲_投票区() As st閲覧範囲
        Dim 閲覧範囲_町丁目() As st閲覧範囲
    End Structure

    Public Structure st閲覧者
        Dim 閲覧者連番 As String
        Dim 閲覧者氏名 As String
        Dim 閲覧者住所 As String
    End Structure

    ''' <summary>
    ''' 閲覧範囲(区分 1:投票区 2:町丁目)
    ''' </summary>
    Public Structure st閲覧範囲
        Dim 区分 As String
        Dim 閲覧範囲CD As String
        Dim 閲覧範囲名 As String
    End Structure

End Class
