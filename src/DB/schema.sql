-- MT0591 売上CSV取込: tables the program reads and writes (PostgreSQL in place of the suite's Oracle).
CREATE TABLE msgmf    (no integer PRIMARY KEY, msg varchar(100) NOT NULL);
CREATE TABLE systm    (kaisya integer PRIMARY KEY, hasu integer NOT NULL DEFAULT 0, urdengyo integer NOT NULL DEFAULT 0);
CREATE TABLE tenpomf  (kaisya integer, cd integer, name varchar(40) NOT NULL DEFAULT '', PRIMARY KEY (kaisya, cd));
CREATE TABLE regmf    (kaisya integer, tenpo integer, regno integer, PRIMARY KEY (kaisya, tenpo, regno));
CREATE TABLE bumonmf  (kaisya integer, cd integer, name varchar(40) NOT NULL DEFAULT '', taxno integer NOT NULL DEFAULT 1,
                       sirtax integer NOT NULL DEFAULT 0, PRIMARY KEY (kaisya, cd));
CREATE TABLE tantomf  (kaisya integer, cd bigint, name varchar(40) NOT NULL, level integer NOT NULL DEFAULT 0,
                       password integer NOT NULL DEFAULT 0, PRIMARY KEY (kaisya, cd));
CREATE TABLE siiremf  (kaisya integer, cd integer, name varchar(40) NOT NULL DEFAULT '', PRIMARY KEY (kaisya, cd));
CREATE TABLE makermf  (kaisya integer, cd integer, name varchar(40) NOT NULL DEFAULT '', PRIMARY KEY (kaisya, cd));
CREATE TABLE classmf  (kaisya integer, cd integer, name varchar(40) NOT NULL DEFAULT '', PRIMARY KEY (kaisya, cd));
CREATE TABLE hinbanmf (kaisya integer, maker integer, hinban varchar(20), PRIMARY KEY (kaisya, maker, hinban));
CREATE TABLE snamemf  (kaisya integer, main integer, sub integer, name varchar(40) NOT NULL DEFAULT '', PRIMARY KEY (kaisya, main, sub));
CREATE TABLE mixmt    (kaisya integer, tenpo integer, cd integer, PRIMARY KEY (kaisya, tenpo, cd));
CREATE TABLE kmf      (kaisya integer, cd bigint, ccd bigint NOT NULL DEFAULT 0, name varchar(40) NOT NULL DEFAULT '', PRIMARY KEY (kaisya, cd));
CREATE TABLE taxmf    (kaisya integer, cd integer, zdate integer NOT NULL DEFAULT 0, ritu1 numeric(5,2) NOT NULL,
                       ritu2 numeric(5,2) NOT NULL, PRIMARY KEY (kaisya, cd));
CREATE TABLE syohnmf  (kaisya integer, tenpo integer, cd bigint, name varchar(40) NOT NULL DEFAULT '',
                       dkin numeric(12,2) NOT NULL DEFAULT 0, dkins numeric(12,2) NOT NULL DEFAULT 0,
                       ukin numeric(12,2) NOT NULL DEFAULT 0, ukins numeric(12,2) NOT NULL DEFAULT 0,
                       tanto bigint NOT NULL DEFAULT 0, siire integer NOT NULL DEFAULT 0, maker integer NOT NULL DEFAULT 0,
                       bumon integer NOT NULL DEFAULT 0, itak integer NOT NULL DEFAULT 0, hinban varchar(20) NOT NULL DEFAULT '',
                       colono integer NOT NULL DEFAULT 0, sizeno integer NOT NULL DEFAULT 0, kisetu integer NOT NULL DEFAULT 0,
                       color varchar(20) NOT NULL DEFAULT '', ssize varchar(20) NOT NULL DEFAULT '',
                       uritax integer NOT NULL DEFAULT 0, PRIMARY KEY (kaisya, tenpo, cd));
-- 売上明細
CREATE TABLE urtzm    (kaisya integer, sdate integer, tenpo integer, regno integer, kubn integer, denp integer, gyo integer,
                       jan bigint, tanto bigint, siire integer, maker integer, bumon integer, mix integer, itak integer,
                       tokubai integer, taxkubn integer, kosu numeric(12,3), dkin numeric(14,4), dkins numeric(14,4),
                       ukin numeric(14,4), ukins numeric(14,4), urkin numeric(14,4), urkins numeric(14,4),
                       dkei numeric(14,2), dkeis numeric(14,2), ukei numeric(14,2), ukeis numeric(14,2),
                       urkei numeric(14,2), urkeis numeric(14,2), nkubn integer, nebk numeric(14,2), nebks numeric(14,2),
                       skeianbn numeric(14,2), mixanbn numeric(14,2), taxanbn numeric(14,2), hinban varchar(20),
                       colono integer, sizeno integer, kisetu integer, color varchar(20), ssize varchar(20),
                       PRIMARY KEY (kaisya, sdate, tenpo, regno, kubn, denp, gyo));
-- 売上合計（伝票）
CREATE TABLE urtzt    (kaisya integer, sdate integer, tenpo integer, regno integer, kubn integer, denp integer,
                       kyaku bigint, ccd bigint, ddate integer, tanto bigint, kykso integer, kykso1 integer, utime integer,
                       gyosu integer, kosu numeric(12,3), urkeis numeric(14,2), nebk numeric(14,2),
                       stax_all numeric(14,2), utax_all numeric(14,2), htax_all numeric(14,2), stax numeric(14,2), utax numeric(14,2),
                       kei1 numeric(14,2), kei2 numeric(14,2), kei3 numeric(14,2), kei4 numeric(14,2), kei5 numeric(14,2),
                       kei6 numeric(14,2), kei7 numeric(14,2), kei8 numeric(14,2), kei9 numeric(14,2), kei10 numeric(14,2),
                       upd_tanto bigint, pgmid varchar(10), tnmtno integer, upd_time timestamp NOT NULL DEFAULT localtimestamp,
                       PRIMARY KEY (kaisya, sdate, tenpo, regno, kubn, denp));

INSERT INTO msgmf VALUES
 (20, '処理中にエラーが発生しました。'),
 (21, 'キャンセルしました。'),
 (22, '該当ファイルが存在しません。'),
 (23, 'ファイルを作成できませんでした。'),
 (24, '印刷中です。'),
 (25, '印刷しました。'),
 (26, 'ＣＳＶファイルを書き出します。'),
 (27, 'ＣＳＶファイルを書き出しました。'),
 (28, 'ＰＤＦファイルを作成します。'),
 (29, 'ＰＤＦファイルを作成しました。'),
 (90, '定義ファイルを読み込めませんでした。');
