-- 代替データベース: ORCA サーバーの代わりに、患者検索が読む3つの表とその列だけを持つ試験用データ。
-- 日付は yyyymmdd の文字列、sex は '1' 男 / '2' 女、nyugaikbn は '1' 入院 / '2' 外来。
CREATE TABLE tbl_ptinf (
    ptid        integer PRIMARY KEY,
    kananame    varchar(100) NOT NULL DEFAULT '',
    name        varchar(100) NOT NULL DEFAULT '',
    sex         char(1) NOT NULL DEFAULT '',
    birthday    char(8) NOT NULL DEFAULT '',
    taboo_1     varchar(200) NOT NULL DEFAULT '',
    taboo_2     varchar(200) NOT NULL DEFAULT '',
    allergy_1   varchar(200) NOT NULL DEFAULT '',
    allergy_2   varchar(200) NOT NULL DEFAULT '',
    kansensyo_1 varchar(200) NOT NULL DEFAULT '',
    kansensyo_2 varchar(200) NOT NULL DEFAULT '',
    comment_1   varchar(200) NOT NULL DEFAULT '',
    comment_2   varchar(200) NOT NULL DEFAULT ''
);

CREATE TABLE tbl_ptnum (
    ptid  integer NOT NULL REFERENCES tbl_ptinf (ptid),
    ptnum varchar(20) NOT NULL
);

CREATE TABLE tbl_jyurrk (
    ptid      integer NOT NULL REFERENCES tbl_ptinf (ptid),
    sryymd    char(8) NOT NULL,
    nyugaikbn char(1) NOT NULL
);

INSERT INTO tbl_ptinf VALUES
 (1, 'ヤマダ　タロウ',   '山田　太郎', '1', '19650412', 'ワルファリン', '', 'ペニシリン', '', 'ＨＢＶ', '', '要連絡,"至急"', ''),
 (2, 'ヤマダ　ハナコ',   '山田　花子', '2', '19890107', '', '', '卵', 'そば', '', '', '車椅子', ''),
 (3, 'サトウ　ハナコ',   '佐藤　花子', '2', '19890108', 'アスピリン', '造影剤', '', '卵白', 'ＨＣＶ', '', '', '午前のみ'),
 (4, 'スズキ　イチロウ', '鈴木　一郎', '1', '19400101', '', '', '', '', 'ＭＲＳＡ', '', '難聴', ''),
 (5, 'タカハシ　ミサキ', '高橋　美咲', '2', '20190501', '', '', '卵', '', '', '', '', '保護者同伴'),
 (6, 'タナカ　ケン',     '田中　健',   '1', '19120729', 'ＮＳＡＩＤｓ', '', '', '', '', '梅毒', '', ''),
 (7, 'イトウ　ジロウ',   '伊藤　次郎', '1', '19751231', '', '', '', '', '', '', '', '');

INSERT INTO tbl_ptnum VALUES
 (1, '00012'), (2, '00101'), (3, '00211'), (4, '01003'), (5, '00020'), (6, '00307'), (7, '12345');

INSERT INTO tbl_jyurrk VALUES
 (1, '20261005', '1'), (1, '20261110', '2'), (1, '20261201', '2'),
 (2, '20240229', '2'), (2, '20261020', '2'),
 (3, '20240215', '1'), (3, '20240301', '2'), (3, '20261125', '2'),
 (4, '20260915', '2'), (4, '20261208', '1'),
 (5, '20261201', '2'),
 (6, '20250610', '2');
