DROP TABLE IF EXISTS netbal;
CREATE TABLE netbal (
  id varchar(255) DEFAULT NULL,
  dat varchar(255) DEFAULT NULL,
  amount varchar(255) DEFAULT NULL,
  ddno varchar(255) DEFAULT NULL,
  remark2 varchar(255) DEFAULT NULL
);
