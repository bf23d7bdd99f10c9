-- Sample rows standing in for what the clinic's other programs keep: a business, treatment rooms,
-- settings, the code tables and a few patients. scripts/start.sh loads them into a new database only.
USE clinic;

INSERT INTO inf_saup (saup_code, saup_name, saup_fymd, saup_lymd, saup_ksetup10) VALUES
  ('01', '본원', '20000101', '', '');
INSERT INTO inf_jinchal (jinchal_code, jinchal_fymd, jinchal_lymd, jinchal_doctor, jinchal_kwamok) VALUES
  ('01', '20000101', '', '김의사', '내과'),
  ('02', '20000101', '', '이의사', '가정의학과');
INSERT INTO inf_setup (setup_key, setup_value) VALUES
  ('SanjaeYn', 'N'), ('Jaboyn', 'N'), ('Setup19', ''), ('Setup102', ''), ('Setup183', ''),
  ('Setup237', '1'), ('EncKey', 'sample-key-0001');

-- support rooms: 19 + hmcode, kt_kita = the order's bCode
INSERT INTO kt (kt_code, kt_kita, kt_myung) VALUES ('1903', '03', '임상병리'), ('1905', '05', '영상의학');
INSERT INTO jh (jh_saupkiho, jh_yuhyung) VALUES ('00000001', '06'), ('00000002', '04');

-- items: a lab item with sub-codes, an imaging item, a plain item
INSERT INTO ys (ys_code, ys_bucode, ys_danga) VALUES ('C3710', '03', 1500), ('HA471', '05', 9000), ('AA154', '01', 1200);
INSERT INTO yj (ys_code, jk_ycode, jk_kormyung) VALUES
  ('C3710', 'B1010', '일반혈액검사'), ('HA471', 'G2101', '흉부촬영'), ('AA154', 'A0010', '진찰료');
INSERT INTO kgs (gs_code, gs_dup, gs_subcode, gs_submyung) VALUES
  ('C3710', 1, 'WBC', '백혈구'), ('C3710', 2, 'RBC', '적혈구');

-- bundles: MC100 holds an item and the nested bundle MC200, which holds the imaging item
INSERT INTO mc (mc_code, mc_hmcode, mc_myung, mc_jungji) VALUES
  ('MC100', '03', '기본검진묶음', ''), ('MC200', '05', '영상묶음', '');
INSERT INTO mce (mce_code, mce_index, mce_dup, mce_yscode, mce_gupyeo) VALUES
  ('MC100', 'A', 1, 'C3710', ''), ('MC100', 'A', 2, 'MC200', 'M'), ('MC200', 'A', 1, 'HA471', '');

-- patients with their insurance
SET @k = (SELECT setup_value FROM inf_setup WHERE setup_key = 'EncKey');
INSERT INTO wj (wj_chart, wj_suname, wj_csuname, wj_jumin, wj_juso, wj_tel, wj_hptel, wj_fymd, wj_lymd, wj_enctype, wj_sex, wj_birthday) VALUES
  ('00000001', '홍길동', '홍길동', AES_ENCRYPT('8001011234567', @k), '서울시 중구 1', '02-123-4567', '010-1234-5678', '20240101', '20240101', '1', 'M', '19800101'),
  ('00000002', '김영희', '김영희', AES_ENCRYPT('9002022345678', @k), '서울시 종로구 2', '02-765-4321', '010-8765-4321', '20240101', '20240101', '1', 'F', '19900202');
INSERT INTO bh (bh_wjauto, bh_chart, bh_chymd, bh_yuhyung, bh_saupkiho, bh_piboname, bh_pibojumin, bh_enctype)
  SELECT wj_auto, wj_chart, '20240101', '06', '00000001', wj_suname, wj_jumin, '1' FROM wj;

-- this month's checkup visits for the type "1" window: a lab order with values and an imaging order
-- with a reading for 홍길동, a plain order for 김영희 (the monthly tables are made from the templates)
SET @ym = DATE_FORMAT(NOW(), '%Y%m'), @ymd = DATE_FORMAT(NOW(), '%Y%m%d');
SET @s = CONCAT('CREATE TABLE IF NOT EXISTS jinryo01.jr', @ym, ' LIKE jinryo01.tpl_jr'); PREPARE st FROM @s; EXECUTE st;
SET @s = CONCAT('CREATE TABLE IF NOT EXISTS jinryo01.jy', @ym, ' LIKE jinryo01.tpl_jy'); PREPARE st FROM @s; EXECUTE st;
SET @s = CONCAT('CREATE TABLE IF NOT EXISTS clinic.ch', @ym, ' LIKE clinic.tpl_ch'); PREPARE st FROM @s; EXECUTE st;
SET @s = CONCAT('CREATE TABLE IF NOT EXISTS clinic.la', @ym, ' LIKE clinic.tpl_la'); PREPARE st FROM @s; EXECUTE st;
SET @s = CONCAT('INSERT INTO jinryo01.jr', @ym, ' (jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_chojae, jr_time, jr_etc7) VALUES
  (1, ''01'', ''2'', ''00000001'', ''06'', ''01'', ?, ''1'', ''0930'', ''1''), (2, ''01'', ''2'', ''00000002'', ''06'', ''01'', ?, ''E'', ''1000'', '''')');
PREPARE st FROM @s; EXECUTE st USING @ymd, @ymd;
SET @s = CONCAT('INSERT INTO jinryo01.jy', @ym, ' (jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_bcode, jy_ilto, jy_haesu, jy_chongto) VALUES
  (1, 1, ''01'', ''2'', ''00000001'', ''06'', ''01'', ?, 1, ''C3710'', ''일반혈액검사'', ''03'', 1, 1, 1),
  (2, 1, ''01'', ''2'', ''00000001'', ''06'', ''01'', ?, 2, ''HA471'', ''흉부촬영'', ''05'', 1, 1, 1),
  (3, 2, ''01'', ''2'', ''00000002'', ''06'', ''01'', ?, 1, ''AA154'', ''진찰료'', ''01'', 1, 1, 1)');
PREPARE st FROM @s; EXECUTE st USING @ymd, @ymd, @ymd;
SET @s = CONCAT('INSERT INTO clinic.ch', @ym, ' (ch_auto, ch_gdauto, ch_jrauto, ch_jyauto, ch_chart, ch_ymd, ch_gubun, ch_chk, ch_yscode, ch_dup) VALUES
  (1, 1, 1, 1, ''00000001'', ?, ''03'', ''1'', ''C3710'', 1)');
PREPARE st FROM @s; EXECUTE st USING @ymd;
SET @s = CONCAT('INSERT INTO clinic.la', @ym, ' (la_key, la_gdauto, la_chauto, la_subcode, la_values, la_dup, la_chk) VALUES
  (CONCAT(''01,2,00000001,06,01,'', ?, '',03,01''), 1, 1, ''WBC'', ''6.5'', 1, ''1''), (CONCAT(''01,2,00000001,06,01,'', ?, '',03,01''), 1, 1, ''RBC'', ''4.8'', 2, ''1'')');
PREPARE st FROM @s; EXECUTE st USING @ymd, @ymd;
INSERT INTO breport (bre_jrauto, bre_jyauto, bre_chart, bre_ymd, bre_yscode, bre_result, bre_dup) VALUES (1, 2, '00000001', @ymd, 'HA471', '특이소견 없음', 1);
