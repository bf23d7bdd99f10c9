-- =====================================================================================
-- Schema of the dorveLix checkup interface (MariaDB 10.11, utf8mb4).
--
-- Database names (the real names are settings, not in the code):
--   exam      = "exam"                       (literal in the code; checkup vendor exchange)
--   clinic    = stands for WSREC.DBDir        (main clinic database; real name unknown)
--   jinryo01  = WSREC.JinryoDir & Saup       (treatment DB of business "01"; JinryoDir value
--               unknown, "jinryo" is the template label TableCheck uses; one DB per business,
--               the Type2 window accepts Saup 1..4, so jinryo02..04 are copies of this one)
--
-- Server settings the code needs:
--   lower_case_table_names = 1   the code names the same tables pinInf/pininf, pslInf/pslinf,
--                                prsInf/prsinf (a Windows server has this by default)
--   sql_mode without ONLY_FULL_GROUP_BY (SELECT * ... GROUP BY) and without
--                                NO_AUTO_VALUE_ON_ZERO (JrSave passes jr_auto = 0 for a new row).
--                                MariaDB's default sql_mode (STRICT_TRANS_TABLES, ...) is fine.
--
-- Monthly tables: the program creates jrYYYYMM/jyYYYYMM/syYYYYMM/jnYYYYMM (treatment DB) and
-- chYYYYMM/laYYYYMM (main DB) itself through TableCreate(); d######## tables come from the
-- "history" template.  The tpl_* tables below are the one template per prefix; a monthly
-- table is   CREATE TABLE jr202401 LIKE tpl_jr;
--
-- Conventions: text columns NOT NULL DEFAULT '' (the code filters with <> '1' / <> 'S', which
-- is never true for NULL); numbers NOT NULL DEFAULT 0 (the code reads them straight into
-- Double/Integer, which throws on DBNull); columns the code fills with an explicit NULL are
-- nullable; *_jumin holds the Encryptsql() expression result, hence VARBINARY.
-- =====================================================================================

CREATE DATABASE IF NOT EXISTS exam     CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS clinic   CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS jinryo01 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS jinryo02 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS jinryo03 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS jinryo04 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;

-- =====================================================================================
-- exam : checkup vendor exchange tables
-- =====================================================================================
USE exam;

