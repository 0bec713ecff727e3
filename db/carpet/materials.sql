DROP TABLE IF EXISTS materials;
CREATE TABLE materials (
  material varchar(255) DEFAULT NULL,
  submaterial varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  type varchar(255) DEFAULT NULL,
  code varchar(255) DEFAULT NULL,
  purrate varchar(255) DEFAULT NULL,
  dyeingrate varchar(255) DEFAULT NULL,
  hsn varchar(255) DEFAULT NULL,
  gst varchar(255) DEFAULT NULL
);
