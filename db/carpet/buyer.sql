DROP TABLE IF EXISTS buyer;
CREATE TABLE buyer (
  bcode varchar(255) DEFAULT NULL,
  bname varchar(255) DEFAULT NULL,
  street varchar(255) DEFAULT NULL,
  city varchar(255) DEFAULT NULL,
  state varchar(255) DEFAULT NULL,
  country varchar(255) DEFAULT NULL,
  workphone varchar(255) DEFAULT NULL,
  homephone varchar(255) DEFAULT NULL,
  mobile varchar(255) DEFAULT NULL,
  imgloc varchar(255) DEFAULT NULL
);
