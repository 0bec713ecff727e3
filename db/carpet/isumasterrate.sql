DROP TABLE IF EXISTS isumasterrate;
CREATE TABLE isumasterrate (
  id varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  weavingrate varchar(255) DEFAULT NULL,
  masterrate varchar(255) DEFAULT NULL,
  comission varchar(255) DEFAULT NULL,
  qlty varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  siz varchar(255) DEFAULT NULL
);
