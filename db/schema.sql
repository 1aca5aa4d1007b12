-- The MariaDB schema shared by 001_ObdaBex and 002_SolveBex (database type 2).
-- Each part keeps its tables in its own section below.

-- part: start
-- end: start

-- part: codes
-- end: codes

-- part: people
-- end: people

-- part: items
-- Items (Stcodemain), their units with prices and barcodes (Stcodecount), documents linked to an
-- item (Stdoclink), stock card and balances (Stcard, Stcoderemain, Stocklocation, Stocktotal),
-- promotions (Promotionhead, Profreehead, Profreedetail, Proreduce) and set/kit building
-- (Sethead, Setdetail, Setlotno, SetSN). Columns from the code's SQL.
CREATE TABLE IF NOT EXISTS Stcodemain (
  Stcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Stbarcode VARCHAR(50) DEFAULT '',
  Stdes VARCHAR(200) DEFAULT '',
  Stgroupcode VARCHAR(30) DEFAULT '',
  Minquan DECIMAL(18,4) DEFAULT 0,
  Maxquan DECIMAL(18,4) DEFAULT 0,
  Cuttype VARCHAR(5) DEFAULT '',
  Costtype VARCHAR(5) DEFAULT '',
  Stdcost DECIMAL(18,4) DEFAULT 0,
  Stcount VARCHAR(50) DEFAULT '',
  Locationmain VARCHAR(30) DEFAULT '',
  Expdate INT DEFAULT 0,
  Brandcode VARCHAR(30) DEFAULT '',
  Colorcode VARCHAR(30) DEFAULT '',
  Classcode VARCHAR(30) DEFAULT '',
  Stmodel VARCHAR(100) DEFAULT '',
  Stsize VARCHAR(100) DEFAULT '',
  SNtype VARCHAR(5) DEFAULT 'N',
  Stminus VARCHAR(5) DEFAULT 'Y',
  Stcomments VARCHAR(255) DEFAULT '',
  Stdayprocess DATE NULL,
  Saleacc VARCHAR(30) DEFAULT '',
  Buyacc VARCHAR(30) DEFAULT '',
  Vatcalc VARCHAR(5) DEFAULT 'Y',
  Stpicture LONGBLOB NULL
);

CREATE TABLE IF NOT EXISTS Stcodecount (
  Stcode VARCHAR(30) NOT NULL,
  Stitem INT NOT NULL,
  Usecount VARCHAR(50) DEFAULT '',
  Stcut DECIMAL(18,4) DEFAULT 1,
  PriceA DECIMAL(18,4) DEFAULT 0,
  PriceB DECIMAL(18,4) DEFAULT 0,
  PriceC DECIMAL(18,4) DEFAULT 0,
  PriceD DECIMAL(18,4) DEFAULT 0,
  PriceE DECIMAL(18,4) DEFAULT 0,
  Barcodeitem VARCHAR(50) DEFAULT '',
  PRIMARY KEY (Stcode, Stitem),
  KEY Barcodeitem (Barcodeitem)
);

-- One row per item unit: the item's columns with the unit, stock-cut ratio, prices and barcode.
CREATE OR REPLACE VIEW View_stcode AS
SELECT Stcodemain.Stcode, Stcodemain.Stbarcode, Stcodemain.Stdes, Stcodemain.Stgroupcode,
  Stcodemain.Minquan, Stcodemain.Maxquan, Stcodemain.Cuttype, Stcodemain.Costtype, Stcodemain.Stdcost,
  Stcodemain.Stcount, Stcodemain.Locationmain, Stcodemain.Expdate, Stcodemain.Brandcode,
  Stcodemain.Colorcode, Stcodemain.Classcode, Stcodemain.Stmodel, Stcodemain.Stsize, Stcodemain.SNtype,
  Stcodemain.Stminus, Stcodemain.Stcomments, Stcodemain.Stdayprocess, Stcodemain.Saleacc,
  Stcodemain.Buyacc, Stcodemain.Vatcalc,
  Stcodecount.Stitem, Stcodecount.Usecount, Stcodecount.Stcut, Stcodecount.PriceA, Stcodecount.PriceB,
  Stcodecount.PriceC, Stcodecount.PriceD, Stcodecount.PriceE, Stcodecount.Barcodeitem
FROM Stcodemain INNER JOIN Stcodecount ON Stcodemain.Stcode = Stcodecount.Stcode;

CREATE TABLE IF NOT EXISTS Stdoclink (
  Stcode VARCHAR(30) NOT NULL,
  Stdoclinkitem INT NOT NULL,
  Stdoclinkdes VARCHAR(200) DEFAULT '',
  Stdoclinkpath VARCHAR(255) DEFAULT '',
  Stdoclinkday DATE NULL,
  PRIMARY KEY (Stcode, Stdoclinkitem)
);

