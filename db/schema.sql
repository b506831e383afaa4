-- Schema of the module (MariaDB, sql_mode '' and lower_case_table_names=1: see db/my.cnf).
-- The main database is cs2002 (WSREC.DBDir), the billing database jinryo01 (WSREC.JinryoDir & saup '01').
-- TableCreate/TableExist create a missing table from its block here; a monthly or yearly table (jr202412,
-- emrsign2026, ch202412) from the block of its name without the digits, the diagnosis history from 'history'.
SET NAMES utf8mb4;

CREATE DATABASE IF NOT EXISTS cs2002 DEFAULT CHARACTER SET utf8mb4;
USE cs2002;

-- individual therapy record, also one row per patient of a group session
CREATE TABLE IF NOT EXISTS `psysingletherapy` (
  ps_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ps_pgauto INT DEFAULT 0,
  ps_gubun VARCHAR(100) DEFAULT '',
  ps_cancel VARCHAR(100) DEFAULT '',
  ps_saup VARCHAR(100) DEFAULT '',
  ps_weibgu VARCHAR(100) DEFAULT '',
  ps_chart VARCHAR(100) DEFAULT '',
  ps_jinchal VARCHAR(100) DEFAULT '',
  ps_ymd VARCHAR(100) DEFAULT '',
  ps_dup INT DEFAULT 0,
  ps_stime VARCHAR(100) DEFAULT '',
  ps_etime VARCHAR(100) DEFAULT '',
  ps_suname VARCHAR(100) DEFAULT '',
  ps_ibymd VARCHAR(100) DEFAULT '',
  ps_sex VARCHAR(100) DEFAULT '',
  ps_age VARCHAR(100) DEFAULT '',
  ps_bscode VARCHAR(100) DEFAULT '',
  ps_groupindex VARCHAR(100) DEFAULT '',
  ps_group VARCHAR(100) DEFAULT '',
  ps_groupname VARCHAR(100) DEFAULT '',
  ps_program TEXT,
  ps_theme TEXT,
  ps_content TEXT,
  ps_contentrtf MEDIUMTEXT,
  ps_yscode VARCHAR(100) DEFAULT '',
  ps_ysmyung VARCHAR(100) DEFAULT '',
  ps_jyauto INT DEFAULT 0,
  ps_indate VARCHAR(100) DEFAULT '',
  ps_update VARCHAR(100) DEFAULT '',
  ps_cadate VARCHAR(100) DEFAULT '',
  ps_docdate VARCHAR(100) DEFAULT '',
  ps_username VARCHAR(50),
  ps_updateuser VARCHAR(100) DEFAULT '',
  ps_canceluser VARCHAR(100) DEFAULT '',
  ps_docuser VARCHAR(100) DEFAULT '',
  ps_etc1 VARCHAR(100) DEFAULT '',
  ps_etc2 VARCHAR(100) DEFAULT '',
  ps_etc3 VARCHAR(100) DEFAULT '',
  ps_etc4 VARCHAR(100) DEFAULT '',
  ps_etc5 VARCHAR(100) DEFAULT '',
  ps_etc6 VARCHAR(100) DEFAULT '',
  ps_etc7 VARCHAR(100) DEFAULT '',
  ps_etc8 VARCHAR(100) DEFAULT '',
  ps_etc9 VARCHAR(100) DEFAULT '',
  ps_etc10 VARCHAR(100) DEFAULT '',
  ps_insign MEDIUMBLOB,
  ps_docsign MEDIUMBLOB,
  ps_upsign MEDIUMBLOB,
  ps_dcsign MEDIUMBLOB,
  ps_incert TEXT,
  ps_doccert TEXT,
  ps_upcert TEXT,
  ps_dccert TEXT
);

-- group session header
CREATE TABLE IF NOT EXISTS `psygrouptherapy` (
  pg_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  pg_gubun VARCHAR(100) DEFAULT '',
  pg_cancel VARCHAR(100) DEFAULT '',
  pg_ymd VARCHAR(100) DEFAULT '',
  pg_dup INT DEFAULT 0,
  pg_stime VARCHAR(100) DEFAULT '',
  pg_etime VARCHAR(100) DEFAULT '',
  pg_jinchal VARCHAR(100) DEFAULT '',
  pg_groupindex VARCHAR(100) DEFAULT '',
  pg_group VARCHAR(100) DEFAULT '',
  pg_groupname VARCHAR(100) DEFAULT '',
  pg_place VARCHAR(100) DEFAULT '',
  pg_host VARCHAR(100) DEFAULT '',
  pg_assistant VARCHAR(100) DEFAULT '',
  pg_program TEXT,
  pg_theme TEXT,
  pg_content TEXT,
  pg_persons TEXT,
  pg_contentrtf MEDIUMTEXT,
  pg_indate VARCHAR(100) DEFAULT '',
  pg_update VARCHAR(100) DEFAULT '',
  pg_cadate VARCHAR(100) DEFAULT '',
  pg_docdate VARCHAR(100) DEFAULT '',
  pg_username VARCHAR(100) DEFAULT '',
  pg_updateuser VARCHAR(100) DEFAULT '',
  pg_canceluser VARCHAR(100) DEFAULT '',
  pg_docuser VARCHAR(100) DEFAULT '',
  pg_etc1 VARCHAR(100) DEFAULT '',
  pg_etc2 VARCHAR(100) DEFAULT '',
  pg_etc3 VARCHAR(100) DEFAULT '',
  pg_etc4 VARCHAR(100) DEFAULT '',
  pg_etc5 VARCHAR(100) DEFAULT '',
  pg_etc6 VARCHAR(100) DEFAULT '',
  pg_etc7 VARCHAR(100) DEFAULT '',
  pg_etc8 VARCHAR(100) DEFAULT '',
  pg_etc9 VARCHAR(100) DEFAULT '',
  pg_etc10 VARCHAR(100) DEFAULT '',
  pg_insign MEDIUMBLOB,
  pg_docsign MEDIUMBLOB,
  pg_upsign MEDIUMBLOB,
  pg_dcsign MEDIUMBLOB,
  pg_incert TEXT,
  pg_doccert TEXT,
  pg_upcert TEXT,
  pg_dccert TEXT
);

