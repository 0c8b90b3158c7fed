-- HaigoCalc database schema for SQLite (the Access database of the Jet stand-in, stubs/JetOleDb).
-- Create a database file with:  sqlite3 HaigoCalc.db < Schema.sql
-- Dates are stored as ISO text (yyyy-MM-dd HH:mm:ss) in DATETIME columns; the stand-in writes them so.
-- 化学成分1..16 hold one value per row of M化学成分, in 化学成分コード order.

CREATE TABLE M化学成分 (
    化学成分コード INTEGER NOT NULL PRIMARY KEY, 化学成分記号 TEXT, 化学成分名 TEXT,
    登録日付 DATETIME, 更新日付 DATETIME
);

CREATE TABLE M作業者 (
    作業者名 TEXT NOT NULL PRIMARY KEY, 備考 TEXT, 登録日付 DATETIME, 更新日付 DATETIME
);

CREATE TABLE M材料 (
    材料コード TEXT NOT NULL PRIMARY KEY, 材料名 TEXT, 在庫量 DOUBLE, 材料単価 DOUBLE, 歩留 DOUBLE,
    化学成分1 DOUBLE, 化学成分2 DOUBLE, 化学成分3 DOUBLE, 化学成分4 DOUBLE, 化学成分5 DOUBLE, 化学成分6 DOUBLE, 化学成分7 DOUBLE, 化学成分8 DOUBLE,
    化学成分9 DOUBLE, 化学成分10 DOUBLE, 化学成分11 DOUBLE, 化学成分12 DOUBLE, 化学成分13 DOUBLE, 化学成分14 DOUBLE, 化学成分15 DOUBLE, 化学成分16 DOUBLE,
    登録日付 DATETIME, 更新日付 DATETIME
);

CREATE TABLE M製品 (
    製品コード TEXT NOT NULL PRIMARY KEY, 製品名 TEXT, 生産重量 DOUBLE, 備考 TEXT,
    化学成分1 DOUBLE, 化学成分2 DOUBLE, 化学成分3 DOUBLE, 化学成分4 DOUBLE, 化学成分5 DOUBLE, 化学成分6 DOUBLE, 化学成分7 DOUBLE, 化学成分8 DOUBLE,
    化学成分9 DOUBLE, 化学成分10 DOUBLE, 化学成分11 DOUBLE, 化学成分12 DOUBLE, 化学成分13 DOUBLE, 化学成分14 DOUBLE, 化学成分15 DOUBLE, 化学成分16 DOUBLE,
    規格値1最大 DOUBLE, 規格値1最小 DOUBLE, 規格値2最大 DOUBLE, 規格値2最小 DOUBLE, 規格値3最大 DOUBLE, 規格値3最小 DOUBLE, 規格値4最大 DOUBLE, 規格値4最小 DOUBLE,
    規格値5最大 DOUBLE, 規格値5最小 DOUBLE, 規格値6最大 DOUBLE, 規格値6最小 DOUBLE, 規格値7最大 DOUBLE, 規格値7最小 DOUBLE, 規格値8最大 DOUBLE, 規格値8最小 DOUBLE,
    規格値9最大 DOUBLE, 規格値9最小 DOUBLE, 規格値10最大 DOUBLE, 規格値10最小 DOUBLE, 規格値11最大 DOUBLE, 規格値11最小 DOUBLE, 規格値12最大 DOUBLE, 規格値12最小 DOUBLE,
    規格値13最大 DOUBLE, 規格値13最小 DOUBLE, 規格値14最大 DOUBLE, 規格値14最小 DOUBLE, 規格値15最大 DOUBLE, 規格値15最小 DOUBLE, 規格値16最大 DOUBLE, 規格値16最小 DOUBLE
);

CREATE TABLE M配合構成 (
    製品コード TEXT NOT NULL, 材料コード TEXT NOT NULL, 登録日時 DATETIME, 更新日付 DATETIME,
    PRIMARY KEY (製品コード, 材料コード)
);

-- 更新内容: 1 update, 2 insert, 3 delete.
CREATE TABLE Tマスタ更新ログ (
    処理日時 DATETIME, テーブル名 TEXT, 処理連番 INTEGER, 更新内容 INTEGER, 担当者 TEXT, 備考 TEXT
);

