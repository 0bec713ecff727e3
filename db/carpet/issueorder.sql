DROP TABLE IF EXISTS issueorder;
CREATE TABLE issueorder (
  id varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  dat varchar(255) DEFAULT NULL,
  quantity double DEFAULT NULL,
  tno varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  len varchar(255) DEFAULT NULL,
  startbale varchar(255) DEFAULT NULL,
  endbale varchar(255) DEFAULT NULL,
  dd varchar(255) DEFAULT NULL,
  paymode varchar(255) DEFAULT NULL,
  mapsiz varchar(255) DEFAULT NULL,
  mapshad varchar(255) DEFAULT NULL,
  pattyshad varchar(255) DEFAULT NULL,
  pattaboli varchar(255) DEFAULT NULL
);
