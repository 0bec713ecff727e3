DROP TABLE IF EXISTS finisher;
CREATE TABLE finisher (
  fid varchar(255) DEFAULT NULL,
  nam varchar(255) DEFAULT NULL,
  branch varchar(255) DEFAULT NULL,
  street varchar(255) DEFAULT NULL,
  city varchar(255) DEFAULT NULL,
  state varchar(255) DEFAULT NULL,
  country varchar(255) DEFAULT NULL,
  pin varchar(255) DEFAULT NULL,
  email varchar(255) DEFAULT NULL,
  mobile varchar(255) DEFAULT NULL
);
