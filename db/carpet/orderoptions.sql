DROP TABLE IF EXISTS orderoptions;
CREATE TABLE orderoptions (
  osno varchar(255) DEFAULT NULL,
  tno varchar(255) DEFAULT NULL,
  warp varchar(255) DEFAULT NULL,
  weft varchar(255) DEFAULT NULL,
  pht varchar(255) DEFAULT NULL,
  grswt varchar(255) DEFAULT NULL,
  prodmangr varchar(255) DEFAULT NULL,
  airno varchar(255) DEFAULT NULL
);
