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