CREATE TABLE IF NOT EXISTS Stcard (
  Days DATE NULL,
  Times VARCHAR(20) DEFAULT '',
  Srcdoc VARCHAR(50) DEFAULT '',
  Refdoc VARCHAR(50) DEFAULT '',
  Part VARCHAR(50) DEFAULT '',
  Stcode VARCHAR(30) NOT NULL,
  Locationcode VARCHAR(30) DEFAULT '',
  Instock DECIMAL(18,4) DEFAULT 0,
  Outstock DECIMAL(18,4) DEFAULT 0,
  Incost DECIMAL(18,4) DEFAULT 0,
  Outcost DECIMAL(18,4) DEFAULT 0,
  Insumcost DECIMAL(18,4) DEFAULT 0,
  Outsumcost DECIMAL(18,4) DEFAULT 0,
  Inseries VARCHAR(100) DEFAULT '',
  Outseries VARCHAR(100) DEFAULT '',
  Lotremain DECIMAL(18,4) DEFAULT 0,
  SNstatus VARCHAR(5) DEFAULT '',
  Stcarditem INT DEFAULT 0,
  Refstcarditem INT DEFAULT 0,
  Usercode VARCHAR(30) DEFAULT '',
  KEY Stcode (Stcode, Locationcode),
  KEY Refdoc (Refdoc)
);

CREATE TABLE IF NOT EXISTS Stcoderemain (
  Stcode VARCHAR(30) NOT NULL,
  Locationcode VARCHAR(30) NOT NULL DEFAULT '',
  Stremain DECIMAL(18,4) DEFAULT 0,
  Stremaincost DECIMAL(18,4) DEFAULT 0,
  Stremainsumcost DECIMAL(18,4) DEFAULT 0,
  KEY Stcode (Stcode, Locationcode)
);

CREATE TABLE IF NOT EXISTS Stocklocation (
  Stcode VARCHAR(30) NOT NULL,
  Locationcode VARCHAR(30) NOT NULL DEFAULT '',
  Quan DECIMAL(18,4) DEFAULT 0,
  KEY Stcode (Stcode, Locationcode)
);

CREATE TABLE IF NOT EXISTS Stocktotal (
  Stcode VARCHAR(30) NOT NULL PRIMARY KEY,
  Totalquan DECIMAL(18,4) DEFAULT 0,
  Cost DECIMAL(18,4) DEFAULT 0,
  Sumcost DECIMAL(18,4) DEFAULT 0
);

CREATE TABLE IF NOT EXISTS Promotionhead (
  Promotioncode VARCHAR(30) NOT NULL PRIMARY KEY,
  Promotiondes VARCHAR(200) DEFAULT '',
  Promotionexp VARCHAR(5) DEFAULT 'Y',
  Proformember VARCHAR(5) DEFAULT 'N',
  Probeginday DATE NULL,
  Proendday DATE NULL,
  Procondition1 VARCHAR(255) DEFAULT '',
  Procondition2 VARCHAR(255) DEFAULT '',
  Procondition3 VARCHAR(255) DEFAULT '',
  Protype VARCHAR(5) DEFAULT '',
  Comments VARCHAR(255) DEFAULT '',
  BranchNo VARCHAR(10) DEFAULT '00'
);

CREATE TABLE IF NOT EXISTS Profreehead (
  Promotioncode VARCHAR(30) NOT NULL,
  Procode VARCHAR(30) DEFAULT '',
  Prodes VARCHAR(200) DEFAULT '',
  Procalc VARCHAR(5) DEFAULT '',
  Provalue DECIMAL(18,4) DEFAULT 0,
  Profreeby VARCHAR(5) DEFAULT '',
  KEY Promotioncode (Promotioncode)
);

CREATE TABLE IF NOT EXISTS Profreedetail (
  Promotioncode VARCHAR(30) NOT NULL,
  Item INT DEFAULT 0,
  Stcode VARCHAR(30) DEFAULT '',
  Stdes VARCHAR(200) DEFAULT '',
  Stgroupcode VARCHAR(30) DEFAULT '',
  Stitem INT DEFAULT 1,
  Usecount VARCHAR(50) DEFAULT '',
  Stcut DECIMAL(18,4) DEFAULT 1,
  Locationcode VARCHAR(30) DEFAULT '',
  Cuttype VARCHAR(5) DEFAULT '',
  Costtype VARCHAR(5) DEFAULT '',
  Stminus VARCHAR(5) DEFAULT '',
  SNtype VARCHAR(5) DEFAULT '',
  Quan DECIMAL(18,4) DEFAULT 0,
  Stquan DECIMAL(18,4) DEFAULT 0,
  Cost DECIMAL(18,4) DEFAULT 0,
  Sumcost DECIMAL(18,4) DEFAULT 0,
  KEY Promotioncode (Promotioncode)
);

