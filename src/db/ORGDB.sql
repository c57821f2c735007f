-- The empty ledger (ORGDB.MDB) that 新しいファイルを作成する copies: people and districts.
CREATE TABLE 選挙台帳 (
  番号 INTEGER PRIMARY KEY,
  氏名 TEXT, フリガナ TEXT, 地区 INTEGER, 郵便番号 TEXT, 住所1 TEXT, 住所2 TEXT,
  電話番号 TEXT, 携帯番号 TEXT,
  家族1 TEXT, 家族2 TEXT, 家族3 TEXT, 家族4 TEXT, 家族5 TEXT, 家族数 INTEGER,
  紹介者1 TEXT, 紹介者2 TEXT, 紹介者3 TEXT, グループ1 TEXT, グループ2 TEXT, グループ3 TEXT,
  メール TEXT, 趣味 TEXT, 備考 TEXT,
  マーク1 BOOLEAN, マーク2 BOOLEAN, マーク3 BOOLEAN, マーク4 BOOLEAN, マーク5 BOOLEAN,
  選挙期 INTEGER, 登録日 TEXT, 変更日 TEXT, 削除日 TEXT
);
CREATE TABLE 地区台帳 (
  地区 INTEGER PRIMARY KEY,
  地区名 TEXT
);
