DROP TABLE IF EXISTS sortcarpetstring;
CREATE TABLE sortcarpetstring (
  baleno varchar(255) DEFAULT NULL,
  siz varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  date varchar(255) DEFAULT NULL,
  name varchar(255) DEFAULT NULL,
  ssize varchar(255) DEFAULT NULL
);
