DROP TABLE IF EXISTS invoice;
CREATE TABLE invoice (
  invoiceno varchar(255) DEFAULT NULL,
  noofpcs varchar(255) DEFAULT NULL,
  noofbale varchar(255) DEFAULT NULL,
  area varchar(255) DEFAULT NULL,
  amount varchar(255) DEFAULT NULL,
  byrcode varchar(255) DEFAULT NULL,
  orderno varchar(255) DEFAULT NULL,
  gwgt varchar(255) DEFAULT NULL,
  nwgt varchar(255) DEFAULT NULL,
  freight varchar(255) DEFAULT NULL,
  insurance varchar(255) DEFAULT NULL,
  discount varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  name varchar(255) DEFAULT NULL
);
