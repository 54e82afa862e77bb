-- Fenvorix database: tables, list procedures, lookup rows and the first administrator.
-- Load as the server's root user: mysql -u root < src/Database/schema.sql (drops and recreates fenvorix_db).

DROP DATABASE IF EXISTS fenvorix_db;
CREATE DATABASE fenvorix_db CHARACTER SET utf8mb4;
USE fenvorix_db;

CREATE TABLE people (
  RecID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  FName VARCHAR(50) NULL,
  LName VARCHAR(50) NULL,
  Spouse VARCHAR(50) NULL,
  Street VARCHAR(100) NULL,
  City VARCHAR(50) NULL,
  StateID INT NULL,
  Zip VARCHAR(15) NULL,
  HPhone VARCHAR(25) NULL,
  CellPhone VARCHAR(25) NULL,
  WorkPhone VARCHAR(25) NULL,
  Email VARCHAR(100) NULL,
  ParishID INT NULL,
  Gender BIGINT NULL,
  Notes TEXT NULL,
  Status INT NOT NULL DEFAULT 1,
  UserName VARCHAR(50) NULL,
  Pwd VARCHAR(100) NULL,
  LoginEnabled TINYINT(1) NOT NULL DEFAULT 0,
  PwdChangeLogin TINYINT(1) NOT NULL DEFAULT 0,
  Locked TINYINT(1) NOT NULL DEFAULT 0,
  LockDate DATETIME NULL,
  KEY (LName), KEY (UserName)
);

CREATE TABLE weekends (
  WeekendID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Description VARCHAR(100) NULL,
  WeekendNumber VARCHAR(20) NULL,
  DateStart DATE NULL,
  DateEnd DATE NULL,
  LocationID INT NULL,
  WeekendGender INT NULL,
  Completed TINYINT(1) NOT NULL DEFAULT 0,
  Notes TEXT NULL,
  PhotoID INT NULL
);

CREATE TABLE weekendpositions (
  ServedID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  WeekendID INT NULL,
  PersonID INT NULL,
  PositionID INT NULL,
  KEY (WeekendID), KEY (PersonID)
);

CREATE TABLE positions (
  PositionID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  PositionName VARCHAR(50) NULL,
  Description VARCHAR(255) NULL,
  Active TINYINT(1) NOT NULL DEFAULT 1,
  ImageID INT NOT NULL DEFAULT 20
);

CREATE TABLE talks (
  TalkID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Talk VARCHAR(50) NULL,
  Description VARCHAR(255) NULL,
  Active TINYINT(1) NOT NULL DEFAULT 1
);

CREATE TABLE talklink (
  LinkID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  WeekendID INT NULL,
  PersonID INT NULL,
  TalkID INT NULL,
  KEY (WeekendID), KEY (PersonID)
);

CREATE TABLE weekendtables (
  WeTableID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  WeekendID INT NULL,
  TableNam VARCHAR(50) NULL,
  KEY (WeekendID)
);

CREATE TABLE tblassignment (
  AttableID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  WeTableID INT NULL,
  RecID INT NULL,
  Secretary TINYINT(1) NOT NULL DEFAULT 0,
  TableLeader TINYINT(1) NOT NULL DEFAULT 0,
  KEY (WeTableID)
);

CREATE TABLE parishlist (
  ID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ParishName VARCHAR(100) NULL,
  City VARCHAR(50) NULL,
  Area VARCHAR(50) NULL,
  Notes TEXT NULL,
  Orlando TINYINT(1) NOT NULL DEFAULT 1
);

CREATE TABLE locations (
  LocationID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Location VARCHAR(100) NULL
);

CREATE TABLE statelist (
  StateID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  StateText VARCHAR(50) NULL
);

CREATE TABLE status (
  StatusID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  StatusText VARCHAR(50) NULL
);

CREATE TABLE groupings (
  GroupID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  GroupName VARCHAR(50) NOT NULL UNIQUE,
  GroupDesc VARCHAR(255) NULL,
  GroupLevel INT NOT NULL DEFAULT 0,
  EnabledG TINYINT(1) NOT NULL DEFAULT 1
);

CREATE TABLE grouplink (
  LinkID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  UserID INT NULL,
  GroupID INT NULL,
  GroupJoinID INT NULL,
  KEY (UserID), KEY (GroupID), KEY (GroupJoinID)
);

