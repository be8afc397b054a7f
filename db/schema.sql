-- Databases and fixed tables the program reads but does not create itself.
-- Dates are CHAR(8) 'yyyymmdd' ('' = none), amounts DOUBLE NOT NULL DEFAULT 0.
-- Monthly and yearly tables come from the procedures in month.sql; work tables live in `test`.

CREATE DATABASE IF NOT EXISTS cs2002 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS test CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
-- visit databases: JinryoDir & saup (western unit 01), MisDir & saup (한방 unit 02)
CREATE DATABASE IF NOT EXISTS jinryo01 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS hjinryo02 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
-- claim databases: DiskDir/GdiskDir & saup (western in/out), Setup39/Setup38 & saup (한방 in/out)
CREATE DATABASE IF NOT EXISTS chung01 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS gchung01 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS hchung02 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS hgchung02 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;

USE cs2002;

-- ---------------------------------------------------------------- setup and menu
-- Site settings (WSREC) are rows with su_kwamok = '' and su_no = the field name (DBDir, Setup38, ...);
-- unit settings (WKSREC(saup)) are rows with su_kwamok = saup and su_no = kSetupN.
-- The report logo is the image of row ('01','040').
CREATE TABLE IF NOT EXISTS setup (
  su_kwamok CHAR(2) NOT NULL DEFAULT '', su_no VARCHAR(20) NOT NULL DEFAULT '',
  su_value VARCHAR(255) NOT NULL DEFAULT '', su_image LONGBLOB,
  PRIMARY KEY (su_kwamok, su_no));

CREATE TABLE IF NOT EXISTS pronew (
  pro_code VARCHAR(10) NOT NULL PRIMARY KEY, pro_group VARCHAR(40) NOT NULL DEFAULT '',
  pro_subgroup VARCHAR(40) NOT NULL DEFAULT '', pro_myung VARCHAR(100) NOT NULL DEFAULT '',
  pro_index CHAR(1) NOT NULL DEFAULT '', pro_hanbang CHAR(1) NOT NULL DEFAULT '',
  pro_dismenu CHAR(1) NOT NULL DEFAULT '', pro_etc1 CHAR(1) NOT NULL DEFAULT '',
  pro_seq CHAR(1) NOT NULL DEFAULT '', pro_groupseq VARCHAR(2) NOT NULL DEFAULT '',
  pro_subgroupseq VARCHAR(3) NOT NULL DEFAULT '');

-- doctors; DISTINCT doctor_saup is also the list of business units (kwamok >= '80' = 한방)
CREATE TABLE IF NOT EXISTS doctor (
  doctor_code CHAR(2) NOT NULL, doctor_ymd CHAR(8) NOT NULL, doctor_jungji CHAR(8) NOT NULL DEFAULT '',
  doctor_myung VARCHAR(50) NOT NULL DEFAULT '', doctor_kwamok CHAR(2) NOT NULL DEFAULT '',
  doctor_saup CHAR(2) NOT NULL DEFAULT '', doctor_kind CHAR(1) NOT NULL DEFAULT '',
  doctor_meonheo VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (doctor_code, doctor_ymd));

-- staff (nurses: emp_bcode '30')
CREATE TABLE IF NOT EXISTS employee (
  emp_code VARCHAR(10) NOT NULL PRIMARY KEY, emp_name VARCHAR(50) NOT NULL DEFAULT '',
  emp_bcode CHAR(2) NOT NULL DEFAULT '', emp_ymd CHAR(8) NOT NULL DEFAULT '',
  emp_eymd CHAR(8) NOT NULL DEFAULT '99991231', emp_meonheo VARCHAR(20) NOT NULL DEFAULT '');

CREATE TABLE IF NOT EXISTS baselist (
  bl_gubun VARCHAR(40) NOT NULL, bl_code VARCHAR(40) NOT NULL, bl_myung VARCHAR(255) NOT NULL DEFAULT '',
  bl_user VARCHAR(20) NOT NULL DEFAULT '', bl_etc1 VARCHAR(255) NOT NULL DEFAULT '',
  bl_etc2 VARCHAR(255) NOT NULL DEFAULT '', bl_etc3 VARCHAR(255) NOT NULL DEFAULT '',
  bl_etc4 VARCHAR(255) NOT NULL DEFAULT '', bl_etc5 VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (bl_gubun, bl_code));

