-- EvbeTo finance database (dcFinance, frmFinanceSWF; CurrentSchool.AdminDatabase names it).
-- Stands in for the finance Access database (Finance.accdb): the OleDb stand-in opens a SQLite file made from this script.
-- Columns are those the program's SQL, DataRow reads and control Tags use, with Access-like declared types
-- that Mono.Data.Sqlite maps to .NET types: INT -> Int32, INTEGER PRIMARY KEY (autonumber) -> Int64, TEXT/MEMO -> String,
-- YESNO -> Boolean, DATETIME -> DateTime (stored as text 'yyyy-MM-dd HH:mm:ss'; times of day as '1899-12-30 HH:mm:ss'),
-- DOUBLE -> Double, CURRENCY -> Decimal, GUID -> Guid, OLEOBJECT -> Byte().

CREATE TABLE [Personnel Table] (
  [Employee No] INT,
  [Dfes Number] TEXT,
  Surname TEXT,
  Forenames TEXT,
  [Middle Name] TEXT,
  FormerSurname TEXT,
  [Previous Names] TEXT,
  [NI Number] TEXT,
  Gender TEXT,
  DOB DATETIME,
  Ethnicity TEXT,
  Disability TEXT,
  [GTC Registration] TEXT,
  QTStatus YESNO DEFAULT 0,
  HLTAStatus YESNO DEFAULT 0,
  QTSRoute TEXT,
  AbsentOnCensusDay YESNO DEFAULT 0,
  [Employment Type] TEXT,
  [Teaching/Support] YESNO DEFAULT 0,
  ContractType TEXT,
  ContractStart DATETIME,
  ContractEnd DATETIME,
  [Start Date] DATETIME,
  [Leaving Date] DATETIME,
  Post TEXT,
  DailyRate TEXT,
  DestinationCode TEXT,
  Origin TEXT,
  LASchoolLevel TEXT,
  Estab TEXT,
  HoursPerWeek DOUBLE,
  FTEHours DOUBLE,
  FTE DOUBLE,
  WeeksPerYear DOUBLE,
  Scale TEXT,
  [Scale Point] INT,
  RegionSpine TEXT,
  [Pay Scale] TEXT,
  [Other Allowances] TEXT,
  PayFramework TEXT,
  PayRangeMinimum CURRENCY,
  PayRangeMaximum CURRENCY,
  PayReviewDate DATETIME,
  Safeguarded YESNO DEFAULT 0,
  [Support Annual Salary] CURRENCY
);
CREATE TABLE [Pay Scales] (
  [Pay Scale] TEXT,
  Annual CURRENCY
);
CREATE TABLE MA (
  [Management Allow] TEXT,
  Annual CURRENCY
);
CREATE TABLE ExtraPayment (
  ExtraID INTEGER PRIMARY KEY,
  StaffNumber INT,
  PaymentType TEXT,
  PaymentAmount CURRENCY,
  StartDate DATETIME,
  EndDate DATETIME
);
CREATE TABLE Roles (
  RoleID INTEGER PRIMARY KEY,
  StaffNumber INT,
  RoleIdentifier TEXT,
  HoursPerWeek DOUBLE
);
CREATE TABLE ExtraRolePayment (
  RoleID INT,
  PaymentType TEXT,
  PaymentAmount CURRENCY
);
CREATE TABLE [Absence Record] (
  AbsenceRecordID INTEGER PRIMARY KEY,
  Date DATETIME,
  [End Date] DATETIME,
  [No of days] DOUBLE,
  Reason TEXT,
  [Employee No] INT
);
CREATE TABLE AbsenceLink (
  Reason TEXT,
  AbsenceCategory TEXT
);
CREATE TABLE Curriculum (
  EmployeeNo INT,
  Subject TEXT,
  YearGroup TEXT,
  Hours DOUBLE
);
CREATE TABLE Qualifications (
  QualificationsID INTEGER PRIMARY KEY,
  StaffNumber INT,
  Qualcode TEXT,
  Subject1 TEXT,
  Subject2 TEXT,
  ClassofDegree TEXT
);
CREATE TABLE Vacancies (
  VacancyID INTEGER PRIMARY KEY,
  Post TEXT,
  Subject TEXT,
  Tenure TEXT,
  TemporarilyFilled YESNO DEFAULT 0,
  Advertised YESNO DEFAULT 0
);
CREATE TABLE Support (
  SupportID INTEGER PRIMARY KEY,
  Category TEXT,
  HeadCount INT DEFAULT 0
);
CREATE TABLE Plasc (
  ReferenceDate DATETIME,
  MessageDateTime DATETIME,
  MessageNo INT,
  Year INT,
  Estab INT,
  MessageName TEXT,
  LEA INT,
  OccasionalTeachers INT DEFAULT 0,
  OccasionalNonTeachers INT DEFAULT 0,
  OccasionalUnknown INT DEFAULT 0
);

-- The census header row that frmFinanceSWF updates (UPDATE Plasc/PLASC without WHERE).
INSERT INTO Plasc (OccasionalTeachers, OccasionalNonTeachers, OccasionalUnknown) VALUES (0, 0, 0);
