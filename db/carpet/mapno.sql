DROP TABLE IF EXISTS mapno;
CREATE TABLE mapno (
  dat varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  id varchar(255) DEFAULT NULL,
  mapno varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  siz varchar(255) DEFAULT NULL
);
