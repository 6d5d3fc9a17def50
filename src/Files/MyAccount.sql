-- MyAccount.mdb: the program's database, as SQLite (see stubs/OleDb.vb). The build makes
-- Files/MyAccount.mdb from this file when that file is absent.
PRAGMA foreign_keys = ON;

CREATE TABLE T_科目マスタ (
    科目C TEXT PRIMARY KEY,
    科目 TEXT NOT NULL,
    種類 TEXT NOT NULL,          -- 資産 / 負債 / 資本 / 収入 / 経費
    借貸 TEXT NOT NULL,          -- 借 / 貸
    Special TEXT NOT NULL DEFAULT ''
);

CREATE TABLE T_設定 (
    Item TEXT PRIMARY KEY,
    IntValue INTEGER
);

CREATE TABLE T_仕訳帳 (
    通番 TEXT PRIMARY KEY,
    年月日 TEXT NOT NULL,
    借方C TEXT NOT NULL REFERENCES T_科目マスタ (科目C) ON UPDATE CASCADE,
    貸方C TEXT NOT NULL REFERENCES T_科目マスタ (科目C) ON UPDATE CASCADE,
    金額 INTEGER NOT NULL,
    摘要 TEXT
);

CREATE TABLE T_交通費1 (
    通番 TEXT PRIMARY KEY REFERENCES T_仕訳帳 (通番) ON DELETE CASCADE ON UPDATE CASCADE,
    内訳 TEXT,
    借貸 INTEGER NOT NULL        -- 1: 借方, -1: 貸方
);

CREATE TABLE T_期初設定 (
    年度 TEXT NOT NULL,
    科目C TEXT NOT NULL REFERENCES T_科目マスタ (科目C) ON DELETE CASCADE ON UPDATE CASCADE,
    金額 INTEGER NOT NULL,
    PRIMARY KEY (年度, 科目C)
);

CREATE TABLE T_精算表 (
    年度 TEXT NOT NULL,
    科目C TEXT NOT NULL REFERENCES T_科目マスタ (科目C) ON DELETE CASCADE ON UPDATE CASCADE,
    金額 INTEGER NOT NULL,
    PRIMARY KEY (年度, 科目C)
);

-- Work tables, rebuilt on each display. The opening row has 通番 ''.
CREATE TABLE T_総勘定元帳 (
    通番 TEXT, 年月日 TEXT, 借方 INTEGER, 貸方 INTEGER, 残高 INTEGER,
    相手科目 TEXT, 相手科目C TEXT, 摘要 TEXT
);

CREATE TABLE T_現金出納帳 (
    通番 TEXT, 年月日 TEXT, 預入 INTEGER, 引出 INTEGER, 残高 INTEGER,
    相手科目C TEXT, 摘要 TEXT
);

CREATE TABLE T_貸借対照表 (
    DNo TEXT PRIMARY KEY,
    借方科目 TEXT, 借方金額 INTEGER, 貸方科目 TEXT, 貸方金額 INTEGER
);

CREATE TABLE T_損益計算書 (
    DNo TEXT PRIMARY KEY,
    科目1 TEXT, 科目2 TEXT, 金額 INTEGER
);

CREATE TABLE T_月別売上 (
    DNo TEXT PRIMARY KEY,
    月 TEXT, 金額 INTEGER
);

CREATE VIEW V_仕訳帳 AS
SELECT J.通番, J.年月日, J.借方C, D.科目 AS 借方, J.貸方C, C.科目 AS 貸方, J.金額, J.摘要
FROM T_仕訳帳 J
LEFT JOIN T_科目マスタ D ON J.借方C = D.科目C
LEFT JOIN T_科目マスタ C ON J.貸方C = C.科目C;

CREATE VIEW V_交通費1 AS
SELECT J.通番, J.年月日, J.金額 * T.借貸 AS 金額, M.科目 AS 相手科目, J.摘要, T.内訳
FROM T_交通費1 T
JOIN T_仕訳帳 J ON T.通番 = J.通番
LEFT JOIN T_科目マスタ M ON M.科目C = CASE WHEN T.借貸 = 1 THEN J.貸方C ELSE J.借方C END;

CREATE VIEW V_期初設定 AS
SELECT A.年度, A.科目C, M.科目, M.種類, A.金額
FROM T_期初設定 A JOIN T_科目マスタ M ON A.科目C = M.科目C;

CREATE VIEW V_精算表 AS
SELECT A.年度, A.科目C, M.科目, M.種類, A.金額
FROM T_精算表 A JOIN T_科目マスタ M ON A.科目C = M.科目C;

INSERT INTO T_設定 (Item, IntValue) VALUES ('DBSaveLimit', 30);

INSERT INTO T_科目マスタ (科目C, 科目, 種類, 借貸, Special) VALUES
    ('1010', '現金', '資産', '借', 'CASH'),
    ('3010', '前期所得', '資本', '貸', 'PROFIT'),
    ('4010', '売上', '収入', '貸', 'SALES'),
    ('5010', '旅費交通費', '経費', '借', 'COMMUTE'),
    ('9990', '諸口', '経費', '借', 'SHOKUTI');
