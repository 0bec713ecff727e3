DROP TABLE IF EXISTS bildtl;
CREATE TABLE bildtl (
  bilno varchar(255) DEFAULT NULL,
  stat varchar(255) DEFAULT NULL,
  rent varchar(255) DEFAULT NULL
);
