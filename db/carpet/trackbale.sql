DROP TABLE IF EXISTS trackbale;
CREATE TABLE trackbale (
  changed varchar(255) DEFAULT NULL,
  orignial varchar(255) DEFAULT NULL
);
