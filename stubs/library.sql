-- Tables of the stand-in for the maker's shared libraries (stubs/pelnodex), in the main database:
-- the businesses, treatment rooms and clinic-wide settings that the clinic's other programs keep,
-- and the rows the library writes (change log, treatment status, PACS cancellations).
USE clinic;

-- businesses for ComboSet_Saup and WKSREC(business).kSetup10
CREATE TABLE IF NOT EXISTS inf_saup (
  saup_code     VARCHAR(2)   NOT NULL DEFAULT '',   -- '01'..; treatment DB = JinryoDir & code
  saup_name     VARCHAR(100) NOT NULL DEFAULT '',
  saup_fymd     VARCHAR(8)   NOT NULL DEFAULT '',   -- valid from
  saup_lymd     VARCHAR(8)   NOT NULL DEFAULT '',   -- valid to ('' = open)
  saup_ksetup10 VARCHAR(1)   NOT NULL DEFAULT '',   -- 'M' = visits are also split by room
  PRIMARY KEY (saup_code)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- treatment rooms for ComboSet_Doctor and jinchalMyungSeek
CREATE TABLE IF NOT EXISTS inf_jinchal (
  jinchal_code   VARCHAR(2)   NOT NULL DEFAULT '',
  jinchal_fymd   VARCHAR(8)   NOT NULL DEFAULT '',
  jinchal_lymd   VARCHAR(8)   NOT NULL DEFAULT '',
  jinchal_doctor VARCHAR(50)  NOT NULL DEFAULT '',
  jinchal_kwamok VARCHAR(50)  NOT NULL DEFAULT '',  -- department
  PRIMARY KEY (jinchal_code, jinchal_fymd)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- clinic-wide settings read into WSREC: SanjaeYn, Jaboyn, Setup19, Setup102, Setup183, Setup237, EncKey
CREATE TABLE IF NOT EXISTS inf_setup (
  setup_key   VARCHAR(30)  NOT NULL DEFAULT '',
  setup_value VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (setup_key)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- BhData.SaveLog / WjData.SaveLog
CREATE TABLE IF NOT EXISTS savelog (
  sl_auto    INT          NOT NULL AUTO_INCREMENT,
  sl_table   VARCHAR(20)  NOT NULL DEFAULT '',
  sl_key     VARCHAR(20)  NOT NULL DEFAULT '',
  sl_kind    VARCHAR(10)  NOT NULL DEFAULT '',
  sl_user    VARCHAR(50)  NOT NULL DEFAULT '',
  sl_program VARCHAR(50)  NOT NULL DEFAULT '',
  sl_time    VARCHAR(14)  NOT NULL DEFAULT '',
  PRIMARY KEY (sl_auto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- PStatusData: a patient's treatment-completed status
CREATE TABLE IF NOT EXISTS pstatus (
  ps_chart    VARCHAR(8)   NOT NULL DEFAULT '',
  ps_complete VARCHAR(1)   NOT NULL DEFAULT '',     -- '1' = treatment completed
  ps_user     VARCHAR(50)  NOT NULL DEFAULT '',
  ps_time     VARCHAR(14)  NOT NULL DEFAULT '',
  PRIMARY KEY (ps_chart)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- FrmBangJupsu.PacsCancel (stand-in for the PACS server): the cancelled support-room rows
CREATE TABLE IF NOT EXISTS pacscancel (
  pc_auto      INT          NOT NULL AUTO_INCREMENT,
  pc_chtable   VARCHAR(20)  NOT NULL DEFAULT '',
  pc_saup      VARCHAR(2)   NOT NULL DEFAULT '',
  pc_chart     VARCHAR(8)   NOT NULL DEFAULT '',
  pc_ymd       VARCHAR(8)   NOT NULL DEFAULT '',
  pc_sebugubun VARCHAR(2)   NOT NULL DEFAULT '',
  pc_jrauto    INT          NOT NULL DEFAULT 0,
  pc_chauto    INT          NOT NULL DEFAULT 0,
  pc_time      VARCHAR(14)  NOT NULL DEFAULT '',
  PRIMARY KEY (pc_auto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
