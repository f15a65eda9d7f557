-- Stand-in for ORCA's database: only the tables and columns that this program reads and writes,
-- with a few sample rows; the receptions are dated the day this file is loaded.
-- tbl_syskanri: kanricd 1005 診療科, 1010 医師 (kbncd = "1" & 医師コード), 1020 受付 診療内容;
-- the name stands in the first 20 characters of kanritbl.
CREATE TABLE tbl_syskanri (kanricd char(4), kbncd char(8), kanritbl varchar(500));
CREATE TABLE tbl_ptinf (ptid numeric(10) PRIMARY KEY, name varchar(100), kananame varchar(100), sex char(1), birthday char(8));
CREATE TABLE tbl_ptnum (ptid numeric(10) PRIMARY KEY, ptnum char(20));
CREATE TABLE tbl_uketuke (ukeymd char(8), ukeid numeric(5), ptid numeric(10), uketime char(6), kaikeitime char(6),
    sryka char(2), drcd char(5), srynaiyo char(2), PRIMARY KEY (ukeymd, ukeid));

INSERT INTO tbl_syskanri VALUES
 ('1005', '01', rpad('内科', 20) || 'ﾅｲｶ'),
 ('1005', '13', rpad('整形外科', 20) || 'ｾｲｹｲｹﾞｶ'),
 ('1010', '10001', rpad('山田　太郎', 20) || 'ﾔﾏﾀﾞ ﾀﾛｳ'),
 ('1010', '10002', rpad('鈴木　花子', 20) || 'ｽｽﾞｷ ﾊﾅｺ'),
 ('1020', '01', rpad('診察', 20)),
 ('1020', '02', rpad('薬のみ', 20));

INSERT INTO tbl_ptinf VALUES
 (1, '佐藤　一郎', 'ｻﾄｳ ｲﾁﾛｳ', '1', '19800101'),
 (2, '渡辺　二美', 'ﾜﾀﾅﾍﾞ ﾌﾀﾐ', '2', '19550615'),
 (3, '加藤　三郎', 'ｶﾄｳ ｻﾌﾞﾛｳ', '1', '20200301');
INSERT INTO tbl_ptnum VALUES (1, '00003'), (2, '00002'), (3, '00001');

INSERT INTO tbl_uketuke VALUES
 (to_char(current_date, 'YYYYMMDD'), 1, 1, '090000', '093000', '01', '10001', '01'),
 (to_char(current_date, 'YYYYMMDD'), 2, 2, '090000', '0', '13', '10002', '02'),
 (to_char(current_date, 'YYYYMMDD'), 3, 3, '101500', '0', '01', '10002', '01'),
 (to_char(current_date - 1, 'YYYYMMDD'), 1, 3, '100000', '103000', '01', '10001', '01');
