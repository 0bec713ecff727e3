DROP TABLE IF EXISTS color_code;
CREATE TABLE color_code (
  color varchar(255) DEFAULT NULL
);