-- ---------------------------------------------------------------- code masters (h* = 한방 twin)
CREATE TABLE IF NOT EXISTS sk (
  sk_code VARCHAR(10) NOT NULL, sk_ymd CHAR(8) NOT NULL, sk_kormyung VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (sk_code, sk_ymd));
CREATE TABLE IF NOT EXISTS hsk LIKE sk;

CREATE TABLE IF NOT EXISTS jk (
  jk_code VARCHAR(20) NOT NULL, jk_ymd CHAR(8) NOT NULL, jk_ycode VARCHAR(9) NOT NULL DEFAULT '',
  jk_kormyung VARCHAR(255) NOT NULL DEFAULT '', jk_bodanga DOUBLE NOT NULL DEFAULT 0,
  jk_jbdanga DOUBLE NOT NULL DEFAULT 0, jk_ildanga DOUBLE NOT NULL DEFAULT 0,
  jk_bogu CHAR(1) NOT NULL DEFAULT '', jk_jbgu CHAR(1) NOT NULL DEFAULT '', jk_sjgu CHAR(1) NOT NULL DEFAULT '',
  PRIMARY KEY (jk_code, jk_ymd));
CREATE TABLE IF NOT EXISTS hjk LIKE jk;

CREATE TABLE IF NOT EXISTS ys (
  ys_code VARCHAR(20) NOT NULL PRIMARY KEY, ys_hcode CHAR(2) NOT NULL DEFAULT '', ys_mcode CHAR(2) NOT NULL DEFAULT '',
  ys_hmcode CHAR(4) NOT NULL DEFAULT '', ys_yakgu CHAR(1) NOT NULL DEFAULT '', ys_amp CHAR(1) NOT NULL DEFAULT '',
  ys_etc1 CHAR(1) NOT NULL DEFAULT '', ys_etc3 VARCHAR(20) NOT NULL DEFAULT '', ys_etc4 VARCHAR(20) NOT NULL DEFAULT '',
  ys_notjumsu CHAR(1) NOT NULL DEFAULT '', ys_jungji CHAR(8) NOT NULL DEFAULT '',
  ys_gmcode VARCHAR(9) NOT NULL DEFAULT '', ys_cgmcode VARCHAR(9) NOT NULL DEFAULT '', ys_danwi VARCHAR(30) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS hys LIKE ys;

-- yj/hyj: one row per order code with its latest Korean name
CREATE OR REPLACE VIEW yj AS SELECT ys.*,
  (SELECT jk_kormyung FROM jk WHERE jk_code = ys_code ORDER BY jk_ymd DESC LIMIT 1) AS jk_kormyung FROM ys;
CREATE OR REPLACE VIEW hyj AS SELECT hys.*,
  (SELECT jk_kormyung FROM hjk WHERE jk_code = ys_code ORDER BY jk_ymd DESC LIMIT 1) AS jk_kormyung FROM hys;

-- kt_code = hcode+mcode; '16'+kwamok = department name
CREATE TABLE IF NOT EXISTS kt (kt_code CHAR(4) NOT NULL PRIMARY KEY, kt_myung VARCHAR(100) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS hkt LIKE kt;

CREATE TABLE IF NOT EXISTS gm (
  gm_yanghan CHAR(1) NOT NULL DEFAULT '', gm_code VARCHAR(9) NOT NULL, gm_myung VARCHAR(100) NOT NULL DEFAULT '',
  PRIMARY KEY (gm_yanghan, gm_code));
CREATE TABLE IF NOT EXISTS sitelist (
  sl_gubun CHAR(1) NOT NULL DEFAULT '', sl_code VARCHAR(9) NOT NULL DEFAULT '', sl_site VARCHAR(100) NOT NULL DEFAULT '',
  PRIMARY KEY (sl_gubun, sl_code));
CREATE TABLE IF NOT EXISTS bo (
  bo_kiho VARCHAR(20) NOT NULL PRIMARY KEY, bo_myung VARCHAR(80) NOT NULL DEFAULT '',
  bo_juso VARCHAR(120) NOT NULL DEFAULT '', bo_etc1 CHAR(1) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS pt (pt_post VARCHAR(6) NOT NULL PRIMARY KEY, pt_myung VARCHAR(100) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS jh (jh_saupkiho VARCHAR(11) NOT NULL PRIMARY KEY, jh_saupmyung VARCHAR(100) NOT NULL DEFAULT '');

-- wards: bsb_index '0' station rows, '2' ward rows
CREATE TABLE IF NOT EXISTS bsbase (
  bsb_index CHAR(1) NOT NULL DEFAULT '', bsb_station VARCHAR(3) NOT NULL DEFAULT '',
  bsb_stationname VARCHAR(50) NOT NULL DEFAULT '', bsb_ward CHAR(3) NOT NULL DEFAULT '',
  bsb_wardname VARCHAR(50) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS bs (
  bs_dong CHAR(3) NOT NULL DEFAULT '', bs_sil VARCHAR(4) NOT NULL DEFAULT '', bs_symd CHAR(8) NOT NULL DEFAULT '',
  bs_eymd CHAR(8) NOT NULL DEFAULT '', bs_bed INT NOT NULL DEFAULT 0, bs_yscode VARCHAR(20) NOT NULL DEFAULT '',
  bs_yewe CHAR(1) NOT NULL DEFAULT '');

CREATE TABLE IF NOT EXISTS besikcode (
  bc_yanghan CHAR(1) NOT NULL DEFAULT '', bc_index CHAR(1) NOT NULL DEFAULT '', bc_yuhyung CHAR(2) NOT NULL DEFAULT '',
  bc_gubun CHAR(1) NOT NULL DEFAULT '', bc_secode VARCHAR(2) NOT NULL DEFAULT '', bc_sgubun VARCHAR(2) NOT NULL DEFAULT '',
  bc_startymd CHAR(8) NOT NULL DEFAULT '', bc_endymd CHAR(8) NOT NULL DEFAULT '',
  bc_yscode VARCHAR(20) NOT NULL DEFAULT '', bc_yscode1 VARCHAR(20) NOT NULL DEFAULT '',
  bc_yscode2 VARCHAR(20) NOT NULL DEFAULT '', bc_syscode1 VARCHAR(20) NOT NULL DEFAULT '',
  bc_syscode2 VARCHAR(20) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS foodstaff (
  fs_saup CHAR(2) NOT NULL DEFAULT '', fs_ymd CHAR(8) NOT NULL DEFAULT '', fs_gubun CHAR(1) NOT NULL DEFAULT '',
  fs_inwon DOUBLE NOT NULL DEFAULT 0, fs_grade INT NOT NULL DEFAULT 0, fs_yes CHAR(1) NOT NULL DEFAULT '');

-- ---------------------------------------------------------------- patients, admissions, visits
CREATE TABLE IF NOT EXISTS wj (
  wj_chart CHAR(8) NOT NULL PRIMARY KEY, wj_suname VARCHAR(50) NOT NULL DEFAULT '',
  wj_jumin VARCHAR(48) NOT NULL DEFAULT '', wj_enctype CHAR(1) NOT NULL DEFAULT 'Y',
  wj_sex CHAR(1) NOT NULL DEFAULT '', wj_birthday CHAR(8) NOT NULL DEFAULT '', wj_post VARCHAR(6) NOT NULL DEFAULT '',
  wj_bunji VARCHAR(100) NOT NULL DEFAULT '', wj_juso VARCHAR(255) NOT NULL DEFAULT '',
  wj_tel VARCHAR(20) NOT NULL DEFAULT '', wj_hptel VARCHAR(20) NOT NULL DEFAULT '',
  wj_black CHAR(1) NOT NULL DEFAULT '', wj_etc8 VARCHAR(10) NOT NULL DEFAULT '0');
CREATE TABLE IF NOT EXISTS bh (
  bh_chart CHAR(8) NOT NULL, bh_yuhyung CHAR(2) NOT NULL DEFAULT '', bh_chymd CHAR(8) NOT NULL DEFAULT '',
  bh_okymd VARCHAR(20) NOT NULL DEFAULT '', bh_saupkiho VARCHAR(11) NOT NULL DEFAULT '', KEY (bh_chart));

CREATE TABLE IF NOT EXISTS it (
  it_auto BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, it_saup CHAR(2) NOT NULL DEFAULT '',
  it_chart CHAR(8) NOT NULL DEFAULT '', it_ibymd CHAR(8) NOT NULL DEFAULT '', it_teymd CHAR(8) NOT NULL DEFAULT '',
  it_tetime VARCHAR(6) NOT NULL DEFAULT '', it_gubun CHAR(1) NOT NULL DEFAULT '', it_jinchal CHAR(2) NOT NULL DEFAULT '',
  it_bscode VARCHAR(12) NOT NULL DEFAULT '', it_suname VARCHAR(50) NOT NULL DEFAULT '',
  it_jumin VARCHAR(48) NOT NULL DEFAULT '', it_enctype CHAR(1) NOT NULL DEFAULT 'Y',
  it_gongsang CHAR(1) NOT NULL DEFAULT '', it_fymd CHAR(8) NOT NULL DEFAULT '', it_etc3 VARCHAR(20) NOT NULL DEFAULT '',
  KEY (it_chart, it_ibymd));
CREATE TABLE IF NOT EXISTS ich (
  ch_itauto BIGINT NOT NULL DEFAULT 0, ch_saup CHAR(2) NOT NULL DEFAULT '', ch_chart CHAR(8) NOT NULL DEFAULT '',
  ch_ibymd CHAR(8) NOT NULL DEFAULT '', ch_startymd CHAR(8) NOT NULL DEFAULT '', ch_endymd CHAR(8) NOT NULL DEFAULT '',
  ch_yuhyung CHAR(2) NOT NULL DEFAULT '', ch_kwamok CHAR(2) NOT NULL DEFAULT '', ch_jabo CHAR(1) NOT NULL DEFAULT '0',
  ch_gubun CHAR(1) NOT NULL DEFAULT '', ch_etc2 CHAR(1) NOT NULL DEFAULT '', ch_etc4 CHAR(1) NOT NULL DEFAULT '',
  ch_etc5 CHAR(1) NOT NULL DEFAULT '', ch_etc7 CHAR(1) NOT NULL DEFAULT '', ch_etc13 CHAR(1) NOT NULL DEFAULT '',
  KEY (ch_chart, ch_ibymd));
CREATE TABLE IF NOT EXISTS bsh (
  bsh_itauto BIGINT NOT NULL DEFAULT 0, bsh_chart CHAR(8) NOT NULL DEFAULT '', bsh_ibymd CHAR(8) NOT NULL DEFAULT '',
  bsh_ymd CHAR(8) NOT NULL DEFAULT '', bsh_jinchal CHAR(2) NOT NULL DEFAULT '', bsh_bscode VARCHAR(12) NOT NULL DEFAULT '',
  KEY (bsh_chart, bsh_ibymd));

CREATE TABLE IF NOT EXISTS besiklist (
  bl_auto BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, bl_yh CHAR(1) NOT NULL DEFAULT '', bl_saup CHAR(2) NOT NULL DEFAULT '',
  bl_chart CHAR(8) NOT NULL DEFAULT '', bl_ymd CHAR(8) NOT NULL DEFAULT '', bl_bscode VARCHAR(12) NOT NULL DEFAULT '',
  bl_suname VARCHAR(50) NOT NULL DEFAULT '', bl_sex CHAR(1) NOT NULL DEFAULT '', bl_nai VARCHAR(3) NOT NULL DEFAULT '',
  bl_ycheck CHAR(1) NOT NULL DEFAULT '0',
  bl_etc1 VARCHAR(255) NOT NULL DEFAULT '', bl_etc2 VARCHAR(255) NOT NULL DEFAULT '', bl_etc3 VARCHAR(255) NOT NULL DEFAULT '',
  bl_etc4 VARCHAR(255) NOT NULL DEFAULT '', bl_etc5 VARCHAR(255) NOT NULL DEFAULT '', bl_etc6 VARCHAR(255) NOT NULL DEFAULT '',
  bl_etc7 VARCHAR(255) NOT NULL DEFAULT '', bl_etc8 VARCHAR(255) NOT NULL DEFAULT '', bl_etc9 VARCHAR(255) NOT NULL DEFAULT '',
  bl_etc10 VARCHAR(255) NOT NULL DEFAULT '',
  -- per meal b(reakfast) l(unch) d(inner) k(snack): the same 15 columns
  bl_b_chk VARCHAR(1) NOT NULL DEFAULT '', bl_b_gubun VARCHAR(10) NOT NULL DEFAULT '', bl_b_name VARCHAR(50) NOT NULL DEFAULT '',
  bl_b_bgubun VARCHAR(10) NOT NULL DEFAULT '', bl_b_bname VARCHAR(50) NOT NULL DEFAULT '', bl_b_inuser VARCHAR(20) NOT NULL DEFAULT '',
  bl_b_indate VARCHAR(14) NOT NULL DEFAULT '', bl_b_upuser VARCHAR(20) NOT NULL DEFAULT '', bl_b_update VARCHAR(14) NOT NULL DEFAULT '',
  bl_b_user VARCHAR(20) NOT NULL DEFAULT '', bl_b_date VARCHAR(14) NOT NULL DEFAULT '', bl_b_cancel VARCHAR(1) NOT NULL DEFAULT '',
  bl_b_causer VARCHAR(20) NOT NULL DEFAULT '', bl_b_cadate VARCHAR(14) NOT NULL DEFAULT '', bl_b_memo VARCHAR(255) NOT NULL DEFAULT '',
  bl_l_chk VARCHAR(1) NOT NULL DEFAULT '', bl_l_gubun VARCHAR(10) NOT NULL DEFAULT '', bl_l_name VARCHAR(50) NOT NULL DEFAULT '',
  bl_l_bgubun VARCHAR(10) NOT NULL DEFAULT '', bl_l_bname VARCHAR(50) NOT NULL DEFAULT '', bl_l_inuser VARCHAR(20) NOT NULL DEFAULT '',
  bl_l_indate VARCHAR(14) NOT NULL DEFAULT '', bl_l_upuser VARCHAR(20) NOT NULL DEFAULT '', bl_l_update VARCHAR(14) NOT NULL DEFAULT '',
  bl_l_user VARCHAR(20) NOT NULL DEFAULT '', bl_l_date VARCHAR(14) NOT NULL DEFAULT '', bl_l_cancel VARCHAR(1) NOT NULL DEFAULT '',
  bl_l_causer VARCHAR(20) NOT NULL DEFAULT '', bl_l_cadate VARCHAR(14) NOT NULL DEFAULT '', bl_l_memo VARCHAR(255) NOT NULL DEFAULT '',
  bl_d_chk VARCHAR(1) NOT NULL DEFAULT '', bl_d_gubun VARCHAR(10) NOT NULL DEFAULT '', bl_d_name VARCHAR(50) NOT NULL DEFAULT '',
  bl_d_bgubun VARCHAR(10) NOT NULL DEFAULT '', bl_d_bname VARCHAR(50) NOT NULL DEFAULT '', bl_d_inuser VARCHAR(20) NOT NULL DEFAULT '',
  bl_d_indate VARCHAR(14) NOT NULL DEFAULT '', bl_d_upuser VARCHAR(20) NOT NULL DEFAULT '', bl_d_update VARCHAR(14) NOT NULL DEFAULT '',
  bl_d_user VARCHAR(20) NOT NULL DEFAULT '', bl_d_date VARCHAR(14) NOT NULL DEFAULT '', bl_d_cancel VARCHAR(1) NOT NULL DEFAULT '',
  bl_d_causer VARCHAR(20) NOT NULL DEFAULT '', bl_d_cadate VARCHAR(14) NOT NULL DEFAULT '', bl_d_memo VARCHAR(255) NOT NULL DEFAULT '',
  bl_k_chk VARCHAR(1) NOT NULL DEFAULT '', bl_k_gubun VARCHAR(10) NOT NULL DEFAULT '', bl_k_name VARCHAR(50) NOT NULL DEFAULT '',
  bl_k_bgubun VARCHAR(10) NOT NULL DEFAULT '', bl_k_bname VARCHAR(50) NOT NULL DEFAULT '', bl_k_inuser VARCHAR(20) NOT NULL DEFAULT '',
  bl_k_indate VARCHAR(14) NOT NULL DEFAULT '', bl_k_upuser VARCHAR(20) NOT NULL DEFAULT '', bl_k_update VARCHAR(14) NOT NULL DEFAULT '',
  bl_k_user VARCHAR(20) NOT NULL DEFAULT '', bl_k_date VARCHAR(14) NOT NULL DEFAULT '', bl_k_cancel VARCHAR(1) NOT NULL DEFAULT '',
  bl_k_causer VARCHAR(20) NOT NULL DEFAULT '', bl_k_cadate VARCHAR(14) NOT NULL DEFAULT '', bl_k_memo VARCHAR(255) NOT NULL DEFAULT '');

-- outpatient reception and the payment-waiting list
CREATE TABLE IF NOT EXISTS jd (
  jd_saup CHAR(2) NOT NULL DEFAULT '', jd_chart CHAR(8) NOT NULL DEFAULT '', jd_yuhyung CHAR(2) NOT NULL DEFAULT '',
  jd_jinchal CHAR(2) NOT NULL DEFAULT '', jd_ymd CHAR(8) NOT NULL DEFAULT '', jd_time CHAR(6) NOT NULL DEFAULT '',
  jd_check CHAR(1) NOT NULL DEFAULT '', jd_er CHAR(1) NOT NULL DEFAULT '', KEY (jd_ymd));
CREATE TABLE IF NOT EXISTS sd (
  sd_saup CHAR(2) NOT NULL DEFAULT '', sd_weibgu CHAR(1) NOT NULL DEFAULT '', sd_chart CHAR(8) NOT NULL DEFAULT '',
  sd_yuhyung CHAR(2) NOT NULL DEFAULT '', sd_jinchal CHAR(2) NOT NULL DEFAULT '', sd_ymd CHAR(8) NOT NULL DEFAULT '',
  sd_sunapchk CHAR(1) NOT NULL DEFAULT '', KEY (sd_ymd));

-- ---------------------------------------------------------------- money (sn/st per year: month.sql)
CREATE TABLE IF NOT EXISTS tongjang (
  tj_snauto BIGINT NOT NULL DEFAULT 0, tj_ymd CHAR(8) NOT NULL DEFAULT '', tj_inkumak DOUBLE NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS misu (
  ms_saup CHAR(2) NOT NULL DEFAULT '', ms_weibgu CHAR(1) NOT NULL DEFAULT '', ms_chart CHAR(8) NOT NULL DEFAULT '',
  ms_yuhyung CHAR(2) NOT NULL DEFAULT '', ms_gubun CHAR(1) NOT NULL DEFAULT '', ms_ymd CHAR(8) NOT NULL DEFAULT '',
  ms_snymd CHAR(8) NOT NULL DEFAULT '', ms_end CHAR(1) NOT NULL DEFAULT '', ms_restkumak DOUBLE NOT NULL DEFAULT 0,
  ms_misukumak DOUBLE NOT NULL DEFAULT 0, ms_cash DOUBLE NOT NULL DEFAULT 0, ms_card DOUBLE NOT NULL DEFAULT 0,
  ms_cashyong DOUBLE NOT NULL DEFAULT 0, ms_prevauto BIGINT NOT NULL DEFAULT 0, KEY (ms_chart));
CREATE TABLE IF NOT EXISTS snbatch (
  snb_saup CHAR(2) NOT NULL DEFAULT '', snb_ymd CHAR(8) NOT NULL DEFAULT '', snb_check CHAR(1) NOT NULL DEFAULT '',
  snb_restkumak DOUBLE NOT NULL DEFAULT 0, snb_snkumak DOUBLE NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS snbatchlist (
  snbl_section CHAR(1) NOT NULL DEFAULT '', snbl_snymd CHAR(8) NOT NULL DEFAULT '',
  snbl_cashkumak DOUBLE NOT NULL DEFAULT 0, snbl_cashyongkumak DOUBLE NOT NULL DEFAULT 0,
  snbl_cardkumak DOUBLE NOT NULL DEFAULT 0,
  snb_saup CHAR(2) NOT NULL DEFAULT '');   -- the unit; frmStatDailyReport.Payments.vb filters on snb_saup
CREATE TABLE IF NOT EXISTS gb (
  gb_saup CHAR(2) NOT NULL DEFAULT '', gb_ymd CHAR(8) NOT NULL DEFAULT '', gb_inkumak DOUBLE NOT NULL DEFAULT 0, gb_inkumakcard DOUBLE NOT NULL DEFAULT 0,
  gb_etc1 VARCHAR(20) NOT NULL DEFAULT '', gb_etc2 CHAR(1) NOT NULL DEFAULT '');

-- ---------------------------------------------------------------- claims (gi/gn/gs tables: month.sql)
CREATE TABLE IF NOT EXISTS chasu (
  chasu_saup CHAR(2) NOT NULL DEFAULT '', chasu_ym CHAR(6) NOT NULL DEFAULT '', chasu_chungno INT NOT NULL DEFAULT 0,
  chasu_sde CHAR(1) NOT NULL DEFAULT '', chasu_gubun CHAR(1) NOT NULL DEFAULT '', chasu_chasu VARCHAR(3) NOT NULL DEFAULT '',
  chasu_weibgu CHAR(1) NOT NULL DEFAULT '', chasu_han CHAR(1) NOT NULL DEFAULT '', chasu_ymd CHAR(8) NOT NULL DEFAULT '',
  chasu_chamgo VARCHAR(255) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS chasulist (
  cl_yh CHAR(1) NOT NULL DEFAULT '', cl_saup CHAR(2) NOT NULL DEFAULT '', cl_sde CHAR(1) NOT NULL DEFAULT '',
  cl_ym CHAR(6) NOT NULL DEFAULT '', cl_weibgu CHAR(1) NOT NULL DEFAULT '', cl_gubun CHAR(1) NOT NULL DEFAULT '',
  cl_chasu VARCHAR(3) NOT NULL DEFAULT '', cl_yuhyung CHAR(2) NOT NULL DEFAULT '', cl_week CHAR(1) NOT NULL DEFAULT '',
  cl_chunggu CHAR(1) NOT NULL DEFAULT '', cl_etc3 CHAR(1) NOT NULL DEFAULT '', cl_dc CHAR(1) NOT NULL DEFAULT '0');
CREATE TABLE IF NOT EXISTS f0102 (
  f0102_jupnum VARCHAR(20) NOT NULL DEFAULT '', f0102_chnum VARCHAR(20) NOT NULL DEFAULT '',
  f0102_chunggu CHAR(1) NOT NULL DEFAULT '', f0102_bojonggubun CHAR(1) NOT NULL DEFAULT '',
  f0102_gubun CHAR(3) NOT NULL DEFAULT '', f0102_jupgubun CHAR(1) NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS n0102 (
  n0102_acnumber VARCHAR(20) NOT NULL DEFAULT '', n0102_jabokiho VARCHAR(20) NOT NULL DEFAULT '',
  n0102_chungguno VARCHAR(20) NOT NULL DEFAULT '', n0102_ym CHAR(6) NOT NULL DEFAULT '',
  n0102_chunggu CHAR(1) NOT NULL DEFAULT '', n0102_bogubun CHAR(1) NOT NULL DEFAULT '',
  n0102_acgubun CHAR(3) NOT NULL DEFAULT '', n0102_acsection CHAR(1) NOT NULL DEFAULT '');
