-- Rows the program needs before it can show anything: site and unit setup, units and doctors, the menu.
USE cs2002;

-- Site settings (WSREC): su_kwamok '' and su_no = field name. Flags are 'Y'/'N'; the *YN fields are Booleans.
REPLACE INTO setup (su_kwamok, su_no, su_value) VALUES
 ('', 'DBDir', 'cs2002'),        -- main database
 ('', 'JinryoDir', 'jinryo'),    -- visit database of a western unit: jinryo & saup
 ('', 'MisDir', 'hjinryo'),      -- visit database of a 한방 unit: hjinryo & saup
 ('', 'DiskDir', 'chung'),       -- claims, western inpatient: chung & saup
 ('', 'GdiskDir', 'gchung'),     -- claims, western outpatient: gchung & saup
 ('', 'Setup39', 'hchung'),      -- claims, 한방 inpatient: hchung & saup
 ('', 'Setup38', 'hgchung'),     -- claims, 한방 outpatient: hgchung & saup
 ('', 'Local', ''), ('', 'CityYn', 'Y'), ('', 'HanLocalYn', 'N'), ('', 'HanbangYn', 'Y'),
 ('', 'Setup4', 'N'), ('', 'Setup42', 'N'), ('', 'Setup123', 'N'), ('', 'Setup124', ''),
 ('', 'Setup199', 'N'), ('', 'Setup204', 'N'), ('', 'Setup209', ''), ('', 'Setup237', '');

-- Unit settings (WKSREC(saup)): su_kwamok = saup. Unit 01 is western, unit 02 is 한방 (kSetup11 'Y').
-- kSetup4 'Y' on unit 02 also makes the daily report read its visits from MisDir & '02'.
REPLACE INTO setup (su_kwamok, su_no, su_value) VALUES
 ('01', 'kSetup4', 'N'), ('01', 'kSetup10', ''), ('01', 'kSetup11', 'N'), ('01', 'kSetup28', 'N'),
 ('02', 'kSetup4', 'Y'), ('02', 'kSetup10', ''), ('02', 'kSetup11', 'Y'), ('02', 'kSetup28', 'N');

-- Doctors; DISTINCT doctor_saup is the unit list (kwamok < '80' western, >= '80' 한방).
-- Unit 02 also has a western doctor, so the start-up unit list (western) holds both units and
-- the menu keeps the western and the 한방 reports.
REPLACE INTO doctor (doctor_code, doctor_ymd, doctor_jungji, doctor_myung, doctor_kwamok, doctor_saup, doctor_kind, doctor_meonheo) VALUES
 ('01', '20000101', '', '김내과', '01', '01', '1', '10001'),
 ('02', '20000101', '', '이정신', '03', '01', '1', '10002'),
 ('11', '20000101', '', '박한방', '80', '02', '1', '20001'),
 ('12', '20000101', '', '최협진', '01', '02', '1', '10003');

-- Department names ('16' + kwamok)
REPLACE INTO kt (kt_code, kt_myung) VALUES ('1601', '내과'), ('1603', '정신건강의학과');
REPLACE INTO hkt (kt_code, kt_myung) VALUES ('1680', '한방내과');
-- Fee categories ('hh00', the 항 of the claim lines gn_etc1) named as on the 청구행위별 screen
REPLACE INTO kt (kt_code, kt_myung) VALUES ('0100', '진찰'), ('0200', '입원'), ('0300', '투약'), ('0400', '주사'), ('0500', '마취'), ('0600', '물리치료'), ('0700', '정신요법'), ('0800', '처치'), ('0900', '검사'), ('1000', '방사선'), ('1100', 'CT'), ('1200', 'MRI'), ('1300', '예방접종'), ('1400', '장기요양'), ('1500', '기타');
REPLACE INTO hkt (kt_code, kt_myung) VALUES ('0100', '진찰'), ('0200', '입원'), ('0300', '투약'), ('0400', '시술'), ('0500', '검사'), ('0600', '물리치료'), ('0700', '한방요법'), ('0800', '기타');

