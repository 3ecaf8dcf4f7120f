-- EvbeTo finance database (dcFinance, frmFinanceSWF; CurrentSchool.AdminDatabase names it).
-- Stands in for the finance Access database (Finance.accdb): the OleDb stand-in opens a SQLite file made from this script.
-- Columns are those the program's SQL, DataRow reads and control Tags use, with Access-like declared types
-- that Mono.Data.Sqlite maps to .NET types: INT -> Int32, INTEGER PRIMARY KEY (autonumber) -> Int64, TEXT/MEMO -> String,
-- YESNO -> Boolean, DATETIME -> DateTime (stored as text 'yyyy-MM-dd HH:mm:ss'; times of day as '1899-12-30 HH:mm:ss'),
-- DOUBLE -> Double, CURRENCY -> Decimal, GUID -> Guid, OLEOBJECT -> Byte().

CREATE TABLE [Personnel Table] (
  [Employee No] INT,
  [Dfes Number] TEXT COLLATE NOCASE,
  Surname TEXT COLLATE NOCASE,
  Forenames TEXT COLLATE NOCASE,
  [Middle Name] TEXT COLLATE NOCASE,
  FormerSurname TEXT COLLATE NOCASE,
  [Previous Names] TEXT COLLATE NOCASE,
  [NI Number] TEXT COLLATE NOCASE,
  Gender TEXT COLLATE NOCASE,
  DOB DATETIME,
  Ethnicity TEXT COLLATE NOCASE,
  Disability TEXT COLLATE NOCASE,
  [GTC Registration] TEXT COLLATE NOCASE,
  QTStatus YESNO DEFAULT 0,
  HLTAStatus YESNO DEFAULT 0,
  QTSRoute TEXT COLLATE NOCASE,
  AbsentOnCensusDay YESNO DEFAULT 0,
  [Employment Type] TEXT COLLATE NOCASE,
  [Teaching/Support] YESNO DEFAULT 0,
  ContractType TEXT COLLATE NOCASE,
  ContractStart DATETIME,
  ContractEnd DATETIME,
  [Start Date] DATETIME,
  [Leaving Date] DATETIME,
  Post TEXT COLLATE NOCASE,
  DailyRate TEXT COLLATE NOCASE,
  DestinationCode TEXT COLLATE NOCASE,
  Origin TEXT COLLATE NOCASE,
  LASchoolLevel TEXT COLLATE NOCASE,
  Estab TEXT COLLATE NOCASE,
  HoursPerWeek DOUBLE,
  FTEHours DOUBLE,
  FTE DOUBLE,
  WeeksPerYear DOUBLE,
  Scale TEXT COLLATE NOCASE,
  [Scale Point] INT,
  RegionSpine TEXT COLLATE NOCASE,
  [Pay Scale] TEXT COLLATE NOCASE,
  [Other Allowances] TEXT COLLATE NOCASE,
  PayFramework TEXT COLLATE NOCASE,
  PayRangeMinimum CURRENCY,
  PayRangeMaximum CURRENCY,
  PayReviewDate DATETIME,
  Safeguarded YESNO DEFAULT 0,
  [Support Annual Salary] CURRENCY
);
CREATE TABLE [Pay Scales] (
  [Pay Scale] TEXT COLLATE NOCASE,
  Annual CURRENCY
);
CREATE TABLE MA (
  [Management Allow] TEXT COLLATE NOCASE,
  Annual CURRENCY
);
CREATE TABLE ExtraPayment (
  ExtraID INTEGER PRIMARY KEY,
  StaffNumber INT,
  PaymentType TEXT COLLATE NOCASE,
  PaymentAmount CURRENCY,
  StartDate DATETIME,
  EndDate DATETIME
);
CREATE TABLE Roles (
  RoleID INTEGER PRIMARY KEY,
  StaffNumber INT,
  RoleIdentifier TEXT COLLATE NOCASE,
  HoursPerWeek DOUBLE
);
CREATE TABLE ExtraRolePayment (
  RoleID INT,
  PaymentType TEXT COLLATE NOCASE,
  PaymentAmount CURRENCY
);
CREATE TABLE [Absence Record] (
  AbsenceRecordID INTEGER PRIMARY KEY,
  Date DATETIME,
  [End Date] DATETIME,
  [No of days] DOUBLE,
  Reason TEXT COLLATE NOCASE,
  [Employee No] INT
);
CREATE TABLE AbsenceLink (
  Reason TEXT COLLATE NOCASE,
  AbsenceCategory TEXT COLLATE NOCASE
);
CREATE TABLE Curriculum (
  EmployeeNo INT,
  Subject TEXT COLLATE NOCASE,
  YearGroup TEXT COLLATE NOCASE,
  Hours DOUBLE
);
CREATE TABLE Qualifications (
  QualificationsID INTEGER PRIMARY KEY,
  StaffNumber INT,
  Qualcode TEXT COLLATE NOCASE,
  Subject1 TEXT COLLATE NOCASE,
  Subject2 TEXT COLLATE NOCASE,
  ClassofDegree TEXT COLLATE NOCASE
);
CREATE TABLE Vacancies (
  VacancyID INTEGER PRIMARY KEY,
  Post TEXT COLLATE NOCASE,
  Subject TEXT COLLATE NOCASE,
  Tenure TEXT COLLATE NOCASE,
  TemporarilyFilled YESNO DEFAULT 0,
  Advertised YESNO DEFAULT 0
);
CREATE TABLE Support (
  SupportID INTEGER PRIMARY KEY,
  Category TEXT COLLATE NOCASE,
  HeadCount INT DEFAULT 0
);
CREATE TABLE Plasc (
  ReferenceDate DATETIME,
  MessageDateTime DATETIME,
  MessageNo INT,
  Year INT,
  Estab INT,
  MessageName TEXT COLLATE NOCASE,
  LEA INT,
  OccasionalTeachers INT DEFAULT 0,
  OccasionalNonTeachers INT DEFAULT 0,
  OccasionalUnknown INT DEFAULT 0
);

-- The census header row that frmFinanceSWF updates (UPDATE Plasc/PLASC without WHERE).
INSERT INTO Plasc (OccasionalTeachers, OccasionalNonTeachers, OccasionalUnknown) VALUES (0, 0, 0);
