-- Stand-in for the host ERP's own tables and procedures that the screens read, with only the
-- columns that they use (MariaDB).

CREATE TABLE IF NOT EXISTS Registration (
  `AddressLine1` CHAR(30) NOT NULL DEFAULT '',
  `AddressLine2` CHAR(30) NOT NULL DEFAULT '',
  `AuthorizedUsers` SMALLINT NOT NULL DEFAULT 0,
  `BusinessType` CHAR(30) NOT NULL DEFAULT '',
  `City` CHAR(30) NOT NULL DEFAULT '',
  `ConsultantCity` CHAR(30) NOT NULL DEFAULT '',
  `ConsultantContact` CHAR(30) NOT NULL DEFAULT '',
  `ConsultantID` CHAR(10) NOT NULL DEFAULT '',
  `ConsultantName` CHAR(30) NOT NULL DEFAULT '',
  `ConsultantPhone` CHAR(30) NOT NULL DEFAULT '',
  `ConsultantState` CHAR(3) NOT NULL DEFAULT '',
  `ContactName` CHAR(30) NOT NULL DEFAULT '',
  `ContactTitle` CHAR(30) NOT NULL DEFAULT '',
  `Country` CHAR(3) NOT NULL DEFAULT '',
  `CustomerId` CHAR(10) NOT NULL DEFAULT '',
  `CustomerName` CHAR(30) NOT NULL DEFAULT '',
  `Fax` CHAR(30) NOT NULL DEFAULT '',
  `NumberEmployees` SMALLINT NOT NULL DEFAULT 0,
  `ParentCompany` CHAR(30) NOT NULL DEFAULT '',
  `Phone` CHAR(30) NOT NULL DEFAULT '',
  `ProductCode` CHAR(3) NOT NULL DEFAULT '',
  `ResellerCity` CHAR(30) NOT NULL DEFAULT '',
  `ResellerContactName` CHAR(30) NOT NULL DEFAULT '',
  `ResellerID` CHAR(10) NOT NULL DEFAULT '',
  `ResellerName` CHAR(30) NOT NULL DEFAULT '',
  `ResellerPhone` CHAR(30) NOT NULL DEFAULT '',
  `ResellerState` CHAR(3) NOT NULL DEFAULT '',
  `State` CHAR(3) NOT NULL DEFAULT '',
  `UnlockKey` CHAR(254) NOT NULL DEFAULT '',
  `UnlockVersion` CHAR(128) NOT NULL DEFAULT '',
  `ZFuture` CHAR(255) NOT NULL DEFAULT '',
  `Zip` CHAR(10) NOT NULL DEFAULT ''
);


-- The host's one registration row; its customer id is kept encoded, as the host keeps it.
INSERT INTO Registration (CustomerId) SELECT 'dXkGDFHEJB' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM Registration);

-- XA18100 (and XA18300, XA18800, XA18900): the host's customers, with the columns that the screens read or set.
CREATE TABLE IF NOT EXISTS Customer (
  `ApplFinChrg` SMALLINT NOT NULL DEFAULT 0,
  `BillPhone` CHAR(30) NOT NULL DEFAULT '',
  `City` CHAR(30) NOT NULL DEFAULT '',
  `CustId` CHAR(15) NOT NULL DEFAULT '',
  `Name` CHAR(60) NOT NULL DEFAULT '',
  `Phone` CHAR(30) NOT NULL DEFAULT '',
  `State` CHAR(3) NOT NULL DEFAULT '',
  `StmtCycleId` CHAR(2) NOT NULL DEFAULT '',
  PRIMARY KEY (CustId)
);

DELIMITER //
CREATE OR REPLACE PROCEDURE customer_all(IN parm1 VARCHAR(15))
BEGIN
  SELECT * FROM Customer WHERE CustId LIKE parm1 ORDER BY CustId;
END //
DELIMITER ;

-- XA18300 (payment application): the host's AR documents, payment lines, setups and accounts that it reads.
CREATE TABLE IF NOT EXISTS ARDoc (
  `BatNbr` CHAR(10) NOT NULL DEFAULT '',
  `CpnyID` CHAR(10) NOT NULL DEFAULT '',
  `CuryDiscBal` DOUBLE NOT NULL DEFAULT 0,
  `CuryDocBal` DOUBLE NOT NULL DEFAULT 0,
  `CustId` CHAR(15) NOT NULL DEFAULT '',
  `DiscDate` DATE NOT NULL DEFAULT '1900-01-01',
  `DocDate` DATE NOT NULL DEFAULT '1900-01-01',
  `DocDesc` CHAR(30) NOT NULL DEFAULT '',
  `DocType` CHAR(2) NOT NULL DEFAULT '',
  `DueDate` DATE NOT NULL DEFAULT '1900-01-01',
  `OpenDoc` SMALLINT NOT NULL DEFAULT 0,
  `OrigDocAmt` DOUBLE NOT NULL DEFAULT 0,
  `RefNbr` CHAR(10) NOT NULL DEFAULT '',
  `Rlsed` SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CustId, DocType, RefNbr)
);

