DROP TABLE IF EXISTS company;
CREATE TABLE company (
  name varchar(255) DEFAULT NULL,
  address varchar(255) DEFAULT NULL,
  isdefault varchar(255) DEFAULT NULL
);