CREATE TABLE IF NOT EXISTS Proreduce (
  Promotioncode VARCHAR(30) NOT NULL,
  Procode VARCHAR(30) DEFAULT '',
  Prodes VARCHAR(200) DEFAULT '',
  Procalc VARCHAR(5) DEFAULT '',
  Provalue DECIMAL(18,4) DEFAULT 0,
  Proreduceby VARCHAR(5) DEFAULT '',
  Proreduce DECIMAL(18,4) DEFAULT 0,
  KEY Promotioncode (Promotioncode)
);

CREATE TABLE IF NOT EXISTS Sethead (
  Docno VARCHAR(30) NOT NULL PRIMARY KEY,
  Days DATE NULL,
  Times VARCHAR(20) DEFAULT '',
  Setcode VARCHAR(30) DEFAULT '',
  Setdes VARCHAR(200) DEFAULT '',
  Setgroupcode VARCHAR(30) DEFAULT '',
  Setitem INT DEFAULT 1,
  Setusecount VARCHAR(50) DEFAULT '',
  Setcut DECIMAL(18,4) DEFAULT 1,
  Setcuttype VARCHAR(5) DEFAULT '',
  Setcosttype VARCHAR(5) DEFAULT '',
  Setminus VARCHAR(5) DEFAULT '',
  SetSNtype VARCHAR(5) DEFAULT '',
  SetSN VARCHAR(100) DEFAULT '',
  Setlocationcode VARCHAR(30) DEFAULT '',
  Setquan DECIMAL(18,4) DEFAULT 0,
  Setinputquan DECIMAL(18,4) DEFAULT 0,
  Setcost DECIMAL(18,4) DEFAULT 0,
  Totalsetcost DECIMAL(18,4) DEFAULT 0,
  Projectcode VARCHAR(30) DEFAULT '',
  Projectdes VARCHAR(200) DEFAULT '',
  Usercode VARCHAR(30) DEFAULT '',
  Comments VARCHAR(255) DEFAULT '',
  BranchNo VARCHAR(10) DEFAULT '00'
);

CREATE TABLE IF NOT EXISTS Setdetail (
  Docno VARCHAR(30) NOT NULL,
  Item INT NOT NULL,
  Stcode VARCHAR(30) DEFAULT '',
  Stdes VARCHAR(200) DEFAULT '',
  Stgroupcode VARCHAR(30) DEFAULT '',
  Stitem INT DEFAULT 1,
  Usecount VARCHAR(50) DEFAULT '',
  Stcut DECIMAL(18,4) DEFAULT 1,
  Locationcode VARCHAR(30) DEFAULT '',
  Cuttype VARCHAR(5) DEFAULT '',
  Costtype VARCHAR(5) DEFAULT '',
  Stminus VARCHAR(5) DEFAULT '',
  SNtype VARCHAR(5) DEFAULT '',
  SNshow VARCHAR(5) DEFAULT '',
  Quan DECIMAL(18,4) DEFAULT 0,
  Stquan DECIMAL(18,4) DEFAULT 0,
  Cost DECIMAL(18,4) DEFAULT 0,
  Sumcost DECIMAL(18,4) DEFAULT 0,
  PRIMARY KEY (Docno, Item)
);

CREATE TABLE IF NOT EXISTS Setlotno (
  Docno VARCHAR(30) NOT NULL,
  Item INT DEFAULT 0,
  Stcode VARCHAR(30) DEFAULT '',
  Lotno VARCHAR(50) DEFAULT '',
  Lotlocation VARCHAR(30) DEFAULT '',
  Lotquan DECIMAL(18,4) DEFAULT 0,
  Lotcost DECIMAL(18,4) DEFAULT 0,
  Lotsumcost DECIMAL(18,4) DEFAULT 0,
  KEY Docno (Docno, Item)
);

CREATE TABLE IF NOT EXISTS SetSN (
  Docno VARCHAR(30) NOT NULL,
  Item INT DEFAULT 0,
  SN VARCHAR(100) DEFAULT '',
  SNLocation VARCHAR(30) DEFAULT '',
  Stcarditem INT DEFAULT 0,
  KEY Docno (Docno, Item)
);

-- The serials of a set document with the part's item code and S/N type.
CREATE OR REPLACE VIEW View_setSN AS
SELECT SetSN.Docno, SetSN.Item, SetSN.SN, SetSN.SNLocation, SetSN.Stcarditem,
  Setdetail.Stcode, Setdetail.Stdes, Setdetail.SNtype
FROM SetSN INNER JOIN Setdetail ON SetSN.Docno = Setdetail.Docno AND SetSN.Item = Setdetail.Item;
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
