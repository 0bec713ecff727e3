DROP TABLE IF EXISTS sizescale;
CREATE TABLE sizescale (
  msize varchar(255) DEFAULT NULL,
  fsize varchar(255) DEFAULT NULL,
  ysize varchar(255) DEFAULT NULL
);
