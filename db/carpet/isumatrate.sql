DROP TABLE IF EXISTS isumatrate;
CREATE TABLE isumatrate (
  id varchar(255) DEFAULT NULL,
  osno varchar(255) DEFAULT NULL,
  slipno varchar(255) DEFAULT NULL,
  material varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL
);
