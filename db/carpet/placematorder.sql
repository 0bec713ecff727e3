DROP TABLE IF EXISTS placematorder;
CREATE TABLE placematorder (
  odate varchar(255) DEFAULT NULL,
  slipno int DEFAULT NULL,
  id varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  material varchar(255) DEFAULT NULL,
  submaterial varchar(255) DEFAULT NULL,
  lotno varchar(255) DEFAULT NULL,
  qunatity varchar(255) DEFAULT NULL,
  deldate varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL,
  type varchar(255) DEFAULT NULL,
  remarks1 varchar(255) DEFAULT NULL,
  remarks2 varchar(255) DEFAULT NULL
);
