DROP TABLE IF EXISTS dyngissu;
CREATE TABLE dyngissu (
  dyrname varchar(255) DEFAULT NULL,
  dat varchar(255) DEFAULT NULL,
  gpno varchar(255) DEFAULT NULL,
  item varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  address varchar(255) DEFAULT NULL,
  delvdat varchar(255) DEFAULT NULL
);
