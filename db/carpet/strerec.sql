DROP TABLE IF EXISTS strerec;
CREATE TABLE strerec (
  cno varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL
);
