-- Procedures that create the monthly, yearly and claim tables, named as the program forms them.
--   CALL cs2002.add_month('01', '202612');
--     visit tables jr/cjr/jy/ji/cjy/js & '202612' in the unit's visit database
--     (setup MisDir & saup when the unit's kSetup11 = 'Y', else JinryoDir & saup),
--     and the payment tables sn/st & '2026' in the main database (setup DBDir).
--   CALL cs2002.add_claim('chung01', 'sb1202612');
--     claim tables gi/gn/gs & suffix (sde + claim letter + chasu + yyyymm) in that claim database.
-- Every table is CREATE ... IF NOT EXISTS, so a call may be repeated.

USE cs2002;

DELIMITER //

DROP PROCEDURE IF EXISTS add_month //
CREATE PROCEDURE add_month(IN saup CHAR(2), IN ym CHAR(6))
BEGIN
  DECLARE vdb VARCHAR(64);
  DECLARE mdb VARCHAR(64);
  SELECT CONCAT(IF(IFNULL((SELECT su_value FROM cs2002.setup WHERE su_kwamok = saup AND su_no = 'kSetup11'), '') = 'Y',
                   (SELECT su_value FROM cs2002.setup WHERE su_kwamok = '' AND su_no = 'MisDir'),
                   (SELECT su_value FROM cs2002.setup WHERE su_kwamok = '' AND su_no = 'JinryoDir')), saup),
         (SELECT su_value FROM cs2002.setup WHERE su_kwamok = '' AND su_no = 'DBDir')
    INTO vdb, mdb;

  EXECUTE IMMEDIATE CONCAT('CREATE DATABASE IF NOT EXISTS ', vdb, ' CHARACTER SET utf8mb4');

  -- visits (cjr = the claim version)
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', vdb, '.jr', ym, ' (',
    'jr_auto BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, jr_saup CHAR(2) NOT NULL DEFAULT '''', ',
    'jr_weibgu CHAR(1) NOT NULL DEFAULT '''', jr_chart CHAR(8) NOT NULL DEFAULT '''', ',
    'jr_yuhyung CHAR(2) NOT NULL DEFAULT '''', jr_jinchal CHAR(2) NOT NULL DEFAULT '''', ',
    'jr_ymd CHAR(8) NOT NULL DEFAULT '''', jr_dd CHAR(2) NOT NULL DEFAULT '''', jr_chojae CHAR(1) NOT NULL DEFAULT '''', ',
    'jr_yewe VARCHAR(2) NOT NULL DEFAULT '''', jr_time VARCHAR(6) NOT NULL DEFAULT '''', ',
    'jr_gongsang CHAR(1) NOT NULL DEFAULT '''', jr_suname VARCHAR(50) NOT NULL DEFAULT '''', ',
    'jr_jumin VARCHAR(48) NOT NULL DEFAULT '''', jr_enctype CHAR(1) NOT NULL DEFAULT ''Y'', ',
    'jr_sex CHAR(1) NOT NULL DEFAULT '''', jr_birthday CHAR(8) NOT NULL DEFAULT '''', ',
    'jr_age SMALLINT NOT NULL DEFAULT 0, jr_saupkiho VARCHAR(11) NOT NULL DEFAULT '''', ',
    'jr_jungno VARCHAR(20) NOT NULL DEFAULT '''', jr_piboname VARCHAR(50) NOT NULL DEFAULT '''', ',
    'jr_jongbl CHAR(1) NOT NULL DEFAULT '''', jr_kwamok CHAR(2) NOT NULL DEFAULT '''', jr_dc CHAR(1) NOT NULL DEFAULT ''0'', ',
    'jr_etc15 VARCHAR(255) NOT NULL DEFAULT '''', jr_etc19 VARCHAR(255) NOT NULL DEFAULT '''', ',
    'jr_etc25 VARCHAR(255) NOT NULL DEFAULT '''', jr_etc27 CHAR(1) NOT NULL DEFAULT '''', ',
    'KEY (jr_ymd), KEY (jr_chart))');
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', vdb, '.cjr', ym, ' LIKE ', vdb, '.jr', ym);

  -- order lines (ji = inpatient lines, cjy = the claim version)
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', vdb, '.jy', ym, ' (',
    'jy_auto BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, jy_jrauto BIGINT NOT NULL DEFAULT 0, ',
    'jy_saup CHAR(2) NOT NULL DEFAULT '''', jy_weibgu CHAR(1) NOT NULL DEFAULT '''', jy_chart CHAR(8) NOT NULL DEFAULT '''', ',
    'jy_yuhyung CHAR(2) NOT NULL DEFAULT '''', jy_jinchal CHAR(2) NOT NULL DEFAULT '''', jy_ymd CHAR(8) NOT NULL DEFAULT '''', ',
    'jy_dd CHAR(2) NOT NULL DEFAULT '''', jy_dup INT NOT NULL DEFAULT 0, jy_yscode VARCHAR(20) NOT NULL DEFAULT '''', ',
    'jy_myung VARCHAR(255) NOT NULL DEFAULT '''', jy_gu CHAR(1) NOT NULL DEFAULT '''', jy_wecode VARCHAR(2) NOT NULL DEFAULT '''', ',
    'jy_hcode CHAR(2) NOT NULL DEFAULT '''', jy_mcode CHAR(2) NOT NULL DEFAULT '''', ',
    'jy_danga DOUBLE NOT NULL DEFAULT 0, jy_jumsu DOUBLE NOT NULL DEFAULT 0, jy_ilto DOUBLE NOT NULL DEFAULT 0, ',
    'jy_haesu INT NOT NULL DEFAULT 0, jy_chongto INT NOT NULL DEFAULT 0, jy_htoyak DOUBLE NOT NULL DEFAULT 0, ',
    'jy_yongbup VARCHAR(100) NOT NULL DEFAULT '''', jy_simya CHAR(1) NOT NULL DEFAULT '''', jy_kumak DOUBLE NOT NULL DEFAULT 0, ',
    'jy_gschk CHAR(1) NOT NULL DEFAULT '''', jy_bcode CHAR(2) NOT NULL DEFAULT '''', jy_jcode CHAR(2) NOT NULL DEFAULT '''', ',
    'jy_yakgu VARCHAR(1) NOT NULL DEFAULT ''0'', jy_amp VARCHAR(1) NOT NULL DEFAULT ''0'', ',
    'jy_notjumsu VARCHAR(1) NOT NULL DEFAULT ''0'', jy_ysformula VARCHAR(255) NOT NULL DEFAULT '''', ',
    'jy_chim CHAR(1) NOT NULL DEFAULT '''', jy_dpgubun VARCHAR(2) NOT NULL DEFAULT '''', ',
    'jy_dpcode VARCHAR(10) NOT NULL DEFAULT '''', jy_giwang CHAR(1) NOT NULL DEFAULT '''', jy_dc CHAR(1) NOT NULL DEFAULT ''0'', ',
    'jy_etc9 VARCHAR(255) NOT NULL DEFAULT '''', jy_etc10 VARCHAR(255) NOT NULL DEFAULT '''', ',
    'KEY (jy_jrauto), KEY (jy_ymd), KEY (jy_yscode))');
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', vdb, '.ji', ym, ' LIKE ', vdb, '.jy', ym);
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', vdb, '.cjy', ym, ' LIKE ', vdb, '.jy', ym);

  -- diagnoses
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', vdb, '.js', ym, ' (',
    'js_saup CHAR(2) NOT NULL DEFAULT '''', js_weibgu CHAR(1) NOT NULL DEFAULT '''', js_chart CHAR(8) NOT NULL DEFAULT '''', ',
    'js_yuhyung CHAR(2) NOT NULL DEFAULT '''', js_jinchal CHAR(2) NOT NULL DEFAULT '''', js_ymd CHAR(8) NOT NULL DEFAULT '''', ',
    'js_dd CHAR(2) NOT NULL DEFAULT '''', js_dup INT NOT NULL DEFAULT 0, js_skcode VARCHAR(10) NOT NULL DEFAULT '''', ',
    'js_etc4 VARCHAR(255) NOT NULL DEFAULT '''', js_etc1 VARCHAR(20) NOT NULL DEFAULT '''', ',
    'js_kwamok CHAR(2) NOT NULL DEFAULT '''', js_specialcode VARCHAR(10) NOT NULL DEFAULT '''', ',
    'js_symd CHAR(8) NOT NULL DEFAULT '''', KEY (js_ymd), KEY (js_chart))');

  -- payments of the year, and their detail rows (st_snauto = sn_auto)
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', mdb, '.sn', LEFT(ym, 4), ' (',
    'sn_auto BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, sn_number INT NOT NULL DEFAULT 0, ',
    'sn_num1 VARCHAR(20) NOT NULL DEFAULT '''', sn_saup CHAR(2) NOT NULL DEFAULT '''', sn_weibgu CHAR(1) NOT NULL DEFAULT '''', ',
    'sn_chart CHAR(8) NOT NULL DEFAULT '''', sn_yuhyung CHAR(2) NOT NULL DEFAULT '''', sn_jinchal CHAR(2) NOT NULL DEFAULT '''', ',
    'sn_ymd CHAR(8) NOT NULL DEFAULT '''', sn_jymd CHAR(8) NOT NULL DEFAULT '''', sn_time VARCHAR(8) NOT NULL DEFAULT '''', ',
    'sn_suname VARCHAR(50) NOT NULL DEFAULT '''', sn_username VARCHAR(20) NOT NULL DEFAULT '''', ',
    'sn_sunapgu CHAR(1) NOT NULL DEFAULT '''', sn_tongyn CHAR(1) NOT NULL DEFAULT '''', sn_etc6 CHAR(1) NOT NULL DEFAULT '''', ',
    'sn_etc3 VARCHAR(10) NOT NULL DEFAULT '''', ',
    'sn_chongkumak DOUBLE NOT NULL DEFAULT 0, sn_chungkumak DOUBLE NOT NULL DEFAULT 0, sn_boninkumak DOUBLE NOT NULL DEFAULT 0, ',
    'sn_bigupkumak DOUBLE NOT NULL DEFAULT 0, sn_cash DOUBLE NOT NULL DEFAULT 0, sn_card DOUBLE NOT NULL DEFAULT 0, ',
    'sn_cashyongkumak DOUBLE NOT NULL DEFAULT 0, sn_dckumak DOUBLE NOT NULL DEFAULT 0, sn_misukumak DOUBLE NOT NULL DEFAULT 0, ',
    'sn_hbkumak DOUBLE NOT NULL DEFAULT 0, sn_drugmargin DOUBLE NOT NULL DEFAULT 0, sn_schong DOUBLE NOT NULL DEFAULT 0, ',
    'sn_jangkumak DOUBLE NOT NULL DEFAULT 0, sn_all100 DOUBLE NOT NULL DEFAULT 0, sn_chong DOUBLE NOT NULL DEFAULT 0, ',
    'sn_achong DOUBLE NOT NULL DEFAULT 0, sn_bchong DOUBLE NOT NULL DEFAULT 0, sn_bchung DOUBLE NOT NULL DEFAULT 0, ',
    'sn_daebulkumak DOUBLE NOT NULL DEFAULT 0, sn_sanghankumak DOUBLE NOT NULL DEFAULT 0, ',
    'sn_etc1 VARCHAR(20) NOT NULL DEFAULT '''', sn_etc2 VARCHAR(20) NOT NULL DEFAULT '''', ',
    'sn_etc4 VARCHAR(20) NOT NULL DEFAULT '''', sn_etc5 VARCHAR(20) NOT NULL DEFAULT '''', ',
    'KEY (sn_ymd), KEY (sn_chart))');
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', mdb, '.st', LEFT(ym, 4), ' (',
    'st_snauto BIGINT NOT NULL DEFAULT 0, st_gbelow DOUBLE NOT NULL DEFAULT 0, ',
    'st_gbelowchung DOUBLE NOT NULL DEFAULT 0, KEY (st_snauto))');
END //

DROP PROCEDURE IF EXISTS add_claim //
CREATE PROCEDURE add_claim(IN cdb VARCHAR(64), IN suffix VARCHAR(20))
BEGIN
  EXECUTE IMMEDIATE CONCAT('CREATE DATABASE IF NOT EXISTS ', cdb, ' CHARACTER SET utf8mb4');

  -- claim statements (one per patient and claim)
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', cdb, '.gi', suffix, ' (',
    'gi_week CHAR(1) NOT NULL DEFAULT '''', gi_section CHAR(1) NOT NULL DEFAULT '''', gi_saup CHAR(2) NOT NULL DEFAULT '''', ',
    'gi_weibgu CHAR(1) NOT NULL DEFAULT '''', gi_chart CHAR(8) NOT NULL DEFAULT '''', gi_yuhyung CHAR(2) NOT NULL DEFAULT '''', ',
    'gi_ackgubun VARCHAR(3) NOT NULL DEFAULT '''', gi_inymd CHAR(8) NOT NULL DEFAULT '''', gi_dup INT NOT NULL DEFAULT 0, ',
    'gi_suname VARCHAR(50) NOT NULL DEFAULT '''', gi_jumin VARCHAR(48) NOT NULL DEFAULT '''', ',
    'gi_enctype CHAR(1) NOT NULL DEFAULT ''Y'', gi_yulaek CHAR(1) NOT NULL DEFAULT '''', gi_naewonil VARCHAR(31) NOT NULL DEFAULT '''', ',
    'gi_ibymd CHAR(8) NOT NULL DEFAULT '''', gi_chymd CHAR(8) NOT NULL DEFAULT '''', gi_teymd CHAR(8) NOT NULL DEFAULT '''', ',
    'gi_ilsu INT NOT NULL DEFAULT 0, gi_chong DOUBLE NOT NULL DEFAULT 0, gi_chung DOUBLE NOT NULL DEFAULT 0, ',
    'gi_bon DOUBLE NOT NULL DEFAULT 0, gi_jangkikum DOUBLE NOT NULL DEFAULT 0, gi_daebulkum DOUBLE NOT NULL DEFAULT 0, ',
    'gi_jiwon DOUBLE NOT NULL DEFAULT 0, gi_bchung DOUBLE NOT NULL DEFAULT 0, gi_drugmargin DOUBLE NOT NULL DEFAULT 0, ',
    'gi_schong DOUBLE NOT NULL DEFAULT 0, gi_chongkumak DOUBLE NOT NULL DEFAULT 0, gi_bhbonkumak DOUBLE NOT NULL DEFAULT 0, ',
    'gi_achong DOUBLE NOT NULL DEFAULT 0, gi_bchong DOUBLE NOT NULL DEFAULT 0, gi_achongkumak DOUBLE NOT NULL DEFAULT 0, ',
    'gi_pchongkumak DOUBLE NOT NULL DEFAULT 0, gi_pbonkumak DOUBLE NOT NULL DEFAULT 0, ',
    'gi_pchungkumak DOUBLE NOT NULL DEFAULT 0, gi_pbchungkumak DOUBLE NOT NULL DEFAULT 0, ',
    'gi_etc1 VARCHAR(20) NOT NULL DEFAULT '''', gi_etc18 VARCHAR(20) NOT NULL DEFAULT '''', gi_etc20 CHAR(6) NOT NULL DEFAULT '''', ',
    'KEY (gi_chart))');

  -- claim lines
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', cdb, '.gn', suffix, ' (',
    'gn_saup CHAR(2) NOT NULL DEFAULT '''', gn_weibgu CHAR(1) NOT NULL DEFAULT '''', gn_chart CHAR(8) NOT NULL DEFAULT '''', ',
    'gn_yuhyung CHAR(2) NOT NULL DEFAULT '''', gn_ackgubun VARCHAR(3) NOT NULL DEFAULT '''', gn_gidup INT NOT NULL DEFAULT 0, ',
    'gn_inymd CHAR(8) NOT NULL DEFAULT '''', gn_symd CHAR(8) NOT NULL DEFAULT '''', gn_yscode VARCHAR(20) NOT NULL DEFAULT '''', ',
    'gn_ycode VARCHAR(9) NOT NULL DEFAULT '''', gn_myung VARCHAR(255) NOT NULL DEFAULT '''', ',
    'gn_hcode CHAR(2) NOT NULL DEFAULT '''', gn_mcode CHAR(2) NOT NULL DEFAULT '''', gn_ehcode CHAR(1) NOT NULL DEFAULT '''', ',
    'gn_emcode CHAR(2) NOT NULL DEFAULT '''', gn_yakgu CHAR(1) NOT NULL DEFAULT '''', gn_gasangu CHAR(1) NOT NULL DEFAULT '''', ',
    'gn_sutakgu CHAR(1) NOT NULL DEFAULT '''', gn_ilto DOUBLE NOT NULL DEFAULT 0, gn_chongto DOUBLE NOT NULL DEFAULT 0, ',
    'gn_danga DOUBLE NOT NULL DEFAULT 0, gn_kumak1 DOUBLE NOT NULL DEFAULT 0, gn_kumak2 DOUBLE NOT NULL DEFAULT 0, ',
    'gn_etc1 VARCHAR(20) NOT NULL DEFAULT '''', gn_etc2 VARCHAR(20) NOT NULL DEFAULT '''', KEY (gn_chart))');

  -- claim diagnoses
  EXECUTE IMMEDIATE CONCAT('CREATE TABLE IF NOT EXISTS ', cdb, '.gs', suffix, ' (',
    'gs_week CHAR(1) NOT NULL DEFAULT '''', gs_saup CHAR(2) NOT NULL DEFAULT '''', gs_weibgu CHAR(1) NOT NULL DEFAULT '''', ',
    'gs_chart CHAR(8) NOT NULL DEFAULT '''', gs_yuhyung CHAR(2) NOT NULL DEFAULT '''', ',
    'gs_ackgubun VARCHAR(3) NOT NULL DEFAULT '''', gs_inymd CHAR(8) NOT NULL DEFAULT '''', gs_gidup INT NOT NULL DEFAULT 0, ',
    'gs_dup INT NOT NULL DEFAULT 0, gs_skcode VARCHAR(10) NOT NULL DEFAULT '''', gs_skgubun CHAR(1) NOT NULL DEFAULT '''', ',
    'gs_ymd CHAR(8) NOT NULL DEFAULT '''', gs_kwamok CHAR(2) NOT NULL DEFAULT '''', ',
    'gs_etc3 VARCHAR(255) NOT NULL DEFAULT '''', KEY (gs_chart))');
END //

DELIMITER ;
