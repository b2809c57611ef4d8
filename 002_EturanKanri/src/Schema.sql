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
    [閲覧目的CD] NVARCHAR(20), [閲覧方法CD] NVARCHAR(2),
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
    [閲覧範囲CD] NVARCHAR(20) NOT NULL, [閲覧範囲名] NVARCHAR(100),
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
-- ホスト取込設定:取り込むファイルの設定(1行)。ホスト取込項目:新規(取込区分1)と異動(取込区分2)の項目マスタ
-- (項目CD, 項目属性 text/date/flag/reason, 個別属性, 必須区分, 項目名)とレイアウト(型, 先頭位置, 桁数, 該当値)。
-- 型は text で 9=数字のみ X=文字、date で日付形式CD。flag は値が該当値のとき1。reason(異動事由)は値が該当値の
-- 項目の個別属性が異動区分(1:追加 2:変更 3:削除)。
-- 名簿の表:仮選挙人台帳は仮登録したホストデータ(連番=読み込み順、台帳作成で空になる)。選挙人台帳は
-- 名簿登録日ごとの名簿(台帳)で、台帳ＤＢ番号+台帳番号がキー。名簿登録状況は台帳ＤＢ番号ごとの名簿登録日(1日に1台帳)。
-- 名簿の列:台帳ＤＢ番号, 台帳番号, 投票区コード, 簿冊番号, 頁番号, 行番号, 氏名, カナ, 住所１, 住所２(方書),
-- 性別, 生年月日(yyyy/MM/dd), １１条・ＤＶ・抹消・転出フラグと初回登録フラグ("1"/"0")。
CREATE TABLE [ホスト取込設定] (
    [ホストデータファイル] NVARCHAR(260), [レコード長] NVARCHAR(6), [改行コード有無] NVARCHAR(1), [ファイル形式] NVARCHAR(1),
    [文字コード] NVARCHAR(1), [日付エラーシステム修正] NVARCHAR(1), [住所１分割] NVARCHAR(1)
);

CREATE TABLE [ホスト取込項目] (
    [取込区分] NVARCHAR(1) NOT NULL, [項目CD] NVARCHAR(3) NOT NULL, [表示順] INT,
    [項目属性] NVARCHAR(10), [個別属性] NVARCHAR(10), [必須区分] NVARCHAR(1), [項目名] NVARCHAR(50),
    [型] NVARCHAR(10), [先頭位置] NVARCHAR(6), [桁数] NVARCHAR(6), [該当値] NVARCHAR(20),
    PRIMARY KEY ([取込区分], [項目CD])
);

CREATE TABLE [ホスト取込日付形式] (
    [日付形式CD] NVARCHAR(2) NOT NULL PRIMARY KEY, [表示順] INT, [日付表示用] NVARCHAR(50), [日付形式] NVARCHAR(20)
);

CREATE TABLE [仮選挙人台帳] (
    [連番] INT NOT NULL PRIMARY KEY, [台帳番号] NVARCHAR(20) NOT NULL,
    [投票区コード] NVARCHAR(10), [簿冊番号] NVARCHAR(10), [頁番号] INT, [行番号] INT,
    [氏名] NVARCHAR(50), [カナ] NVARCHAR(100), [住所１] NVARCHAR(100), [住所２] NVARCHAR(100),
    [性別] NVARCHAR(2), [生年月日] NVARCHAR(10),
    [１１条フラグ] NVARCHAR(1), [ＤＶフラグ] NVARCHAR(1), [抹消フラグ] NVARCHAR(1), [転出フラグ] NVARCHAR(1), [初回登録フラグ] NVARCHAR(1)
);

CREATE TABLE [選挙人台帳] (
    [台帳ＤＢ番号] INT NOT NULL, [台帳番号] NVARCHAR(20) NOT NULL,
    [投票区コード] NVARCHAR(10), [簿冊番号] NVARCHAR(10), [頁番号] INT, [行番号] INT,
    [氏名] NVARCHAR(50), [カナ] NVARCHAR(100), [住所１] NVARCHAR(100), [住所２] NVARCHAR(100),
    [性別] NVARCHAR(2), [生年月日] NVARCHAR(10),
    [１１条フラグ] NVARCHAR(1), [ＤＶフラグ] NVARCHAR(1), [抹消フラグ] NVARCHAR(1), [転出フラグ] NVARCHAR(1), [初回登録フラグ] NVARCHAR(1),
    PRIMARY KEY ([台帳ＤＢ番号], [台帳番号])
);

