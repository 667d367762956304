-- 商品マスタ出力処理のテーブル定義（PostgreSQL 15）：与えられた Oracle SQL と代替データ層が読む表、および NVL 関数

-- Oracle の NVL
CREATE FUNCTION NVL(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE
    AS 'SELECT COALESCE($1, $2)';

-- 店舗
CREATE TABLE TENPO (
    KAISYA      integer     NOT NULL,
    CD          integer     NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CD)
);

-- 大分類
CREATE TABLE DBNRI (
    KAISYA      integer     NOT NULL,
    CD          integer     NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CD)
);

-- 分類
CREATE TABLE BUNRI (
    KAISYA      integer     NOT NULL,
    CD          integer     NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CD)
);

-- 部門
CREATE TABLE BUMON (
    KAISYA      integer     NOT NULL,
    CD          integer     NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CD)
);

-- 仕入先
CREATE TABLE SIIRE (
    KAISYA      integer     NOT NULL,
    CD          integer     NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CD)
);

-- メーカー
CREATE TABLE MAKER (
    KAISYA      integer     NOT NULL,
    CD          integer     NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CD)
);

-- クラス
CREATE TABLE CLASS (
    KAISYA      integer     NOT NULL,
    CD          integer     NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CD)
);

-- 担当者
CREATE TABLE TANTO (
    KAISYA      integer     NOT NULL,
    CD          bigint      NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CD)
);

-- レジ
CREATE TABLE REGMF (
    KAISYA      integer     NOT NULL,
    TENPO       integer     NOT NULL,
    CD          integer     NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, TENPO, CD)
);

-- その他名称（MAIN 999：SUB 40 店舗ロック、319 免税、73 EOSコード）
CREATE TABLE SNAME (
    KAISYA      integer     NOT NULL,
    MAIN        integer     NOT NULL,
    SUB         bigint      NOT NULL,
    NM          varchar(40),
    VALUE1      numeric,
    PRIMARY KEY (KAISYA, MAIN, SUB)
);

-- システム
CREATE TABLE SYSTM (
    KAISYA      integer     NOT NULL PRIMARY KEY,
    MULTI_TAX   integer     NOT NULL DEFAULT 0
);

-- 顧客
CREATE TABLE KMF (
    KAISYA      integer     NOT NULL,
    CCD         bigint      NOT NULL,
    NM          varchar(40),
    PRIMARY KEY (KAISYA, CCD)
);

-- メッセージ
CREATE TABLE MSG (
    NO          integer     NOT NULL PRIMARY KEY,
    MSG1        varchar(100),
    MSG2        varchar(100)
);

-- 商品（小数を持つ列は Oracle の NUMBER と同じく桁指定なしの numeric）
CREATE TABLE SYOHN (
    KAISYA      integer     NOT NULL,
    TENPO       integer     NOT NULL,
    CD          bigint      NOT NULL,   -- JAN（13桁）
    SCD         bigint,
    NM          varchar(40),
    KANA        varchar(40),
    KIKAKU      varchar(40),
    CLASS       integer,
    BUMON       integer,
    MAKER       integer,
    TEIKA       numeric,
    IDKIN       numeric,
    URITAX      integer,
    SIRTAX      integer,
    ITAK        integer,
    SETKUB      integer,
    MIX         integer,
    TANABAN     integer,
    SYUKYU      integer,
    DOSUU       numeric,
    YOURYOU     numeric,
    IRISUU      numeric,
    TANI        integer,
    TANTO       bigint,
    REPOT       integer,
    SIIRE       integer,
    UKINS       numeric,
    UKIN        numeric,
    DKINS       numeric,
    DKIN        numeric,
    TUKINS      numeric,
    TUKIN       numeric,
    TDKINS      numeric,
    TDKIN       numeric,
    SIIRE1      integer,
    UKINS1      numeric,
    UKIN1       numeric,
    DKINS1      numeric,
    DKIN1       numeric,
    SIIRE2      integer,
    UKINS2      numeric,
    UKIN2       numeric,
    DKINS2      numeric,
    DKIN2       numeric,
    HINBAN      varchar(20),
    COLOR       varchar(20),
    SSIZE       varchar(20),
    COLONO      integer,
    SIZENO      integer,
    KISETU      integer,
    GENKA       numeric,
    PRES        numeric,
    NKUBN1      integer,
    NKUBN2      integer,
    PBAISU      integer,
    KIKAKCD1    integer,
    KIKAKCD2    integer,
    KIKAKCD3    integer,
    KIKAKCD4    integer,
    KIKAKCD5    integer,
    KIKAKCD6    integer,
    KUKIN1      numeric,
    KUKIN2      numeric,
    KUKIN3      numeric,
    HINKUBN1    integer,
    HINKUBN2    integer,
    UDATE       integer,
    SSDATE      integer,
    ESDATE      integer,
    OPEN1       integer,
    KINKYU      integer,
    KDATE       integer,
    HUKIN1      numeric,
    HUKIN1S     numeric,
    HUKIN2      numeric,
    HUKIN2S     numeric,
    HUKIN3      numeric,
    HUKIN3S     numeric,
    HUKIN4      numeric,
    HUKIN4S     numeric,
    HUKIN5      numeric,
    HUKIN5S     numeric,
    HUKIN6      numeric,
    HUKIN6S     numeric,
    HUKIN7      numeric,
    HUKIN7S     numeric,
    HUKIN8      numeric,
    HUKIN8S     numeric,
    HUKIN9      numeric,
    HUKIN9S     numeric,
    HUKIN10     numeric,
    HUKIN10S    numeric,
    HTDATE      integer,
    SMDATE      integer,
    MEMO        varchar(100),
    NBRITU      integer,
    HMINSUU     integer,
    HMAXSUU     integer,
    GAZOU       varchar(100),
    MENKUBN     integer,
    TAXNO       integer,
    TAXNO2      integer,
    TAXNO_D     integer,
    UKINS_K2    numeric,
    UKIN_K2     numeric,
    UKINS1_K2   numeric,
    UKIN1_K2    numeric,
    UKINS2_K2   numeric,
    UKIN2_K2    numeric,
    KC_TAISYO_FLG integer,
    KC_HATYU_TYPE integer,
    SETDATE     integer     NOT NULL DEFAULT 0,    -- 登録日 yyyyMMdd
    DELDATE     integer     NOT NULL DEFAULT 0,    -- 削除日 yyyyMMdd（0：有効）
    PRIMARY KEY (KAISYA, TENPO, CD)
);

-- 商品（発注情報）
CREATE TABLE SYOHN_H (
    KAISYA      integer     NOT NULL,
    TENPO       integer     NOT NULL,
    CD          bigint      NOT NULL,
    HKUBN       integer,
    HATEN       integer,
    HALOT       integer,
    TZAIKO      integer,
    ZHADATE     integer,
    HATDATE     integer,
    PRIMARY KEY (KAISYA, TENPO, CD)
);

-- EOSコード（店舗・仕入先・JAN ごとの発注コード）
CREATE TABLE EOSCD (
    KAISYA      integer     NOT NULL,
    TENPO       integer     NOT NULL,
    SIIRE       integer     NOT NULL,
    JAN         bigint      NOT NULL,
    EOSCD       bigint,
    PRIMARY KEY (KAISYA, TENPO, SIIRE, JAN)
);
