' メインメニューが開く画面のうち、まだビルドに入っていない画面の宣言(画面がビルドに入るときに消す)
Public Class frm項目名登録 : Inherits frmベース : End Class
