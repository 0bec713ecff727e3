DROP TABLE IF EXISTS sheetdetails;
CREATE TABLE sheetdetails (
  osno varchar(255) DEFAULT NULL,
  siz varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  shape varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  isueqnty int DEFAULT NULL,
  tno int DEFAULT NULL,
  startbale varchar(255) DEFAULT NULL,
  endbale varchar(255) DEFAULT NULL,
  maxissuebale varchar(255) DEFAULT NULL,
  avgwt varchar(255) DEFAULT NULL,
  recqnty varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL
);
