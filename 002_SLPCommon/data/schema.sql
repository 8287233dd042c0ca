-- Tables cTEAM5DB.export() reads and writes (SQLite through libsqliteodbc).
-- DSN "nortarel.mdb": dl_user and dl_machine are read. DSN cPref.T5dsn: esd_status is written.
CREATE TABLE IF NOT EXISTS dl_user (
  user_id varchar(50) PRIMARY KEY,
  user_id2 varchar(50),
  user_fn varchar(50),
  user_ln varchar(50),
  user_mi varchar(50),
  user_auto_fail varchar(4),
  dept varchar(50),
  shift varchar(50),
  group1 varchar(50),
  group2 varchar(50)
);
CREATE TABLE IF NOT EXISTS dl_machine (
  nid varchar(50) PRIMARY KEY,
  loc varchar(100)
);
CREATE TABLE IF NOT EXISTS esd_status (
  esd_iduser varchar(50),
  esd_status varchar(1),
  esd_dtexpire datetime,
  esd_dtlasttest datetime,
  esd_idtest varchar(50),
  esd_namel varchar(50),
  esd_namef varchar(50),
  esd_namem varchar(50),
  esd_dept varchar(50),
  esd_shift varchar(50),
  esd_group1 varchar(50),
  esd_group2 varchar(50),
  esd_locid varchar(50),
  esd_locname varchar(100)
);
