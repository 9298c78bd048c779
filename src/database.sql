-- RegWeighing database (MariaDB). Column order matters: the forms read SELECT * by position.
CREATE TABLE IF NOT EXISTS vazeni (
  id INT AUTO_INCREMENT PRIMARY KEY,
  datum DATETIME,
  spz VARCHAR(50),
  prijezd DATETIME,
  phm DECIMAL(18,3),
  odjezd DATETIME NULL,
  ohm DECIMAL(18,3) NULL,
  zakaznik VARCHAR(255),
  naklad VARCHAR(255),
  tara DOUBLE,
  tarapopis VARCHAR(255),
  kate BIGINT,
  katepopis VARCHAR(255),
  mate BIGINT,
  matepopis VARCHAR(255),
  prep BIGINT,
  preppopis VARCHAR(255),
  puvod BIGINT,
  puvodpopis VARCHAR(255),
  zak BIGINT,
  poznamka VARCHAR(4000)
);
CREATE TABLE IF NOT EXISTS tary (id INT AUTO_INCREMENT PRIMARY KEY, popis VARCHAR(255), tara DOUBLE);
CREATE TABLE IF NOT EXISTS adresy (id BIGINT AUTO_INCREMENT PRIMARY KEY, jmeno VARCHAR(255), adresa VARCHAR(255));
CREATE TABLE IF NOT EXISTS kategorie (id BIGINT AUTO_INCREMENT PRIMARY KEY, popis VARCHAR(255), pozn VARCHAR(255));
CREATE TABLE IF NOT EXISTS material (id BIGINT AUTO_INCREMENT PRIMARY KEY, popis VARCHAR(255), pozn VARCHAR(255));
-- Settings (Konfigurace); keys compare case-insensitively, as in SQL Server Compact.
CREATE TABLE IF NOT EXISTS konfigurace (klic VARCHAR(50) PRIMARY KEY, hodnota VARCHAR(4000));
