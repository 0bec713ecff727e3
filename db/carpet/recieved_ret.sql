DROP TABLE IF EXISTS recieved_ret;
CREATE TABLE recieved_ret (
  id varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  baleno varchar(255) DEFAULT NULL,
  tno varchar(255) DEFAULT NULL,
  ddat varchar(255) DEFAULT NULL,
  challan varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  penalty varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  weight varchar(255) DEFAULT NULL,
  recievedsiz varchar(255) DEFAULT NULL,
  recdate varchar(255) DEFAULT NULL,
  len varchar(255) DEFAULT NULL
);