CREATE TABLE imagtools (
  ImageID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ImageOb BLOB NULL
);

CREATE TABLE photos (
  PhotoID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  FileName VARCHAR(255) NULL,
  FileDate DATETIME NULL,
  FileSize INT NULL,
  ImageOb LONGBLOB NULL
);

-- Row icons (blank placeholders): 10 weekend, 12 table / table leader, 16 table member, 20 team position,
-- 21 candidate, 22 talk, 34 man, 35 woman, 40 parish, 47 group member, 48 security group, 49 table secretary.
INSERT INTO imagtools (ImageID, ImageOb) SELECT n, UNHEX('89504e470d0a1a0a0000000d49484452000000100000001008060000001ff3ff61000000124944415478da63601805a360148c0208000004100001af45882c0000000049454e44ae426082')
  FROM (SELECT 10 n UNION SELECT 12 UNION SELECT 16 UNION SELECT 20 UNION SELECT 21 UNION SELECT 22 UNION SELECT 34
        UNION SELECT 35 UNION SELECT 40 UNION SELECT 47 UNION SELECT 48 UNION SELECT 49) AS ids;

INSERT INTO positions (PositionID, PositionName, ImageID) VALUES
  (1, 'Rector / Rectora', 20), (2, 'Backup Rector / Rectora', 20), (3, 'Observing Rector / Rectora', 20),
  (4, 'Bell Ringer', 20), (5, 'Head of Music', 20), (6, 'Head of Kitchen', 20), (7, 'Head of Setup', 20),
  (8, 'Music', 20), (9, 'Kitchen', 20), (10, 'Setup', 20), (11, 'Table Leader', 20), (12, 'Spiritual Director', 20),
  (13, 'Candidate', 21), (15, 'Backup Head of Music', 20), (16, 'Backup Head of Kitchen', 20),
  (17, 'Backup Head of Setup', 20), (18, 'Backup Bell Ringer', 20), (19, 'Team Member', 20);

INSERT INTO talks (TalkID, Talk) VALUES
  (1, 'Action'), (2, 'Action B/U'), (4, 'CCIA'), (5, 'CCIA B/U'), (6, 'Christian Community'),
  (7, 'Christian Community B/U'), (10, 'Environment'), (11, 'Environment B/U'), (14, 'Faith'), (17, 'Grace'),
  (18, 'Group Reunion And Ultreya'), (19, 'Group Reunion / Ultreya B/U'), (20, 'Holiness'), (21, 'Holiness B/U'),
  (22, 'Ideal'), (23, 'Ideal B/U'), (24, 'Laity'), (25, 'Laity B/U'), (26, 'Leaders'), (27, 'Leaders B/U'),
  (28, 'Obstacles to Grace'), (31, 'Piety'), (32, 'Piety B/U'), (33, 'Sacraments'), (34, 'Sacraments B/U'),
  (35, 'Study and Evangelization of Environments'), (36, 'Study'), (37, 'Study B/U'), (40, 'Talk to be assigned');

INSERT INTO status (StatusID, StatusText) VALUES (1, 'Active'), (2, 'Inactive'), (3, 'Moved'), (4, 'Deceased');

INSERT INTO locations (LocationID, Location) VALUES (1, 'Diocesan Retreat Center'), (2, 'Parish Hall');

INSERT INTO statelist (StateText) VALUES
  ('Alabama'), ('Alaska'), ('Arizona'), ('Arkansas'), ('California'), ('Colorado'), ('Connecticut'), ('Delaware'),
  ('District of Columbia'), ('Florida'), ('Georgia'), ('Hawaii'), ('Idaho'), ('Illinois'), ('Indiana'), ('Iowa'),
  ('Kansas'), ('Kentucky'), ('Louisiana'), ('Maine'), ('Maryland'), ('Massachusetts'), ('Michigan'), ('Minnesota'),
  ('Mississippi'), ('Missouri'), ('Montana'), ('Nebraska'), ('Nevada'), ('New Hampshire'), ('New Jersey'),
  ('New Mexico'), ('New York'), ('North Carolina'), ('North Dakota'), ('Ohio'), ('Oklahoma'), ('Oregon'),
  ('Pennsylvania'), ('Rhode Island'), ('South Carolina'), ('South Dakota'), ('Tennessee'), ('Texas'), ('Utah'),
  ('Vermont'), ('Virginia'), ('Washington'), ('West Virginia'), ('Wisconsin'), ('Wyoming');

