DROP TABLE IF EXISTS color;
CREATE TABLE color (
  color varchar(255) DEFAULT NULL,
  UNIQUE KEY color (color)
);
