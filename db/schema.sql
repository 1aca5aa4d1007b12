-- The MariaDB schema shared by 001_ObdaBex and 002_SolveBex (database type 2).
-- Each part keeps its tables in its own section below.

-- part: start
-- Tables the start reads and writes: the users and their rights, the rounds, the company
-- settings, the accounting codes and the program log. Passwords are stored as ShowEncode
-- (myModule) gives them.
CREATE TABLE IF NOT EXISTS Usercode (
  Usercode VARCHAR(30) NOT NULL PRIMARY KEY,
  Usertitle VARCHAR(50) NOT NULL DEFAULT '',
  Username VARCHAR(100) NOT NULL DEFAULT '',
  Usernickname VARCHAR(50) NOT NULL DEFAULT '',
  Depart VARCHAR(100) NOT NULL DEFAULT '',
  Positions VARCHAR(100) NOT NULL DEFAULT '',
  Useraddr1 VARCHAR(255) NOT NULL DEFAULT '',
  Useraddr2 VARCHAR(255) NOT NULL DEFAULT '',
  Usertel VARCHAR(50) NOT NULL DEFAULT '',
  Userfax VARCHAR(50) NOT NULL DEFAULT '',
  Usermail VARCHAR(100) NOT NULL DEFAULT '',
  Userwebsite VARCHAR(100) NOT NULL DEFAULT '',
  Prguser CHAR(1) NOT NULL DEFAULT 'Y',
  Passwords VARCHAR(255) NOT NULL DEFAULT '',
  BranchNo VARCHAR(10) NOT NULL DEFAULT '00',
  Userpicture LONGBLOB NULL
);
CREATE TABLE IF NOT EXISTS Permission (
  Usercode VARCHAR(30) NOT NULL,
  Formname VARCHAR(100) NOT NULL,
  Canopen CHAR(1) NOT NULL DEFAULT 'Y',
  Canadd CHAR(1) NOT NULL DEFAULT 'Y',
  Canedit CHAR(1) NOT NULL DEFAULT 'Y',
  Candelete CHAR(1) NOT NULL DEFAULT 'Y',
  Canprint CHAR(1) NOT NULL DEFAULT 'Y',
  Candesign CHAR(1) NOT NULL DEFAULT 'Y',
  PRIMARY KEY (Usercode, Formname)
);
CREATE TABLE IF NOT EXISTS Roundcode (
  Roundcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Roundbegin VARCHAR(20) NOT NULL DEFAULT '',
  Roundend VARCHAR(20) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Company (
  BranchNo VARCHAR(10) NOT NULL DEFAULT '00',
  Companyname VARCHAR(255) NOT NULL DEFAULT '',
  Companyshortname VARCHAR(100) NOT NULL DEFAULT '',
  Companybranchcode VARCHAR(20) NOT NULL DEFAULT '',
  Companyaddr1 VARCHAR(255) NOT NULL DEFAULT '',
  Companyaddr2 VARCHAR(255) NOT NULL DEFAULT '',
  Companytel VARCHAR(100) NOT NULL DEFAULT '',
  Companyfax VARCHAR(100) NOT NULL DEFAULT '',
  Companymail VARCHAR(100) NOT NULL DEFAULT '',
  Companyweb VARCHAR(100) NOT NULL DEFAULT '',
  Companytax VARCHAR(30) NOT NULL DEFAULT '',
  Companyreg VARCHAR(30) NOT NULL DEFAULT '',
  Settax CHAR(1) NOT NULL DEFAULT '1',
  Taxrate DECIMAL(10,2) NOT NULL DEFAULT 7,
  Runningdoc CHAR(1) NOT NULL DEFAULT 'Y',
  Runningdigit INT NOT NULL DEFAULT 5,
  Cleartext CHAR(1) NOT NULL DEFAULT 'Y',
  Seekauto CHAR(1) NOT NULL DEFAULT 'Y',
  Logclear INT NOT NULL DEFAULT 15,
  Formcolor CHAR(1) NOT NULL DEFAULT '1',
  Setbarcode VARCHAR(10) NOT NULL DEFAULT '',
  Pricetype VARCHAR(5) NOT NULL DEFAULT 'A',
  Workround CHAR(1) NOT NULL DEFAULT 'N',
  Transday DATE NULL,
  Roundcode VARCHAR(30) NOT NULL DEFAULT '',
  Printbilltype CHAR(1) NOT NULL DEFAULT '1',
  Printbillpreview CHAR(1) NOT NULL DEFAULT 'Y',
  Billtaxfile1 VARCHAR(255) NOT NULL DEFAULT '',
  Billtaxfile2 VARCHAR(255) NOT NULL DEFAULT '',
  Billtaxfile3 VARCHAR(255) NOT NULL DEFAULT '',
  Billtaxfile4 VARCHAR(255) NOT NULL DEFAULT '',
  Billtaxfile5 VARCHAR(255) NOT NULL DEFAULT '',
  Billtmpfile1 VARCHAR(255) NOT NULL DEFAULT '',
  Billtmpfile2 VARCHAR(255) NOT NULL DEFAULT '',
  POSPrintbilltype CHAR(1) NOT NULL DEFAULT '1',
  POSBilltaxfile VARCHAR(255) NOT NULL DEFAULT '',
  POSBilltmpfile VARCHAR(255) NOT NULL DEFAULT '',
  POSBilladv VARCHAR(255) NOT NULL DEFAULT '',
  POSPrintbillpreview CHAR(1) NOT NULL DEFAULT 'N',
  POSPrintnow CHAR(1) NOT NULL DEFAULT 'Y',
  Stdayprocess DATE NULL,
  Linkaccount CHAR(1) NOT NULL DEFAULT '0',
  Pointchg DECIMAL(18,2) NOT NULL DEFAULT 0,
  Pointmoney DECIMAL(18,2) NOT NULL DEFAULT 0,
  Digitalscale VARCHAR(10) NOT NULL DEFAULT '',
  Digitalstcode INT NOT NULL DEFAULT 5,
  Digitalprice INT NOT NULL DEFAULT 5,
  Calcstocktotal CHAR(1) NOT NULL DEFAULT 'N'
);
CREATE TABLE IF NOT EXISTS Setaccount (
  Saletaxacc VARCHAR(30) NOT NULL DEFAULT '',
  Buytaxacc VARCHAR(30) NOT NULL DEFAULT '',
  Saleacc VARCHAR(30) NOT NULL DEFAULT '',
  Buyacc VARCHAR(30) NOT NULL DEFAULT '',
  Cashacc VARCHAR(30) NOT NULL DEFAULT '',
  Purchasediscountacc VARCHAR(30) NOT NULL DEFAULT '',
  Salediscountacc VARCHAR(30) NOT NULL DEFAULT '',
  Salereturnacc VARCHAR(30) NOT NULL DEFAULT '',
  Purchasereturnacc VARCHAR(30) NOT NULL DEFAULT '',
  Arholdtaxacc VARCHAR(30) NOT NULL DEFAULT '',
  Apholdtaxacc VARCHAR(30) NOT NULL DEFAULT ''
);
-- SaveLogAccess / SaveLogSQLServer / SaveLogMySQL (myModule); Logtype A add or login, E edit,
-- D delete or cancel, P print, S design.
CREATE TABLE IF NOT EXISTS Programlog (
  Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Days DATE NULL,
  Times VARCHAR(10) NOT NULL DEFAULT '',
  Usercode VARCHAR(30) NOT NULL DEFAULT '',
  Username VARCHAR(100) NOT NULL DEFAULT '',
  Formname VARCHAR(100) NOT NULL DEFAULT '',
  Formtext VARCHAR(255) NOT NULL DEFAULT '',
  Docno VARCHAR(50) NOT NULL DEFAULT '',
  Logtype CHAR(1) NOT NULL DEFAULT '',
  Remark VARCHAR(255) NOT NULL DEFAULT '',
  MachineNo VARCHAR(20) NOT NULL DEFAULT '',
  BranchNo VARCHAR(10) NOT NULL DEFAULT ''
);
-- The company row of branch "00" and the first user: 001 Admin, password 1234.
INSERT INTO Company (BranchNo, Companyname, Companyshortname, Transday, Stdayprocess)
  SELECT '00', 'Example Company Ltd.', 'EC', CURDATE(), CURDATE() FROM DUAL
  WHERE NOT EXISTS (SELECT 1 FROM Company WHERE BranchNo = '00');
INSERT IGNORE INTO Usercode (Usercode, Username, Prguser, Passwords, BranchNo)
  VALUES ('001', 'Admin', 'Y', '008400A1009F00AA', '00');
-- end: start

-- part: codes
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
