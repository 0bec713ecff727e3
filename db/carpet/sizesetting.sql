DROP TABLE IF EXISTS sizesetting;
CREATE TABLE sizesetting (
  ms varchar(255) DEFAULT NULL,
  khap varchar(255) DEFAULT NULL,
  finishing varchar(255) DEFAULT NULL,
  finsiz varchar(255) DEFAULT NULL,
  len varchar(255) DEFAULT NULL
);
