DROP TABLE IF EXISTS materials2;
CREATE TABLE materials2 (
  material varchar(255) DEFAULT NULL,
  submaterial varchar(255) DEFAULT NULL,
  lotno varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  issueqnty varchar(255) DEFAULT NULL,
  balqnty varchar(255) DEFAULT NULL,
  deldate varchar(255) DEFAULT NULL
);