-- A payment's lines: SiteId and CostType hold the reference and type of the document it pays, CuryTranAmt
-- the amount applied and CuryUnitPrice the discount taken.
CREATE TABLE IF NOT EXISTS ARTran (
  `CustId` CHAR(15) NOT NULL DEFAULT '',
  `RefNbr` CHAR(10) NOT NULL DEFAULT '',
  `TranType` CHAR(2) NOT NULL DEFAULT '',
  `LineNbr` SMALLINT NOT NULL DEFAULT 0,
  `SiteId` CHAR(10) NOT NULL DEFAULT '',
  `CostType` CHAR(8) NOT NULL DEFAULT '',
  `Rlsed` SMALLINT NOT NULL DEFAULT 0,
  `BatNbr` CHAR(10) NOT NULL DEFAULT '',
  `CuryTranAmt` DOUBLE NOT NULL DEFAULT 0,
  `CuryUnitPrice` DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (CustId, TranType, RefNbr, LineNbr)
);

CREATE TABLE IF NOT EXISTS ARSetup (
  `SetupId` CHAR(2) NOT NULL DEFAULT 'AR' PRIMARY KEY,
  `AutoRef` SMALLINT NOT NULL DEFAULT 0,
  `ChkAcct` CHAR(10) NOT NULL DEFAULT '',
  `ChkSub` CHAR(24) NOT NULL DEFAULT '',
  `CurrPerNbr` CHAR(6) NOT NULL DEFAULT '',
  `PASortDflt` CHAR(1) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS GLSetup (
  `SetupId` CHAR(2) NOT NULL DEFAULT 'GL' PRIMARY KEY,
  `CpnyId` CHAR(10) NOT NULL DEFAULT '',
  `ValidateAcctSub` SMALLINT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS CASetup (
  `SetupId` CHAR(2) NOT NULL DEFAULT 'CA' PRIMARY KEY
);

CREATE TABLE IF NOT EXISTS CashAcct (
  `BankAcct` CHAR(10) NOT NULL DEFAULT '',
  `BankSub` CHAR(24) NOT NULL DEFAULT '',
  `CpnyID` CHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (CpnyID, BankAcct, BankSub)
);

CREATE TABLE IF NOT EXISTS AcctSub (
  `Account` CHAR(10) NOT NULL DEFAULT '',
  `CpnyID` CHAR(10) NOT NULL DEFAULT '',
  `SubAccount` CHAR(24) NOT NULL DEFAULT '',
  PRIMARY KEY (CpnyID, Account, SubAccount)
);

CREATE TABLE IF NOT EXISTS PCSetup (
  `SetupId` CHAR(2) NOT NULL DEFAULT 'PC' PRIMARY KEY,
  `S4Future3` CHAR(10) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS PJContrl (
  `control_type` CHAR(2) NOT NULL DEFAULT '',
  `control_code` CHAR(30) NOT NULL DEFAULT '',
  `control_data` CHAR(255) NOT NULL DEFAULT '',
  `control_desc` CHAR(30) NOT NULL DEFAULT '',
  PRIMARY KEY (control_type, control_code)
);

DELIMITER //
CREATE OR REPLACE PROCEDURE arsetup_all()
BEGIN
  SELECT * FROM ARSetup;
END //
CREATE OR REPLACE PROCEDURE glsetup_all()
BEGIN
  SELECT * FROM GLSetup;
END //
CREATE OR REPLACE PROCEDURE PCSetup_All()
BEGIN
  SELECT * FROM PCSetup;
END //
CREATE OR REPLACE PROCEDURE PJCONTRL_SPK0(IN parm1 VARCHAR(2), IN parm2 VARCHAR(30))
BEGIN
  SELECT * FROM PJContrl WHERE control_type = parm1 AND control_code = parm2;
END //
CREATE OR REPLACE PROCEDURE ARDoc_Cpny_RefNbr(IN parm1 VARCHAR(10), IN parm2 VARCHAR(10))
BEGIN
  SELECT * FROM ARDoc WHERE CpnyID LIKE parm1 AND RefNbr LIKE parm2 ORDER BY RefNbr;
END //
CREATE OR REPLACE PROCEDURE ARDoc_CpnyID_Type_Ref2(IN parm1 VARCHAR(10), IN parm2 VARCHAR(15), IN parm3 VARCHAR(2), IN parm4 VARCHAR(10))
BEGIN
  SELECT * FROM ARDoc WHERE CpnyID LIKE parm1 AND CustId = parm2 AND DocType = parm3 AND RefNbr LIKE parm4;
END //
DELIMITER ;
