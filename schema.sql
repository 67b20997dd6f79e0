CREATE DATABASE IF NOT EXISTS tpwbbs;

CREATE TABLE IF NOT EXISTS tpwbbs.cmzlocation (
  descpt VARCHAR(50) NOT NULL,
  delflag TINYINT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS tpwbbs.cmzrace (
  descpt VARCHAR(50) NOT NULL,
  delflag TINYINT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS tpwbbs.custmaster (
  custcode VARCHAR(20) NOT NULL PRIMARY KEY,
  custname VARCHAR(100),
  hpno VARCHAR(50),
  location VARCHAR(50),
  category VARCHAR(20),
  race VARCHAR(50),
  DOB DATETIME,
  SignUpDate DATETIME
);

CREATE USER IF NOT EXISTS 'tpwbbs'@'127.0.0.1' IDENTIFIED BY 'tpwbbs';
GRANT SELECT ON tpwbbs.* TO 'tpwbbs'@'127.0.0.1';
