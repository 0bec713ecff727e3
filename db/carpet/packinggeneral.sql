DROP TABLE IF EXISTS packinggeneral;
CREATE TABLE packinggeneral (
  packinglistno varchar(255) DEFAULT NULL,
  invoiceno varchar(255) DEFAULT NULL,
  ordersheetno varchar(255) DEFAULT NULL,
  packingdate varchar(255) DEFAULT NULL,
  orderdate varchar(255) DEFAULT NULL,
  lengthtype varchar(255) DEFAULT NULL,
  fob varchar(255) DEFAULT NULL,
  euro varchar(255) DEFAULT NULL,
  createp varchar(255) DEFAULT NULL,
  currate varchar(255) DEFAULT NULL
);
