-- Stand-in data for the SQL Server stand-in: the lead database (settings Etradein, Galvozo) and the
-- ccare database (setting ccare) in MariaDB, with every stored procedure LeadAssembler calls.
-- Loaded by stubs/start; loading it again keeps the data and replaces the procedures.
CREATE DATABASE IF NOT EXISTS leads;
CREATE DATABASE IF NOT EXISTS ccare;
CREATE USER IF NOT EXISTS 'leadassembler'@'localhost' IDENTIFIED BY 'leadassembler';
GRANT ALL ON leads.* TO 'leadassembler'@'localhost';
GRANT ALL ON ccare.* TO 'leadassembler'@'localhost';

USE leads;

CREATE TABLE IF NOT EXISTS dealers (
  dealercode VARCHAR(20) PRIMARY KEY,
  dname VARCHAR(100),
  RepositoryDealer BOOLEAN NOT NULL DEFAULT 0,
  kickout BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS trades (
  transid INT PRIMARY KEY,
  dealercode VARCHAR(20),
  origdealercode VARCHAR(20),
  createddate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  expires DATETIME NOT NULL DEFAULT '1900-01-01',
  checkemail INT NOT NULL DEFAULT 0,
  hyperion VARCHAR(20),
  leadsent BOOLEAN NOT NULL DEFAULT 0,
  leadsaved BOOLEAN NOT NULL DEFAULT 0,
  invalidstatus INT NOT NULL DEFAULT 0,
  spanish BOOLEAN NOT NULL DEFAULT 0,
  kickout2 VARCHAR(5),
  name VARCHAR(50), lastname VARCHAR(50), phone VARCHAR(20), phone1 VARCHAR(20),
  email VARCHAR(100), zip VARCHAR(10),
  year VARCHAR(4), make VARCHAR(50), model VARCHAR(50), style VARCHAR(50), series VARCHAR(50),
  color VARCHAR(30), miles VARCHAR(10), engine VARCHAR(50), vin VARCHAR(17), cartype VARCHAR(20),
  newyear VARCHAR(4), newmake VARCHAR(50), newmodel VARCHAR(50), newstyle VARCHAR(50),
  newcolor VARCHAR(30),
  vendorsource VARCHAR(50),
  leadcomments MEDIUMTEXT,
  price DECIMAL(12,2) NOT NULL DEFAULT 0,
  higherprice DECIMAL(12,2) NOT NULL DEFAULT 0,
  pricerangeon BOOLEAN NOT NULL DEFAULT 0,
  certifno VARCHAR(20),
  salespersoncode VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS tradeequipment (transid INT, type VARCHAR(10), name VARCHAR(100));
CREATE TABLE IF NOT EXISTS conditionreport (transid INT, area VARCHAR(50), part VARCHAR(50), description VARCHAR(200));
CREATE TABLE IF NOT EXISTS zipcodes (zip VARCHAR(10) PRIMARY KEY, city VARCHAR(50), state VARCHAR(2));
CREATE TABLE IF NOT EXISTS appointments (transid INT, selecteddate DATETIME);
CREATE TABLE IF NOT EXISTS standardoptions (year VARCHAR(4), grp VARCHAR(20), name VARCHAR(100));

-- One row per delivery address of a dealer's delivery format.
CREATE TABLE IF NOT EXISTS delivery (
  dealercode VARCHAR(20), formatID TINYINT, fromAddr VARCHAR(100), emailSubject VARCHAR(200),
  deliveryAddress VARCHAR(100)
);

-- The lead content is a TEXT column: content past 65,535 bytes is refused.
CREATE TABLE IF NOT EXISTS leademails (
  emailid INT AUTO_INCREMENT PRIMARY KEY,
  transid INT,
  subject VARCHAR(200),
  leadcontent TEXT,
  emailfrom VARCHAR(100),
  leadtype TINYINT,
  createddate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE IF NOT EXISTS leadrecipients (emailid INT, emailto VARCHAR(100));

DELIMITER //

-- The leads of the last pDays days that are neither sent nor saved yet.
CREATE OR REPLACE PROCEDURE stp_ldas_FindRecsForLeads(pDays INT)
BEGIN
  SELECT t.dealercode, t.origdealercode, t.transid AS Transid, t.createddate, t.checkemail,
         d.RepositoryDealer, t.hyperion
  FROM trades t JOIN dealers d ON d.dealercode = t.dealercode
  WHERE t.leadsent = 0 AND t.leadsaved = 0 AND t.createddate >= NOW() - INTERVAL pDays DAY
  ORDER BY t.transid;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_UpdateCheckEmailFlags(pTransid INT, pFlag INT)
BEGIN
  UPDATE trades SET checkemail = pFlag WHERE transid = pTransid;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_UpdateLeadFlags(pTransid INT, pFlag INT)
BEGIN
  UPDATE trades SET leadsent = pFlag WHERE transid = pTransid;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_UpdateLeadSavedFlag(pTransid INT)
BEGIN
  UPDATE trades SET leadsaved = 1 WHERE transid = pTransid;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_getDeliveryConfigFormat(pTransid INT)
BEGIN
  SELECT DISTINCT v.formatID, v.fromAddr, v.emailSubject, d.kickout
  FROM trades t JOIN dealers d ON d.dealercode = t.dealercode
       JOIN delivery v ON v.dealercode = t.dealercode
  WHERE t.transid = pTransid
  ORDER BY v.formatID;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_getDeliveryByFormatByDealer(pTransid INT, pFormatID TINYINT)
BEGIN
  SELECT v.deliveryAddress
  FROM trades t JOIN delivery v ON v.dealercode = t.dealercode
  WHERE t.transid = pTransid AND v.formatID = pFormatID;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_SaveLeadContent(pTransid INT, pSubject VARCHAR(200), pLeadContent TEXT, pEmailFrom VARCHAR(100), pLeadType TINYINT)
BEGIN
  INSERT INTO leademails (transid, subject, leadcontent, emailfrom, leadtype)
  VALUES (pTransid, pSubject, pLeadContent, pEmailFrom, pLeadType);
  SELECT LAST_INSERT_ID() AS emailid;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_SaveLeadRecipients(pEmailId INT, pEmailTo VARCHAR(100))
BEGIN
  INSERT INTO leadrecipients (emailid, emailto) VALUES (pEmailId, pEmailTo);
END//

CREATE OR REPLACE PROCEDURE stp_ldas_CheckforAppointmentUpdates(pTransid INT)
BEGIN
  SELECT t.invalidstatus AS InvalidStatus, t.dealercode, t.createddate, a.selecteddate
  FROM appointments a JOIN trades t ON t.transid = a.transid
  WHERE a.transid = pTransid;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_GetTradeRecord(pTransid INT)
BEGIN
  SELECT t.*, d.dname FROM trades t LEFT JOIN dealers d ON d.dealercode = t.dealercode
  WHERE t.transid = pTransid;
END//

CREATE OR REPLACE PROCEDURE stp_msgr_GetTradeEquipment(pTransid INT)
BEGIN
  SELECT type, name FROM tradeequipment WHERE transid = pTransid;
END//

CREATE OR REPLACE PROCEDURE stp_etradein_getTradeEquipment(pTransid INT)
BEGIN
  SELECT name FROM tradeequipment WHERE transid = pTransid AND type = 'EQUIP';
END//

CREATE OR REPLACE PROCEDURE stp_ldas_GetCityStateFromZipCode(pZip VARCHAR(10))
BEGIN
  SELECT city, state FROM zipcodes WHERE zip = pZip;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_GetConditionReport(pTransid INT)
BEGIN
  SELECT area AS Area, part AS Part, description AS Description
  FROM conditionreport WHERE transid = pTransid ORDER BY area, part;
END//

-- The condition report is kept in one language, so pSpanish selects nothing here.
CREATE OR REPLACE PROCEDURE stp_ldas_ProcessCondRep(pTransid INT, pSpanish BOOLEAN)
BEGIN
  SELECT area AS Area, part AS Part, description AS Description
  FROM conditionreport WHERE transid = pTransid ORDER BY area, part;
END//

CREATE OR REPLACE PROCEDURE stp_galvozo_getAppointmentInfo(pTransid INT)
BEGIN
  SELECT selecteddate FROM appointments WHERE transid = pTransid;
END//

CREATE OR REPLACE PROCEDURE sp_pe_GetOptions(pYear VARCHAR(4), pGroup VARCHAR(20))
BEGIN
  SELECT name FROM standardoptions WHERE year = pYear AND grp = pGroup;
END//

CREATE OR REPLACE PROCEDURE stp_ldas_GetShowRoomID(pTransid INT)
BEGIN
  SELECT salespersoncode AS SalesPersonCode FROM trades
  WHERE transid = pTransid AND salespersoncode IS NOT NULL;
END//

DELIMITER ;

USE ccare;

CREATE TABLE IF NOT EXISTS apptleads (transid INT, dealercode VARCHAR(20), createddate DATETIME, apptdate DATETIME);

DELIMITER //

CREATE OR REPLACE PROCEDURE stp_CARE_addApptLead(pTransid INT, pDealercode VARCHAR(20), pCreateddate DATETIME, pApptDate DATETIME)
BEGIN
  INSERT INTO apptleads (transid, dealercode, createddate, apptdate)
  VALUES (pTransid, pDealercode, pCreateddate, pApptDate);
END//

DELIMITER ;