-- The first administrator: user admin, password ChangeMe1 (stored as HashPwd(password, RecID)), changed at first login.
INSERT INTO groupings (GroupID, GroupName, GroupDesc, GroupLevel, EnabledG) VALUES (1, 'Administrators', 'All access', 2047, 1);
INSERT INTO people (RecID, FName, LName, Email, Gender, UserName, Pwd, LoginEnabled, PwdChangeLogin)
  VALUES (1, 'System', 'Administrator', 'admin@localhost', 1, 'admin', TO_BASE64(UNHEX(SHA2(CONCAT('ChangeMe1', 1), 384))), 1, 1);
INSERT INTO grouplink (UserID, GroupJoinID) VALUES (1, 1);

-- Main window lists: F_ID, NEXT_FORM, ImageOb, F_M1 ... F_M4.
DELIMITER //
CREATE PROCEDURE qryNetMnWkndU()
  SELECT w.WeekendID AS F_ID, 'EditWeekend' AS NEXT_FORM, i.ImageOb, w.Description AS F_M1, w.DateStart AS F_M2,
         w.DateEnd AS F_M3, l.Location AS F_M4
  FROM weekends w LEFT JOIN locations l ON w.LocationID = l.LocationID LEFT JOIN imagtools i ON i.ImageID = 10
  WHERE w.Completed = 0 //
CREATE PROCEDURE qryNetMnWkndC()
  SELECT w.WeekendID AS F_ID, 'EditWeekend' AS NEXT_FORM, i.ImageOb, w.Description AS F_M1, w.DateStart AS F_M2,
         w.DateEnd AS F_M3, l.Location AS F_M4
  FROM weekends w LEFT JOIN locations l ON w.LocationID = l.LocationID LEFT JOIN imagtools i ON i.ImageID = 10
  WHERE w.Completed <> 0 //
CREATE PROCEDURE qryNetMnPrsn(IN pGender INT, IN pLName VARCHAR(100))
  SELECT p.RecID AS F_ID, 'EditPerson' AS NEXT_FORM, i.ImageOb, CONCAT_WS(', ', p.LName, p.FName) AS F_M1,
         pl.ParishName AS F_M2, p.Email AS F_M3, COALESCE(NULLIF(p.HPhone, ''), NULLIF(p.CellPhone, ''), p.WorkPhone) AS F_M4
  FROM people p LEFT JOIN parishlist pl ON p.ParishID = pl.ID
       LEFT JOIN imagtools i ON i.ImageID = IF(IFNULL(p.Gender, 1) = 1, 34, 35)
  WHERE p.Gender = pGender AND (pLName = '' OR p.LName LIKE CONCAT(pLName, '%')) //
CREATE PROCEDURE qryNetMnPrsnSD()
  SELECT p.RecID AS F_ID, 'EditPerson' AS NEXT_FORM, i.ImageOb, CONCAT_WS(', ', p.LName, p.FName) AS F_M1,
         pl.ParishName AS F_M2, p.Email AS F_M3, COALESCE(NULLIF(p.HPhone, ''), NULLIF(p.CellPhone, ''), p.WorkPhone) AS F_M4
  FROM people p LEFT JOIN parishlist pl ON p.ParishID = pl.ID
       LEFT JOIN imagtools i ON i.ImageID = IF(IFNULL(p.Gender, 1) = 1, 34, 35)
  WHERE p.RecID IN (SELECT PersonID FROM weekendpositions WHERE PositionID = 12) //
CREATE PROCEDURE qryNetMnPrsnCand()
  SELECT p.RecID AS F_ID, 'EditPerson' AS NEXT_FORM, i.ImageOb, CONCAT_WS(', ', p.LName, p.FName) AS F_M1,
         pl.ParishName AS F_M2, w.Description AS F_M3, COALESCE(NULLIF(p.HPhone, ''), NULLIF(p.CellPhone, ''), p.WorkPhone) AS F_M4
  FROM weekendpositions wp INNER JOIN people p ON wp.PersonID = p.RecID INNER JOIN weekends w ON wp.WeekendID = w.WeekendID
       LEFT JOIN parishlist pl ON p.ParishID = pl.ID LEFT JOIN positions ps ON wp.PositionID = ps.PositionID
       LEFT JOIN imagtools i ON i.ImageID = ps.ImageID
  WHERE wp.PositionID = 13 AND w.Completed = 0 //
