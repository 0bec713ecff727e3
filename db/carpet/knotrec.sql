DROP TABLE IF EXISTS knotrec;
CREATE TABLE knotrec (
  cno varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL
);
