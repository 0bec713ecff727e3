DROP TABLE IF EXISTS finiss;
CREATE TABLE finiss (
  dat varchar(255) DEFAULT NULL,
  gpno varchar(255) DEFAULT NULL,
  id varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  address varchar(255) DEFAULT NULL,
  qulty varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  siz varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL,
  amount varchar(255) DEFAULT NULL,
  tno varchar(255) DEFAULT NULL,
  len varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  c15 varchar(255) DEFAULT NULL,
  c16 varchar(255) DEFAULT NULL
);
