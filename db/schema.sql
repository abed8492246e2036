-- H0908YK 担当者・顧客別　売掛問合せ：テーブルとメッセージ
CREATE TABLE tanto (
    kaisya int NOT NULL,
    cd bigint NOT NULL,
    nm varchar(40) NOT NULL DEFAULT '',
    PRIMARY KEY (kaisya, cd)
);

CREATE TABLE kmf (
    kaisya int NOT NULL,
    cd bigint NOT NULL,
    nm varchar(40) NOT NULL DEFAULT '',
    sime int NOT NULL DEFAULT 99,          -- 締日 1～28、99＝月末
    PRIMARY KEY (kaisya, cd)
);

CREATE TABLE tenpo (
    kaisya int NOT NULL,
    cd int NOT NULL,
    nm varchar(40) NOT NULL DEFAULT '',
    PRIMARY KEY (kaisya, cd)
);

CREATE TABLE sname (
    kaisya int NOT NULL,
    main int NOT NULL,
    sub bigint NOT NULL,
    nm varchar(40) NOT NULL DEFAULT '',
    value1 numeric NOT NULL DEFAULT 0,
    PRIMARY KEY (kaisya, main, sub)
);

CREATE TABLE systm (
    kaisya int PRIMARY KEY,
    hajime int NOT NULL DEFAULT 4,         -- 経理期首（月）
    sime int NOT NULL DEFAULT 99           -- 経理締日
);

CREATE TABLE msg (
    no int PRIMARY KEY,
    msg varchar(200) NOT NULL
);

-- 売上明細 dkubn 3：掛売上（税込）、0：消費税行（kingaku = tax）、その他：現金など
CREATE TABLE uriage (
    kaisya int NOT NULL,
    hiduke int NOT NULL,                   -- yyyymmdd
    kyaku bigint NOT NULL,
    tanto bigint NOT NULL,
    dkubn int NOT NULL,
    kingaku numeric NOT NULL DEFAULT 0,
    tax numeric NOT NULL DEFAULT 0
);

CREATE TABLE nyukin (
    kaisya int NOT NULL,
    hiduke int NOT NULL,
    kyaku bigint NOT NULL,
    tanto bigint NOT NULL,
    kingaku numeric NOT NULL DEFAULT 0
);

INSERT INTO msg (no, msg) VALUES
    (15, '該当するデータはありませんでした。'),
    (20, 'ファイルの書込みでエラーが発生しました。'),
    (21, 'ファイルが選択されなかったため、書出しを取りやめました。'),
    (22, 'ファイルの拡張子が違います。'),
    (23, 'ファイルの種類が違うため、書出しを中止しました。'),
    (25, '印刷が終了しました。'),
    (26, 'ＣＳＶファイルを作成中です・・・'),
    (27, 'ＣＳＶファイルの作成が終了しました。'),
    (29, 'ＰＤＦファイルを作成します。'),
    (37, '担当者・顧客を設定中です・・・'),
    (90, '画面定義ファイルが読み込めません。');
