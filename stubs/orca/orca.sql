-- ORCA データベースの代わり(スタブ): プログラムの SQL が読む表と列だけの最小スキーマと見本データ
-- tbl_syskanri の管理コード: 1005 診療科、1010 医師、5001 予約内容、5002 診療内容、5003 連絡
-- 見本の予約日は 2026-12-01

CREATE TABLE tbl_syskanri (
    hospnum  integer NOT NULL DEFAULT 1,
    kanricd  char(4) NOT NULL,
    kbncd    char(8) NOT NULL,
    kanritbl varchar(200) NOT NULL,
    PRIMARY KEY (hospnum, kanricd, kbncd)
);

CREATE TABLE tbl_ptnum (
    hospnum integer NOT NULL DEFAULT 1,
    ptid    bigint  NOT NULL,
    ptnum   char(20) NOT NULL,
    PRIMARY KEY (hospnum, ptid)
);

CREATE TABLE tbl_ptinf (
    hospnum    integer NOT NULL DEFAULT 1,
    ptid       bigint  NOT NULL,
    kananame   varchar(100),
    name       varchar(100),
    sex        char(1),
    birthday   char(8),
    home_tel1  varchar(15),
    home_adrs  varchar(200),
    home_banti varchar(200),
    keitai_tel varchar(15),
    PRIMARY KEY (hospnum, ptid)
);

CREATE TABLE tbl_yyk (
    hospnum    integer NOT NULL DEFAULT 1,
    yykid      integer NOT NULL,
    ptid       bigint  NOT NULL,
    yykymd     char(8) NOT NULL,
    yyktime    integer NOT NULL,
    keyyyktime integer NOT NULL,
    sryka      char(2),
    drcd       char(5),
    srynaiyo   char(2),
    yykkbn     char(2),
    PRIMARY KEY (hospnum, yykid, yykymd, keyyyktime)
);

CREATE TABLE tbl_yykcom (
    hospnum    integer NOT NULL DEFAULT 1,
    yykid      integer NOT NULL,
    yykymd     char(8) NOT NULL,
    keyyyktime integer NOT NULL,
    drcd       char(5),
    srynaiyo   char(2),
    rennum     integer NOT NULL,
    comment    varchar(200),
    PRIMARY KEY (hospnum, yykid, yykymd, keyyyktime, rennum)
);

INSERT INTO tbl_syskanri (kanricd, kbncd, kanritbl) VALUES
    ('1005', '01', '内科'), ('1005', '02', '外科'), ('1005', '09', '小児科'),
    ('1010', '10001', '山田 一郎'), ('1010', '10002', '佐藤 花子'), ('1010', '10003', '鈴木 健'),
    ('5001', '01', '初診'), ('5001', '02', '再診'), ('5001', '03', '検査'),
    ('5002', '01', '診察'), ('5002', '02', '処置'),
    ('5003', '01', '電話'), ('5003', '02', 'はがき');

INSERT INTO tbl_ptnum (ptid, ptnum) VALUES
    (1, '00001'), (2, '00002'), (3, '00003'), (4, '00004');

INSERT INTO tbl_ptinf (ptid, kananame, name, sex, birthday, home_tel1, home_adrs, home_banti, keitai_tel) VALUES
    (1, 'ヤマモト タロウ', '山本 太郎', '1', '19750115', '03-1111-2222', '東京都千代田区千代田', '1-1', '090-0000-0001'),
    (2, 'タナカ ハナコ', '田中 花子', '2', '19890107', '03-3333-4444', '東京都港区芝公園', '4-2-8', ''),
    (3, 'スズキ ジロウ', '', '1', '20190501', '', '大阪府大阪市北区梅田', '3-1-1', '090-0000-0003'),
    (4, 'イトウ ミキ', '伊藤 美紀', '2', '19260101', '06-5555-6666', '京都府京都市中京区', '', '');

-- 2026-12-01 の予約4件(時間、診療科、医師、内容がそれぞれ異なる)と、翌日の予約1件
INSERT INTO tbl_yyk (yykid, ptid, yykymd, yyktime, keyyyktime, sryka, drcd, srynaiyo, yykkbn) VALUES
    (1, 1, '20261201',  930,  930, '01', '10001', '01', '01'),
    (2, 2, '20261201', 1000, 1000, '02', '10002', '02', '02'),
    (3, 3, '20261201', 1100, 1100, '09', '10003', '01', '03'),
    (4, 4, '20261201', 1400, 1400, '01', '10002', '01', '02'),
    (5, 1, '20261202',  900,  900, '01', '10001', '01', '02');

-- 予約1はコメント2行、予約3はコメントなし
INSERT INTO tbl_yykcom (yykid, yykymd, keyyyktime, drcd, srynaiyo, rennum, comment) VALUES
    (1, '20261201',  930, '10001', '01', 1, '血圧測定'),
    (1, '20261201',  930, '10001', '01', 2, '採血あり'),
    (2, '20261201', 1000, '10002', '02', 1, '術後確認'),
    (4, '20261201', 1400, '10002', '01', 1, '薬の確認'),
    (5, '20261202',  900, '10001', '01', 1, '再診');
