DROP TABLE IF EXISTS dyngissuprog;
CREATE TABLE dyngissuprog (
  dyrname varchar(255) DEFAULT NULL,
  dat varchar(255) DEFAULT NULL,
  gpno varchar(255) DEFAULT NULL,
  item varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  quantity double DEFAULT NULL,
  address varchar(255) DEFAULT NULL,
  delvdat varchar(255) DEFAULT NULL,
  ply varchar(255) DEFAULT NULL
);
