DROP TABLE IF EXISTS bindrec;
CREATE TABLE bindrec (
  cno varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL
);
