DROP TABLE IF EXISTS purchase;
CREATE TABLE purchase (
  osno varchar(255) DEFAULT NULL,
  dat varchar(255) DEFAULT NULL,
  challan varchar(255) DEFAULT NULL,
  baleno varchar(255) DEFAULT NULL,
  sid varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  siz varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL,
  len varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  weight varchar(255) DEFAULT NULL,
  tno varchar(255) DEFAULT NULL,
  yearcod varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL
);
