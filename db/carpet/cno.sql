DROP TABLE IF EXISTS cno;
CREATE TABLE cno (
  cno int DEFAULT NULL,
  tqnty varchar(255) DEFAULT NULL
);
