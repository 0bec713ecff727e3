DROP TABLE IF EXISTS dyngrec2;
CREATE TABLE dyngrec2 (
  dyrname varchar(255) DEFAULT NULL,
  gpno varchar(255) DEFAULT NULL,
  dat varchar(255) DEFAULT NULL,
  chno varchar(255) DEFAULT NULL,
  pchno varchar(255) DEFAULT NULL,
  item varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  loss varchar(255) DEFAULT NULL,
  recweight varchar(255) DEFAULT NULL,
  balweight varchar(255) DEFAULT NULL
);
