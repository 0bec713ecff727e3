DROP TABLE IF EXISTS wasrec;
CREATE TABLE wasrec (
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
  instock varchar(255) DEFAULT NULL,
  baleno varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  len varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  cno varchar(255) DEFAULT NULL
);
