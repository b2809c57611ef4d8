' メインメニューが開く画面のうち、まだビルドに入っていない画面の宣言(画面がビルドに入るときに消す)
Public Class frm使用者閲覧ログ : Inherits frmベース : End Class
Public Class frm申出一覧 : Inherits frmベース : End Class
Public Class frm項目名登録 : Inherits frmベース : End Class
Public Class frm名簿データ削除 : Inherits frmベース : End Class
Public Class frm名簿登録日変更 : Inherits frmベース : End Class
Public Class frm名簿データ参照 : Inherits frmベース : End Class
Public Class frm名簿データ一括更新 : Inherits frmベース : End Class
Public Class frm名簿データ個別更新 : Inherits frmベース : End Class
