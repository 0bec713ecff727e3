DROP TABLE IF EXISTS packingdetail;
CREATE TABLE packingdetail (
  baleno varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  size varchar(255) DEFAULT NULL,
  carpetno varchar(255) DEFAULT NULL,
  lentype varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  shape varchar(255) DEFAULT NULL,
  chgorder varchar(255) DEFAULT NULL,
  grosswt varchar(255) DEFAULT NULL,
  netwt varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL,
  orderno varchar(255) DEFAULT NULL,
  packinglistno varchar(255) DEFAULT NULL,
  tno varchar(255) DEFAULT NULL
);
