DROP TABLE IF EXISTS isudetails;
CREATE TABLE isudetails (
  id varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  ph varchar(255) DEFAULT NULL,
  wp varchar(255) DEFAULT NULL,
  wf varchar(255) DEFAULT NULL,
  knots varchar(255) DEFAULT NULL,
  others varchar(255) DEFAULT NULL
);