-- Menu: one row per report code of frmStatMain.pName. pro_groupseq picks the panel
-- (1 청구내역통계, 2 진료내역통계, 3 수납통계); pro_hanbang '1' western, '2' 한방 variant, '0' both.
REPLACE INTO pronew (pro_code, pro_group, pro_subgroup, pro_myung, pro_index, pro_hanbang, pro_dismenu, pro_etc1, pro_seq, pro_groupseq, pro_subgroupseq) VALUES
 ('J0J1000002', '통계업무', '청구내역통계', '청구상병별통계',       '2', '1', '0', 'Y', '9', '1', '001'),
 ('J0J1000008', '통계업무', '청구내역통계', '한방청구상병별통계',   '2', '2', '0', 'Y', '9', '1', '002'),
 ('J0J1000003', '통계업무', '청구내역통계', '청구행위별통계',       '2', '1', '0', 'Y', '9', '1', '003'),
 ('J0J1000009', '통계업무', '청구내역통계', '한방 청구행위별 통계', '2', '2', '0', 'Y', '9', '1', '004'),
 ('J0J1000004', '통계업무', '청구내역통계', '청구과목별통계',       '2', '1', '0', 'Y', '9', '1', '005'),
 ('J0J1000010', '통계업무', '청구내역통계', '한방청구과목별통계',   '2', '2', '0', 'Y', '9', '1', '006'),
 ('J0J2000002', '통계업무', '진료내역통계', '상병별통계',           '2', '1', '0', 'Y', '9', '2', '001'),
 ('J0J2000020', '통계업무', '진료내역통계', '한방상병별통계',       '2', '2', '0', 'Y', '9', '2', '002'),
 ('J0J2000003', '통계업무', '진료내역통계', '약수가통계',           '2', '1', '0', 'Y', '9', '2', '003'),
 ('J0J2000021', '통계업무', '진료내역통계', '한방약수가통계',       '2', '2', '0', 'Y', '9', '2', '004'),
 ('J0J2000004', '통계업무', '진료내역통계', '특정약품소모대장',     '2', '0', '0', 'Y', '9', '2', '005'),
 ('J0J2000005', '통계업무', '진료내역통계', '지역별통계',           '2', '1', '0', 'Y', '9', '2', '006'),
 ('J0J2000023', '통계업무', '진료내역통계', '한방지역별통계',       '2', '2', '0', 'Y', '9', '2', '007'),
 ('J0J2000006', '통계업무', '진료내역통계', '연령별통계',           '2', '1', '0', 'Y', '9', '2', '008'),
 ('J0J2000024', '통계업무', '진료내역통계', '한방연령별통계',       '2', '2', '0', 'Y', '9', '2', '009'),
 ('J0J2000007', '통계업무', '진료내역통계', '진료비현황',           '2', '1', '0', 'Y', '9', '2', '010'),
 ('J0J2000025', '통계업무', '진료내역통계', '한방진료비현황',       '2', '2', '0', 'Y', '9', '2', '011'),
 ('J0J2000008', '통계업무', '진료내역통계', '외래진료현황',         '2', '1', '0', 'Y', '9', '2', '012'),
 ('J0J2000026', '통계업무', '진료내역통계', '한방외래진료현황',     '2', '2', '0', 'Y', '9', '2', '013'),
 ('J0J2000009', '통계업무', '진료내역통계', '시설기호별통계',       '2', '1', '0', 'Y', '9', '2', '014'),
 ('J0J2000027', '통계업무', '진료내역통계', '한방시설기호별통계',   '2', '2', '0', 'Y', '9', '2', '015'),
 ('J0J2000010', '통계업무', '진료내역통계', '정신현황조사표',       '2', '0', '0', 'Y', '9', '2', '016'),
 ('J0J2000028', '통계업무', '진료내역통계', '기간별인원건수',       '2', '0', '0', 'Y', '9', '2', '017'),
 ('J0J2000029', '통계업무', '진료내역통계', '가정간호통계',         '2', '0', '0', 'Y', '9', '2', '018'),
 ('J0J3000002', '통계업무', '수납통계',     '수납현황',             '2', '0', '0', 'Y', '9', '3', '001'),
 ('J0J3000003', '통계업무', '수납통계',     '미수금현황',           '2', '0', '0', 'Y', '9', '3', '002'),
 ('J0J3000004', '통계업무', '수납통계',     '수납집계',             '2', '0', '0', 'Y', '9', '3', '003'),
 ('J0J3000005', '통계업무', '수납통계',     '일일진료실적보고서',   '2', '0', '0', 'Y', '9', '3', '004');
