DROP TABLE IF EXISTS purchasematerial;
CREATE TABLE purchasematerial (
  dat varchar(255) DEFAULT NULL,
  chno varchar(255) DEFAULT NULL,
  name varchar(255) DEFAULT NULL,
  address varchar(255) DEFAULT NULL,
  material varchar(255) DEFAULT NULL,
  submaterial varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL,
  total varchar(255) DEFAULT NULL,
  type varchar(255) DEFAULT NULL,
  lotno varchar(255) DEFAULT NULL,
  vat varchar(255) DEFAULT NULL,
  orderno varchar(255) DEFAULT NULL,
  discount varchar(255) DEFAULT NULL,
  invoice varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  sno varchar(255) DEFAULT NULL,
  c17 varchar(255) DEFAULT NULL,
  c18 varchar(255) DEFAULT NULL
);