-- patient assigned to a therapy group
CREATE TABLE IF NOT EXISTS `patientgroup` (
  pg_itauto INT DEFAULT 0,
  pg_chart VARCHAR(100) DEFAULT '',
  pg_ibymd VARCHAR(100) DEFAULT '',
  pg_psygubun VARCHAR(100) DEFAULT '',
  pg_ymd VARCHAR(100) DEFAULT '',
  pg_group VARCHAR(100) DEFAULT '',
  pg_groupname VARCHAR(100) DEFAULT '',
  pg_suname VARCHAR(100) DEFAULT '',
  pg_sex VARCHAR(100) DEFAULT '',
  pg_age INT DEFAULT 0,
  pg_bscode VARCHAR(100) DEFAULT '',
  pg_dc VARCHAR(100) DEFAULT '',
  pg_indate VARCHAR(100) DEFAULT '',
  pg_update VARCHAR(100) DEFAULT '',
  pg_dcdate VARCHAR(100) DEFAULT '',
  pg_inuser VARCHAR(100) DEFAULT '',
  pg_upuser VARCHAR(100) DEFAULT '',
  pg_dcuser VARCHAR(100) DEFAULT '',
  pg_etc1 VARCHAR(100) DEFAULT '',
  pg_etc2 VARCHAR(100) DEFAULT '',
  pg_etc3 VARCHAR(100) DEFAULT '',
  pg_etc4 VARCHAR(100) DEFAULT '',
  pg_etc5 VARCHAR(100) DEFAULT '',
  PRIMARY KEY (pg_itauto, pg_psygubun, pg_ymd)
);

CREATE TABLE IF NOT EXISTS `groupbase` (
  gb_section VARCHAR(100) DEFAULT '',
  gb_gubun VARCHAR(100) DEFAULT '',
  gb_index VARCHAR(100) DEFAULT '',
  gb_group VARCHAR(100) DEFAULT '',
  gb_groupname VARCHAR(100) DEFAULT ''
);

-- phrase/code dictionary
CREATE TABLE IF NOT EXISTS `ss` (
  ss_gubun VARCHAR(100) DEFAULT '',
  ss_gubunmyung VARCHAR(100) DEFAULT '',
  ss_code VARCHAR(100) DEFAULT '',
  ss_myung TEXT,
  ss_username VARCHAR(100) DEFAULT '',
  ss_etc1 VARCHAR(100) DEFAULT '',
  ss_etc2 VARCHAR(100) DEFAULT '',
  ss_etc3 VARCHAR(100) DEFAULT '',
  ss_etc4 VARCHAR(100) DEFAULT '',
  ss_etc5 VARCHAR(100) DEFAULT '',
  PRIMARY KEY (ss_gubun, ss_code)
);

-- psychiatric emergency treatment record
CREATE TABLE IF NOT EXISTS `sspet` (
  pet_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  pet_itauto INT DEFAULT 0,
  pet_ymd VARCHAR(100) DEFAULT '',
  pet_chart VARCHAR(100) DEFAULT '',
  pet_yuhyung VARCHAR(100) DEFAULT '',
  pet_suname VARCHAR(100) DEFAULT '',
  pet_check VARCHAR(100) DEFAULT '',
  pet_nai VARCHAR(100) DEFAULT '',
  pet_sex VARCHAR(100) DEFAULT '',
  pet_jumin VARCHAR(100) DEFAULT '',
  pet_jinchal VARCHAR(100) DEFAULT '',
  pet_tel VARCHAR(100) DEFAULT '',
  pet_bs VARCHAR(100) DEFAULT '',
  pet_juso VARCHAR(100) DEFAULT '',
  pet_ibymd VARCHAR(100) DEFAULT '',
  pet_jindan TEXT,
  pet_Jungsang TEXT,
  pet_sayu TEXT,
  pet_ctime VARCHAR(100) DEFAULT '',
  pet_jisija VARCHAR(100) DEFAULT '',
  pet_suhengja VARCHAR(100) DEFAULT '',
  pet_sign VARCHAR(100) DEFAULT '',
  pet_username VARCHAR(100) DEFAULT '',
  pet_etc1 VARCHAR(100) DEFAULT '',
  pet_etc2 VARCHAR(100) DEFAULT '',
  pet_etc3 VARCHAR(100) DEFAULT '',
  pet_etc4 VARCHAR(100) DEFAULT '',
  pet_etc5 VARCHAR(100) DEFAULT ''
);

