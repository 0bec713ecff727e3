DROP TABLE IF EXISTS osdates;
CREATE TABLE osdates (
  osno varchar(255) DEFAULT NULL,
  pono varchar(255) DEFAULT NULL,
  ostart varchar(255) DEFAULT NULL,
  ocomp varchar(255) DEFAULT NULL,
  disc varchar(255) DEFAULT NULL,
  delvry varchar(255) DEFAULT NULL,
  fret varchar(255) DEFAULT NULL
);
