-- EvbeTo admissions database (dcAdmissions).
-- Stands in for the admissions Access database (Admissions.accdb): the OleDb stand-in opens a SQLite file made from this script.
-- Columns are those the program's SQL, DataRow reads and control Tags use, with Access-like declared types
-- that Mono.Data.Sqlite maps to .NET types: INT -> Int32, INTEGER PRIMARY KEY (autonumber) -> Int64, TEXT/MEMO -> String,
-- YESNO -> Boolean, DATETIME -> DateTime (stored as text 'yyyy-MM-dd HH:mm:ss'; times of day as '1899-12-30 HH:mm:ss'),
-- DOUBLE -> Double, CURRENCY -> Decimal, GUID -> Guid, OLEOBJECT -> Byte().

CREATE TABLE aspnet_Applications (
  ApplicationName TEXT COLLATE NOCASE,
  ApplicationId GUID
);
CREATE TABLE aspnet_Users (
  ApplicationId GUID,
  UserId GUID DEFAULT (lower(hex(randomblob(4)) || '-' || hex(randomblob(2)) || '-4' || substr(hex(randomblob(2)), 2) || '-a' || substr(hex(randomblob(2)), 2) || '-' || hex(randomblob(6)))),
  UserName TEXT COLLATE NOCASE,
  LoweredUserName TEXT COLLATE NOCASE,
  IsAnonymous YESNO DEFAULT 0,
  LastActivityDate DATETIME,
  ConfirmTicked YESNO DEFAULT 0
);
CREATE TABLE aspnet_Membership (
  ApplicationId GUID,
  UserId GUID,
  Password TEXT COLLATE NOCASE,
  PasswordFormat INT,
  PasswordSalt TEXT COLLATE NOCASE,
  Email TEXT COLLATE NOCASE,
  LoweredEmail TEXT COLLATE NOCASE,
  IsApproved YESNO DEFAULT 0,
  IsLockedOut YESNO DEFAULT 0,
  CreateDate DATETIME,
  LastLoginDate DATETIME,
  LastPasswordChangedDate DATETIME,
  LastLockoutDate DATETIME,
  FailedPasswordAttemptCount INT DEFAULT 0,
  FailedPasswordAttemptWindowStart DATETIME,
  FailedPasswordAnswerAttemptCount INT DEFAULT 0,
  FailedPasswordAnswerAttemptWindowStart DATETIME,
  Title TEXT COLLATE NOCASE,
  FirstName TEXT COLLATE NOCASE,
  LastName TEXT COLLATE NOCASE,
  HomePhone TEXT COLLATE NOCASE,
  MobilePhone TEXT COLLATE NOCASE,
  WorkPhone TEXT COLLATE NOCASE,
  LocalAuthority TEXT COLLATE NOCASE,
  SecondContactName TEXT COLLATE NOCASE,
  SecondContactNumber TEXT COLLATE NOCASE,
  ConfirmTicked YESNO DEFAULT 0
);
CREATE TABLE aspnet_Children (
  CandidateID INTEGER PRIMARY KEY,
  UserId GUID,
  FirstName TEXT COLLATE NOCASE,
  MiddleNames TEXT COLLATE NOCASE,
  LastName TEXT COLLATE NOCASE,
  Gender TEXT COLLATE NOCASE,
  DOB DATETIME,
  AgeReason TEXT COLLATE NOCASE,
  AdditionalInfo MEMO COLLATE NOCASE,
  AddressRoad TEXT COLLATE NOCASE,
  AddressTown TEXT COLLATE NOCASE,
  AddressCounty TEXT COLLATE NOCASE,
  AddressPostcode TEXT COLLATE NOCASE,
  PrimarySchool TEXT COLLATE NOCASE,
  PrimarySchoolAddress TEXT COLLATE NOCASE,
  PrimarySchoolHead TEXT COLLATE NOCASE,
  PrimaryPhone TEXT COLLATE NOCASE,
  PrimaryPostcode TEXT COLLATE NOCASE,
  AppActive YESNO DEFAULT 0,
  Created DATETIME DEFAULT CURRENT_TIMESTAMP,
  Photo OLEOBJECT,
  AuditTrail MEMO COLLATE NOCASE,
  EligibilityTest TEXT COLLATE NOCASE,
  TestAt TEXT COLLATE NOCASE,
  TimeRequired TEXT COLLATE NOCASE,
  ReserveDate YESNO DEFAULT 0,
  ExamDayNumber TEXT COLLATE NOCASE,
  Seating TEXT COLLATE NOCASE,
  SEN YESNO DEFAULT 0,
  ReasoningScore DOUBLE,
  EnglishScore DOUBLE,
  TotalScore DOUBLE,
  Stage1Ranking INT,
  Passed YESNO DEFAULT 0,
  PassPELSARA YESNO DEFAULT 0,
  TakeSecondStagePELSARA YESNO DEFAULT 0,
  SecondExamDayNumber TEXT COLLATE NOCASE,
  CUSID TEXT COLLATE NOCASE,
  MathsScore DOUBLE,
  EssayScore DOUBLE,
  FirstRoundScore DOUBLE,
  AgeAdjustment DOUBLE,
  FinalScore DOUBLE,
  RankedScore DOUBLE,
  Stage2Ranking INT,
  OfferStatus TEXT COLLATE NOCASE,
  FormGroup TEXT COLLATE NOCASE,
  HouseGroup TEXT COLLATE NOCASE
);
CREATE TABLE Messages (
  MessagesID INTEGER PRIMARY KEY,
  Description TEXT COLLATE NOCASE,
  DisplayOrder INT,
  Message MEMO COLLATE NOCASE,
  SQLText MEMO COLLATE NOCASE,
  SQLData MEMO COLLATE NOCASE
);
CREATE TABLE MessageRecord (
  MessagesID INT,
  CandidateID INT,
  DateSent DATETIME
);
CREATE TABLE Rooms (
  Room TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  School TEXT COLLATE NOCASE,
  FillOrder INT,
  Template INT,
  Zone TEXT COLLATE NOCASE,
  Entrance TEXT COLLATE NOCASE
);
CREATE TABLE Templates (
  TemplatesID INTEGER PRIMARY KEY,
  TemplateName TEXT COLLATE NOCASE,
  Columns INT,
  Rows INT,
  StartRow INT,
  StartCol INT
);
CREATE TABLE SiteSettings (
  TLPostcode TEXT COLLATE NOCASE,
  BRPostcode TEXT COLLATE NOCASE
);
CREATE TABLE Postcodes (
  Postcode TEXT COLLATE NOCASE,
  Easting DOUBLE,
  Northing DOUBLE
);

-- dlgAdmissionsAddApplicant reads the application id from here.
INSERT INTO aspnet_Applications (ApplicationName, ApplicationId) VALUES ('Admissions', '6f1c2a40-8d3e-4b5a-9c7d-2e4f6a8b0c1d');
-- frmAdmissionsAssignSchool reads row 0 for the map corners.
INSERT INTO SiteSettings (TLPostcode, BRPostcode) VALUES ('', '');
