DROP TABLE IF EXISTS sizemaster;
CREATE TABLE sizemaster (
  cm varchar(255) DEFAULT NULL,
  feet varchar(255) DEFAULT NULL
);
