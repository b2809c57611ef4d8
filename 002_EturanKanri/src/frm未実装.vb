' メインメニューが開く画面のうち、まだビルドに入っていない画面の宣言(画面がビルドに入るときに消す)
Public Class frm使用者閲覧詳細ログ : Inherits frmベース : Friend 表示対象申請日, 表示対象申請連番, 表示対象閲覧日開始, 表示対象閲覧日終了 As String : End Class
Public Class frm申出一覧 : Inherits frmベース : End Class
Public Class frmレイアウト設定 : Inherits frmベース : End Class
Public Class frm項目名登録 : Inherits frmベース : End Class
Public Class frm詳細設定 : Inherits frmベース : End Class
Public Class frmホストデータ取り込み : Inherits frmベース : End Class
Public Class frm名簿データ削除 : Inherits frmベース : End Class
Public Class frm名簿登録日変更 : Inherits frmベース : End Class
Public Class frm名簿データ参照 : Inherits frmベース : End Class
Public Class frm名簿データ一括更新 : Inherits frmベース : End Class
Public Class frm名簿データ個別更新 : Inherits frmベース : End Class
