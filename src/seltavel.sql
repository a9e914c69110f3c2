-- The tables the program uses, and the rows it needs to start: the admin account, the two
-- special goods, the regions and districts, and the POS keyboard.
SET NAMES utf8mb4;

DROP TABLE IF EXISTS pos_user;
CREATE TABLE pos_user (
  ur_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ur_id VARCHAR(30) NOT NULL UNIQUE,
  ur_name VARCHAR(50) NOT NULL DEFAULT '',
  ur_pwd VARCHAR(50) NOT NULL DEFAULT '',
  ur_power VARCHAR(255) NOT NULL DEFAULT '',
  ur_quit TINYINT NOT NULL DEFAULT 0
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS myconfig;
CREATE TABLE myconfig (
  id VARCHAR(100) NOT NULL PRIMARY KEY,
  cont1 VARCHAR(255) NOT NULL DEFAULT ''
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS post_a1;
CREATE TABLE post_a1 (
  p1_sn INT NOT NULL PRIMARY KEY,
  p1_name VARCHAR(20) NOT NULL UNIQUE
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS post_a2;
CREATE TABLE post_a2 (
  p1_sn INT NOT NULL,
  p2_name VARCHAR(20) NOT NULL,
  KEY (p1_sn)
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS goods_cat_main;
CREATE TABLE goods_cat_main (
  ca_sn INT NOT NULL PRIMARY KEY,
  ca_idx INT NOT NULL DEFAULT 0,
  ca_name VARCHAR(50) NOT NULL UNIQUE,
  ca_id INT NOT NULL DEFAULT 0
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS goods_cat_2;
CREATE TABLE goods_cat_2 (
  c2_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ca_sn INT NOT NULL,
  c2_idx INT NOT NULL DEFAULT 0,
  c2_name VARCHAR(50) NOT NULL,
  c2_id INT NOT NULL DEFAULT 0,
  UNIQUE KEY (ca_sn, c2_name)
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS goods;
CREATE TABLE goods (
  gs_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  gs_id VARCHAR(30) NOT NULL UNIQUE,
  gs_bcode VARCHAR(50) NOT NULL DEFAULT '',
  gs_name VARCHAR(100) NOT NULL DEFAULT '',
  gs_price0 DOUBLE NOT NULL DEFAULT 0,
  gs_cost DOUBLE NOT NULL DEFAULT 0,
  gs_unit VARCHAR(20) NOT NULL DEFAULT '',
  gs_stock DOUBLE NOT NULL DEFAULT 0,
  gs_ps VARCHAR(255) NOT NULL DEFAULT '',
  ca_sn INT NOT NULL DEFAULT 0,
  c2_sn INT NOT NULL DEFAULT 0,
  gs_show TINYINT NOT NULL DEFAULT 1,
  gs_print_lb TINYINT NOT NULL DEFAULT 0,
  KEY (gs_bcode)
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS cust;
CREATE TABLE cust (
  ct_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ct_no VARCHAR(30) NOT NULL UNIQUE,
  ct_name VARCHAR(50) NOT NULL DEFAULT '',
  ct_tel VARCHAR(30) NOT NULL DEFAULT '',
  ct_add_a1 VARCHAR(20) NOT NULL DEFAULT '',
  ct_add_a2 VARCHAR(20) NOT NULL DEFAULT '',
  ct_add_str VARCHAR(255) NOT NULL DEFAULT '',
  ct_bdate DATE NULL
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS goods_out_main;
CREATE TABLE goods_out_main (
  om_no INT NOT NULL PRIMARY KEY,
  om_bill_sn VARCHAR(30) NOT NULL DEFAULT '',
  om_date DATETIME NULL,
  ct_sn INT NOT NULL DEFAULT 0,
  om_money DOUBLE NOT NULL DEFAULT 0,
  om_Odiscount DOUBLE NOT NULL DEFAULT 0,
  om_Sdiscount DOUBLE NOT NULL DEFAULT 0,
  om_tax DOUBLE NOT NULL DEFAULT 0,
  om_Smoney DOUBLE NOT NULL DEFAULT 0,
  om_invoice_sn VARCHAR(20) NOT NULL DEFAULT '',
  om_uno VARCHAR(20) NOT NULL DEFAULT '',
  om_ur_no INT NOT NULL DEFAULT 0,
  pos_print_rank INT NOT NULL DEFAULT 0,
  om_close TINYINT NOT NULL DEFAULT 0,
  om_close_date DATETIME NULL
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS goods_out_detail;
CREATE TABLE goods_out_detail (
  od_no INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  om_no INT NOT NULL,
  gs_sn INT NOT NULL,
  od_amt DOUBLE NOT NULL DEFAULT 0,
  od_price DOUBLE NOT NULL DEFAULT 0,
  od_discount DOUBLE NOT NULL DEFAULT 0,
  KEY (om_no),
  KEY (gs_sn)
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS inv_print;
CREATE TABLE inv_print (
  om_no INT NOT NULL,
  om_invoice_sn VARCHAR(20) NOT NULL DEFAULT '',
  om_datetime DATETIME NULL,
  ur_no INT NOT NULL DEFAULT 0
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS goods_stock;
CREATE TABLE goods_stock (
  gs_sn INT NOT NULL,
  upd_time DATETIME NULL,
  upd_ur_sn INT NOT NULL DEFAULT 0,
  old_amt DOUBLE NOT NULL DEFAULT 0,
  upd_amt DOUBLE NOT NULL DEFAULT 0,
  KEY (gs_sn)
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS pos_key_info;
CREATE TABLE pos_key_info (
  ki_class VARCHAR(10) NOT NULL,
  ki_rank INT NOT NULL,
  ki_str VARCHAR(30) NOT NULL DEFAULT '',
  PRIMARY KEY (ki_class, ki_rank)
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS temp_depreort;
CREATE TABLE temp_depreort (
  tmp_sn BIGINT NOT NULL,
  quy_date VARCHAR(8) NOT NULL DEFAULT '',
  quy_name VARCHAR(100) NOT NULL DEFAULT '',
  quy_amt DOUBLE NOT NULL DEFAULT 0,
  quy_money DOUBLE NOT NULL DEFAULT 0,
  idx INT NOT NULL DEFAULT 0,
  KEY (tmp_sn)
) DEFAULT CHARSET=utf8mb4;

DROP TABLE IF EXISTS temp_detail_reort;
CREATE TABLE temp_detail_reort (
  tmp_sn BIGINT NOT NULL,
  quy_date VARCHAR(8) NOT NULL DEFAULT '',
  quy_name VARCHAR(100) NOT NULL DEFAULT '',
  quy_id VARCHAR(30) NOT NULL DEFAULT '',
  quy_bcode VARCHAR(50) NOT NULL DEFAULT '',
  quy_amt DOUBLE NOT NULL DEFAULT 0,
  quy_money DOUBLE NOT NULL DEFAULT 0,
  ca_name VARCHAR(50) NOT NULL DEFAULT '',
  KEY (tmp_sn)
) DEFAULT CHARSET=utf8mb4;

INSERT INTO pos_user (ur_id, ur_name, ur_pwd, ur_power, ur_quit) VALUES
  ('admin', 'admin', 'admin', 'sys,memb,cust,goods,pos,allreport', 0);

-- The special goods keys' items; their names are language keys.
INSERT INTO goods (gs_sn, gs_id, gs_name, ca_sn, c2_sn, gs_show) VALUES
  (-1, 'SPC_1', 'ADD_SPC_GOOD_Y', 0, 0, 0),
  (-2, 'SPC_2', 'ADD_SPC_GOOD_N', 0, 0, 0);

INSERT INTO post_a1 (p1_sn, p1_name) VALUES
  (1, '台北市'), (2, '新北市'), (3, '基隆市'), (4, '桃園市'), (5, '新竹市'),
  (6, '新竹縣'), (7, '苗栗縣'), (8, '台中市'), (9, '彰化縣'), (10, '南投縣'),
  (11, '雲林縣'), (12, '嘉義市'), (13, '嘉義縣'), (14, '台南市'), (15, '高雄市'),
  (16, '屏東縣'), (17, '宜蘭縣'), (18, '花蓮縣'), (19, '台東縣'), (20, '澎湖縣');

INSERT INTO post_a2 (p1_sn, p2_name) VALUES
  (1, '中正區'), (1, '大安區'), (1, '信義區'),
  (2, '板橋區'), (2, '三重區'), (2, '新店區'),
  (3, '仁愛區'), (3, '信義區'), (3, '七堵區'),
  (4, '桃園區'), (4, '中壢區'), (4, '龜山區'),
  (5, '東區'), (5, '北區'), (5, '香山區'),
  (6, '竹北市'), (6, '湖口鄉'), (6, '新埔鎮'),
  (7, '苗栗市'), (7, '頭份市'), (7, '竹南鎮'),
  (8, '西屯區'), (8, '北屯區'), (8, '豐原區'),
  (9, '彰化市'), (9, '員林市'), (9, '鹿港鎮'),
  (10, '南投市'), (10, '埔里鎮'), (10, '草屯鎮'),
  (11, '斗六市'), (11, '虎尾鎮'), (11, '西螺鎮'),
  (12, '東區'), (12, '西區'),
  (13, '太保市'), (13, '朴子市'), (13, '民雄鄉'),
  (14, '東區'), (14, '永康區'), (14, '新營區'),
  (15, '苓雅區'), (15, '左營區'), (15, '鳳山區'),
  (16, '屏東市'), (16, '潮州鎮'), (16, '東港鎮'),
  (17, '宜蘭市'), (17, '羅東鎮'), (17, '蘇澳鎮'),
  (18, '花蓮市'), (18, '吉安鄉'), (18, '玉里鎮'),
  (19, '台東市'), (19, '成功鎮'), (19, '關山鎮'),
  (20, '馬公市'), (20, '湖西鄉'), (20, '白沙鄉');

-- The POS keyboard: 9 keys a row, 4 rows; ranks 4-6, 13-15, 22-24 and 31-33 are the number pad,
-- and the program places DEL (17) and EXITPOS (26) itself.
INSERT INTO pos_key_info (ki_class, ki_rank, ki_str) VALUES
  ('MAIN', 0, 'SET_MEMBER'), ('MAIN', 1, 'SET_OM_NSN'), ('MAIN', 2, 'SET_INVOICE'), ('MAIN', 3, 'CHECK_PRICE'),
  ('MAIN', 7, 'BACKSPACE'), ('MAIN', 8, 'CLEAN'),
  ('MAIN', 9, 'SHOPING_DISCOUNT'), ('MAIN', 10, 'ALL_DISCOUNT'), ('MAIN', 11, 'DISCOUNT_INPUT'), ('MAIN', 12, 'RETURN_GOODS'),
  ('MAIN', 16, 'ENTER'),
  ('MAIN', 18, 'ADD_SPC_GOOD_Y'), ('MAIN', 19, 'ADD_SPC_GOOD_N'), ('MAIN', 20, 'CHECK_ACCOUNTS'), ('MAIN', 21, 'BECOME_DOCKET'),
  ('MAIN', 25, 'DEL_DOCKET'),
  ('MAIN', 27, 'DAYCHECKOUT'), ('MAIN', 28, 'CHG_OM_RANK'),
  ('MAIN', 34, 'MONEYCHECKOUT');
