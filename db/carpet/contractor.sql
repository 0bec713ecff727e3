DROP TABLE IF EXISTS contractor;
CREATE TABLE contractor (
  cid varchar(255) DEFAULT NULL,
  nam varchar(255) DEFAULT NULL,
  street varchar(255) DEFAULT NULL,
  city varchar(255) DEFAULT NULL,
  state varchar(255) DEFAULT NULL,
  country varchar(255) DEFAULT NULL,
  pin varchar(255) DEFAULT NULL,
  mobile varchar(255) DEFAULT NULL,
  homeph varchar(255) DEFAULT NULL,
  officeph varchar(255) DEFAULT NULL,
  email varchar(255) DEFAULT NULL,
  aliasname varchar(255) DEFAULT NULL,
  imgloc varchar(255) DEFAULT NULL,
  branch varchar(255) DEFAULT NULL,
  contractor varchar(255) DEFAULT NULL,
  type varchar(255) DEFAULT NULL,
  alow varchar(255) DEFAULT NULL
);
