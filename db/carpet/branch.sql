DROP TABLE IF EXISTS branch;
CREATE TABLE branch (
  bid varchar(255) DEFAULT NULL,
  nam varchar(255) DEFAULT NULL
);
