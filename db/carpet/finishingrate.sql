DROP TABLE IF EXISTS finishingrate;
CREATE TABLE finishingrate (
  fintype varchar(255) DEFAULT NULL,
  qulty varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  ratein varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL
);
