-- Stand-in for ORCA's database: only the tables and columns that frmMain's search (cmdSearch,
-- Set_Data) uses, with ORCA's fixed-width character columns, and a few sample rows in the
-- current month.
CREATE TABLE tbl_ptnum (ptid numeric(10) PRIMARY KEY, ptnum char(20) NOT NULL);
CREATE TABLE tbl_ptinf (ptid numeric(10) PRIMARY KEY, kananame char(100), name char(100), sex char(1), birthday char(8));
CREATE TABLE tbl_ptbyomei (ptid numeric(10), byomei char(160), sryymd char(8), syubyoflg char(1), tenkikbn char(1), tenkiymd char(8));
CREATE TABLE tbl_sryact (ptid numeric(10), sryym char(6), nyugaikbn char(1), srycd1 char(9), srycd2 char(9), srycd3 char(9));
CREATE TABLE tbl_tensu (srycd char(9), yukostymd char(8), yukoedymd char(8), name char(200));

INSERT INTO tbl_tensu VALUES
 ('180027610', '20200401', '99999999', '運動器リハビリテーション料（１）'),
 ('180032410', '20200401', '99999999', '脳血管疾患等リハビリテーション料（２）'),
 ('140000610', '20200401', '99999999', '消炎鎮痛等処置（器具等による療法）'),
 ('180027610', '20160401', '20200331', '運動器リハビリテーション料（旧）');
INSERT INTO tbl_ptnum VALUES (1, '00101'), (2, '00212'), (3, '00305');
INSERT INTO tbl_ptinf VALUES
 (1, 'ヤマダ タロウ', '山田 太郎', '1', '19450312'),
 (2, 'スズキ ハナコ', '鈴木 花子', '2', '19890507'),
 (3, 'サトウ ジロウ', '佐藤 次郎', '1', '20190501');
INSERT INTO tbl_ptbyomei VALUES
 (1, '変形性膝関節症', '20261001', '1', ' ', '        '),
 (1, '腰痛症', '20260915', '0', '1', '20261120'),
 (2, '脳梗塞後遺症', '20260801', '1', ' ', '        '),
 (3, '肩関節周囲炎', '20261105', '1', '3', '20261201');
INSERT INTO tbl_sryact VALUES
 (1, to_char(current_date, 'YYYYMM'), '2', '180027610', NULL, NULL),
 (2, to_char(current_date, 'YYYYMM'), '1', '140000610', '180032410', NULL),
 (3, to_char(current_date, 'YYYYMM'), '2', '140000610', NULL, NULL);