-- isolation/restraint record
CREATE TABLE IF NOT EXISTS `restraint` (
  rr_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  rr_chart VARCHAR(100) DEFAULT '',
  rr_suname VARCHAR(100) DEFAULT '',
  rr_sex VARCHAR(100) DEFAULT '',
  rr_age VARCHAR(100) DEFAULT '',
  rr_weibgu VARCHAR(100) DEFAULT '',
  rr_yuhyung VARCHAR(100) DEFAULT '',
  rr_jinchal VARCHAR(100) DEFAULT '',
  rr_ibymd VARCHAR(100) DEFAULT '',
  rr_ymd VARCHAR(100) DEFAULT '',
  rr_time VARCHAR(100) DEFAULT '',
  rr_efymd VARCHAR(100) DEFAULT '',
  rr_eftime VARCHAR(100) DEFAULT '',
  rr_efindicator VARCHAR(100) DEFAULT '',
  rr_efperformer VARCHAR(100) DEFAULT '',
  rr_efparticipant1 VARCHAR(100) DEFAULT '',
  rr_efparticipant2 VARCHAR(100) DEFAULT '',
  rr_efisign MEDIUMBLOB DEFAULT '',
  rr_efpsign MEDIUMBLOB DEFAULT '',
  rr_efppsign1 MEDIUMBLOB DEFAULT '',
  rr_efppsign2 MEDIUMBLOB DEFAULT '',
  rr_releaseymd VARCHAR(100) DEFAULT '',
  rr_releasetime VARCHAR(100) DEFAULT '',
  rr_rlindicator VARCHAR(100) DEFAULT '',
  rr_rlperformer VARCHAR(100) DEFAULT '',
  rr_rlparticipant1 VARCHAR(100) DEFAULT '',
  rr_rlparticipant2 VARCHAR(100) DEFAULT '',
  rr_rlisign MEDIUMBLOB DEFAULT '',
  rr_rlpsign MEDIUMBLOB DEFAULT '',
  rr_rlppsign1 MEDIUMBLOB DEFAULT '',
  rr_rlppsign2 MEDIUMBLOB DEFAULT '',
  rr_extension VARCHAR(100) DEFAULT '',
  rr_diagnosis TEXT DEFAULT '',
  rr_field1 VARCHAR(100) DEFAULT '',
  rr_field2 VARCHAR(100) DEFAULT '',
  rr_field3 VARCHAR(100) DEFAULT '',
  rr_field4 VARCHAR(100) DEFAULT '',
  rr_field5 VARCHAR(100) DEFAULT '',
  rr_field6 VARCHAR(100) DEFAULT '',
  rr_field7 VARCHAR(100) DEFAULT '',
  rr_field8 VARCHAR(100) DEFAULT '',
  rr_field9 VARCHAR(100) DEFAULT '',
  rr_field10 VARCHAR(100) DEFAULT '',
  rr_field11 VARCHAR(100) DEFAULT '',
  rr_field12 VARCHAR(100) DEFAULT '',
  rr_field13 VARCHAR(100) DEFAULT '',
  rr_field14 VARCHAR(100) DEFAULT '',
  rr_field15 TEXT DEFAULT '',
  rr_field16 TEXT DEFAULT '',
  rr_field17 VARCHAR(100) DEFAULT '',
  rr_field18 VARCHAR(100) DEFAULT '',
  rr_dc VARCHAR(100) DEFAULT '',
  rr_dcuser VARCHAR(100) DEFAULT '',
  rr_dcdate VARCHAR(100) DEFAULT '',
  rr_etc1 VARCHAR(100) DEFAULT '',
  rr_etc2 VARCHAR(100) DEFAULT '',
  rr_etc3 VARCHAR(100) DEFAULT '',
  rr_etc4 VARCHAR(100) DEFAULT '',
  rr_etc5 VARCHAR(100) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS `restraintmonitoring` (
  rrm_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  rrm_rrauto INT DEFAULT 0,
  rrm_chart VARCHAR(100) DEFAULT '',
  rrm_sex VARCHAR(100) DEFAULT '',
  rrm_age VARCHAR(100) DEFAULT '',
  rrm_weibgu VARCHAR(100) DEFAULT '',
  rrm_yuhyung VARCHAR(100) DEFAULT '',
  rrm_jinchal VARCHAR(100) DEFAULT '',
  rrm_ibymd VARCHAR(100) DEFAULT '',
  rrm_ymd VARCHAR(100) DEFAULT '',
  rrm_time VARCHAR(100) DEFAULT '',
  rrm_wrtime VARCHAR(100) DEFAULT '',
  rrm_sayu TEXT DEFAULT '',
  rrm_writer VARCHAR(100) DEFAULT '',
  rrm_writersign MEDIUMBLOB DEFAULT '',
  rrm_dc VARCHAR(100) DEFAULT '',
  rrm_dcuser VARCHAR(100) DEFAULT '',
  rrm_dcdate VARCHAR(100) DEFAULT '',
  rrm_etc1 VARCHAR(100) DEFAULT '',
  rrm_etc2 VARCHAR(100) DEFAULT '',
  rrm_etc3 VARCHAR(100) DEFAULT '',
  rrm_etc4 VARCHAR(100) DEFAULT '',
  rrm_etc5 VARCHAR(100) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS `restraintmsayu` (
  rrms_code VARCHAR(10) NOT NULL PRIMARY KEY,
  rrms_sayu TEXT
);

CREATE TABLE IF NOT EXISTS `tablechecklog` (
  kcl_version VARCHAR(50) NOT NULL PRIMARY KEY
);

-- nursing notes
CREATE TABLE IF NOT EXISTS `ns` (
  ns_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ns_saup VARCHAR(100) DEFAULT '',
  ns_chart VARCHAR(100) DEFAULT '',
  ns_ibymd VARCHAR(100) DEFAULT '',
  ns_ymd VARCHAR(100) DEFAULT '',
  ns_dup INT DEFAULT 0,
  ns_time VARCHAR(100) DEFAULT '',
  ns_teymd VARCHAR(100) DEFAULT '',
  ns_yuhyung VARCHAR(100) DEFAULT '',
  ns_bscode VARCHAR(100) DEFAULT '',
  ns_jinchal VARCHAR(100) DEFAULT '',
  ns_suname VARCHAR(100) DEFAULT '',
  ns_jumin VARCHAR(100) DEFAULT '',
  ns_nurse VARCHAR(100) DEFAULT '',
  ns_weymd VARCHAR(100) DEFAULT '',
  ns_neyong1 TEXT,
  ns_neyong2 TEXT,
  ns_username VARCHAR(100) DEFAULT '',
  ns_ntpsauto INT DEFAULT 0,
  ns_etc1 VARCHAR(100) DEFAULT '',
  ns_etc2 VARCHAR(100) DEFAULT '',
  ns_etc3 VARCHAR(100) DEFAULT '',
  ns_etc4 VARCHAR(100) DEFAULT '',
  ns_etc5 VARCHAR(100) DEFAULT '',
  ns_dc VARCHAR(100) DEFAULT '',
  ns_neyong1rtf TEXT,
  ns_neyong2rtf TEXT,
  ns_indate VARCHAR(100) DEFAULT '',
  ns_update VARCHAR(100) DEFAULT '',
  ns_dcdate VARCHAR(100) DEFAULT '',
  ns_upuser VARCHAR(100) DEFAULT '',
  ns_dcuser VARCHAR(100) DEFAULT '',
  ns_insign MEDIUMBLOB,
  ns_upsign MEDIUMBLOB,
  ns_dcsign MEDIUMBLOB,
  ns_incert TEXT,
  ns_upcert TEXT,
  ns_dccert TEXT,
  ns_etc6 VARCHAR(100) DEFAULT '',
  ns_etc7 VARCHAR(100) DEFAULT '',
  ns_etc8 VARCHAR(100) DEFAULT '',
  ns_etc9 VARCHAR(100) DEFAULT '',
  ns_etc10 VARCHAR(100) DEFAULT '',
  ns_shift VARCHAR(100) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS `nslogs` (
  ns_logauto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ns_logdate VARCHAR(100) DEFAULT '',
  ns_logindex VARCHAR(100) DEFAULT '',
  ns_auto INT DEFAULT 0,
  ns_saup VARCHAR(100) DEFAULT '',
  ns_chart VARCHAR(100) DEFAULT '',
  ns_ibymd VARCHAR(100) DEFAULT '',
  ns_ymd VARCHAR(100) DEFAULT '',
  ns_dup INT DEFAULT 0,
  ns_time VARCHAR(100) DEFAULT '',
  ns_teymd VARCHAR(100) DEFAULT '',
  ns_yuhyung VARCHAR(100) DEFAULT '',
  ns_bscode VARCHAR(100) DEFAULT '',
  ns_jinchal VARCHAR(100) DEFAULT '',
  ns_suname VARCHAR(100) DEFAULT '',
  ns_jumin VARCHAR(100) DEFAULT '',
  ns_nurse VARCHAR(100) DEFAULT '',
  ns_weymd VARCHAR(100) DEFAULT '',
  ns_neyong1 TEXT,
  ns_neyong2 TEXT,
  ns_username VARCHAR(100) DEFAULT '',
  ns_ntpsauto INT DEFAULT 0,
  ns_etc1 VARCHAR(100) DEFAULT '',
  ns_etc2 VARCHAR(100) DEFAULT '',
  ns_etc3 VARCHAR(100) DEFAULT '',
  ns_etc4 VARCHAR(100) DEFAULT '',
  ns_etc5 VARCHAR(100) DEFAULT '',
  ns_dc VARCHAR(100) DEFAULT '',
  ns_neyong1rtf TEXT,
  ns_neyong2rtf TEXT,
  ns_indate VARCHAR(100) DEFAULT '',
  ns_update VARCHAR(100) DEFAULT '',
  ns_dcdate VARCHAR(100) DEFAULT '',
  ns_upuser VARCHAR(100) DEFAULT '',
  ns_dcuser VARCHAR(100) DEFAULT '',
  ns_insign MEDIUMBLOB,
  ns_upsign MEDIUMBLOB,
  ns_dcsign MEDIUMBLOB,
  ns_incert TEXT,
  ns_upcert TEXT,
  ns_dccert TEXT,
  ns_etc6 VARCHAR(100) DEFAULT '',
  ns_etc7 VARCHAR(100) DEFAULT '',
  ns_etc8 VARCHAR(100) DEFAULT '',
  ns_etc9 VARCHAR(100) DEFAULT '',
  ns_etc10 VARCHAR(100) DEFAULT '',
  ns_shift VARCHAR(100) DEFAULT ''
);

-- medication/treatment execution record
CREATE TABLE IF NOT EXISTS `md` (
  md_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  md_saup VARCHAR(100) DEFAULT '',
  md_chart VARCHAR(100) DEFAULT '',
  md_ibymd VARCHAR(100) DEFAULT '',
  md_ymd VARCHAR(100) DEFAULT '',
  md_dup INT DEFAULT 0,
  md_teymd VARCHAR(100) DEFAULT '',
  md_yuhyung VARCHAR(100) DEFAULT '',
  md_bscode VARCHAR(100) DEFAULT '',
  md_jinchal VARCHAR(100) DEFAULT '',
  md_suname VARCHAR(100) DEFAULT '',
  md_jumin VARCHAR(100) DEFAULT '',
  md_nurse VARCHAR(100) DEFAULT '',
  md_weymd VARCHAR(100) DEFAULT '',
  md_ilto VARCHAR(100) DEFAULT '',
  md_haesu VARCHAR(100) DEFAULT '',
  md_hcode VARCHAR(100) DEFAULT '',
  md_mcode VARCHAR(100) DEFAULT '',
  md_yongbup VARCHAR(100) DEFAULT '',
  md_chamgo VARCHAR(100) DEFAULT '',
  md_yscode VARCHAR(100) DEFAULT '',
  md_chk1 VARCHAR(100) DEFAULT '',
  md_chk2 VARCHAR(100) DEFAULT '',
  md_chk3 VARCHAR(100) DEFAULT '',
  md_chk4 VARCHAR(100) DEFAULT '',
  md_chk5 VARCHAR(100) DEFAULT '',
  md_chk6 VARCHAR(100) DEFAULT '',
  md_user1 VARCHAR(100) DEFAULT '',
  md_user2 VARCHAR(100) DEFAULT '',
  md_user3 VARCHAR(100) DEFAULT '',
  md_user4 VARCHAR(100) DEFAULT '',
  md_user5 VARCHAR(100) DEFAULT '',
  md_user6 VARCHAR(100) DEFAULT '',
  md_time1 VARCHAR(100) DEFAULT '',
  md_time2 VARCHAR(100) DEFAULT '',
  md_time3 VARCHAR(100) DEFAULT '',
  md_time4 VARCHAR(100) DEFAULT '',
  md_time5 VARCHAR(100) DEFAULT '',
  md_time6 VARCHAR(100) DEFAULT '',
  md_username VARCHAR(100) DEFAULT '',
  md_jyauto INT DEFAULT 0,
  md_etc1 VARCHAR(100) DEFAULT '',
  md_etc2 VARCHAR(100) DEFAULT '',
  md_etc3 VARCHAR(100) DEFAULT '',
  md_etc4 VARCHAR(100) DEFAULT '',
  md_etc5 VARCHAR(100) DEFAULT '',
  md_dc VARCHAR(100) DEFAULT '',
  md_sign1 MEDIUMBLOB,
  md_sign2 MEDIUMBLOB,
  md_sign3 MEDIUMBLOB,
  md_sign4 MEDIUMBLOB,
  md_sign5 MEDIUMBLOB,
  md_sign6 MEDIUMBLOB,
  md_cert1 TEXT,
  md_cert2 TEXT,
  md_cert3 TEXT,
  md_cert4 TEXT,
  md_cert5 TEXT,
  md_cert6 TEXT,
  md_etc6 VARCHAR(100) DEFAULT '',
  md_etc7 VARCHAR(100) DEFAULT '',
  md_etc8 VARCHAR(100) DEFAULT '',
  md_etc9 VARCHAR(100) DEFAULT '',
  md_etc10 VARCHAR(100) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS `emrlist` (
  el_index VARCHAR(100) DEFAULT '',
  el_code VARCHAR(100) DEFAULT '',
  el_chart VARCHAR(100) DEFAULT '',
  el_ymd VARCHAR(100) DEFAULT '',
  el_weibgu VARCHAR(100) DEFAULT '',
  el_oauto INT DEFAULT 0,
  el_dc VARCHAR(100) DEFAULT ''
);

-- admissions
CREATE TABLE IF NOT EXISTS `it` (
  it_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  it_chart VARCHAR(100) DEFAULT '',
  it_suname VARCHAR(100) DEFAULT '',
  it_ibymd VARCHAR(100) DEFAULT '',
  it_ibtime VARCHAR(100) DEFAULT '',
  it_teymd VARCHAR(100) DEFAULT '',
  it_fymd VARCHAR(100) DEFAULT '',
  it_bscode VARCHAR(100) DEFAULT '',
  it_saup VARCHAR(100) DEFAULT '',
  it_birthday VARCHAR(100) DEFAULT '',
  it_sex VARCHAR(100) DEFAULT '',
  it_gubun VARCHAR(100) DEFAULT '',
  it_group VARCHAR(100) DEFAULT '',
  it_jinchal VARCHAR(100) DEFAULT '',
  it_gongsang VARCHAR(100) DEFAULT ''
);

-- admission insurance/department periods
CREATE TABLE IF NOT EXISTS `ich` (
  ch_itauto INT DEFAULT 0,
  ch_chart VARCHAR(100) DEFAULT '',
  ch_ibymd VARCHAR(100) DEFAULT '',
  ch_startymd VARCHAR(100) DEFAULT '',
  ch_endymd VARCHAR(100) DEFAULT '',
  ch_jabo VARCHAR(100) DEFAULT '',
  ch_kwamok VARCHAR(100) DEFAULT '',
  ch_yuhyung VARCHAR(100) DEFAULT '',
  ch_saup VARCHAR(100) DEFAULT '',
  ch_dc VARCHAR(100) DEFAULT '',
  ch_etc3 VARCHAR(100) DEFAULT ''
);

-- room/doctor history
CREATE TABLE IF NOT EXISTS `bsh` (
  bsh_itauto INT DEFAULT 0,
  bsh_chart VARCHAR(100) DEFAULT '',
  bsh_ibymd VARCHAR(100) DEFAULT '',
  bsh_ymd VARCHAR(100) DEFAULT '',
  bsh_bscode VARCHAR(100) DEFAULT '',
  bsh_jinchal VARCHAR(100) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS `bs` (
  bs_dong VARCHAR(100) DEFAULT '',
  bs_sil VARCHAR(100) DEFAULT '',
  bs_symd VARCHAR(100) DEFAULT '',
  bs_eymd VARCHAR(100) DEFAULT ''
);

-- stations ('1') and wards ('0')
CREATE TABLE IF NOT EXISTS `bsbase` (
  bsb_index VARCHAR(100) DEFAULT '',
  bsb_station VARCHAR(100) DEFAULT '',
  bsb_stationname VARCHAR(100) DEFAULT '',
  bsb_upstation VARCHAR(100) DEFAULT ''
);

-- settings per business unit (SetupData: the logo)
CREATE TABLE IF NOT EXISTS `setup` (
  st_saup VARCHAR(2) NOT NULL PRIMARY KEY,
  st_logo MEDIUMBLOB
);

-- names of codes by kind (CodeMyungSeek), e.g. cb_kind '유형' = insurance type
CREATE TABLE IF NOT EXISTS `codebase` (
  cb_kind VARCHAR(20) NOT NULL,
  cb_code VARCHAR(20) NOT NULL,
  cb_myung VARCHAR(100) DEFAULT '',
  PRIMARY KEY (cb_kind, cb_code)
);

-- patient master
CREATE TABLE IF NOT EXISTS `wj` (
  wj_chart VARCHAR(50) NOT NULL PRIMARY KEY,
  wj_suname VARCHAR(100) DEFAULT '',
  wj_jumin VARCHAR(100) DEFAULT '',
  wj_birthday VARCHAR(100) DEFAULT '',
  wj_sex VARCHAR(100) DEFAULT '',
  wj_tel VARCHAR(100) DEFAULT '',
  wj_juso VARCHAR(200) DEFAULT ''
);

-- insurance history
CREATE TABLE IF NOT EXISTS `bh` (
  bh_chart VARCHAR(100) DEFAULT '',
  bh_yuhyung VARCHAR(100) DEFAULT '',
  bh_chymd VARCHAR(100) DEFAULT '',
  bh_saupkiho VARCHAR(100) DEFAULT '',
  bh_jungno VARCHAR(100) DEFAULT '',
  bh_piboname VARCHAR(100) DEFAULT '',
  bh_jongbl VARCHAR(100) DEFAULT '',
  bh_okymd VARCHAR(100) DEFAULT ''
);

-- holidays
CREATE TABLE IF NOT EXISTS `gh` (
  gh_ymd VARCHAR(100) DEFAULT '',
  gh_saup VARCHAR(100) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS `consult` (
  con_chart VARCHAR(100) DEFAULT '',
  con_ibymd VARCHAR(100) DEFAULT '',
  con_saup VARCHAR(100) DEFAULT '',
  con_ymd VARCHAR(100) DEFAULT '',
  con_endymd VARCHAR(100) DEFAULT '',
  con_end VARCHAR(100) DEFAULT '',
  con_gubun VARCHAR(100) DEFAULT '',
  con_dc VARCHAR(100) DEFAULT '',
  con_tojinchal VARCHAR(100) DEFAULT '',
  con_toyuhyung VARCHAR(100) DEFAULT '',
  con_bscode VARCHAR(100) DEFAULT '',
  con_kwamok VARCHAR(100) DEFAULT '',
  con_suname VARCHAR(100) DEFAULT '',
  con_sex VARCHAR(100) DEFAULT '',
  con_nai VARCHAR(100) DEFAULT ''
);

-- outings / overnight stays
CREATE TABLE IF NOT EXISTS `stayoverlist` (
  sol_index VARCHAR(100) DEFAULT '',
  sol_chart VARCHAR(100) DEFAULT '',
  sol_symd VARCHAR(100) DEFAULT '',
  sol_stime VARCHAR(100) DEFAULT '',
  sol_eymd VARCHAR(100) DEFAULT '',
  sol_etime VARCHAR(100) DEFAULT '',
  sol_check VARCHAR(100) DEFAULT '',
  sol_rymd VARCHAR(100) DEFAULT '',
  sol_rtime VARCHAR(100) DEFAULT '',
  sol_dc VARCHAR(100) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS `doctor` (
  doctor_code VARCHAR(100) DEFAULT '',
  doctor_myung VARCHAR(100) DEFAULT '',
  doctor_ymd VARCHAR(100) DEFAULT '',
  doctor_jungji VARCHAR(100) DEFAULT '',
  doctor_kwamok VARCHAR(100) DEFAULT '',
  doctor_sign MEDIUMBLOB
);

-- users; user_jinchal .. user_certindex fill the signed-in userRecord
CREATE TABLE IF NOT EXISTS `member` (
  user_id VARCHAR(20) NOT NULL PRIMARY KEY,
  user_name VARCHAR(100) DEFAULT '',
  user_sign MEDIUMBLOB,
  user_jungji VARCHAR(100) DEFAULT '',
  user_jinchal VARCHAR(100) DEFAULT '',
  user_bu VARCHAR(100) DEFAULT '',
  user_aselect VARCHAR(100) DEFAULT '',
  user_ainsert VARCHAR(100) DEFAULT '',
  user_adelete VARCHAR(100) DEFAULT '',
  user_aprint VARCHAR(100) DEFAULT '',
  user_certyes VARCHAR(100) DEFAULT '',
  user_certindex INT DEFAULT 0
);

-- disease codes
CREATE TABLE IF NOT EXISTS `sk` (
  sk_code VARCHAR(100) DEFAULT '',
  sk_ymd VARCHAR(100) DEFAULT '',
  sk_kormyung VARCHAR(100) DEFAULT '',
  sk_engmyung VARCHAR(100) DEFAULT '',
  sk_chcode VARCHAR(100) DEFAULT '',
  sk_kwamok VARCHAR(100) DEFAULT '',
  sk_mansung VARCHAR(100) DEFAULT '',
  sk_username VARCHAR(100) DEFAULT '',
  sk_etc1 VARCHAR(100) DEFAULT ''
);

-- physical-therapy schedule
CREATE TABLE IF NOT EXISTS `ptlist` (
  pl_auto INT DEFAULT 0,
  pl_chauto INT DEFAULT 0,
  pl_stime VARCHAR(100) DEFAULT '',
  pl_etime VARCHAR(100) DEFAULT '',
  pl_dc VARCHAR(100) DEFAULT ''
);

-- template of the monthly charges ch<yyyyMM>
CREATE TABLE IF NOT EXISTS `ch` (
  ch_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ch_gubun VARCHAR(100) DEFAULT '',
  ch_saup VARCHAR(100) DEFAULT '',
  ch_chart VARCHAR(100) DEFAULT '',
  ch_weibgu VARCHAR(100) DEFAULT '',
  ch_ymd VARCHAR(100) DEFAULT '',
  ch_yscode VARCHAR(100) DEFAULT '',
  ch_myung VARCHAR(100) DEFAULT '',
  ch_chk VARCHAR(100) DEFAULT '',
  ch_dc VARCHAR(100) DEFAULT ''
);

-- template of the EMR signature images emrsign<yyyy>
CREATE TABLE IF NOT EXISTS `emrsign` (
  es_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  es_sign MEDIUMBLOB,
  es_userid VARCHAR(100) DEFAULT '',
  es_ymd VARCHAR(100) DEFAULT '',
  es_title VARCHAR(100) DEFAULT '',
  es_indate VARCHAR(100) DEFAULT ''
);

-- fee codes (ys_ymd = valid from)
CREATE TABLE IF NOT EXISTS `ys` (
  ys_code VARCHAR(20) NOT NULL,
  ys_ymd VARCHAR(8) NOT NULL DEFAULT '',
  ys_myung VARCHAR(100) DEFAULT '',
  ys_hcode VARCHAR(100) DEFAULT '',
  ys_mcode VARCHAR(100) DEFAULT '',
  ys_ilto VARCHAR(100) DEFAULT '1',
  ys_haesu VARCHAR(100) DEFAULT '1',
  ys_yongbup VARCHAR(100) DEFAULT '',
  ys_chamgo VARCHAR(100) DEFAULT '',
  ys_dc VARCHAR(1) DEFAULT '0',
  PRIMARY KEY (ys_code, ys_ymd)
);
INSERT IGNORE INTO ys (ys_code, ys_ymd, ys_myung, ys_hcode) VALUES
  ('NN001','20000101','개인정신치료I','NN001'), ('NN002','20000101','개인정신치료II','NN002'),
  ('NN003','20000101','개인정신치료III','NN003'), ('NN004','20000101','개인정신치료IV','NN004'),
  ('NN005','20000101','개인정신치료V','NN005'), ('NN011','20000101','개인정신치료(지지요법)','NN011'),
  ('NN012','20000101','개인정신치료(심층분석요법)','NN012'), ('NN013','20000101','개인정신치료(집중요법)','NN013'),
  ('NN021','20000101','일반집단정신치료','NN021'), ('NN022','20000101','분석집단정신치료','NN022'),
  ('NN023','20000101','집단정신치료(정신치료극)','NN023'), ('NN040','20000101','작업및 오락요법','NN040'),
  ('NN062','20000101','인지행동치료-집단','NN062'), ('NN090','20000101','정신의학적재활요법','NN090'),
  ('NN100','20000101','격리및강박','NN100');

-- change log of CsLog.Save (a copy of the logged rows)
CREATE TABLE IF NOT EXISTS `cslog` (
  cl_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cl_date VARCHAR(14) DEFAULT '',
  cl_table VARCHAR(100) DEFAULT '',
  cl_kind VARCHAR(100) DEFAULT '',
  cl_userid VARCHAR(100) DEFAULT '',
  cl_where TEXT,
  cl_module VARCHAR(100) DEFAULT '',
  cl_data MEDIUMTEXT
);

-- certification requests recorded by the stand-in certificate service (stubs/ESign)
CREATE TABLE IF NOT EXISTS `certrequest` (
  cr_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cr_userid VARCHAR(100) DEFAULT '',
  cr_logkind VARCHAR(100) DEFAULT '',
  cr_reqkind VARCHAR(100) DEFAULT '',
  cr_key VARCHAR(100) DEFAULT '',
  cr_files TEXT,
  cr_indate VARCHAR(14) DEFAULT ''
);

-- template of the diagnosis history tables
CREATE TABLE IF NOT EXISTS `history` (
  dd_saup VARCHAR(100) DEFAULT '',
  dd_weibgu VARCHAR(100) DEFAULT '',
  dd_chart VARCHAR(100) DEFAULT '',
  dd_yuhyung VARCHAR(100) DEFAULT '',
  dd_jinchal VARCHAR(100) DEFAULT '',
  dd_ymd VARCHAR(100) DEFAULT '',
  dd_gubun VARCHAR(100) DEFAULT '',
  dd_dup INT DEFAULT 0,
  dd_code VARCHAR(100) DEFAULT '',
  dd_myung VARCHAR(100) DEFAULT ''
);

-- setup switches by section (clsBaseList / BaseListR), e.g. ('정신과','모니터링간호기록전송','1'), ('정신과','입력구분','2')
CREATE TABLE IF NOT EXISTS `baselist` (
  bl_section VARCHAR(50) NOT NULL,
  bl_name VARCHAR(50) NOT NULL,
  bl_value VARCHAR(100) DEFAULT '',
  PRIMARY KEY (bl_section, bl_name)
);

-- saup 02 has its own billing database; its monthly tables are made on demand from the blocks below.
CREATE DATABASE IF NOT EXISTS jinryo02 DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS jinryo01 DEFAULT CHARACTER SET utf8mb4;
USE jinryo01;

-- template of the visits jr<yyyyMM>
CREATE TABLE IF NOT EXISTS `jr` (
  jr_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  jr_saup VARCHAR(100) DEFAULT '',
  jr_weibgu VARCHAR(100) DEFAULT '',
  jr_chart VARCHAR(100) DEFAULT '',
  jr_yuhyung VARCHAR(100) DEFAULT '',
  jr_jinchal VARCHAR(100) DEFAULT '',
  jr_ymd VARCHAR(100) DEFAULT '',
  jr_dc VARCHAR(100) DEFAULT '',
  jr_chojae VARCHAR(100) DEFAULT '',
  jr_jumin VARCHAR(100) DEFAULT '',
  jr_kwamok VARCHAR(100) DEFAULT '',
  jr_suname VARCHAR(100) DEFAULT '',
  jr_sex VARCHAR(100) DEFAULT '',
  jr_birthday VARCHAR(100) DEFAULT '',
  jr_dd VARCHAR(100) DEFAULT '',
  jr_yewe VARCHAR(100) DEFAULT '',
  jr_time VARCHAR(100) DEFAULT '',
  jr_jy VARCHAR(100) DEFAULT '',
  jr_gongsang VARCHAR(100) DEFAULT '',
  jr_chong INT DEFAULT 0,
  jr_bon INT DEFAULT 0,
  jr_chung INT DEFAULT 0,
  jr_bigupyeo INT DEFAULT 0,
  jr_gyobu INT DEFAULT 0,
  jr_chongto INT DEFAULT 0,
  jr_techongto INT DEFAULT 0,
  jr_toyak INT DEFAULT 0,
  jr_gongje INT DEFAULT 0,
  jr_gigan VARCHAR(100) DEFAULT '',
  jr_chktime VARCHAR(100) DEFAULT '',
  jr_username VARCHAR(100) DEFAULT '',
  jr_enctype VARCHAR(100) DEFAULT '',
  jr_age VARCHAR(100) DEFAULT '',
  jr_saupkiho VARCHAR(100) DEFAULT '',
  jr_jungno VARCHAR(100) DEFAULT '',
  jr_piboname VARCHAR(100) DEFAULT '',
  jr_jongbl VARCHAR(100) DEFAULT '',
  jr_sisulkiho VARCHAR(100) DEFAULT '',
  jr_sjhuhyu VARCHAR(100) DEFAULT '',
  jr_sjgubun VARCHAR(100) DEFAULT '',
  jr_stat VARCHAR(100) DEFAULT '',
  jr_simsa VARCHAR(100) DEFAULT '',
  jr_gongdong VARCHAR(100) DEFAULT '',
  jr_caltext TEXT,
  jr_etc1 VARCHAR(100) DEFAULT '',
  jr_etc2 VARCHAR(100) DEFAULT '',
  jr_etc3 VARCHAR(100) DEFAULT '',
  jr_etc4 VARCHAR(100) DEFAULT '',
  jr_etc5 VARCHAR(100) DEFAULT '',
  jr_etc6 VARCHAR(100) DEFAULT '',
  jr_etc7 VARCHAR(100) DEFAULT '',
  jr_etc8 VARCHAR(100) DEFAULT '',
  jr_etc9 VARCHAR(100) DEFAULT '',
  jr_etc10 VARCHAR(100) DEFAULT '',
  jr_etc11 VARCHAR(100) DEFAULT '',
  jr_etc12 VARCHAR(100) DEFAULT '',
  jr_etc13 VARCHAR(100) DEFAULT '',
  jr_etc14 VARCHAR(100) DEFAULT '',
  jr_etc15 VARCHAR(100) DEFAULT '',
  jr_etc16 VARCHAR(100) DEFAULT '',
  jr_etc17 VARCHAR(100) DEFAULT '',
  jr_etc18 VARCHAR(100) DEFAULT '',
  jr_etc19 VARCHAR(100) DEFAULT '',
  jr_etc20 VARCHAR(100) DEFAULT '',
  jr_etc23 VARCHAR(100) DEFAULT '',
  jr_etc24 VARCHAR(100) DEFAULT '',
  jr_etc25 VARCHAR(100) DEFAULT '',
  jr_etc26 VARCHAR(100) DEFAULT '',
  jr_skcode VARCHAR(100) DEFAULT '',
  jr_skkwamok VARCHAR(100) DEFAULT '',
  jr_bohungubun VARCHAR(100) DEFAULT '',
  jr_pulv VARCHAR(100) DEFAULT '',
  jr_herbs VARCHAR(100) DEFAULT '',
  jr_rein VARCHAR(100) DEFAULT '',
  jr_vcode VARCHAR(100) DEFAULT '',
  jr_np VARCHAR(100) DEFAULT '',
  jr_disnumber VARCHAR(100) DEFAULT '',
  jr_indate VARCHAR(100) DEFAULT '',
  jr_docdate VARCHAR(100) DEFAULT '',
  jr_update VARCHAR(100) DEFAULT '',
  jr_dcdate VARCHAR(100) DEFAULT '',
  jr_docuser VARCHAR(100) DEFAULT '',
  jr_upuser VARCHAR(100) DEFAULT '',
  jr_dcuser VARCHAR(100) DEFAULT '',
  jr_incert TEXT,
  jr_doccert TEXT,
  jr_upcert TEXT,
  jr_dccert TEXT,
  jr_insign MEDIUMBLOB,
  jr_docsign MEDIUMBLOB
);

-- template of the orders jy<yyyyMM>
CREATE TABLE IF NOT EXISTS `jy` (
  jy_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  jy_saup VARCHAR(100) DEFAULT '',
  jy_weibgu VARCHAR(100) DEFAULT '',
  jy_chart VARCHAR(100) DEFAULT '',
  jy_yuhyung VARCHAR(100) DEFAULT '',
  jy_jinchal VARCHAR(100) DEFAULT '',
  jy_ymd VARCHAR(100) DEFAULT '',
  jy_dup INT DEFAULT 0,
  jy_jrauto INT DEFAULT 0,
  jy_oauto INT DEFAULT 0,
  jy_milto INT DEFAULT 0,
  jy_ordernumber VARCHAR(100) DEFAULT '',
  jy_yscode VARCHAR(100) DEFAULT '',
  jy_hcode VARCHAR(100) DEFAULT '',
  jy_mcode VARCHAR(100) DEFAULT '',
  jy_yongbup VARCHAR(100) DEFAULT '',
  jy_chamgo VARCHAR(100) DEFAULT '',
  jy_jy10 VARCHAR(100) DEFAULT '',
  jy_jy11 VARCHAR(100) DEFAULT '',
  jy_docuser VARCHAR(100) DEFAULT '',
  jy_docdate VARCHAR(100) DEFAULT '',
  jy_doccert TEXT,
  jy_docsign MEDIUMBLOB,
  jy_myung VARCHAR(100) DEFAULT '',
  jy_ilto VARCHAR(100) DEFAULT '',
  jy_haesu VARCHAR(100) DEFAULT '',
  jy_ilsu VARCHAR(100) DEFAULT '',
  jy_danga INT DEFAULT 0,
  jy_kumak INT DEFAULT 0,
  jy_dc VARCHAR(100) DEFAULT '',
  jy_dcdate VARCHAR(100) DEFAULT '',
  jy_dcuser VARCHAR(100) DEFAULT '',
  jy_username VARCHAR(100) DEFAULT '',
  jy_indate VARCHAR(100) DEFAULT '',
  jy_insign MEDIUMBLOB,
  jy_dcsign MEDIUMBLOB,
  jy_etc1 VARCHAR(100) DEFAULT '',
  jy_etc2 VARCHAR(100) DEFAULT '',
  jy_etc3 VARCHAR(100) DEFAULT '',
  jy_etc4 VARCHAR(100) DEFAULT '',
  jy_etc5 VARCHAR(100) DEFAULT ''
);

-- template of the order instructions ji<yyyyMM>
CREATE TABLE IF NOT EXISTS `ji` (
  ji_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  jy_oauto INT DEFAULT 0,
  jy_dc VARCHAR(100) DEFAULT '',
  jy_dcdate VARCHAR(100) DEFAULT '',
  jy_dcuser VARCHAR(100) DEFAULT '',
  jy_dcsign MEDIUMBLOB,
  ji_myung TEXT,
  ji_username VARCHAR(100) DEFAULT '',
  ji_indate VARCHAR(100) DEFAULT ''
);

-- template of the progress notes sy<yyyyMM>
CREATE TABLE IF NOT EXISTS `sy` (
  sy_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  sy_saup VARCHAR(100) DEFAULT '',
  sy_chart VARCHAR(100) DEFAULT '',
  sy_ymd VARCHAR(100) DEFAULT '',
  sy_jyauto INT DEFAULT 0,
  sy_gubun VARCHAR(100) DEFAULT '',
  sy_title VARCHAR(100) DEFAULT '',
  sy_neyong TEXT,
  sy_insign MEDIUMBLOB,
  sy_dc VARCHAR(100) DEFAULT '',
  sy_deletetime VARCHAR(100) DEFAULT '',
  sy_deleteuser VARCHAR(100) DEFAULT '',
  sy_username VARCHAR(100) DEFAULT '',
  sy_indate VARCHAR(100) DEFAULT '',
  sy_dcsign MEDIUMBLOB
);

-- template of the diagnoses js<yyyyMM>
CREATE TABLE IF NOT EXISTS `js` (
  js_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  js_saup VARCHAR(100) DEFAULT '',
  js_weibgu VARCHAR(100) DEFAULT '',
  js_chart VARCHAR(100) DEFAULT '',
  js_yuhyung VARCHAR(100) DEFAULT '',
  js_jinchal VARCHAR(100) DEFAULT '',
  js_ymd VARCHAR(100) DEFAULT '',
  js_skcode VARCHAR(100) DEFAULT '',
  js_etc1 VARCHAR(100) DEFAULT '',
  js_etc2 VARCHAR(100) DEFAULT '',
  js_etc3 VARCHAR(100) DEFAULT '',
  js_etc4 VARCHAR(100) DEFAULT '',
  js_etc5 VARCHAR(100) DEFAULT ''
);

-- template of jc<yyyyMM>
CREATE TABLE IF NOT EXISTS `jc` (
  jc_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  jc_saup VARCHAR(100) DEFAULT '',
  jc_chart VARCHAR(100) DEFAULT '',
  jc_ymd VARCHAR(100) DEFAULT '',
  jc_etc1 VARCHAR(100) DEFAULT ''
);
