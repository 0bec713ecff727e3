DROP TABLE IF EXISTS ordersheet;
CREATE TABLE ordersheet (
  osno varchar(255) DEFAULT NULL,
  dat varchar(255) DEFAULT NULL,
  buyercode varchar(255) DEFAULT NULL,
  totqnty varchar(255) DEFAULT NULL,
  issueqnty varchar(255) DEFAULT NULL,
  len varchar(255) DEFAULT NULL,
  pono varchar(255) DEFAULT NULL,
  startbale varchar(255) DEFAULT NULL,
  endbale varchar(255) DEFAULT NULL,
  dd varchar(255) DEFAULT NULL,
  issuedat varchar(255) DEFAULT NULL,
  recievedat varchar(255) DEFAULT NULL,
  recqnty varchar(255) DEFAULT NULL
);
