DROP TABLE IF EXISTS loomvisit;
CREATE TABLE loomvisit (
  osno varchar(255) DEFAULT NULL,
  id varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  cno varchar(255) DEFAULT NULL,
  progress varchar(255) DEFAULT NULL,
  visitdate varchar(255) DEFAULT NULL,
  remarks varchar(255) DEFAULT NULL,
  visitby varchar(255) DEFAULT NULL
);
