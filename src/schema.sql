-- Host tables that seltaNix reads but never creates (ca and cap<year> are created by the program).
-- Patients
CREATE TABLE IF NOT EXISTS wj (
  wj_chart VARCHAR(20) NOT NULL PRIMARY KEY,
  wj_suname VARCHAR(50) NOT NULL DEFAULT '',
  wj_sex VARCHAR(2) NOT NULL DEFAULT '',
  wj_birthday VARCHAR(8) NOT NULL DEFAULT ''
) DEFAULT CHARSET=utf8mb4;
-- Visits (bh_chymd yyyyMMdd, bh_yuhyung the visit's type)
CREATE TABLE IF NOT EXISTS bh (
  bh_chart VARCHAR(20) NOT NULL,
  bh_chymd VARCHAR(8) NOT NULL,
  bh_yuhyung VARCHAR(20) NOT NULL DEFAULT '',
  PRIMARY KEY (bh_chart, bh_chymd)
) DEFAULT CHARSET=utf8mb4;
-- Coded lists: screenshot kinds are bl_gubun '스크린샷_종류', bl_code the name, bl_myung the position
CREATE TABLE IF NOT EXISTS baselist (
  bl_gubun VARCHAR(50) NOT NULL,
  bl_code VARCHAR(100) NOT NULL,
  bl_myung VARCHAR(100) NOT NULL DEFAULT '',
  PRIMARY KEY (bl_gubun, bl_code)
) DEFAULT CHARSET=utf8mb4;
-- The day's optometry list
CREATE TABLE IF NOT EXISTS optometry (
  op_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  op_chart VARCHAR(20) NOT NULL,
  op_ymd VARCHAR(8) NOT NULL,
  op_yuhyung VARCHAR(20) NOT NULL DEFAULT '',
  KEY (op_ymd)
) DEFAULT CHARSET=utf8mb4;
-- Inpatients (ib_outymd '' while admitted)
CREATE TABLE IF NOT EXISTS ibwon (
  ib_chart VARCHAR(20) NOT NULL,
  ib_inymd VARCHAR(8) NOT NULL,
  ib_outymd VARCHAR(8) NOT NULL DEFAULT '',
  ib_yuhyung VARCHAR(20) NOT NULL DEFAULT '',
  PRIMARY KEY (ib_chart, ib_inymd)
) DEFAULT CHARSET=utf8mb4;
-- The clinic's name (WKSREC(wks_no).Myung1/Myung2, printed on page headers)
CREATE TABLE IF NOT EXISTS wks (
  wks_no INT NOT NULL PRIMARY KEY,
  wks_myung1 VARCHAR(100) NOT NULL DEFAULT '',
  wks_myung2 VARCHAR(100) NOT NULL DEFAULT ''
) DEFAULT CHARSET=utf8mb4;
