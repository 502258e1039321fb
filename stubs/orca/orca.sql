-- Stand-in for ORCA's database (the receipt system, which can't be had here): only the tables
-- and columns this program reads, in ORCA's types (dates as yyyymmdd text, amounts numeric),
-- with a few sample patients and receipts. Load it with setup.sh.
SET client_min_messages = warning;
DROP TABLE IF EXISTS tbl_ptnum, tbl_ptinf, tbl_syunou_main;
CREATE TABLE tbl_ptnum (ptid numeric(10) PRIMARY KEY, ptnum varchar(20) NOT NULL);
CREATE TABLE tbl_ptinf (ptid numeric(10) PRIMARY KEY, name varchar(100), kananame varchar(100),
  sex char(1), birthday char(8));
CREATE TABLE tbl_syunou_main (ptid numeric(10), nyugaikbn char(1), sryymd char(8), skystymd char(8),
  skyedymd char(8), skymoney numeric(10) DEFAULT 0, nyukin_total numeric(10) DEFAULT 0,
  denpjtikbn char(1) DEFAULT '1');
INSERT INTO tbl_ptnum VALUES (1, '00001'), (2, '00002'), (3, '00012'), (4, '00103');
INSERT INTO tbl_ptinf VALUES
  (1, '山田 太郎', 'ヤマダ タロウ', '1', '19500412'),
  (2, '佐藤 花子', 'サトウ ハナコ', '2', '19621103'),
  (3, '鈴木 一郎', 'スズキ イチロウ', '1', '19380830'),
  (4, '田中 幸子', 'タナカ サチコ', '2', '19451224');
INSERT INTO tbl_syunou_main VALUES
  (1, '2', '20261203', '', '', 1500, 1500, '1'),
  (1, '2', '20261210', '', '', 2300, 0, '1'),
  (2, '2', '20261205', '', '', 800, 300, '1'),
  (3, '1', '', '20261101', '20261130', 120000, 100000, '1'),
  (3, '1', '', '20261201', '20261215', 65000, 0, '1'),
  (4, '2', '20261208', '', '', 4200, 0, '3'),
  (4, '2', '20261120', '', '', 3100, 0, '1');
