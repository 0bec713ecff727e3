DROP TABLE IF EXISTS buyerrate;
CREATE TABLE buyerrate (
  bcode varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL,
  length varchar(255) DEFAULT NULL
);
