DROP TABLE IF EXISTS siz;
CREATE TABLE siz (
  siz varchar(255) DEFAULT NULL,
  UNIQUE KEY siz (siz)
);
