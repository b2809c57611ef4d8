-- 閲覧管理のテーブル(SQL Server と SQLite の両方で実行できる書き方)
-- 日付は 'yyyy/MM/dd'、時刻は 'HHmmss' の文字列で持つ。

-- 操作ログ(C操作ログ)
CREATE TABLE [senacclog] (
    [a_hd] NVARCHAR(2), [a_frm] NVARCHAR(50), [a_day] NVARCHAR(8), [a_time] NVARCHAR(6),
    [a_jcd] NVARCHAR(20), [a_mcn] NVARCHAR(50), [a_sqn] INT,
    [a_kojin] NVARCHAR(50), [a_kana] NVARCHAR(100), [a_kanji] NVARCHAR(100), [a_Gad] NVARCHAR(200),
    [a_sex] NVARCHAR(2), [a_bday] NVARCHAR(10),
    [a_frmnm] NVARCHAR(50), [a_tbl] NVARCHAR(50), [a_tblnm] NVARCHAR(50), [a_fld] NVARCHAR(50),
    [a_fldname] NVARCHAR(50), [a_val] NVARCHAR(200),
    [a_operation] NVARCHAR(10), [a_process] NVARCHAR(100), [a_query] NVARCHAR(4000),
    [a_rptpath] NVARCHAR(200), [a_rptno] NVARCHAR(20),
    [a_yobi1] NVARCHAR(50), [a_yobi2] NVARCHAR(50), [a_yobi3] NVARCHAR(50), [a_yobi4] NVARCHAR(50), [a_yobi5] NVARCHAR(50)
);

-- 閲覧申出(C閲覧申出管理):申請日+申請連番がキー
CREATE TABLE [閲覧申出] (
    [申請日] NVARCHAR(10) NOT NULL, [申請連番] INT NOT NULL,
    [申出者氏名] NVARCHAR(50), [申出者住所] NVARCHAR(100),
    [閲覧目的CD] NVARCHAR(10), [閲覧方法CD] NVARCHAR(2),
    [閲覧事項利用目的] NVARCHAR(100), [閲覧対象者範囲] NVARCHAR(100),
    [責任者氏名] NVARCHAR(50), [責任者住所] NVARCHAR(100),
    [閲覧者事項] NVARCHAR(100), [備考] NVARCHAR(200),
    PRIMARY KEY ([申請日], [申請連番])
);

-- 閲覧申出の閲覧者
CREATE TABLE [閲覧申出閲覧者] (
    [申請日] NVARCHAR(10) NOT NULL, [申請連番] INT NOT NULL, [閲覧者連番] INT NOT NULL,
    [閲覧者氏名] NVARCHAR(50), [閲覧者住所] NVARCHAR(100),
    PRIMARY KEY ([申請日], [申請連番], [閲覧者連番])
);

-- 閲覧申出の閲覧範囲(区分 1:投票区 2:町丁目)
CREATE TABLE [閲覧申出範囲] (
    [申請日] NVARCHAR(10) NOT NULL, [申請連番] INT NOT NULL, [区分] NVARCHAR(1) NOT NULL,
    [閲覧範囲CD] NVARCHAR(10) NOT NULL, [閲覧範囲名] NVARCHAR(100),
    PRIMARY KEY ([申請日], [申請連番], [区分], [閲覧範囲CD])
);

-- 項目名マスタ(C項目名管理):区分 1:投票区 2:町丁目 32:活動の内容(サブアイテム１は様式)
CREATE TABLE [項目名] (
    [区分] NVARCHAR(10) NOT NULL, [キー１] NVARCHAR(20) NOT NULL,
    [翻訳１] NVARCHAR(100), [サブアイテム１] NVARCHAR(20),
    PRIMARY KEY ([区分], [キー１])
);

-- 閲覧ログ(閲覧端末が閲覧のたびに書く。C閲覧ログ管理が読む)
CREATE TABLE [閲覧ログ] (
    [申請日] NVARCHAR(10) NOT NULL, [申請連番] INT NOT NULL, [閲覧連番] INT NOT NULL,
    [閲覧日] NVARCHAR(10), [閲覧者氏名] NVARCHAR(50), [閲覧者住所] NVARCHAR(100),
    [閲覧抄本登録日] NVARCHAR(10), [本人確認書類] NVARCHAR(50), [本人確認書類その他] NVARCHAR(100),
    [ログイン時刻] NVARCHAR(6), [ログアウト時刻] NVARCHAR(6),
    PRIMARY KEY ([申請日], [申請連番], [閲覧連番])
);

-- 詳細設定(C詳細設定管理):1行だけ
CREATE TABLE [詳細設定] (
    [表示方法_１１条] NVARCHAR(1), [表示方法_ＤＶ] NVARCHAR(1), [表示方法_抹消者] NVARCHAR(1), [表示方法_転出者] NVARCHAR(1),
    [閲覧日付書式] NVARCHAR(1), [閲覧検索条件_簿冊番号] NVARCHAR(1), [閲覧検索条件_町丁目] NVARCHAR(1), [閲覧検索条件_枝番] NVARCHAR(1),
    [閲覧最大頁数] NVARCHAR(4), [閲覧画面一覧表示件数] NVARCHAR(4), [名簿データ１頁行数] NVARCHAR(4), [行番号も附番] NVARCHAR(1),
    [使用者ログ時間] NVARCHAR(4), [ログファイル出力先] NVARCHAR(120), [公開ファイル出力先] NVARCHAR(120)
);

-- ホストデータ取り込み・選挙人台帳

-- レイアウト設定
