-- Medic_ins.mdb: schema and master rows (an SQLite file, read and written through the DAO stand-in).
CREATE TABLE T_設定 (type INTEGER, kencd TEXT, tencd TEXT, no TEXT, eda TEXT, name TEXT, insurance INTEGER,
    hospitalization INTEGER, treatment INTEGER, request DATETIME, path TEXT, Ver DOUBLE);
CREATE TABLE T_基本 (code TEXT, recipient TEXT, name TEXT, birthday DATETIME, n_insurance INTEGER,
    n_insurance_no TEXT, n_ratio INTEGER, PublicPay1 TEXT, PublicPay2 TEXT);
CREATE TABLE T_データ (code TEXT, recipient TEXT, diagnosis DATETIME, eda INTEGER, total INTEGER, payment INTEGER,
    request DATETIME, insurance INTEGER, insurance_no TEXT, hospitalization INTEGER, ratio INTEGER, treatment INTEGER,
    PublicPay1 TEXT, PublicPay2 TEXT);
CREATE TABLE WK_データ (枝番 INTEGER, 氏名 TEXT, 保険者番号 TEXT, 合計点数 INTEGER, 自己負担支払額 INTEGER);
CREATE TABLE T_元号 (code INTEGER, name TEXT NOT NULL);
CREATE TABLE T_市町村 (code INTEGER, name TEXT NOT NULL);
CREATE TABLE T_保険種別 (code INTEGER, name TEXT NOT NULL);
CREATE TABLE T_入外区分 (code INTEGER, name TEXT NOT NULL);
CREATE TABLE T_診療科 (code INTEGER, name TEXT NOT NULL);
CREATE TABLE T_割合 (code INTEGER, name TEXT NOT NULL);
CREATE TABLE T_機関種別 (code INTEGER, name TEXT NOT NULL);

INSERT INTO T_元号 VALUES (1, '明治'), (2, '大正'), (3, '昭和'), (4, '平成'), (5, '令和');
INSERT INTO T_市町村 VALUES (6, '伊佐市'), (50, '屋久島町'), (51, '南九州市'), (52, '姶良市');
INSERT INTO T_保険種別 VALUES (1, '国保'), (2, '社保'), (3, '退職');
INSERT INTO T_入外区分 VALUES (1, '入院'), (2, '外来');
INSERT INTO T_診療科 VALUES (1, '内科'), (2, '小児科'), (3, '外科'), (4, '整形外科'), (5, '皮膚科'), (6, '眼科'),
    (7, '耳鼻咽喉科'), (8, '歯科');
INSERT INTO T_割合 VALUES (1, '1割'), (2, '2割'), (3, '3割');
INSERT INTO T_機関種別 VALUES (1, '医療機関'), (2, '施術機関');
INSERT INTO T_設定 (type, kencd) VALUES (1, '46');
