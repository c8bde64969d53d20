-- Stand-in data for the ORCA database: the drug master tables that the program reads, with
-- made-up drugs. Loaded by start.sh; every run recreates the tables.
SET client_min_messages = warning;
DROP TABLE IF EXISTS tbl_tensu, tbl_tensuplus2, tbl_genericname;

CREATE TABLE tbl_tensu (
    srycd      char(9) PRIMARY KEY,
    name       varchar(100) NOT NULL,
    kananame   varchar(100) NOT NULL,
    ten        numeric(11,2) NOT NULL DEFAULT 0,
    taniname   varchar(20) NOT NULL DEFAULT '',
    madokukbn  numeric(1) NOT NULL DEFAULT 0,
    ykzkbn     numeric(1) NOT NULL DEFAULT 0,
    yakkakjncd char(12) NOT NULL DEFAULT '',
    yukoedymd  char(8) NOT NULL DEFAULT '99999999'
);

CREATE TABLE tbl_tensuplus2 (
    srycd           char(9) PRIMARY KEY,
    chokinissu      numeric(3) NOT NULL DEFAULT 0,
    chokikigen      char(8) NOT NULL DEFAULT '',
    chokierr        numeric(1) NOT NULL DEFAULT 0,
    tukijgnkaisu    numeric(3) NOT NULL DEFAULT 0,
    tukijgntouyoryo numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage1 numeric(3) NOT NULL DEFAULT 0, touyojgnage1 numeric(3) NOT NULL DEFAULT 0, touyoryo11  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage2 numeric(3) NOT NULL DEFAULT 0, touyojgnage2 numeric(3) NOT NULL DEFAULT 0, touyoryo12  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage3 numeric(3) NOT NULL DEFAULT 0, touyojgnage3 numeric(3) NOT NULL DEFAULT 0, touyoryo13  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage4 numeric(3) NOT NULL DEFAULT 0, touyojgnage4 numeric(3) NOT NULL DEFAULT 0, touyoryo14  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage5 numeric(3) NOT NULL DEFAULT 0, touyojgnage5 numeric(3) NOT NULL DEFAULT 0, touyoryo15  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage6 numeric(3) NOT NULL DEFAULT 0, touyojgnage6 numeric(3) NOT NULL DEFAULT 0, touyoryo16  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage7 numeric(3) NOT NULL DEFAULT 0, touyojgnage7 numeric(3) NOT NULL DEFAULT 0, touyoryo17  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage8 numeric(3) NOT NULL DEFAULT 0, touyojgnage8 numeric(3) NOT NULL DEFAULT 0, touyoryo18  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage9 numeric(3) NOT NULL DEFAULT 0, touyojgnage9 numeric(3) NOT NULL DEFAULT 0, touyoryo19  numeric(10,3) NOT NULL DEFAULT 0,
    touyokgnage10 numeric(3) NOT NULL DEFAULT 0, touyojgnage10 numeric(3) NOT NULL DEFAULT 0, touyoryo110 numeric(10,3) NOT NULL DEFAULT 0
);

-- Generic names: a yakkakjncd prefix padded with Z to twelve characters.
CREATE TABLE tbl_genericname (
    genericcd   char(12) PRIMARY KEY,
    genericname varchar(100) NOT NULL
);

