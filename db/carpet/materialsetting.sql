DROP TABLE IF EXISTS materialsetting;
CREATE TABLE materialsetting (
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  material varchar(255) DEFAULT NULL,
  submaterial varchar(255) DEFAULT NULL,
  quantity varchar(255) DEFAULT NULL,
  lentype varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  make_color varchar(255) DEFAULT NULL,
  wastage varchar(255) DEFAULT NULL
);
