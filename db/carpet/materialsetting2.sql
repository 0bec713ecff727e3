DROP TABLE IF EXISTS materialsetting2;
CREATE TABLE materialsetting2 (
  quality varchar(255) DEFAULT NULL,
  design varchar(255) DEFAULT NULL,
  material varchar(255) DEFAULT NULL,
  submaterial varchar(255) DEFAULT NULL,
  quantity double DEFAULT NULL,
  lentype varchar(255) DEFAULT NULL,
  color varchar(255) DEFAULT NULL,
  make_color varchar(255) DEFAULT NULL,
  wastage varchar(255) DEFAULT NULL
);
