DROP TABLE IF EXISTS carpetno;
CREATE TABLE carpetno (
  carpetno varchar(255) DEFAULT NULL
);
