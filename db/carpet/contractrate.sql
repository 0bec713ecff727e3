DROP TABLE IF EXISTS contractrate;
CREATE TABLE contractrate (
  cid varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL,
  ratein varchar(255) DEFAULT NULL,
  comision varchar(255) DEFAULT NULL
);
