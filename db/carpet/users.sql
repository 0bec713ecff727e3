DROP TABLE IF EXISTS users;
CREATE TABLE users (
  username varchar(255) DEFAULT NULL,
  password varchar(255) DEFAULT NULL,
  type varchar(255) DEFAULT NULL
);
