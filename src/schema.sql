-- The database that My.Settings.ConString names, its user and the tables the forms read. Safe to run again.
CREATE DATABASE IF NOT EXISTS pmposhan;
CREATE USER IF NOT EXISTS 'pmposhan'@'localhost' IDENTIFIED BY 'pmposhan';
GRANT ALL PRIVILEGES ON pmposhan.* TO 'pmposhan'@'localhost';
USE pmposhan;

CREATE TABLE IF NOT EXISTS appTable (
  id INT PRIMARY KEY,
  cVer VARCHAR(20) NOT NULL
);
INSERT IGNORE INTO appTable (id, cVer) VALUES (1, '3.0');

-- A new user gets no licence until it is activated: it expires the day before it starts.
CREATE TABLE IF NOT EXISTS UserTable (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mobile VARCHAR(10) NOT NULL,
  password VARCHAR(100) COLLATE utf8mb4_bin NOT NULL,
  name VARCHAR(100) NOT NULL,
  state VARCHAR(100) NOT NULL,
  District VARCHAR(100) NOT NULL,
  BlockMuni VARCHAR(100) NOT NULL,
  ActivationDate DATE NOT NULL DEFAULT (CURRENT_DATE),
  ExpireDate DATE NOT NULL DEFAULT (CURRENT_DATE - INTERVAL 1 DAY),
  ActivePackage VARCHAR(50) NOT NULL DEFAULT 'None',
  Remark VARCHAR(255) NOT NULL DEFAULT '',
  Hons INT NOT NULL DEFAULT 1000
);

CREATE TABLE IF NOT EXISTS userLog (
  userid INT NOT NULL,
  timestamp DATETIME NOT NULL,
  AppVersion VARCHAR(20) NOT NULL
);
