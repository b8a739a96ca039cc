-- Stands in for the vendor's licence database behind its REST service (stubs/StandInServer/RestPages.vb):
-- the schema garneren with the tables and columns the program's SQL names, on Debian's MariaDB, and
-- the user the stand-in server signs in as. Loaded as root by stubs/stand-ins; it can be loaded again.
CREATE DATABASE IF NOT EXISTS garneren CHARACTER SET utf8mb4;
USE garneren;

CREATE TABLE IF NOT EXISTS tblsites (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  SiteName VARCHAR(255),
  UniqueID VARCHAR(255),
  IP_Internal VARCHAR(1024),
  ComputerName VARCHAR(255),
  UserName VARCHAR(255),
  AllowUpdate TINYINT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS tblmodules (
  ID INT PRIMARY KEY,
  ModuleName VARCHAR(100) NOT NULL
);
INSERT IGNORE INTO tblmodules (ID, ModuleName) VALUES (1, 'Account Summary'), (2, 'Syvanix Invoice');

CREATE TABLE IF NOT EXISTS tblentitlements (
  id INT AUTO_INCREMENT PRIMARY KEY,
  tblsites_id INT NOT NULL,
  tblmodules_id INT NOT NULL,
  Expiry DATE,
  Active TINYINT NOT NULL DEFAULT 0
);
-- The licence server grants nothing: no entitlement is ever stored, so none is ever returned.
CREATE TRIGGER IF NOT EXISTS tblentitlements_refused BEFORE INSERT ON tblentitlements FOR EACH ROW
  SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'The licence server grants no entitlement';

CREATE TABLE IF NOT EXISTS tblOpenLog (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  tblSite_ID INT,
  ComputerName VARCHAR(255),
  UserName VARCHAR(255),
  AppVersion VARCHAR(50),
  OpenedOn DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE USER IF NOT EXISTS 'garneren'@'localhost' IDENTIFIED BY 'garneren-stand-in';
CREATE USER IF NOT EXISTS 'garneren'@'127.0.0.1' IDENTIFIED BY 'garneren-stand-in';
GRANT SELECT, INSERT, UPDATE, DELETE ON garneren.* TO 'garneren'@'localhost', 'garneren'@'127.0.0.1';
