DROP TABLE IF EXISTS creditmaterial;
CREATE TABLE creditmaterial (
  id varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  dat varchar(255) DEFAULT NULL,
  material varchar(255) DEFAULT NULL,
  submaterial varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  challan varchar(255) DEFAULT NULL,
  gpno varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL
);
