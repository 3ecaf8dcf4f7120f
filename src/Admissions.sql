-- EvbeTo admissions database (dcAdmissions).
-- Stands in for the admissions Access database (Admissions.accdb): the OleDb stand-in opens a SQLite file made from this script.
-- Columns are those the program's SQL, DataRow reads and control Tags use, with Access-like declared types
-- that Mono.Data.Sqlite maps to .NET types: INT -> Int32, INTEGER PRIMARY KEY (autonumber) -> Int64, TEXT/MEMO -> String,
-- YESNO -> Boolean, DATETIME -> DateTime (stored as text 'yyyy-MM-dd HH:mm:ss'; times of day as '1899-12-30 HH:mm:ss'),
-- DOUBLE -> Double, CURRENCY -> Decimal, GUID -> Guid, OLEOBJECT -> Byte().

CREATE TABLE aspnet_Applications (
  ApplicationName TEXT,
  ApplicationId GUID
);
CREATE TABLE aspnet_Users (
  ApplicationId GUID,
  UserId GUID DEFAULT (lower(hex(randomblob(4)) || '-' || hex(randomblob(2)) || '-4' || substr(hex(randomblob(2)), 2) || '-a' || substr(hex(randomblob(2)), 2) || '-' || hex(randomblob(6)))),
  UserName TEXT,
  LoweredUserName TEXT,
  IsAnonymous YESNO DEFAULT 0,
  LastActivityDate DATETIME,
  ConfirmTicked YESNO DEFAULT 0
);
CREATE TABLE aspnet_Membership (
  ApplicationId GUID,
  UserId GUID,
  Password TEXT,
  PasswordFormat INT,
  PasswordSalt TEXT,
  Email TEXT,
  LoweredEmail TEXT,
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
  Title TEXT,
  FirstName TEXT,
  LastName TEXT,
  HomePhone TEXT,
  MobilePhone TEXT,
  WorkPhone TEXT,
  LocalAuthority TEXT,
  SecondContactName TEXT,
  SecondContactNumber TEXT,
  ConfirmTicked YESNO DEFAULT 0
);
CREATE TABLE aspnet_Children (
  CandidateID INTEGER PRIMARY KEY,
  UserId GUID,
  FirstName TEXT,
  MiddleNames TEXT,
  LastName TEXT,
  Gender TEXT,
  DOB DATETIME,
  AgeReason TEXT,
  AdditionalInfo MEMO,
  AddressRoad TEXT,
  AddressTown TEXT,
  AddressCounty TEXT,
  AddressPostcode TEXT,
  PrimarySchool TEXT,
  PrimarySchoolAddress TEXT,
  PrimarySchoolHead TEXT,
  PrimaryPhone TEXT,
  PrimaryPostcode TEXT,
  AppActive YESNO DEFAULT 0,
  Created DATETIME DEFAULT CURRENT_TIMESTAMP,
  Photo OLEOBJECT,
  AuditTrail MEMO,
  EligibilityTest TEXT,
  TestAt TEXT,
  TimeRequired TEXT,
  ReserveDate YESNO DEFAULT 0,
  ExamDayNumber TEXT,
  Seating TEXT,
  SEN YESNO DEFAULT 0,
  ReasoningScore DOUBLE,
  EnglishScore DOUBLE,
  TotalScore DOUBLE,
  Stage1Ranking INT,
  Passed YESNO DEFAULT 0,
  PassPELSARA YESNO DEFAULT 0,
  TakeSecondStagePELSARA YESNO DEFAULT 0,
  SecondExamDayNumber TEXT,
  CUSID TEXT,
  MathsScore DOUBLE,
  EssayScore DOUBLE,
  FirstRoundScore DOUBLE,
  AgeAdjustment DOUBLE,
  FinalScore DOUBLE,
  RankedScore DOUBLE,
  Stage2Ranking INT,
  OfferStatus TEXT,
  FormGroup TEXT,
  HouseGroup TEXT
);
CREATE TABLE Messages (
  MessagesID INTEGER PRIMARY KEY,
  Description TEXT,
  DisplayOrder INT,
  Message MEMO,
  SQLText MEMO,
  SQLData MEMO
);
CREATE TABLE MessageRecord (
  MessagesID INT,
  CandidateID INT,
  DateSent DATETIME
);
CREATE TABLE Rooms (
  Room TEXT,
  Description TEXT,
  School TEXT,
  FillOrder INT,
  Template INT,
  Zone TEXT,
  Entrance TEXT
);
CREATE TABLE Templates (
  TemplatesID INTEGER PRIMARY KEY,
  TemplateName TEXT,
  Columns INT,
  Rows INT,
  StartRow INT,
  StartCol INT
);
CREATE TABLE SiteSettings (
  TLPostcode TEXT,
  BRPostcode TEXT
);
CREATE TABLE Postcodes (
  Postcode TEXT,
  Easting DOUBLE,
  Northing DOUBLE
);

-- dlgAdmissionsAddApplicant reads the application id from here.
INSERT INTO aspnet_Applications (ApplicationName, ApplicationId) VALUES ('Admissions', '6f1c2a40-8d3e-4b5a-9c7d-2e4f6a8b0c1d');
-- frmAdmissionsAssignSchool reads row 0 for the map corners.
INSERT INTO SiteSettings (TLPostcode, BRPostcode) VALUES ('', '');