-- 在庫更新済: the blend took its materials from stock; 在庫反映: that use is in M材料.在庫量 (-1/0).
CREATE TABLE T配合計算 (
    ロット番号 TEXT NOT NULL PRIMARY KEY, 製品コード TEXT, 配合重量 DOUBLE, 実配合重量 DOUBLE, 原料費 DOUBLE,
    配合者 TEXT, 備考 TEXT, 計算日時 DATETIME, 確定日時 DATETIME, 登録日時 DATETIME, 更新日付 DATETIME,
    在庫更新済 INTEGER, 在庫反映 INTEGER,
    化学成分1 DOUBLE, 化学成分2 DOUBLE, 化学成分3 DOUBLE, 化学成分4 DOUBLE, 化学成分5 DOUBLE, 化学成分6 DOUBLE, 化学成分7 DOUBLE, 化学成分8 DOUBLE,
    化学成分9 DOUBLE, 化学成分10 DOUBLE, 化学成分11 DOUBLE, 化学成分12 DOUBLE, 化学成分13 DOUBLE, 化学成分14 DOUBLE, 化学成分15 DOUBLE, 化学成分16 DOUBLE
);

-- 配合記号 is * for a material used in the calculation.
CREATE TABLE T配合計算詳細 (
    ロット番号 TEXT NOT NULL, 行番号 INTEGER NOT NULL, 材料コード TEXT,
    配合数 DOUBLE, 実際数 DOUBLE, 単価 DOUBLE, 歩留 DOUBLE, 保存時在庫数 DOUBLE, 在庫重量 DOUBLE, 使用重量 DOUBLE,
    配合記号 TEXT, 登録日時 DATETIME, 更新日付 DATETIME,
    化学成分1 DOUBLE, 化学成分2 DOUBLE, 化学成分3 DOUBLE, 化学成分4 DOUBLE, 化学成分5 DOUBLE, 化学成分6 DOUBLE, 化学成分7 DOUBLE, 化学成分8 DOUBLE,
    化学成分9 DOUBLE, 化学成分10 DOUBLE, 化学成分11 DOUBLE, 化学成分12 DOUBLE, 化学成分13 DOUBLE, 化学成分14 DOUBLE, 化学成分15 DOUBLE, 化学成分16 DOUBLE,
    PRIMARY KEY (ロット番号, 行番号)
);

CREATE TABLE T補正計算 (
    ロット番号 TEXT NOT NULL PRIMARY KEY, 製品コード TEXT,
    配合重量 DOUBLE, 配合実重量 DOUBLE, 配合原料費 DOUBLE, 配合計算日時 DATETIME,
    補正重量 DOUBLE, 補正実重量 DOUBLE, 補正原料費 DOUBLE, 補正計算日時 DATETIME,
    合計重量 DOUBLE, 合計実重量 DOUBLE, 合計原料費 DOUBLE, 最大補正重量 DOUBLE,
    配合者 TEXT, 備考 TEXT, 登録日時 DATETIME, 更新日付 DATETIME, 在庫更新済 INTEGER,
    化学成分1 DOUBLE, 化学成分2 DOUBLE, 化学成分3 DOUBLE, 化学成分4 DOUBLE, 化学成分5 DOUBLE, 化学成分6 DOUBLE, 化学成分7 DOUBLE, 化学成分8 DOUBLE,
    化学成分9 DOUBLE, 化学成分10 DOUBLE, 化学成分11 DOUBLE, 化学成分12 DOUBLE, 化学成分13 DOUBLE, 化学成分14 DOUBLE, 化学成分15 DOUBLE, 化学成分16 DOUBLE
);

