DROP TABLE IF EXISTS payments;
CREATE TABLE payments (
  dat varchar(255) DEFAULT NULL,
  ddno varchar(255) DEFAULT NULL,
  bankname varchar(255) DEFAULT NULL,
  amount varchar(255) DEFAULT NULL,
  id varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  processof varchar(255) DEFAULT NULL,
  dat2 varchar(255) DEFAULT NULL
);
