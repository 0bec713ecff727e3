DROP TABLE IF EXISTS materials;
CREATE TABLE materials (
  material varchar(255) DEFAULT NULL,
  submaterial varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  type varchar(255) DEFAULT NULL,
  code varchar(255) DEFAULT '',
  purrate varchar(255) DEFAULT '',
  dyeingrate varchar(255) DEFAULT '',
  hsn varchar(255) DEFAULT '',
  gst varchar(255) DEFAULT ''
);