CREATE TABLE [名簿登録状況] (
    [台帳ＤＢ番号] INT NOT NULL PRIMARY KEY, [名簿登録日] NVARCHAR(10) NOT NULL, [登録区分] NVARCHAR(1), [取り込み元] NVARCHAR(2)
);

INSERT INTO [ホスト取込日付形式] ([日付形式CD], [表示順], [日付表示用], [日付形式]) VALUES
    ('1', 1, '西暦8桁(20240401)', 'yyyyMMdd'),
    ('2', 2, '西暦(2024/04/01)', 'yyyy/MM/dd'),
    ('3', 3, '和暦7桁 元号1-5またはMTSHR(5060401)', 'GyyMMdd'),
    ('4', 4, '和暦 元号1-5またはMTSHR(R06.04.01)', 'Gyy.MM.dd');

INSERT INTO [ホスト取込項目] ([取込区分], [項目CD], [表示順], [項目属性], [個別属性], [必須区分], [項目名], [型]) VALUES
    ('1', '001', 1, 'text', '', '1', '台帳番号', 'X'),
    ('1', '011', 2, 'text', '', '1', '投票区コード', 'X'),
    ('1', '012', 3, 'text', '', '0', '簿冊番号', 'X'),
    ('1', '013', 4, 'text', '', '0', '頁番号', '9'),
    ('1', '014', 5, 'text', '', '0', '行番号', '9'),
    ('1', '101', 6, 'text', '', '1', '氏名', 'X'),
    ('1', '104', 7, 'text', '', '0', 'カナ', 'X'),
    ('1', '102', 8, 'text', '', '0', '住所１', 'X'),
    ('1', '103', 9, 'text', '', '0', '住所２', 'X'),
    ('1', '105', 10, 'text', '', '0', '性別', 'X'),
    ('1', '106', 11, 'date', '', '0', '生年月日', '1'),
    ('1', '201', 12, 'flag', '', '0', '１１条フラグ', ''),
    ('1', '202', 13, 'flag', '', '0', 'ＤＶフラグ', ''),
    ('1', '203', 14, 'flag', '', '0', '抹消フラグ', ''),
    ('1', '204', 15, 'flag', '', '0', '転出フラグ', ''),
    ('1', '205', 16, 'flag', '', '0', '初回登録フラグ', ''),
    ('2', '002', 1, 'text', '', '0', '台帳ＤＢ番号', '9'),
    ('2', '001', 2, 'text', '', '1', '台帳番号', 'X'),
    ('2', '011', 3, 'text', '', '0', '投票区コード', 'X'),
    ('2', '012', 4, 'text', '', '0', '簿冊番号', 'X'),
    ('2', '013', 5, 'text', '', '0', '頁番号', '9'),
    ('2', '014', 6, 'text', '', '0', '行番号', '9'),
    ('2', '101', 7, 'text', '', '0', '氏名', 'X'),
    ('2', '104', 8, 'text', '', '0', 'カナ', 'X'),
    ('2', '102', 9, 'text', '', '0', '住所１', 'X'),
    ('2', '103', 10, 'text', '', '0', '住所２', 'X'),
    ('2', '105', 11, 'text', '', '0', '性別', 'X'),
    ('2', '106', 12, 'date', '', '0', '生年月日', '1'),
    ('2', '201', 13, 'flag', '', '0', '１１条フラグ', ''),
    ('2', '202', 14, 'flag', '', '0', 'ＤＶフラグ', ''),
    ('2', '203', 15, 'flag', '', '0', '抹消フラグ', ''),
    ('2', '204', 16, 'flag', '', '0', '転出フラグ', ''),
    ('2', '301', 17, 'reason', '1', '1', '異動事由(追加)', ''),
    ('2', '302', 18, 'reason', '2', '1', '異動事由(変更)', ''),
    ('2', '303', 19, 'reason', '3', '1', '異動事由(削除)', '');

-- レイアウト設定
-- 閲覧端末が名簿の項目(ホスト取込項目の新規用)を表示するレイアウト(Cレイアウト設定管理):表示 1:する 0:しない、幅はピクセル
CREATE TABLE [レイアウト設定] (
    [項目CD] NVARCHAR(3) NOT NULL PRIMARY KEY, [表示順] INT NOT NULL, [表示] NVARCHAR(1), [幅] INT
);