CREATE PROCEDURE qryNetMnTalkAct()
  SELECT t.TalkID AS F_ID, 'EditTalk' AS NEXT_FORM, i.ImageOb, t.Talk AS F_M1, 'Active' AS F_M2, t.Description AS F_M3, '' AS F_M4
  FROM talks t LEFT JOIN imagtools i ON i.ImageID = 22 WHERE t.Active <> 0 //
CREATE PROCEDURE qryNetMnTalkInact()
  SELECT t.TalkID AS F_ID, 'EditTalk' AS NEXT_FORM, i.ImageOb, t.Talk AS F_M1, 'Obsolete' AS F_M2, t.Description AS F_M3, '' AS F_M4
  FROM talks t LEFT JOIN imagtools i ON i.ImageID = 22 WHERE t.Active = 0 //
CREATE PROCEDURE qryNetMnPosAct()
  SELECT ps.PositionID AS F_ID, 'EditPosition' AS NEXT_FORM, i.ImageOb, ps.PositionName AS F_M1, 'Active' AS F_M2,
         ps.Description AS F_M3, '' AS F_M4
  FROM positions ps LEFT JOIN imagtools i ON i.ImageID = ps.ImageID WHERE ps.Active <> 0 //
CREATE PROCEDURE qryNetMnPosInact()
  SELECT ps.PositionID AS F_ID, 'EditPosition' AS NEXT_FORM, i.ImageOb, ps.PositionName AS F_M1, 'Obsolete' AS F_M2,
         ps.Description AS F_M3, '' AS F_M4
  FROM positions ps LEFT JOIN imagtools i ON i.ImageID = ps.ImageID WHERE ps.Active = 0 //
CREATE PROCEDURE qryNetMnParishOrl()
  SELECT pl.ID AS F_ID, 'EditParish' AS NEXT_FORM, i.ImageOb, pl.ParishName AS F_M1, pl.City AS F_M2, pl.Area AS F_M3,
         pl.Notes AS F_M4
  FROM parishlist pl LEFT JOIN imagtools i ON i.ImageID = 40 WHERE pl.Orlando <> 0 //
CREATE PROCEDURE qryNetMnParishNotOrl()
  SELECT pl.ID AS F_ID, 'EditParish' AS NEXT_FORM, i.ImageOb, pl.ParishName AS F_M1, pl.City AS F_M2, pl.Area AS F_M3,
         pl.Notes AS F_M4
  FROM parishlist pl LEFT JOIN imagtools i ON i.ImageID = 40 WHERE pl.Orlando = 0 //
CREATE PROCEDURE qryGroupEnabled()
  SELECT g.GroupID AS F_ID, 'EditGroup' AS NEXT_FORM, i.ImageOb, g.GroupName AS F_M1, g.GroupDesc AS F_M2, '' AS F_M3, '' AS F_M4
  FROM groupings g LEFT JOIN imagtools i ON i.ImageID = 48 WHERE g.EnabledG <> 0 //
CREATE PROCEDURE qryGroupDisabled()
  SELECT g.GroupID AS F_ID, 'EditGroup' AS NEXT_FORM, i.ImageOb, g.GroupName AS F_M1, g.GroupDesc AS F_M2, '' AS F_M3, '' AS F_M4
  FROM groupings g LEFT JOIN imagtools i ON i.ImageID = 48 WHERE g.EnabledG = 0 //
DELIMITER ;

-- The application's account (its password is in the connection string of src/App.config).
CREATE USER IF NOT EXISTS 'fenvorix_app'@'localhost' IDENTIFIED BY 'Fenvorix-Local-1';
CREATE USER IF NOT EXISTS 'fenvorix_app'@'127.0.0.1' IDENTIFIED BY 'Fenvorix-Local-1';
GRANT SELECT, INSERT, UPDATE, DELETE, EXECUTE ON fenvorix_db.* TO 'fenvorix_app'@'localhost';
GRANT SELECT, INSERT, UPDATE, DELETE, EXECUTE ON fenvorix_db.* TO 'fenvorix_app'@'127.0.0.1';
FLUSH PRIVILEGES;
