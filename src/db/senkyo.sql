-- The print layouts (senkyo.mdb): papers 1 はがき, 2 長形３号封筒, 3 長形４号封筒, 4 往復はがき;
-- items 1 郵便番号, 2 住所1, 3 住所2, 4 氏名, 5 家族; and the label sheets.
-- Frames are in the pixels of each paper's background picture (hagaki.jpg, futo3.jpg, futo4.jpg, ohfuku.jpg).
CREATE TABLE ヘッダファイル (用紙番号 INTEGER PRIMARY KEY, 用紙名 TEXT, プリンタ TEXT, 用紙サイズ INTEGER);
CREATE TABLE 用紙ファイル (用紙番号 INTEGER PRIMARY KEY, 用紙名 TEXT, プリンタ TEXT, 用紙サイズ INTEGER, 左余白 REAL, 上余白 REAL);
CREATE TABLE ボディファイル (
  用紙番号 INTEGER, 項目番号 INTEGER, テキスト TEXT, フォント TEXT,
  枠左 INTEGER, 枠上 INTEGER, 枠幅 INTEGER, 枠高 INTEGER, 文字間 INTEGER,
  初枠左 INTEGER, 初枠上 INTEGER, 初枠幅 INTEGER, 初枠高 INTEGER, 初文字間 INTEGER,
  PRIMARY KEY (用紙番号, 項目番号)
);
-- 型番 is the number of labels on the sheet; 用紙サイズ names it with its columns and rows.
CREATE TABLE ラベルファイル (ID INTEGER PRIMARY KEY, 用紙サイズ TEXT, 型番 INTEGER);

INSERT INTO ヘッダファイル VALUES (1, 'はがき', '', 1), (2, '長形３号封筒', '', 2), (3, '長形４号封筒', '', 3), (4, '往復はがき', '', 4);
INSERT INTO 用紙ファイル VALUES (1, 'はがき', '', 1, 0, 0), (2, '長形３号封筒', '', 2, 0, 0), (3, '長形４号封筒', '', 3, 0, 0), (4, '往復はがき', '', 4, 0, 0);
CREATE TEMP TABLE 枠 (用紙番号 INTEGER, 項目番号 INTEGER, テキスト TEXT, 枠左 INTEGER, 枠上 INTEGER, 枠幅 INTEGER, 枠高 INTEGER, 文字間 INTEGER);
INSERT INTO 枠 VALUES
 (1, 1, '郵便番号', 160, 54, 202, 25, 87), (1, 2, '住所1', 332, 120, 30, 369, 0), (1, 3, '住所2', 275, 209, 41, 279, 0),
 (1, 4, '氏名', 162, 138, 42, 328, 0), (1, 5, '家族', 110, 307, 32, 159, 0),
 (2, 1, '郵便番号', 120, 25, 130, 20, 56), (2, 2, '住所1', 225, 70, 25, 300, 0), (2, 3, '住所2', 195, 110, 25, 260, 0),
 (2, 4, '氏名', 110, 90, 40, 330, 0), (2, 5, '家族', 65, 230, 30, 190, 0),
 (3, 1, '郵便番号', 100, 25, 120, 20, 51), (3, 2, '住所1', 195, 70, 25, 300, 0), (3, 3, '住所2', 165, 110, 25, 260, 0),
 (3, 4, '氏名', 95, 90, 40, 330, 0), (3, 5, '家族', 55, 230, 30, 190, 0),
 (4, 1, '郵便番号', 540, 54, 202, 25, 87), (4, 2, '住所1', 712, 120, 30, 369, 0), (4, 3, '住所2', 655, 209, 41, 279, 0),
 (4, 4, '氏名', 542, 138, 42, 328, 0), (4, 5, '家族', 490, 307, 32, 159, 0);
INSERT INTO ボディファイル SELECT 用紙番号, 項目番号, テキスト, '', 枠左, 枠上, 枠幅, 枠高, 文字間, 枠左, 枠上, 枠幅, 枠高, 文字間 FROM 枠;
INSERT INTO ラベルファイル VALUES (1, 'A4 12面 (2列×6段)', 12), (2, 'A4 18面 (3列×6段)', 18), (3, 'A4 21面 (3列×7段)', 21), (4, 'A4 24面 (3列×8段)', 24);