-- patients received for a checkup (one row per accept date + exam number)
CREATE TABLE IF NOT EXISTS pininf (
  pinacpdte  VARCHAR(8)   NOT NULL DEFAULT '',   -- yyyyMMdd
  pinexmnum  BIGINT       NOT NULL DEFAULT 0,    -- exam no. (Type2: = jr_auto)
  pinocmnum  VARCHAR(20)  NOT NULL DEFAULT '',   -- clinic chart no. (8 digits once matched)
  pinpatnam  VARCHAR(50)  NOT NULL DEFAULT '',
  pinresnum  VARCHAR(20)  NOT NULL DEFAULT '',   -- resident no., may arrive with '-'
  pinzipcod  VARCHAR(10)  NOT NULL DEFAULT '',
  pindtladr  VARCHAR(255) NOT NULL DEFAULT '',
  pinphnnum  VARCHAR(20)  NOT NULL DEFAULT '',
  pinacptim  VARCHAR(14)  NOT NULL DEFAULT '',   -- time (Type2: jr_time HHmm)
  pinmdctyp  VARCHAR(2)   NOT NULL DEFAULT '',
  pinrefcmd  VARCHAR(255) NOT NULL DEFAULT '',
  pinemladr  VARCHAR(100) NOT NULL DEFAULT '',
  pinhpnnum  VARCHAR(20)  NOT NULL DEFAULT '',
  pininscod  VARCHAR(2)   NOT NULL DEFAULT '',   -- '4' -> yuhyung 04, else 06
  pinasscod  VARCHAR(20)  NOT NULL DEFAULT '',
  pininsnum  VARCHAR(20)  NOT NULL DEFAULT '',
  pinpasnam  VARCHAR(50)  NOT NULL DEFAULT '',
  pinpasres  VARCHAR(20)  NOT NULL DEFAULT '',
  pinreltyp  VARCHAR(2)   NOT NULL DEFAULT '',
  pinadpdte  VARCHAR(8)   NOT NULL DEFAULT '',
  pinexpdte  VARCHAR(8)   NOT NULL DEFAULT '',
  pinentnam  VARCHAR(100) NOT NULL DEFAULT '',
  pinupddtm  VARCHAR(14)  NOT NULL DEFAULT '',   -- yyyyMMddHHmmss
  pinuidcod  VARCHAR(50)  NOT NULL DEFAULT '',
  pinchkdte  VARCHAR(8)   NOT NULL DEFAULT '',   -- Type2 uses it as 'S' = results complete
  pintranflg VARCHAR(1)   NOT NULL DEFAULT '',   -- '', 'S', 'R'
  pintrandtm VARCHAR(14)  NOT NULL DEFAULT '',   -- yyyyMMddHHmmss
  pindelflg  VARCHAR(1)   NOT NULL DEFAULT '',   -- '', 'D', 'R'
  pinjincod  VARCHAR(2)   NOT NULL DEFAULT '',   -- treatment room code
  PRIMARY KEY (pinacpdte, pinexmnum)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ordered items per patient
CREATE TABLE IF NOT EXISTS pslinf (
  pslacpdte    VARCHAR(8)   NOT NULL DEFAULT '',
  pslexmnum    BIGINT       NOT NULL DEFAULT 0,
  pslodrnum    BIGINT       NOT NULL DEFAULT 0,  -- order no. (Type2: = jy_auto)
  pslodrcod    VARCHAR(20)  NOT NULL DEFAULT '', -- item code (= ys/mc code)
  pslodrqty    VARCHAR(20)  NOT NULL DEFAULT '', -- numeric text, CDbl() in ErJYSet
  pslodrtms    VARCHAR(20)  NOT NULL DEFAULT '', -- numeric text; '9' is special
  pslodrday    VARCHAR(20)  NOT NULL DEFAULT '', -- numeric text
  pslspcrem    VARCHAR(255) NOT NULL DEFAULT '', -- 'M' = bundle / remark
  pslchkdte    VARCHAR(8)   NOT NULL DEFAULT '',
  pslacpdtm    VARCHAR(14)  NOT NULL DEFAULT '',
  pslgumcod    VARCHAR(20)  NOT NULL DEFAULT '', -- 'M' or ''
  pslocmnum    VARCHAR(20)  NOT NULL DEFAULT '', -- chart no.
  psldelflg    VARCHAR(1)   NOT NULL DEFAULT '', -- '', 'D', 'E', 'R'
  pslocsodrnum VARCHAR(20)  NOT NULL DEFAULT '', -- Type2 uses it as 'S' = result sent
  psltranflg   VARCHAR(1)   NOT NULL DEFAULT '', -- '', 'S', 'R'
  psltrandtm   VARCHAR(14)  NOT NULL DEFAULT '',
  psltranauto  INT          NOT NULL DEFAULT 0,  -- jy_auto of the created order row
  PRIMARY KEY (pslacpdte, pslexmnum, pslodrnum)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- results sent back to the vendor
CREATE TABLE IF NOT EXISTS prsinf (
  prsacpdte    VARCHAR(8)   NOT NULL DEFAULT '',
  prsexmnum    BIGINT       NOT NULL DEFAULT 0,
  prsocmnum    VARCHAR(20)  NOT NULL DEFAULT '',
  prslabcod    VARCHAR(20)  NOT NULL DEFAULT '',
  prslabsubcod VARCHAR(20)  NOT NULL DEFAULT '',
  prsmzhmnt    TEXT         NOT NULL DEFAULT '', -- result value / reading text
  prsacpcod    VARCHAR(20)  NOT NULL DEFAULT '',
  prsacpnum    VARCHAR(20)  NOT NULL DEFAULT '',
  prsspmcod    VARCHAR(20)  NOT NULL DEFAULT '',
  prschkdte    VARCHAR(8)   NOT NULL DEFAULT '',
  prstranflg   VARCHAR(1)   NOT NULL DEFAULT '',
  prstrandtm   VARCHAR(14)  NOT NULL DEFAULT '',
  PRIMARY KEY (prsacpdte, prsexmnum, prsocmnum, prslabcod, prslabsubcod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- clinic code <-> checkup code mapping (frmExamCode)
CREATE TABLE IF NOT EXISTS codinf (
  codcodflg    VARCHAR(1)   NOT NULL DEFAULT '', -- '0' single code, '1' bundle
  codlabcod    VARCHAR(20)  NOT NULL DEFAULT '',
  codlabseq    INT          NOT NULL DEFAULT 0,
  codlabsubcod VARCHAR(20)  NOT NULL DEFAULT '',
  codelecod    VARCHAR(20)  NOT NULL DEFAULT '',
  codexmcod    VARCHAR(20)  NOT NULL DEFAULT '',
  codcodgub    VARCHAR(1)   NOT NULL DEFAULT '', -- 'M' or ''
  codnam       VARCHAR(200) NOT NULL DEFAULT '',
  codsubcodnam VARCHAR(200) NOT NULL DEFAULT '',
  PRIMARY KEY (codcodflg, codlabcod, codlabseq)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- templates from which TableCreate makes a missing exchange table
CREATE TABLE IF NOT EXISTS tpl_pininf LIKE pininf;
CREATE TABLE IF NOT EXISTS tpl_pslinf LIKE pslinf;
CREATE TABLE IF NOT EXISTS tpl_prsinf LIKE prsinf;
CREATE TABLE IF NOT EXISTS tpl_codinf LIKE codinf;

-- =====================================================================================
-- clinic (WSREC.DBDir) : main clinic database
-- =====================================================================================
USE clinic;

-- patients (charts)
CREATE TABLE IF NOT EXISTS wj (
  wj_auto     INT          NOT NULL AUTO_INCREMENT,  -- REPLACE passes NULL, id is read back
  wj_chart    VARCHAR(8)   NOT NULL DEFAULT '',      -- '00000001'; NOT unique
  wj_suname   VARCHAR(50)  NOT NULL DEFAULT '',
  wj_csuname  VARCHAR(50)  NOT NULL DEFAULT '',
  wj_jumin    VARBINARY(255) NOT NULL DEFAULT '',    -- Encryptsql(resident no.)
  wj_tel      VARCHAR(20)  NOT NULL DEFAULT '',
  wj_post     VARCHAR(10)  NOT NULL DEFAULT '',
  wj_bunji    VARCHAR(255) NOT NULL DEFAULT '',      -- written (address)
  wj_juso     VARCHAR(255) NOT NULL DEFAULT '',      -- read as the address (Type2)
  wj_hptel    VARCHAR(30)  NOT NULL DEFAULT '',
  wj_email    VARCHAR(100) NOT NULL DEFAULT '',
  wj_gongje   VARCHAR(50)  NOT NULL DEFAULT '',
  wj_fymd     VARCHAR(8)   NOT NULL DEFAULT '',
  wj_lymd     VARCHAR(8)   NOT NULL DEFAULT '',
  wj_chamgo   VARCHAR(255) NOT NULL DEFAULT '',
  wj_kwamok   VARCHAR(50)  NOT NULL DEFAULT '',
  wj_jinchal  VARCHAR(2)   NOT NULL DEFAULT '',
  wj_xray     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_ibdc     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_wedc     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_mansung  VARCHAR(50)  NOT NULL DEFAULT '',
  wj_username VARCHAR(50)  NOT NULL DEFAULT '',
  wj_hanbang  VARCHAR(50)  NOT NULL DEFAULT '',
  wj_etc1     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_etc2     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_etc3     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_um       VARCHAR(50)  NOT NULL DEFAULT '',
  wj_black    VARCHAR(50)  NOT NULL DEFAULT '',
  wj_memo     TEXT         NOT NULL DEFAULT '',
  wj_wekuk    VARCHAR(50)  NOT NULL DEFAULT '',
  wj_birthday VARCHAR(8)   NOT NULL DEFAULT '',
  wj_etc4     VARCHAR(50)  NOT NULL DEFAULT '',      -- '1' rows are left out of MAX(wj_chart)
  wj_etc5     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_etc6     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_etc7     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_etc8     VARCHAR(50)  NOT NULL DEFAULT '',
  wj_enctype  VARCHAR(10)  NOT NULL DEFAULT '',      -- WSREC.Setup237
  wj_sex      VARCHAR(1)   NOT NULL DEFAULT '',
  PRIMARY KEY (wj_auto),
  KEY ix_wj_chart (wj_chart),
  KEY ix_wj_jumin (wj_jumin)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- insurance per chart
CREATE TABLE IF NOT EXISTS bh (
  bh_auto       INT          NOT NULL AUTO_INCREMENT,  -- REPLACE passes NULL, id is read back
  bh_wjauto     INT          NOT NULL DEFAULT 0,
  bh_chart      VARCHAR(8)   NOT NULL DEFAULT '',
  bh_chymd      VARCHAR(8)   NOT NULL DEFAULT '',
  bh_yuhyung    VARCHAR(2)   NOT NULL DEFAULT '',
  bh_saupkiho   VARCHAR(20)  NOT NULL DEFAULT '',
  bh_kwange     VARCHAR(2)   NOT NULL DEFAULT '',
  bh_piboname   VARCHAR(50)  NOT NULL DEFAULT '',
  bh_pibojumin  VARBINARY(255) NOT NULL DEFAULT '',
  bh_jungno     VARCHAR(20)  NOT NULL DEFAULT '',
  bh_jongbl     VARCHAR(50)  NOT NULL DEFAULT '',
  bh_upchemyung VARCHAR(100) NOT NULL DEFAULT '',
  bh_sungkiho   VARCHAR(20)  NOT NULL DEFAULT '',
  bh_sagoymd    VARCHAR(8)   NOT NULL DEFAULT '',
  bh_okymd      VARCHAR(8)   NOT NULL DEFAULT '',
  bh_username   VARCHAR(50)  NOT NULL DEFAULT '',
  bh_enctype    VARCHAR(10)  NOT NULL DEFAULT '',
  PRIMARY KEY (bh_auto),
  KEY ix_bh_chart (bh_chart, bh_yuhyung, bh_chymd)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- insurance type -> business symbol (read only)
CREATE TABLE IF NOT EXISTS jh (
  jh_saupkiho  VARCHAR(20)  NOT NULL DEFAULT '',  -- unique: used in a scalar subquery
  jh_yuhyung   VARCHAR(2)   NOT NULL DEFAULT '',
  jh_saupmyung VARCHAR(100) NOT NULL DEFAULT '',
  PRIMARY KEY (jh_saupkiho),
  KEY ix_jh_yuhyung (jh_yuhyung)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- treatment waiting list
CREATE TABLE IF NOT EXISTS jd (
  jd_auto     INT          NOT NULL AUTO_INCREMENT,  -- inferred: REPLACE lists no key column
  jd_ymd      VARCHAR(8)   NOT NULL DEFAULT '',
  jd_time     VARCHAR(4)   NOT NULL DEFAULT '',
  jd_chart    VARCHAR(8)   NOT NULL DEFAULT '',
  jd_jinchal  VARCHAR(2)   NOT NULL DEFAULT '',
  jd_saup     VARCHAR(2)   NOT NULL DEFAULT '',
  jd_check    VARCHAR(1)   NOT NULL DEFAULT '',      -- compared <> '2'
  jd_suname   VARCHAR(50)  NOT NULL DEFAULT '',
  jd_jumin    VARBINARY(255) NOT NULL DEFAULT '',    -- written '' here
  jd_sex      VARCHAR(1)   NOT NULL DEFAULT '',
  jd_nai      VARCHAR(3)   NOT NULL DEFAULT '',
  jd_boryu    VARCHAR(1)   NOT NULL DEFAULT '',
  jd_yuhyung  VARCHAR(2)   NOT NULL DEFAULT '',
  jd_chymd    VARCHAR(8)   NOT NULL DEFAULT '',
  jd_sayu     VARCHAR(255) NOT NULL DEFAULT '',
  jd_username VARCHAR(50)  NOT NULL DEFAULT '',
  jd_er       VARCHAR(1)   NOT NULL DEFAULT '',
  jd_chojae   VARCHAR(1)   NOT NULL DEFAULT '',
  jd_gongsang VARCHAR(1)   NOT NULL DEFAULT '',
  jd_yewe     VARCHAR(1)   NOT NULL DEFAULT '',
  jd_etc1     VARCHAR(50)  NOT NULL DEFAULT '',
  jd_etc2     VARCHAR(50)  NOT NULL DEFAULT '',
  jd_etc3     VARCHAR(50)  NOT NULL DEFAULT '',
  PRIMARY KEY (jd_auto),
  KEY ix_jd (jd_ymd, jd_chart, jd_jinchal, jd_yuhyung)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- support-room (lab/imaging) codes (read only)
CREATE TABLE IF NOT EXISTS kt (
  kt_code  VARCHAR(20)  NOT NULL DEFAULT '',  -- '19' + 2-char hmcode; unique (scalar subquery)
  kt_kita  VARCHAR(20)  NOT NULL DEFAULT '',  -- LEFT(kt_kita,2) = bCode
  kt_myung VARCHAR(100) NOT NULL DEFAULT '',
  PRIMARY KEY (kt_code)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- bundle (set) codes (read only)
CREATE TABLE IF NOT EXISTS mc (
  mc_code   VARCHAR(20)  NOT NULL DEFAULT '',  -- unique (scalar subquery)
  mc_hmcode VARCHAR(2)   NOT NULL DEFAULT '',  -- only 2 chars are used
  mc_myung  VARCHAR(200) NOT NULL DEFAULT '',
  mc_jungji VARCHAR(8)   NOT NULL DEFAULT '',  -- '' = active, else stop date yyyyMMdd
  PRIMARY KEY (mc_code)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- bundle contents (read only)
CREATE TABLE IF NOT EXISTS mce (
  mce_code   VARCHAR(20) NOT NULL DEFAULT '',
  mce_index  VARCHAR(1)  NOT NULL DEFAULT '',  -- 'A' contents, 'C' excluded; compared <> 'C'
  mce_dup    INT         NOT NULL DEFAULT 0,
  mce_yscode VARCHAR(20) NOT NULL DEFAULT '',
  mce_gupyeo VARCHAR(1)  NOT NULL DEFAULT '',  -- 'M' = nested bundle
  KEY ix_mce (mce_code, mce_index, mce_dup)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- item codes and their EDI code / name (read only)
CREATE TABLE IF NOT EXISTS ys (
  ys_code   VARCHAR(20) NOT NULL DEFAULT '',
  ys_bucode VARCHAR(2)  NOT NULL DEFAULT '',   -- '03' lab, '05' imaging, ...
  ys_hcode  VARCHAR(2)  NOT NULL DEFAULT '',   -- read by YsCheck for an order's item
  ys_mcode  VARCHAR(2)  NOT NULL DEFAULT '',
  ys_danga  DOUBLE      NOT NULL DEFAULT 0,
  ys_ilto   VARCHAR(10) NOT NULL DEFAULT '1',
  ys_yakgu  VARCHAR(2)  NOT NULL DEFAULT '0',
  ys_jungji VARCHAR(8)  NOT NULL DEFAULT '',   -- '' = in use, else stop date yyyyMMdd
  PRIMARY KEY (ys_code)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS yj (
  ys_code     VARCHAR(20)  NOT NULL DEFAULT '',  -- several rows per code allowed (first used)
  jk_ycode    VARCHAR(20)  NOT NULL DEFAULT '',
  jk_kormyung VARCHAR(200) NOT NULL DEFAULT '',
  KEY ix_yj (ys_code)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- lab sub-codes (read only)
CREATE TABLE IF NOT EXISTS kgs (
  gs_code     VARCHAR(20)  NOT NULL DEFAULT '',
  gs_dup      INT          NOT NULL DEFAULT 0,
  gs_subcode  VARCHAR(20)  NOT NULL DEFAULT '',
  gs_submyung VARCHAR(200) NOT NULL DEFAULT '',
  KEY ix_kgs (gs_code, gs_dup)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- PACS access / link numbers
CREATE TABLE IF NOT EXISTS ak (
  ak_auto         INT         NOT NULL AUTO_INCREMENT,  -- REPLACE passes NULL
  ak_jrauto       INT         NOT NULL DEFAULT 0,
  ak_jyauto       INT         NOT NULL DEFAULT 0,
  ak_accessnumber VARCHAR(13) NOT NULL DEFAULT '',      -- yyyyMMdd + 5 digits, MAX() as text
  ak_saup         VARCHAR(2)  NOT NULL DEFAULT '',
  ak_weibgu       VARCHAR(1)  NOT NULL DEFAULT '',
  ak_chart        VARCHAR(8)  NOT NULL DEFAULT '',
  ak_yuhyung      VARCHAR(2)  NOT NULL DEFAULT '',
  ak_jinchal      VARCHAR(2)  NOT NULL DEFAULT '',
  ak_ymd          VARCHAR(8)  NOT NULL DEFAULT '',
  ak_dup          INT         NOT NULL DEFAULT 0,
  ak_linknumber   VARCHAR(10) NOT NULL DEFAULT '',      -- 10 digits, MAX() as text
  ak_etc1         VARCHAR(50) NOT NULL DEFAULT '',
  ak_etc2         VARCHAR(50) NOT NULL DEFAULT '',
  ak_etc3         VARCHAR(50) NOT NULL DEFAULT '',
  ak_etc4         VARCHAR(50) NOT NULL DEFAULT '',
  ak_etc5         VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (ak_auto),
  KEY ix_ak_ymd (ak_ymd),
  KEY ix_ak_jy (ak_saup, ak_chart, ak_jyauto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- support-room reception groups, one table per category: gd01..gd05, gd09
CREATE TABLE IF NOT EXISTS gd01 (
  gd_auto        INT          NOT NULL AUTO_INCREMENT,  -- REPLACE passes NULL, id is read back
  gd_jrauto      INT          NOT NULL DEFAULT 0,
  gd_saup        VARCHAR(2)   NOT NULL DEFAULT '',
  gd_weibgu      VARCHAR(1)   NOT NULL DEFAULT '',
  gd_chart       VARCHAR(8)   NOT NULL DEFAULT '',
  gd_yuhyung     VARCHAR(2)   NOT NULL DEFAULT '',
  gd_jinchal     VARCHAR(2)   NOT NULL DEFAULT '',
  gd_ymd         VARCHAR(8)   NOT NULL DEFAULT '',
  gd_time        VARCHAR(4)   NOT NULL DEFAULT '',
  gd_gubun       VARCHAR(2)   NOT NULL DEFAULT '',
  gd_sebugubun   VARCHAR(2)   NOT NULL DEFAULT '',
  gd_chk         VARCHAR(1)   NOT NULL DEFAULT '',
  gd_jupymd      VARCHAR(8)   NOT NULL DEFAULT '',
  gd_juptime     VARCHAR(4)   NOT NULL DEFAULT '',
  gd_jupchk      VARCHAR(1)   NOT NULL DEFAULT '',
  gd_cymd        VARCHAR(8)   NOT NULL DEFAULT '',
  gd_ctime       VARCHAR(4)   NOT NULL DEFAULT '',
  gd_suname      VARCHAR(50)  NOT NULL DEFAULT '',
  gd_jumin       VARBINARY(255) NOT NULL DEFAULT '',     -- written '' here
  gd_birthday    VARCHAR(8)   NOT NULL DEFAULT '',
  gd_sex         VARCHAR(1)   NOT NULL DEFAULT '',
  gd_nai         VARCHAR(3)   NOT NULL DEFAULT '',
  gd_bscode      VARCHAR(20)  NOT NULL DEFAULT '',
  gd_erchk       VARCHAR(1)   NOT NULL DEFAULT '',
  gd_spchk       VARCHAR(1)   NOT NULL DEFAULT '',
  gd_snchk       VARCHAR(1)   NOT NULL DEFAULT '',
  gd_techk       VARCHAR(1)   NOT NULL DEFAULT '',
  gd_okchk       VARCHAR(1)   NOT NULL DEFAULT '',
  gd_chamgo      VARCHAR(255) NOT NULL DEFAULT '',
  gd_jinryochk   VARCHAR(1)   NOT NULL DEFAULT '',
  gd_username    VARCHAR(50)  NOT NULL DEFAULT '',
  gd_jusername   VARCHAR(50)  NOT NULL DEFAULT '',
  gd_cusername   VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc1        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc2        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc3        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc4        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc5        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_dc          VARCHAR(1)   NOT NULL DEFAULT '',
  gd_progress    TEXT         NOT NULL DEFAULT '',
  gd_progressrtf MEDIUMTEXT   NOT NULL DEFAULT '',
  gd_indate      VARCHAR(14)  NOT NULL DEFAULT '',
  gd_acdate      VARCHAR(14)  NOT NULL DEFAULT '',
  gd_opdate      VARCHAR(14)  NOT NULL DEFAULT '',
  gd_acuser      VARCHAR(50)  NOT NULL DEFAULT '',
  gd_opuser      VARCHAR(50)  NOT NULL DEFAULT '',
  gd_acsign      BLOB         NULL DEFAULT NULL,         -- written NULL
  gd_opsign      BLOB         NULL DEFAULT NULL,         -- written NULL
  gd_accert      VARCHAR(255) NOT NULL DEFAULT '',
  gd_opcert      VARCHAR(255) NOT NULL DEFAULT '',
  gd_etc6        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc7        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc8        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc9        VARCHAR(50)  NOT NULL DEFAULT '',
  gd_etc10       VARCHAR(50)  NOT NULL DEFAULT '',
  PRIMARY KEY (gd_auto),
  KEY ix_gd (gd_saup, gd_chart, gd_ymd, gd_gubun, gd_sebugubun)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gd02 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd03 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd04 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd05 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd09 LIKE gd01;

-- reading/report results (other categories); rows are written by other modules
CREATE TABLE IF NOT EXISTS breport (
  bre_gdauto    INT         NOT NULL DEFAULT 0,
  bre_jrauto    INT         NOT NULL DEFAULT 0,
  bre_jyauto    INT         NOT NULL DEFAULT 0,
  bre_saup      VARCHAR(2)  NOT NULL DEFAULT '',
  bre_weibgu    VARCHAR(1)  NOT NULL DEFAULT '',
  bre_chart     VARCHAR(8)  NOT NULL DEFAULT '',
  bre_yuhyung   VARCHAR(2)  NOT NULL DEFAULT '',
  bre_jinchal   VARCHAR(2)  NOT NULL DEFAULT '',
  bre_ymd       VARCHAR(8)  NOT NULL DEFAULT '',
  bre_gubun     VARCHAR(2)  NOT NULL DEFAULT '',
  bre_sebugubun VARCHAR(2)  NOT NULL DEFAULT '',
  bre_yscode    VARCHAR(20) NOT NULL DEFAULT '',
  bre_num       INT         NOT NULL DEFAULT 0,
  bre_dup       INT         NOT NULL DEFAULT 0,
  bre_result    TEXT        NOT NULL DEFAULT '',
  bre_dc        VARCHAR(1)  NOT NULL DEFAULT '',
  KEY ix_bre (bre_saup, bre_chart, bre_ymd),
  KEY ix_bre_jr (bre_jrauto, bre_jyauto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- blood conversion test output; bo_key has the la_key layout (ymd at 21..28)
CREATE TABLE IF NOT EXISTS bloodout (
  bo_key    VARCHAR(100) NOT NULL DEFAULT '',
  bo_jrauto INT          NOT NULL DEFAULT 0,
  bo_jyauto INT          NOT NULL DEFAULT 0,
  bo_yscode VARCHAR(20)  NOT NULL DEFAULT '',
  bo_dc     VARCHAR(1)   NOT NULL DEFAULT '',
  KEY ix_bo (bo_jrauto, bo_jyauto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- barcode list / barcode waiting / equipment waiting; *_key = 34-char la_key prefix
CREATE TABLE IF NOT EXISTS barlist (
  bar_key    VARCHAR(100) NOT NULL DEFAULT '',
  bar_gdauto INT          NOT NULL DEFAULT 0,
  bar_barno  VARCHAR(20)  NOT NULL DEFAULT '',
  KEY ix_bar (bar_key)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS blwait (
  bw_key    VARCHAR(100) NOT NULL DEFAULT '',
  bw_gdauto INT          NOT NULL DEFAULT 0,
  bw_barno  VARCHAR(20)  NOT NULL DEFAULT '',
  KEY ix_bw (bw_key)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS eqwait (
  ew_key     VARCHAR(100) NOT NULL DEFAULT '',
  ew_gdauto  INT          NOT NULL DEFAULT 0,
  ew_barno   VARCHAR(20)  NOT NULL DEFAULT '',
  ew_equipno INT          NOT NULL DEFAULT 0,
  KEY ix_ew (ew_key)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- template of chYYYYMM: orders sent to a support room (main DB, monthly)
CREATE TABLE IF NOT EXISTS tpl_ch (
  ch_auto         INT          NOT NULL AUTO_INCREMENT,  -- REPLACE passes NULL
  ch_gdauto       INT          NOT NULL DEFAULT 0,
  ch_jrauto       INT          NOT NULL DEFAULT 0,
  ch_jyauto       INT          NOT NULL DEFAULT 0,
  ch_saup         VARCHAR(2)   NOT NULL DEFAULT '',
  ch_weibgu       VARCHAR(1)   NOT NULL DEFAULT '',
  ch_chart        VARCHAR(8)   NOT NULL DEFAULT '',
  ch_yuhyung      VARCHAR(2)   NOT NULL DEFAULT '',
  ch_jinchal      VARCHAR(2)   NOT NULL DEFAULT '',
  ch_ymd          VARCHAR(8)   NOT NULL DEFAULT '',
  ch_gubun        VARCHAR(2)   NOT NULL DEFAULT '',
  ch_sebugubun    VARCHAR(2)   NOT NULL DEFAULT '',
  ch_jupymd       VARCHAR(8)   NOT NULL DEFAULT '',
  ch_dup1         INT          NOT NULL DEFAULT 0,
  ch_dup          INT          NOT NULL DEFAULT 0,
  ch_yscode       VARCHAR(20)  NOT NULL DEFAULT '',
  ch_chk          VARCHAR(1)   NOT NULL DEFAULT '',
  ch_myung        VARCHAR(200) NOT NULL DEFAULT '',
  ch_ilto         DOUBLE       NOT NULL DEFAULT 0,       -- written quoted ('2')
  ch_chongto      DOUBLE       NOT NULL DEFAULT 0,
  ch_haesu        DOUBLE       NOT NULL DEFAULT 0,
  ch_gumymd       VARCHAR(8)   NOT NULL DEFAULT '',
  ch_subcode      VARCHAR(20)  NOT NULL DEFAULT '',
  ch_submyung     VARCHAR(200) NOT NULL DEFAULT '',
  ch_sutakchk     VARCHAR(1)   NOT NULL DEFAULT '',
  ch_jungsang     VARCHAR(100) NOT NULL DEFAULT '',
  ch_values       TEXT         NOT NULL DEFAULT '',
  ch_mcodegubun   VARCHAR(1)   NOT NULL DEFAULT '',      -- 'J' or 'M'
  ch_savechk      VARCHAR(1)   NOT NULL DEFAULT '',
  ch_yongbup      VARCHAR(50)  NOT NULL DEFAULT '',
  ch_chamgo       VARCHAR(255) NOT NULL DEFAULT '',
  ch_username     VARCHAR(50)  NOT NULL DEFAULT '',
  ch_dc           VARCHAR(1)   NOT NULL DEFAULT '',
  ch_orderday     VARCHAR(8)   NOT NULL DEFAULT '',
  ch_orderchongto DOUBLE       NOT NULL DEFAULT 0,
  ch_oilto        DOUBLE       NOT NULL DEFAULT 0,
  ch_ohaesu       DOUBLE       NOT NULL DEFAULT 0,
  ch_ochongto     DOUBLE       NOT NULL DEFAULT 0,
  ch_oyongbup     VARCHAR(50)  NOT NULL DEFAULT '',
  ch_osutak       VARCHAR(1)   NOT NULL DEFAULT '',
  ch_progress     TEXT         NOT NULL DEFAULT '',
  ch_progressrtf  MEDIUMTEXT   NOT NULL DEFAULT '',
  ch_indate       VARCHAR(14)  NOT NULL DEFAULT '',
  ch_acdate       VARCHAR(14)  NOT NULL DEFAULT '',
  ch_opdate       VARCHAR(14)  NOT NULL DEFAULT '',
  ch_acuser       VARCHAR(50)  NOT NULL DEFAULT '',
  ch_opuser       VARCHAR(50)  NOT NULL DEFAULT '',
  ch_acsign       BLOB         NULL DEFAULT NULL,        -- written NULL
  ch_opsign       BLOB         NULL DEFAULT NULL,        -- written NULL
  ch_accert       VARCHAR(255) NOT NULL DEFAULT '',
  ch_opcert       VARCHAR(255) NOT NULL DEFAULT '',
  ch_etc1         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc2         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc3         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc4         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc5         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc6         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc7         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc8         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc9         VARCHAR(50)  NOT NULL DEFAULT '',
  ch_etc10        VARCHAR(50)  NOT NULL DEFAULT '',
  PRIMARY KEY (ch_auto),
  KEY ix_ch_jr (ch_jrauto, ch_jyauto),
  KEY ix_ch (ch_saup, ch_chart, ch_ymd, ch_gubun, ch_sebugubun)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- template of laYYYYMM: lab result lines (main DB, monthly); rows written by the lab module
-- la_key = saup(2),weibgu(1),chart(8),yuhyung(2),jinchal(2),ymd(8),gubun(2),sebugubun(2)
--          = 34 chars with 7 commas, then free text from position 35
CREATE TABLE IF NOT EXISTS tpl_la (
  la_key      VARCHAR(100) NOT NULL DEFAULT '',
  la_gdauto   INT          NOT NULL DEFAULT 0,
  la_chauto   INT          NOT NULL DEFAULT 0,
  la_jyauto   INT          NOT NULL DEFAULT 0,
  la_yscode   VARCHAR(20)  NOT NULL DEFAULT '',
  la_subcode  VARCHAR(20)  NOT NULL DEFAULT '',
  la_submyung VARCHAR(200) NOT NULL DEFAULT '',
  la_values   TEXT         NOT NULL DEFAULT '',
  la_dup      INT          NOT NULL DEFAULT 0,
  la_chk      VARCHAR(1)   NOT NULL DEFAULT '',
  la_dc       VARCHAR(1)   NOT NULL DEFAULT '',
  la_etc4     VARCHAR(50)  NOT NULL DEFAULT '',
  la_barno    VARCHAR(20)  NOT NULL DEFAULT '',
  la_equipno  INT          NOT NULL DEFAULT 0,
  KEY ix_la_key (la_key),
  KEY ix_la_jy (la_jyauto),
  KEY ix_la_gd (la_gdauto, la_chauto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- template "history" of the d######## tables ("d" + 8 digits, one per 1000 charts)
CREATE TABLE IF NOT EXISTS tpl_history (
  dd_chart   VARCHAR(8) NOT NULL DEFAULT '',
  dd_ymd     VARCHAR(8) NOT NULL DEFAULT '',
  dd_yuhyung VARCHAR(2) NOT NULL DEFAULT '',
  dd_jinchal VARCHAR(2) NOT NULL DEFAULT '',
  KEY ix_dd (dd_chart, dd_ymd)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- =====================================================================================
-- jinryo01 (WSREC.JinryoDir & Saup) : treatment database of one business
-- =====================================================================================
USE jinryo01;

-- template of jrYYYYMM: visits
CREATE TABLE IF NOT EXISTS tpl_jr (
  jr_auto      INT          NOT NULL AUTO_INCREMENT,  -- JrSave passes 0 (new) or the found id
  jr_saup      VARCHAR(2)   NOT NULL DEFAULT '',
  jr_weibgu    VARCHAR(1)   NOT NULL DEFAULT '',
  jr_chart     VARCHAR(8)   NOT NULL DEFAULT '',
  jr_yuhyung   VARCHAR(2)   NOT NULL DEFAULT '',
  jr_jinchal   VARCHAR(2)   NOT NULL DEFAULT '',
  jr_dd        VARCHAR(2)   NOT NULL DEFAULT '',
  jr_ymd       VARCHAR(8)   NOT NULL DEFAULT '',
  jr_chojae    VARCHAR(1)   NOT NULL DEFAULT '',
  jr_yewe      VARCHAR(1)   NOT NULL DEFAULT '',
  jr_time      VARCHAR(4)   NOT NULL DEFAULT '',
  jr_jy        VARCHAR(10)  NOT NULL DEFAULT '',
  jr_gongje    VARCHAR(10)  NOT NULL DEFAULT '',
  jr_gongsang  VARCHAR(10)  NOT NULL DEFAULT '',
  jr_toyak     INT          NOT NULL DEFAULT 0,      -- unquoted
  jr_chong     DOUBLE       NOT NULL DEFAULT 0,      -- unquoted amounts
  jr_bon       DOUBLE       NOT NULL DEFAULT 0,
  jr_chung     DOUBLE       NOT NULL DEFAULT 0,
  jr_bigupyeo  DOUBLE       NOT NULL DEFAULT 0,
  jr_gyobu     DOUBLE       NOT NULL DEFAULT 0,
  jr_chongto   INT          NOT NULL DEFAULT 0,      -- unquoted
  jr_gigan     INT          NOT NULL DEFAULT 0,      -- written '1'
  jr_chktime   VARCHAR(14)  NOT NULL DEFAULT '',
  jr_username  VARCHAR(50)  NOT NULL DEFAULT '',
  jr_suname    VARCHAR(50)  NOT NULL DEFAULT '',
  jr_jumin     VARBINARY(255) NOT NULL DEFAULT '',
  jr_sex       VARCHAR(1)   NOT NULL DEFAULT '',
  jr_age       INT          NOT NULL DEFAULT 0,      -- unquoted
  jr_saupkiho  VARCHAR(20)  NOT NULL DEFAULT '',
  jr_jungno    VARCHAR(20)  NOT NULL DEFAULT '',
  jr_piboname  VARCHAR(50)  NOT NULL DEFAULT '',
  jr_jongbl    VARCHAR(50)  NOT NULL DEFAULT '',
  jr_kwamok    VARCHAR(50)  NOT NULL DEFAULT '',
  jr_sisulkiho VARCHAR(20)  NOT NULL DEFAULT '',
  jr_sjhuhyu   VARCHAR(10)  NOT NULL DEFAULT '',
  jr_sjgubun   VARCHAR(10)  NOT NULL DEFAULT '',
  jr_stat      VARCHAR(10)  NOT NULL DEFAULT '',
  jr_simsa     VARCHAR(10)  NOT NULL DEFAULT '',
  jr_gongdong  VARCHAR(10)  NOT NULL DEFAULT '',
  jr_caltext   TEXT         NOT NULL DEFAULT '',
  jr_etc1      VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc2      VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc3      VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc4      VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc5      VARCHAR(50)  NOT NULL DEFAULT '',
  jr_dc        VARCHAR(1)   NOT NULL DEFAULT '',
  jr_vcode     VARCHAR(10)  NOT NULL DEFAULT '',
  jr_np        VARCHAR(10)  NOT NULL DEFAULT '',
  jr_disnumber VARCHAR(20)  NOT NULL DEFAULT '',
  jr_techongto VARCHAR(10)  NOT NULL DEFAULT '',
  jr_indate    VARCHAR(14)  NOT NULL DEFAULT '',
  jr_docdate   VARCHAR(14)  NOT NULL DEFAULT '',
  jr_update    VARCHAR(14)  NOT NULL DEFAULT '',
  jr_dcdate    VARCHAR(14)  NOT NULL DEFAULT '',
  jr_docuser   VARCHAR(50)  NOT NULL DEFAULT '',
  jr_upuser    VARCHAR(50)  NOT NULL DEFAULT '',
  jr_dcuser    VARCHAR(50)  NOT NULL DEFAULT '',
  jr_insign    BLOB         NULL DEFAULT NULL,       -- written NULL
  jr_docsign   BLOB         NULL DEFAULT NULL,
  jr_upsign    BLOB         NULL DEFAULT NULL,
  jr_dcsign    BLOB         NULL DEFAULT NULL,
  jr_incert    VARCHAR(255) NOT NULL DEFAULT '',
  jr_doccert   VARCHAR(255) NOT NULL DEFAULT '',
  jr_upcert    VARCHAR(255) NOT NULL DEFAULT '',
  jr_dccert    VARCHAR(255) NOT NULL DEFAULT '',
  jr_etc6      VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc7      VARCHAR(50)  NOT NULL DEFAULT '',     -- '1'..'4' read by Type2
  jr_etc8      VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc9      VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc10     VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc11     VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc12     VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc13     VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc14     VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc15     VARCHAR(50)  NOT NULL DEFAULT '',
  jr_etc16     VARCHAR(50)  NOT NULL DEFAULT '',     -- not in JrSave; Type2 filters <> '1'
  jr_enctype   VARCHAR(10)  NOT NULL DEFAULT '',
  jr_birthday  VARCHAR(8)   NOT NULL DEFAULT '',
  PRIMARY KEY (jr_auto),
  KEY ix_jr (jr_saup, jr_chart, jr_ymd, jr_yuhyung)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- template of jyYYYYMM: order lines
CREATE TABLE IF NOT EXISTS tpl_jy (
  jy_auto         INT          NOT NULL AUTO_INCREMENT,  -- REPLACE passes NULL, id is read back
  jy_jrauto       INT          NOT NULL DEFAULT 0,
  jy_saup         VARCHAR(2)   NOT NULL DEFAULT '',
  jy_weibgu       VARCHAR(1)   NOT NULL DEFAULT '',
  jy_chart        VARCHAR(8)   NOT NULL DEFAULT '',
  jy_yuhyung      VARCHAR(2)   NOT NULL DEFAULT '',
  jy_jinchal      VARCHAR(2)   NOT NULL DEFAULT '',
  jy_dd           VARCHAR(2)   NOT NULL DEFAULT '',
  jy_ymd          VARCHAR(8)   NOT NULL DEFAULT '',
  jy_dup          INT          NOT NULL DEFAULT 0,
  jy_mcauto       INT          NOT NULL DEFAULT 0,
  jy_yscode       VARCHAR(20)  NOT NULL DEFAULT '',
  jy_myung        VARCHAR(200) NOT NULL DEFAULT '',
  jy_gu           VARCHAR(1)   NOT NULL DEFAULT '',      -- 'M','2','9',''; compared <> 'M'
  jy_wecode       VARCHAR(20)  NOT NULL DEFAULT '',
  jy_hcode        VARCHAR(2)   NOT NULL DEFAULT '',
  jy_mcode        VARCHAR(2)   NOT NULL DEFAULT '',
  jy_danga        DOUBLE       NOT NULL DEFAULT 0,
  jy_jumsu        DOUBLE       NOT NULL DEFAULT 0,
  jy_ilto         DOUBLE       NOT NULL DEFAULT 0,
  jy_haesu        DOUBLE       NOT NULL DEFAULT 0,
  jy_chongto      DOUBLE       NOT NULL DEFAULT 0,
  jy_htoyak       DOUBLE       NOT NULL DEFAULT 0,
  jy_yongbup      VARCHAR(50)  NOT NULL DEFAULT '',
  jy_simya        VARCHAR(1)   NOT NULL DEFAULT '',
  jy_extendcode   VARCHAR(20)  NOT NULL DEFAULT '',
  jy_gyobu        DOUBLE       NOT NULL DEFAULT 0,
  jy_kumak        DOUBLE       NOT NULL DEFAULT 0,
  jy_gumymd       VARCHAR(8)   NOT NULL DEFAULT '',
  jy_changeymd    VARCHAR(8)   NOT NULL DEFAULT '',
  jy_gschk        VARCHAR(1)   NOT NULL DEFAULT '',
  jy_username     VARCHAR(50)  NOT NULL DEFAULT '',
  jy_giwang       VARCHAR(20)  NOT NULL DEFAULT '',
  jy_dpgubun      VARCHAR(2)   NOT NULL DEFAULT '',
  jy_dpcode       VARCHAR(20)  NOT NULL DEFAULT '',
  jy_sutakkiho    VARCHAR(20)  NOT NULL DEFAULT '',
  jy_send         VARCHAR(1)   NOT NULL DEFAULT '',
  jy_bcode        VARCHAR(2)   NOT NULL DEFAULT '',
  jy_jcode        VARCHAR(2)   NOT NULL DEFAULT '',
  jy_chamgo       VARCHAR(255) NOT NULL DEFAULT '',
  jy_bs           VARCHAR(10)  NOT NULL DEFAULT '',
  jy_rilto        DOUBLE       NOT NULL DEFAULT 0,
  jy_milto        DOUBLE       NOT NULL DEFAULT 0,
  jy_lilto        DOUBLE       NOT NULL DEFAULT 0,
  jy_dilto        DOUBLE       NOT NULL DEFAULT 0,
  jy_bilto        DOUBLE       NOT NULL DEFAULT 0,
  jy_ybchasu      VARCHAR(10)  NOT NULL DEFAULT '',
  jy_etc1         VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc2         VARCHAR(50)  NOT NULL DEFAULT '',      -- gets the insert time (yyyyMMddHHmmss)
  jy_etc3         VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc4         VARCHAR(50)  NOT NULL DEFAULT '',      -- '000'
  jy_etc5         VARCHAR(50)  NOT NULL DEFAULT '',
  jy_dc           VARCHAR(1)   NOT NULL DEFAULT '',
  jy_orderday     VARCHAR(8)   NOT NULL DEFAULT '',
  jy_orderchongto DOUBLE       NOT NULL DEFAULT 0,
  jy_tewonyak     VARCHAR(1)   NOT NULL DEFAULT '',
  jy_ogu          VARCHAR(1)   NOT NULL DEFAULT '',
  jy_owecode      VARCHAR(20)  NOT NULL DEFAULT '',
  jy_oilto        DOUBLE       NOT NULL DEFAULT 0,
  jy_ohaesu       DOUBLE       NOT NULL DEFAULT 0,
  jy_ochongto     DOUBLE       NOT NULL DEFAULT 0,
  jy_oyongbup     VARCHAR(50)  NOT NULL DEFAULT '',
  jy_osimya       VARCHAR(1)   NOT NULL DEFAULT '',
  jy_ogonghyu     VARCHAR(1)   NOT NULL DEFAULT '',
  jy_ostat        VARCHAR(10)  NOT NULL DEFAULT '',
  jy_ogschk       VARCHAR(1)   NOT NULL DEFAULT '',
  jy_oextendcode  VARCHAR(20)  NOT NULL DEFAULT '',
  jy_ochamgo      VARCHAR(255) NOT NULL DEFAULT '',
  jy_ogiwang      VARCHAR(20)  NOT NULL DEFAULT '',
  jy_odpgubun     VARCHAR(2)   NOT NULL DEFAULT '',
  jy_odpcode      VARCHAR(20)  NOT NULL DEFAULT '',
  jy_osend        VARCHAR(1)   NOT NULL DEFAULT '',
  jy_docdate      VARCHAR(14)  NOT NULL DEFAULT '',
  jy_dcdate       VARCHAR(14)  NOT NULL DEFAULT '',
  jy_pudate       VARCHAR(14)  NOT NULL DEFAULT '',
  jy_actdate      VARCHAR(14)  NOT NULL DEFAULT '',
  jy_docuser      VARCHAR(50)  NOT NULL DEFAULT '',
  jy_upuser       VARCHAR(50)  NOT NULL DEFAULT '',
  jy_dcuser       VARCHAR(50)  NOT NULL DEFAULT '',
  jy_puuser       VARCHAR(50)  NOT NULL DEFAULT '',
  jy_actuser      VARCHAR(50)  NOT NULL DEFAULT '',
  jy_insign       BLOB         NULL DEFAULT NULL,        -- written NULL
  jy_docsign      BLOB         NULL DEFAULT NULL,
  jy_upsign       BLOB         NULL DEFAULT NULL,
  jy_dcsign       BLOB         NULL DEFAULT NULL,
  jy_pusign       BLOB         NULL DEFAULT NULL,
  jy_actsign      BLOB         NULL DEFAULT NULL,
  jy_incert       VARCHAR(255) NOT NULL DEFAULT '',
  jy_doccert      VARCHAR(255) NOT NULL DEFAULT '',
  jy_upcert       VARCHAR(255) NOT NULL DEFAULT '',
  jy_dccert       VARCHAR(255) NOT NULL DEFAULT '',
  jy_pucert       VARCHAR(255) NOT NULL DEFAULT '',
  jy_actcert      VARCHAR(255) NOT NULL DEFAULT '',
  jy_etc6         VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc7         VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc8         VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc9         VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc10        VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc11        VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc12        VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc13        VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc14        VARCHAR(50)  NOT NULL DEFAULT '',
  jy_etc15        VARCHAR(50)  NOT NULL DEFAULT '',
  PRIMARY KEY (jy_auto),
  KEY ix_jy_jr (jy_jrauto, jy_yscode),
  KEY ix_jy (jy_saup, jy_chart, jy_ymd)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- template of syYYYYMM: order history (receipt) rows
CREATE TABLE IF NOT EXISTS tpl_sy (
  sy_auto        INT          NOT NULL AUTO_INCREMENT,  -- inferred: REPLACE lists no key column
  sy_jyauto      INT          NOT NULL DEFAULT 0,       -- several rows per jy_auto
  sy_saup        VARCHAR(2)   NOT NULL DEFAULT '',
  sy_weibgu      VARCHAR(1)   NOT NULL DEFAULT '',
  sy_chart       VARCHAR(8)   NOT NULL DEFAULT '',
  sy_yuhyung     VARCHAR(2)   NOT NULL DEFAULT '',
  sy_jinchal     VARCHAR(2)   NOT NULL DEFAULT '',
  sy_dd          VARCHAR(2)   NOT NULL DEFAULT '',
  sy_ymd         VARCHAR(8)   NOT NULL DEFAULT '',
  sy_gubun       VARCHAR(1)   NOT NULL DEFAULT '',      -- 'A'
  sy_time        VARCHAR(20)  NOT NULL DEFAULT '',      -- ServerTimeSeek()
  sy_dup         INT          NOT NULL DEFAULT 0,
  sy_yscode      VARCHAR(20)  NOT NULL DEFAULT '',
  sy_myung       VARCHAR(200) NOT NULL DEFAULT '',
  sy_gu          VARCHAR(1)   NOT NULL DEFAULT '',
  sy_wecode      VARCHAR(20)  NOT NULL DEFAULT '',
  sy_hcode       VARCHAR(2)   NOT NULL DEFAULT '',
  sy_mcode       VARCHAR(2)   NOT NULL DEFAULT '',
  sy_danga       DOUBLE       NOT NULL DEFAULT 0,
  sy_jumsu       DOUBLE       NOT NULL DEFAULT 0,
  sy_ilto        DOUBLE       NOT NULL DEFAULT 0,
  sy_haesu       DOUBLE       NOT NULL DEFAULT 0,
  sy_chongto     DOUBLE       NOT NULL DEFAULT 0,
  sy_htoyak      DOUBLE       NOT NULL DEFAULT 0,
  sy_yongbup     VARCHAR(50)  NOT NULL DEFAULT '',
  sy_simya       VARCHAR(1)   NOT NULL DEFAULT '',
  sy_extendcode  VARCHAR(20)  NOT NULL DEFAULT '',
  sy_gyobu       DOUBLE       NOT NULL DEFAULT 0,
  sy_kumak       DOUBLE       NOT NULL DEFAULT 0,
  sy_gumymd      VARCHAR(8)   NOT NULL DEFAULT '',
  sy_changeymd   VARCHAR(8)   NOT NULL DEFAULT '',
  sy_gschk       VARCHAR(1)   NOT NULL DEFAULT '',
  sy_username    VARCHAR(50)  NOT NULL DEFAULT '',
  sy_deletetime  VARCHAR(14)  NOT NULL DEFAULT '',
  sy_deleteuser  VARCHAR(50)  NOT NULL DEFAULT '',
  sy_etc1        VARCHAR(50)  NOT NULL DEFAULT '',
  sy_etc2        VARCHAR(50)  NOT NULL DEFAULT '',
  sy_etc3        VARCHAR(50)  NOT NULL DEFAULT '',
  sy_giwang      VARCHAR(20)  NOT NULL DEFAULT '',
  sy_dpgubun     VARCHAR(2)   NOT NULL DEFAULT '',
  sy_sutakgu     VARCHAR(20)  NOT NULL DEFAULT '',      -- = jy_dpcode
  sy_sutakkiho   VARCHAR(20)  NOT NULL DEFAULT '',
  sy_send        VARCHAR(1)   NOT NULL DEFAULT '',
  sy_bcode       VARCHAR(2)   NOT NULL DEFAULT '',
  sy_jcode       VARCHAR(2)   NOT NULL DEFAULT '',
  sy_chamgo      VARCHAR(255) NOT NULL DEFAULT '',
  sy_bs          VARCHAR(10)  NOT NULL DEFAULT '',
  sy_rilto       DOUBLE       NOT NULL DEFAULT 0,
  sy_milto       DOUBLE       NOT NULL DEFAULT 0,
  sy_lilto       DOUBLE       NOT NULL DEFAULT 0,
  sy_dilto       DOUBLE       NOT NULL DEFAULT 0,
  sy_bilto       DOUBLE       NOT NULL DEFAULT 0,
  sy_ybchasu     VARCHAR(10)  NOT NULL DEFAULT '',
  sy_etc4        VARCHAR(50)  NOT NULL DEFAULT '',      -- '진료실'
  sy_etc5        VARCHAR(50)  NOT NULL DEFAULT '',      -- COMNAME
  sy_dc          VARCHAR(1)   NOT NULL DEFAULT '',
  sy_ogu         VARCHAR(1)   NOT NULL DEFAULT '',
  sy_owecode     VARCHAR(20)  NOT NULL DEFAULT '',
  sy_oilto       DOUBLE       NOT NULL DEFAULT 0,
  sy_ohaesu      DOUBLE       NOT NULL DEFAULT 0,
  sy_ochongto    DOUBLE       NOT NULL DEFAULT 0,
  sy_oyongbup    VARCHAR(50)  NOT NULL DEFAULT '',
  sy_osimya      VARCHAR(1)   NOT NULL DEFAULT '',
  sy_ogonghyu    VARCHAR(1)   NOT NULL DEFAULT '',
  sy_ostat       VARCHAR(10)  NOT NULL DEFAULT '',
  sy_ogschk      VARCHAR(1)   NOT NULL DEFAULT '',
  sy_oextendcode VARCHAR(20)  NOT NULL DEFAULT '',
  sy_ochamgo     VARCHAR(255) NOT NULL DEFAULT '',
  sy_ogiwang     VARCHAR(20)  NOT NULL DEFAULT '',
  sy_odpgubun    VARCHAR(2)   NOT NULL DEFAULT '',
  sy_odpcode     VARCHAR(20)  NOT NULL DEFAULT '',
  sy_osend       VARCHAR(1)   NOT NULL DEFAULT '',
  sy_docdate     VARCHAR(14)  NOT NULL DEFAULT '',
  sy_dcdate      VARCHAR(14)  NOT NULL DEFAULT '',
  sy_docuser     VARCHAR(50)  NOT NULL DEFAULT '',
  sy_dcuser      VARCHAR(50)  NOT NULL DEFAULT '',
  sy_insign      BLOB         NULL DEFAULT NULL,        -- written NULL
  sy_docsign     BLOB         NULL DEFAULT NULL,
  sy_upsign      BLOB         NULL DEFAULT NULL,
  sy_dcsign      BLOB         NULL DEFAULT NULL,
  sy_incert      VARCHAR(255) NOT NULL DEFAULT '',
  sy_doccert     VARCHAR(255) NOT NULL DEFAULT '',
  sy_upcert      VARCHAR(255) NOT NULL DEFAULT '',
  sy_dccert      VARCHAR(255) NOT NULL DEFAULT '',
  sy_etc6        VARCHAR(50)  NOT NULL DEFAULT '',
  sy_etc7        VARCHAR(50)  NOT NULL DEFAULT '',
  sy_etc8        VARCHAR(50)  NOT NULL DEFAULT '',
  sy_etc9        VARCHAR(50)  NOT NULL DEFAULT '',
  sy_etc10       VARCHAR(50)  NOT NULL DEFAULT '',
  PRIMARY KEY (sy_auto),
  KEY ix_sy_jy (sy_jyauto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- template of jnYYYYMM: insurance snapshot per visit key
CREATE TABLE IF NOT EXISTS tpl_jn (
  jn_saup     VARCHAR(2)   NOT NULL DEFAULT '',
  jn_weibgu   VARCHAR(1)   NOT NULL DEFAULT '',
  jn_chart    VARCHAR(8)   NOT NULL DEFAULT '',
  jn_yuhyung  VARCHAR(2)   NOT NULL DEFAULT '',
  jn_jinchal  VARCHAR(2)   NOT NULL DEFAULT '',
  jn_saupkiho VARCHAR(20)  NOT NULL DEFAULT '',
  jn_suname   VARCHAR(50)  NOT NULL DEFAULT '',
  jn_jumin    VARBINARY(255) NOT NULL DEFAULT '',
  jn_jungno   VARCHAR(20)  NOT NULL DEFAULT '',
  jn_piboname VARCHAR(50)  NOT NULL DEFAULT '',
  jn_jongbl   VARCHAR(50)  NOT NULL DEFAULT '',
  jn_username VARCHAR(50)  NOT NULL DEFAULT '',
  jn_enctype  VARCHAR(10)  NOT NULL DEFAULT '',
  PRIMARY KEY (jn_saup, jn_weibgu, jn_chart, jn_yuhyung, jn_jinchal)  -- inferred from REPLACE
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- the treatment databases of businesses 02..04 have the same templates
CREATE TABLE IF NOT EXISTS jinryo02.tpl_jr LIKE jinryo01.tpl_jr;
CREATE TABLE IF NOT EXISTS jinryo02.tpl_jy LIKE jinryo01.tpl_jy;
CREATE TABLE IF NOT EXISTS jinryo02.tpl_sy LIKE jinryo01.tpl_sy;
CREATE TABLE IF NOT EXISTS jinryo02.tpl_jn LIKE jinryo01.tpl_jn;
CREATE TABLE IF NOT EXISTS jinryo03.tpl_jr LIKE jinryo01.tpl_jr;
CREATE TABLE IF NOT EXISTS jinryo03.tpl_jy LIKE jinryo01.tpl_jy;
CREATE TABLE IF NOT EXISTS jinryo03.tpl_sy LIKE jinryo01.tpl_sy;
CREATE TABLE IF NOT EXISTS jinryo03.tpl_jn LIKE jinryo01.tpl_jn;
CREATE TABLE IF NOT EXISTS jinryo04.tpl_jr LIKE jinryo01.tpl_jr;
CREATE TABLE IF NOT EXISTS jinryo04.tpl_jy LIKE jinryo01.tpl_jy;
CREATE TABLE IF NOT EXISTS jinryo04.tpl_sy LIKE jinryo01.tpl_sy;
CREATE TABLE IF NOT EXISTS jinryo04.tpl_jn LIKE jinryo01.tpl_jn;
