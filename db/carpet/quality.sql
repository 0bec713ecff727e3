DROP TABLE IF EXISTS quality;
CREATE TABLE quality (
  quality varchar(255) DEFAULT NULL,
  UNIQUE KEY quality (quality)
);
