DROP TABLE IF EXISTS finishingtype;
CREATE TABLE finishingtype (
  finishingname varchar(255) DEFAULT NULL,
  tablename int DEFAULT NULL
);
