DROP TABLE IF EXISTS grade;
CREATE TABLE grade (
  grade varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  remark varchar(255) DEFAULT NULL
);
