DROP TABLE IF EXISTS dyrrawmaterial;
CREATE TABLE dyrrawmaterial (
  dyrname varchar(255) DEFAULT NULL,
  chno varchar(255) DEFAULT NULL,
  pchno varchar(255) DEFAULT NULL,
  material varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  issueqnty varchar(255) DEFAULT NULL
);
