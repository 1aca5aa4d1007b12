-- The MariaDB schema shared by 001_ObdaBex and 002_SolveBex (database type 2).
-- Each part keeps its tables in its own section below.

-- part: start
-- end: start

-- part: codes
-- Basic codes of SolveBex (Frm_argroupcode ... Frm_personcode, Frm_branchcode); columns from the
-- forms' INSERT/UPDATE/SELECT statements and grid field names.
CREATE TABLE IF NOT EXISTS Argroupcode (
  Argroupcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Argroupdes VARCHAR(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Apgroupcode (
  Apgroupcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Apgroupdes VARCHAR(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Locationcode (
  Locationcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Locationdes VARCHAR(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Stgroupcode (
  Stgroupcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Stgroupdes VARCHAR(200) NOT NULL DEFAULT '',
  Saleacc VARCHAR(30) NOT NULL DEFAULT '',
  Buyacc VARCHAR(30) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Brandcode (
  Brandcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Branddes VARCHAR(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Colorcode (
  Colorcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Colordes VARCHAR(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Classcode (
  Classcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Classdes VARCHAR(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Roundcode (
  Roundcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Roundbegin VARCHAR(20) NOT NULL DEFAULT '',
  Roundend VARCHAR(20) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Projectcode (
  Projectcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Projectdes VARCHAR(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Opencode (
  Opencode VARCHAR(30) NOT NULL PRIMARY KEY,
  Opendes VARCHAR(200) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Branchcode (
  BranchNo VARCHAR(2) NOT NULL PRIMARY KEY,
  Branchname VARCHAR(200) NOT NULL DEFAULT '',
  Locationcode VARCHAR(30) NOT NULL DEFAULT '',
  Runsametaxdoc VARCHAR(1) NOT NULL DEFAULT 'Y'
);
CREATE TABLE IF NOT EXISTS Personcode (
  Personcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Persontitle VARCHAR(50) NOT NULL DEFAULT '',
  Personname VARCHAR(200) NOT NULL DEFAULT '',
  Personnickname VARCHAR(100) NOT NULL DEFAULT '',
  Depart VARCHAR(100) NOT NULL DEFAULT '',
  Positions VARCHAR(100) NOT NULL DEFAULT '',
  Personaddr1 VARCHAR(200) NOT NULL DEFAULT '',
  Personaddr2 VARCHAR(200) NOT NULL DEFAULT '',
  Personlawaddr1 VARCHAR(200) NOT NULL DEFAULT '',
  Personlawaddr2 VARCHAR(200) NOT NULL DEFAULT '',
  Personmail VARCHAR(100) NOT NULL DEFAULT '',
  Personwebsite VARCHAR(100) NOT NULL DEFAULT '',
  Personpicture LONGBLOB NULL,
  BranchNo VARCHAR(2) NOT NULL DEFAULT '00'
);
CREATE TABLE IF NOT EXISTS Personphone (
  Personcode VARCHAR(30) NOT NULL,
  Personphonetype VARCHAR(1) NOT NULL DEFAULT '',
  Personphoneno VARCHAR(50) NOT NULL DEFAULT '',
  Personphoneext VARCHAR(20) NOT NULL DEFAULT '',
  KEY (Personcode)
);
-- end: codes

-- part: people
-- end: people

-- part: items
-- end: items

-- part: purchasing
-- end: purchasing

-- part: sales
-- end: sales

-- part: stock
-- end: stock

-- part: repstock
-- end: repstock

-- part: repsales
-- end: repsales

-- part: settings
-- end: settings

-- part: obda-start
-- end: obda-start

-- part: payment
-- end: payment

-- part: lookups
-- end: lookups
