DROP TABLE IF EXISTS rawstock;
CREATE TABLE rawstock (
  osno varchar(255) DEFAULT NULL,
  baleno varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  siz varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  shape varchar(255) DEFAULT NULL,
  instock int DEFAULT NULL,
  len varchar(255) DEFAULT NULL,
  rejected varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  recdat varchar(255) DEFAULT '',
  tno varchar(255) DEFAULT ''
);
