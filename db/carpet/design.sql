DROP TABLE IF EXISTS design;
CREATE TABLE design (
  design varchar(255) DEFAULT NULL,
  UNIQUE KEY design (design)
);
