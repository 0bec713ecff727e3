DROP TABLE IF EXISTS shape;
CREATE TABLE shape (
  shape varchar(255) DEFAULT NULL,
  UNIQUE KEY shape (shape)
);
