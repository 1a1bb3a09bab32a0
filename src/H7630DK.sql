-- H7630DK schema: the staff and store masters the screen reads, and the point settings it keeps.
CREATE TABLE tantomf (
    kaisya     integer     NOT NULL,            -- 会社
    cd         bigint      NOT NULL,            -- 担当者コード
    tanto_name varchar(40) NOT NULL,            -- 担当者名
    password   integer     NOT NULL DEFAULT 0,  -- パスワード (0 = なし)
    level      integer     NOT NULL DEFAULT 0,  -- 担当レベル
    PRIMARY KEY (kaisya, cd)
);

CREATE TABLE tenpomf (
    kaisya     integer     NOT NULL,            -- 会社
    cd         integer     NOT NULL,            -- 店舗コード
    tenpo_name varchar(40) NOT NULL,            -- 店舗名
    PRIMARY KEY (kaisya, cd)
);

CREATE TABLE pointmf (
    kaisya    integer NOT NULL,                 -- 会社
    kubn      integer NOT NULL,                 -- 区分
    tenpo     integer NOT NULL,                 -- 店舗
    edates    integer NOT NULL DEFAULT 0,       -- イベント期間開始 yyyymmdd
    edatee    integer NOT NULL DEFAULT 0,       -- イベント期間終了 yyyymmdd
    ptensuk   integer NOT NULL DEFAULT 0,       -- イベント換算 円
    ptensup   integer NOT NULL DEFAULT 0,       -- イベント換算 点
    pbaisu    integer NOT NULL DEFAULT 0,       -- 倍セール
    pkasank   integer NOT NULL DEFAULT 0,       -- 特別加算 円
    pkasanp   integer NOT NULL DEFAULT 0,       -- 特別加算 点
    tbaisuflg integer NOT NULL DEFAULT 0,       -- 手打ち倍率変更
    baisugend integer NOT NULL DEFAULT 0,       -- 限度
    hdate     integer NOT NULL DEFAULT 0,       -- 変更日付 yyyymmdd
    pointk    integer NOT NULL DEFAULT 0,       -- 通常換算 円
    pointp    integer NOT NULL DEFAULT 0,       -- 通常換算 点
    tbaisu    integer NOT NULL DEFAULT 0,       -- 通常倍セール
    tanto     bigint  NOT NULL DEFAULT 0,       -- 最終更新 担当者
    tnmtno    integer NOT NULL DEFAULT 0,       -- 最終更新 端末
    pgmid     varchar(10) NOT NULL DEFAULT '',  -- 最終更新 プログラム
    upddate   integer NOT NULL DEFAULT 0,       -- 最終更新 日付 yyyymmdd
    updtime   integer NOT NULL DEFAULT 0,       -- 最終更新 時刻 hhmmss
    PRIMARY KEY (kaisya, kubn, tenpo)
);