CREATE TABLE T補正計算詳細 (
    ロット番号 TEXT NOT NULL, 行番号 INTEGER NOT NULL, 材料コード TEXT,
    配合数 DOUBLE, 実際数 DOUBLE, 単価 DOUBLE, 歩留 DOUBLE, 保存時在庫数 DOUBLE, 在庫重量 DOUBLE, 使用重量 DOUBLE,
    補正配合数 DOUBLE, 補正実際数 DOUBLE, 配合記号 TEXT, 登録日時 DATETIME, 更新日付 DATETIME,
    化学成分1 DOUBLE, 化学成分2 DOUBLE, 化学成分3 DOUBLE, 化学成分4 DOUBLE, 化学成分5 DOUBLE, 化学成分6 DOUBLE, 化学成分7 DOUBLE, 化学成分8 DOUBLE,
    化学成分9 DOUBLE, 化学成分10 DOUBLE, 化学成分11 DOUBLE, 化学成分12 DOUBLE, 化学成分13 DOUBLE, 化学成分14 DOUBLE, 化学成分15 DOUBLE, 化学成分16 DOUBLE,
    PRIMARY KEY (ロット番号, 行番号)
);

-- The analysed component values of a lot (配合者 is the analyst).
CREATE TABLE Tロット分析結果 (
    ロット番号 TEXT NOT NULL PRIMARY KEY, 配合者 TEXT, 登録日時 DATETIME,
    化学成分1 DOUBLE, 化学成分2 DOUBLE, 化学成分3 DOUBLE, 化学成分4 DOUBLE, 化学成分5 DOUBLE, 化学成分6 DOUBLE, 化学成分7 DOUBLE, 化学成分8 DOUBLE,
    化学成分9 DOUBLE, 化学成分10 DOUBLE, 化学成分11 DOUBLE, 化学成分12 DOUBLE, 化学成分13 DOUBLE, 化学成分14 DOUBLE, 化学成分15 DOUBLE, 化学成分16 DOUBLE
);

-- Written by INSERT ... VALUES without a column list: keep this column order.
CREATE TABLE T在庫更新履歴 (
    更新日付 DATETIME, 材料コード TEXT, 更新前在庫量 DOUBLE, 入荷量 DOUBLE, 使用量 DOUBLE, 更新後在庫量 DOUBLE,
    作業者名 TEXT
);

-- The blend list (frmHaigoList), newest first.
CREATE VIEW Q配合計算一覧画面 AS
SELECT h.在庫反映, h.登録日時, h.ロット番号, h.製品コード, p.製品名, p.生産重量, h.配合重量,
       a.登録日時 AS 分析登録日時, c.補正計算日時
FROM T配合計算 h
LEFT JOIN M製品 p ON p.製品コード = h.製品コード
LEFT JOIN Tロット分析結果 a ON a.ロット番号 = h.ロット番号
LEFT JOIN T補正計算 c ON c.ロット番号 = h.ロット番号
ORDER BY h.登録日時 DESC, h.ロット番号;

-- A blend line with its material name (clsGenryo, by ロット番号 and 行番号).
CREATE VIEW Q配合計算詳細 AS
SELECT d.*, m.材料名 FROM T配合計算詳細 d LEFT JOIN M材料 m ON m.材料コード = d.材料コード;

-- A correction line with its material name.
CREATE VIEW Q補正計算詳細 AS
SELECT d.*, m.材料名 FROM T補正計算詳細 d LEFT JOIN M材料 m ON m.材料コード = d.材料コード;

-- Material weights used by saved blends and corrections whose use is not yet in the stock (在庫反映 = 0):
-- the stock update button subtracts them from the stock shown.
CREATE VIEW Q在庫更新 AS
SELECT u.材料コード AS 材料コード, SUM(u.数) AS 配合数
FROM (SELECT ロット番号, 材料コード, 配合数 AS 数 FROM T配合計算詳細
      UNION ALL SELECT ロット番号, 材料コード, 補正配合数 FROM T補正計算詳細) u
JOIN T配合計算 h ON h.ロット番号 = u.ロット番号
WHERE IFNULL(h.在庫反映, 0) = 0
GROUP BY u.材料コード;

-- The materials of each lot (blend and correction lines) with their master data, for the stock list.
CREATE VIEW Q原料ロット AS
SELECT l.ロット番号, m.*
FROM (SELECT ロット番号, 材料コード FROM T配合計算詳細 UNION SELECT ロット番号, 材料コード FROM T補正計算詳細) l
JOIN M材料 m ON m.材料コード = l.材料コード;
