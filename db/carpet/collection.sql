DROP TABLE IF EXISTS collection;
CREATE TABLE collection (
  collectionno varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  siz varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  shape varchar(255) DEFAULT NULL
);
