DROP TABLE IF EXISTS finisherrate;
CREATE TABLE finisherrate (
  fid varchar(255) DEFAULT NULL,
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  rate varchar(255) DEFAULT NULL,
  ratein varchar(255) DEFAULT NULL,
  fintype varchar(255) DEFAULT NULL
);