INSERT INTO tbl_tensu (srycd, name, kananame, ten, taniname, madokukbn, ykzkbn, yakkakjncd, yukoedymd) VALUES
('620000101', 'アムテスト錠５ｍｇ',     'ｱﾑﾃｽﾄｼﾞｮｳ5MG',   10.10, '錠',   0, 1, '2171022F1010', '99999999'),
('620000102', 'アムテスト錠１０ｍｇ',   'ｱﾑﾃｽﾄｼﾞｮｳ10MG',  18.20, '錠',   0, 1, '2171022F2017', '99999999'),
('620000103', 'ゲンアムテスト散１０％', 'ｹﾞﾝｱﾑﾃｽﾄｻﾝ',      7.50, 'ｇ',   2, 1, '1149001B1011', '99999999'),
('620000104', 'モルテスト注１０ｍｇ',   'ﾓﾙﾃｽﾄﾁｭｳ',       310.00, '管',   1, 4, '8114401A1012', '99999999'),
('620000105', 'リタテスト錠１０ｍｇ',   'ﾘﾀﾃｽﾄｼﾞｮｳ',       12.40, '錠',   3, 1, '1179010F1010', '99999999'),
('620000106', 'ゾルテスト錠５ｍｇ',     'ｿﾞﾙﾃｽﾄｼﾞｮｳ',      22.30, '錠',   5, 1, '1129009F1012', '99999999'),
('620000107', 'シップテストパップ',     'ｼｯﾌﾟﾃｽﾄﾊﾟｯﾌﾟ',    17.10, '枚',   0, 6, '2649735S1010', '99999999'),
('620000108', 'シカテスト歯科用軟膏',   'ｼｶﾃｽﾄｼｶﾖｳﾅﾝｺｳ',   45.00, 'ｇ',   0, 8, '2790800M1010', '99999999'),
('620000109', 'ゾウエイテスト液',       'ｿﾞｳｴｲﾃｽﾄｴｷ',    1280.00, '瓶',   0, 3, '7290400X1010', '99999999'),
('620000110', 'アムテスト錠２．５ｍｇ', 'ｱﾑﾃｽﾄｼﾞｮｳ2.5MG',  9.80, '錠',   0, 1, '2171022F3013', '20200331'),
('620000111', 'アムテストゼロ錠',       'ｱﾑﾃｽﾄｾﾞﾛｼﾞｮｳ',    5.00, '錠',   0, 0, '2171022F4010', '99999999');

-- 620000107 has no row here.
INSERT INTO tbl_tensuplus2 (srycd, chokinissu, chokikigen, chokierr, tukijgnkaisu, tukijgntouyoryo,
    touyokgnage1, touyojgnage1, touyoryo11, touyokgnage2, touyojgnage2, touyoryo12, touyoryo13, touyoryo110) VALUES
('620000101', 90, '99999999', 0,  0,    0.000, 15, 999,  6.000,  0,   0, 0.000, 0.000, 0.000),
('620000102', 30, '20181031', 1,  4, 1500.000,  0,  14,  0.500, 15, 999, 0.000, 2.500, 0.000),
('620000103', 14, '20190501', 9, 10,  300.000,  7, 999, 10.000,  0,   0, 0.000, 0.000, 0.000),
('620000104', 14, '20260930', 1,  0,    0.000, 18, 999,  0.000,  0,   0, 0.000, 0.000, 20.000),
('620000105', 30, '20270331', 0,  0,    0.000,  6,  17, 60.000,  0,   0, 0.000, 0.000, 0.000),
('620000106', 35, '19881231', 9,  0,    0.000, 20, 999, 10.000,  0,   0, 0.000, 0.000, 0.000),
('620000108',  0, '',         0,  0,    0.000,  0,   0,  0.000,  0,   0, 0.000, 0.000, 0.000),
('620000109', 60, '20300331', 0,  2,   12.250,  0,   0,  0.000,  0,   0, 0.000, 0.000, 0.000),
('620000110', 30, '20181031', 1,  4, 1500.000,  0,  14,  2.000,  0,   0, 0.000, 0.000, 0.000),
('620000111', 30, '20181031', 1,  4, 1500.000,  0,  14,  2.000,  0,   0, 0.000, 0.000, 0.000);

INSERT INTO tbl_genericname (genericcd, genericname) VALUES
('2171022FZZZZ', '【般】アムテスト錠'),
('2171022F1ZZZ', '【般】アムテスト錠５ｍｇ'),
('1149001B1ZZZ', '【般】ゲンアムテスト散１０％'),
('8114401A1ZZZ', '【般】モルテスト注射液１０ｍｇ'),
('1179010F1ZZZ', '【般】リタテスト錠１０ｍｇ');
