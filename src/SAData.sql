-- EvbeTo main database (dcSchool).
-- Stands in for the Access database SAData.accdb: the OleDb stand-in opens a SQLite file made from this script.
-- Columns are those the program's SQL, DataRow reads and control Tags use, with Access-like declared types
-- that Mono.Data.Sqlite maps to .NET types: INT -> Int32, INTEGER PRIMARY KEY (autonumber) -> Int64, TEXT/MEMO -> String,
-- YESNO -> Boolean, DATETIME -> DateTime (stored as text 'yyyy-MM-dd HH:mm:ss'; times of day as '1899-12-30 HH:mm:ss'),
-- DOUBLE -> Double, CURRENCY -> Decimal, GUID -> Guid, OLEOBJECT -> Byte().

CREATE TABLE CurrentSchool (
  LEA INT,
  SchoolNumber INT,
  SchoolName TEXT COLLATE NOCASE,
  Address1 TEXT COLLATE NOCASE,
  Address2 TEXT COLLATE NOCASE,
  Address3 TEXT COLLATE NOCASE,
  Town TEXT COLLATE NOCASE,
  County TEXT COLLATE NOCASE,
  Postcode TEXT COLLATE NOCASE,
  Phone TEXT COLLATE NOCASE,
  Email TEXT COLLATE NOCASE,
  Governance TEXT COLLATE NOCASE,
  Intake TEXT COLLATE NOCASE,
  NCYears TEXT COLLATE NOCASE,
  GenderRange TEXT COLLATE NOCASE,
  BookingPeriod INT DEFAULT 0,
  StaffFTE INT,
  TimeServer TEXT COLLATE NOCASE,
  MailServer TEXT COLLATE NOCASE,
  MailServerPortNumber INT DEFAULT 25,
  MailServerAuthentication YESNO DEFAULT 0,
  PastoralRoot TEXT COLLATE NOCASE,
  AdminEmail TEXT COLLATE NOCASE,
  AdmissionsEmail TEXT COLLATE NOCASE,
  DataManager TEXT COLLATE NOCASE,
  ExamSeason TEXT COLLATE NOCASE,
  AdminDatabase TEXT COLLATE NOCASE,
  LunchDetentionsLocation TEXT COLLATE NOCASE,
  SecurityPassword TEXT COLLATE NOCASE,
  LicenceEmail TEXT COLLATE NOCASE,
  Licence MEMO COLLATE NOCASE
);
CREATE TABLE SchoolList (
  LEA INT,
  LEAName TEXT COLLATE NOCASE,
  Estab INT,
  SchoolName TEXT COLLATE NOCASE,
  Address1 TEXT COLLATE NOCASE,
  Address2 TEXT COLLATE NOCASE,
  Address3 TEXT COLLATE NOCASE,
  Town TEXT COLLATE NOCASE,
  County TEXT COLLATE NOCASE,
  Postcode TEXT COLLATE NOCASE,
  Phone TEXT COLLATE NOCASE
);
CREATE TABLE LessonPattern (
  LessonPatternID INTEGER PRIMARY KEY,
  PatternDescription TEXT COLLATE NOCASE
);
CREATE TABLE Lessons (
  LessonsID INTEGER PRIMARY KEY,
  PatternID INT,
  Lesson INT,
  Code TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  tStart DATETIME,
  tFinish DATETIME,
  TeachingPeriod YESNO DEFAULT 0,
  BreakPeriod YESNO DEFAULT 0,
  DaySession TEXT COLLATE NOCASE
);
CREATE TABLE Days (
  DaysID INTEGER PRIMARY KEY,
  DAYID INT,
  Day TEXT COLLATE NOCASE,
  Week TEXT COLLATE NOCASE,
  DayNumber INT,
  LessonPatternID INT
);
CREATE TABLE Weeks (
  WeeksID INTEGER PRIMARY KEY,
  WeekCode TEXT COLLATE NOCASE,
  WeekName TEXT COLLATE NOCASE,
  WeekOrder INT,
  BackColour INT DEFAULT -1,
  FontColour INT DEFAULT -16777216,
  Red INT,
  Green INT,
  Blue INT
);
CREATE TABLE TimetableDates (
  TimetableDatesID INTEGER PRIMARY KEY,
  SchoolDate DATETIME,
  Sessions TEXT COLLATE NOCASE,
  DAYID INT
);
CREATE TABLE Terms (
  TermsID INTEGER PRIMARY KEY,
  Term TEXT COLLATE NOCASE,
  StartDate DATETIME,
  FinishDate DATETIME,
  StartWeek TEXT COLLATE NOCASE,
  COLLECTTerm TEXT COLLATE NOCASE
);
CREATE TABLE Houses (
  HousesID INTEGER PRIMARY KEY,
  House TEXT COLLATE NOCASE,
  ShortName TEXT COLLATE NOCASE,
  BackColour INT DEFAULT -1,
  FontColour INT DEFAULT -16777216
);
CREATE TABLE Map (
  MapID INTEGER PRIMARY KEY,
  FileName TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE Rooms (
  RoomsID INTEGER PRIMARY KEY,
  RoomCode TEXT COLLATE NOCASE,
  RoomDescription TEXT COLLATE NOCASE,
  Bookable YESNO DEFAULT 0,
  TeachingRoom YESNO DEFAULT 0,
  MapID INT,
  xcoord DOUBLE,
  ycoord DOUBLE
);
CREATE TABLE Diary (
  DiaryID INTEGER PRIMARY KEY,
  EntryDate DATETIME,
  Warn INT DEFAULT 0,
  Info TEXT COLLATE NOCASE
);
CREATE TABLE SecurityLevel (
  SecurityLevel INT,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE ApplicationForms (
  ApplicationFormsID INTEGER PRIMARY KEY,
  ApplicationFormsName TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE newMenus (
  newMenusID INTEGER PRIMARY KEY,
  MENU TEXT COLLATE NOCASE,
  Caption TEXT COLLATE NOCASE,
  Parent TEXT COLLATE NOCASE,
  DisplayOrder INT DEFAULT 0,
  FormName TEXT COLLATE NOCASE,
  Flags TEXT COLLATE NOCASE,
  Image INT DEFAULT 0,
  Privilege TEXT COLLATE NOCASE
);
CREATE TABLE newButtons (
  newButtonsID INTEGER PRIMARY KEY,
  Form TEXT COLLATE NOCASE,
  Image INT DEFAULT 0,
  Privilege TEXT COLLATE NOCASE,
  ButtonOrder INT DEFAULT 0,
  FormName TEXT COLLATE NOCASE,
  Flags TEXT COLLATE NOCASE
);
CREATE TABLE Staff (
  StaffID INTEGER PRIMARY KEY,
  STFFCODE TEXT COLLATE NOCASE,
  Title TEXT COLLATE NOCASE,
  Forename TEXT COLLATE NOCASE,
  Surname TEXT COLLATE NOCASE,
  Email TEXT COLLATE NOCASE,
  Login TEXT COLLATE NOCASE,
  Domain TEXT COLLATE NOCASE,
  Security TEXT COLLATE NOCASE,
  Type TEXT COLLATE NOCASE,
  BookingOverride YESNO DEFAULT 0,
  NoBookingLimits YESNO DEFAULT 0,
  EmailPassword TEXT COLLATE NOCASE,
  Teaching YESNO DEFAULT 0,
  FTE DOUBLE
);
CREATE TABLE Users (
  firstName TEXT COLLATE NOCASE,
  lastName TEXT COLLATE NOCASE,
  STFFCODE TEXT COLLATE NOCASE
);
CREATE TABLE StaffRoles (
  STFFCODE TEXT COLLATE NOCASE,
  Role TEXT COLLATE NOCASE
);
CREATE TABLE SENStaff (
  STFFCODE TEXT COLLATE NOCASE
);
CREATE TABLE StaffSubjects (
  STFFCODE TEXT COLLATE NOCASE,
  Subject TEXT COLLATE NOCASE,
  Years TEXT COLLATE NOCASE,
  HomeRoom TEXT COLLATE NOCASE
);
CREATE TABLE Faculties (
  FacultiesID INTEGER PRIMARY KEY,
  FacultyName TEXT COLLATE NOCASE,
  HeadID TEXT COLLATE NOCASE,
  ISHOF YESNO DEFAULT 0
);
CREATE TABLE Departments (
  DepartmentsID INTEGER PRIMARY KEY,
  DepartmentName TEXT COLLATE NOCASE,
  HeadID TEXT COLLATE NOCASE,
  ISHOD YESNO DEFAULT 0
);
CREATE TABLE Subjects (
  SubjectsID INTEGER PRIMARY KEY,
  Subject TEXT COLLATE NOCASE,
  Code TEXT COLLATE NOCASE,
  Department TEXT COLLATE NOCASE,
  Faculty TEXT COLLATE NOCASE,
  Priority INT DEFAULT 0,
  AcademicSubject YESNO DEFAULT 0,
  Reports YESNO DEFAULT 0,
  HTRs YESNO DEFAULT 0,
  KASubject TEXT COLLATE NOCASE,
  OptionChoosable YESNO DEFAULT 0,
  BackColour INT DEFAULT -1,
  FontColour INT DEFAULT -16777216,
  ColourRed INT,
  ColourGreen INT,
  ColourBlue INT
);
CREATE TABLE Classes (
  ClassesID INTEGER PRIMARY KEY,
  CLSSCODE TEXT COLLATE NOCASE,
  Subject TEXT COLLATE NOCASE,
  STFFCODE TEXT COLLATE NOCASE,
  Priority INT DEFAULT 0,
  Report YESNO DEFAULT 0,
  HTR YESNO DEFAULT 0
);
CREATE TABLE RegistrationGroup (
  RegGroup TEXT COLLATE NOCASE,
  STFFCODE TEXT COLLATE NOCASE,
  HomeRoom TEXT COLLATE NOCASE
);
CREATE TABLE Students (
  StudentsID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  UPN TEXT COLLATE NOCASE,
  FormerUPN TEXT COLLATE NOCASE,
  UCI TEXT COLLATE NOCASE,
  FormerUCI TEXT COLLATE NOCASE,
  ULN TEXT COLLATE NOCASE,
  Username TEXT COLLATE NOCASE,
  Forename TEXT COLLATE NOCASE,
  MiddleNames TEXT COLLATE NOCASE,
  Surname TEXT COLLATE NOCASE,
  PreferredForename TEXT COLLATE NOCASE,
  PreferredSurname TEXT COLLATE NOCASE,
  FormerSurname TEXT COLLATE NOCASE,
  PreferSurnameFirst YESNO DEFAULT 0,
  SurnameFirst YESNO DEFAULT 0,
  Gender TEXT COLLATE NOCASE,
  DOB DATETIME,
  RegistrationGroup TEXT COLLATE NOCASE,
  NCyearActual TEXT COLLATE NOCASE,
  House TEXT COLLATE NOCASE,
  HouseMember TEXT COLLATE NOCASE,
  StreetNo TEXT COLLATE NOCASE,
  Road TEXT COLLATE NOCASE,
  Town TEXT COLLATE NOCASE,
  County TEXT COLLATE NOCASE,
  Postcode TEXT COLLATE NOCASE,
  PhoneNo TEXT COLLATE NOCASE,
  Fax TEXT COLLATE NOCASE,
  Email TEXT COLLATE NOCASE,
  Mobile TEXT COLLATE NOCASE,
  Photo TEXT COLLATE NOCASE,
  EntryDate DATETIME,
  LeavingDate DATETIME,
  EnrolStatus TEXT COLLATE NOCASE,
  Boarder TEXT COLLATE NOCASE,
  PartTime YESNO DEFAULT 0,
  CurrentStudent YESNO DEFAULT 0,
  MediaPolicyAgreement YESNO DEFAULT 0,
  PreviousSchool TEXT COLLATE NOCASE,
  Connexions TEXT COLLATE NOCASE,
  HomeLEA TEXT COLLATE NOCASE,
  ParentEveningPreference TEXT COLLATE NOCASE,
  Doctor TEXT COLLATE NOCASE,
  Surgery TEXT COLLATE NOCASE,
  MedicalInfo MEMO COLLATE NOCASE,
  MedicalFlag YESNO DEFAULT 0,
  Ethnicity TEXT COLLATE NOCASE,
  EthnicitySource TEXT COLLATE NOCASE,
  EthnicityDetail TEXT COLLATE NOCASE,
  CountryOfOrigin TEXT COLLATE NOCASE,
  FirstLanguage TEXT COLLATE NOCASE,
  Religion TEXT COLLATE NOCASE,
  ReligiousEducation TEXT COLLATE NOCASE,
  CollectiveWorship TEXT COLLATE NOCASE,
  Traveller TEXT COLLATE NOCASE,
  TravellerSource TEXT COLLATE NOCASE,
  Refugee TEXT COLLATE NOCASE,
  RegisterLEA TEXT COLLATE NOCASE,
  CareAuthority TEXT COLLATE NOCASE,
  ProtectionRegister YESNO DEFAULT 0,
  FreeTransport YESNO DEFAULT 0,
  InCare YESNO DEFAULT 0,
  InCareAtCurrentSchool YESNO DEFAULT 0,
  AdoptedFromCare TEXT COLLATE NOCASE,
  TopUpFunding YESNO DEFAULT 0,
  Ever6 YESNO DEFAULT 0,
  DiscretionaryBursary YESNO DEFAULT 0,
  VulnerableGroupBursary YESNO DEFAULT 0,
  FSMEligible YESNO DEFAULT 0,
  FSMReviewDate DATETIME,
  TravelMode TEXT COLLATE NOCASE,
  Nationality TEXT COLLATE NOCASE,
  PassportNumber TEXT COLLATE NOCASE,
  PassportExpiryDate DATETIME,
  SENStage TEXT COLLATE NOCASE,
  SENStartDate DATETIME,
  Provision1 TEXT COLLATE NOCASE,
  Provision2 TEXT COLLATE NOCASE,
  ExtraTime TEXT COLLATE NOCASE,
  SpecialProvisionIndicator TEXT COLLATE NOCASE,
  SENAdvice TEXT COLLATE NOCASE,
  LiteracyConcerns TEXT COLLATE NOCASE,
  PersonalEducationPlan YESNO DEFAULT 0,
  GandTIndicatorNominated YESNO DEFAULT 0,
  GandTIndicatorExam YESNO DEFAULT 0,
  ServiceChild TEXT COLLATE NOCASE,
  ServiceChildSource TEXT COLLATE NOCASE,
  QualHrs TEXT COLLATE NOCASE,
  Non_QualHrs TEXT COLLATE NOCASE,
  FTEmployed YESNO DEFAULT 0,
  MathsGCSEGrade TEXT COLLATE NOCASE,
  MathsGCSEGradeYear TEXT COLLATE NOCASE,
  MathsGCSEExempt YESNO DEFAULT 0,
  EnglishGCSEGrade TEXT COLLATE NOCASE,
  EnglishGCSEGradeYear TEXT COLLATE NOCASE,
  EnglishGCSEExempt YESNO DEFAULT 0,
  [Sen stage] TEXT COLLATE NOCASE
);
CREATE TABLE Contacts (
  ContactsID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  Priority INT,
  Title TEXT COLLATE NOCASE,
  Forename TEXT COLLATE NOCASE,
  MiddleNames TEXT COLLATE NOCASE,
  Surname TEXT COLLATE NOCASE,
  Gender TEXT COLLATE NOCASE,
  Relationship TEXT COLLATE NOCASE,
  Parental YESNO DEFAULT 0,
  Email TEXT COLLATE NOCASE,
  Address1 TEXT COLLATE NOCASE,
  Address2 TEXT COLLATE NOCASE,
  Address3 TEXT COLLATE NOCASE,
  Town TEXT COLLATE NOCASE,
  County TEXT COLLATE NOCASE,
  Postcode TEXT COLLATE NOCASE,
  Phone TEXT COLLATE NOCASE,
  Mobile TEXT COLLATE NOCASE,
  Note MEMO COLLATE NOCASE
);
CREATE TABLE ExtraContactInfo (
  FieldName TEXT COLLATE NOCASE,
  FieldOrder INT
);
CREATE TABLE Siblings (
  SiblingsID INTEGER PRIMARY KEY,
  STUDCODE1 TEXT COLLATE NOCASE,
  STUDCODE2 TEXT COLLATE NOCASE
);
CREATE TABLE FSM (
  FSMID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  StartDate DATETIME,
  FinishDate DATETIME
);
CREATE TABLE Reps (
  STUDCODE TEXT COLLATE NOCASE,
  CLSSCODE TEXT COLLATE NOCASE,
  Attainment TEXT COLLATE NOCASE,
  Effort TEXT COLLATE NOCASE,
  Exam TEXT COLLATE NOCASE,
  Comment MEMO COLLATE NOCASE,
  AT_Level TEXT COLLATE NOCASE,
  TG TEXT COLLATE NOCASE,
  PG TEXT COLLATE NOCASE,
  GTNomination YESNO DEFAULT 0
);
CREATE TABLE Timetable (
  TimetableID INTEGER PRIMARY KEY,
  DAY INT,
  PERIOD INT,
  ROOM TEXT COLLATE NOCASE,
  CLSSCODE TEXT COLLATE NOCASE
);
CREATE TABLE Booking (
  BookingID INTEGER PRIMARY KEY,
  Date DATETIME,
  Period INT,
  Room TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE Attendance (
  AttendanceID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  AttDate DATETIME,
  Sessionname TEXT COLLATE NOCASE,
  Attendance TEXT COLLATE NOCASE,
  AttendanceNote TEXT COLLATE NOCASE
);
CREATE TABLE ClassAttendance (
  ClassAttendanceID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  AttDate DATETIME,
  Period INT,
  Attendance TEXT COLLATE NOCASE
);
CREATE TABLE AbsenceReasonsList (
  Code TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  Reason TEXT COLLATE NOCASE,
  DisplayOrder INT,
  Counted YESNO DEFAULT 0,
  Absent YESNO DEFAULT 0,
  Authorised YESNO DEFAULT 0,
  Lates YESNO DEFAULT 0
);
CREATE TABLE FormFile (
  FormFileID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  CLSSCODE TEXT COLLATE NOCASE,
  STFFCODE TEXT COLLATE NOCASE,
  FFDate DATETIME,
  Period INT,
  HP INT DEFAULT 0,
  Praise YESNO DEFAULT 0,
  Reason TEXT COLLATE NOCASE,
  Comment MEMO COLLATE NOCASE
);
CREATE TABLE SENRecord (
  SENRecordID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  RecordDate DATETIME,
  EventDate DATETIME,
  RecordType TEXT COLLATE NOCASE,
  Summary TEXT COLLATE NOCASE,
  RecordDetails MEMO COLLATE NOCASE,
  MainStaff TEXT COLLATE NOCASE,
  OtherStaff TEXT COLLATE NOCASE,
  SLTLock YESNO DEFAULT 0
);
CREATE TABLE SENSupport (
  SENSupportID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  STFFCODE TEXT COLLATE NOCASE,
  SupportDate DATETIME,
  Subject TEXT COLLATE NOCASE,
  SupportStaff TEXT COLLATE NOCASE,
  Period INT,
  Behaviour TEXT COLLATE NOCASE,
  Concentration TEXT COLLATE NOCASE,
  Organisation TEXT COLLATE NOCASE,
  Participation TEXT COLLATE NOCASE,
  Understanding TEXT COLLATE NOCASE,
  Comments MEMO COLLATE NOCASE
);
CREATE TABLE Detentions (
  DetentionsID INTEGER PRIMARY KEY,
  DetID INT,
  STUDCODE TEXT COLLATE NOCASE,
  STFFCODE TEXT COLLATE NOCASE,
  DateGiven DATETIME,
  Reason TEXT COLLATE NOCASE,
  Type TEXT COLLATE NOCASE,
  Present YESNO DEFAULT 0,
  Notes MEMO COLLATE NOCASE,
  PrefectID TEXT COLLATE NOCASE,
  OriginalDetID INT
);
CREATE TABLE EmailLog (
  EmailLogID INTEGER PRIMARY KEY,
  EmailDate DATETIME,
  STFFCODE TEXT COLLATE NOCASE,
  RecipientName TEXT COLLATE NOCASE,
  Subject TEXT COLLATE NOCASE,
  Result TEXT COLLATE NOCASE,
  MessageContent MEMO COLLATE NOCASE
);
CREATE TABLE HTRDates (
  HTRDatesID INTEGER PRIMARY KEY,
  HTRRound INT,
  StartDate DATETIME,
  EndDate DATETIME,
  PublishDate DATETIME,
  Years TEXT COLLATE NOCASE
);
CREATE TABLE HTRFields (
  FieldName TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  Width INT DEFAULT 60,
  Alignment TEXT COLLATE NOCASE,
  Type TEXT COLLATE NOCASE,
  Years TEXT COLLATE NOCASE,
  DisplayOrder INT,
  ListValues TEXT COLLATE NOCASE
);
CREATE TABLE HTRs (
  STUDCODE TEXT COLLATE NOCASE,
  CLSSCODE TEXT COLLATE NOCASE,
  DatesID INT,
  CAP TEXT COLLATE NOCASE,
  Effort TEXT COLLATE NOCASE,
  PG TEXT COLLATE NOCASE,
  Comment MEMO COLLATE NOCASE,
  CFC MEMO COLLATE NOCASE,
  CFCResolved YESNO DEFAULT 0,
  Strategy MEMO COLLATE NOCASE,
  StrategyDate DATETIME
);
CREATE TABLE StatementCategory (
  StatementCategoryID INTEGER PRIMARY KEY,
  StatementCategory TEXT COLLATE NOCASE,
  STFFCODE TEXT COLLATE NOCASE
);
CREATE TABLE Statements (
  StatementsID INTEGER PRIMARY KEY,
  CategoryID INT,
  Statement MEMO COLLATE NOCASE,
  STFFCODE TEXT COLLATE NOCASE,
  OrderNo INT DEFAULT 0
);
CREATE TABLE UCAS (
  STUDCODE TEXT COLLATE NOCASE,
  CLSSCODE TEXT COLLATE NOCASE,
  Attainment TEXT COLLATE NOCASE,
  Comment MEMO COLLATE NOCASE
);
CREATE TABLE KAD (
  KADID INTEGER PRIMARY KEY,
  Subject TEXT COLLATE NOCASE,
  Year TEXT COLLATE NOCASE,
  KAIndex INT DEFAULT 0,
  Label TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  Weighting DOUBLE DEFAULT 1,
  MaxScore INT
);
CREATE TABLE KA (
  KAID INTEGER PRIMARY KEY,
  KADID INT,
  STUDCODE TEXT COLLATE NOCASE,
  KALevel TEXT COLLATE NOCASE,
  DateGiven DATETIME
);
CREATE TABLE KAGrade (
  KAGradeDescriptor TEXT COLLATE NOCASE,
  KAGradeValue DOUBLE,
  KeyStage TEXT COLLATE NOCASE
);
CREATE TABLE KADescriptor (
  KADescriptorID INTEGER PRIMARY KEY,
  KADID INT,
  KALevel TEXT COLLATE NOCASE,
  Description MEMO COLLATE NOCASE
);
CREATE TABLE KANCLink (
  KADID INT,
  NCStrandID INT
);
CREATE TABLE NCStrand (
  NCStrandID INTEGER PRIMARY KEY,
  Subject TEXT COLLATE NOCASE,
  Strand TEXT COLLATE NOCASE,
  NCIndex INT DEFAULT 0,
  Year TEXT COLLATE NOCASE
);
CREATE TABLE NCDescriptor (
  NCDescriptorID INTEGER PRIMARY KEY,
  Subject TEXT COLLATE NOCASE,
  NCLevel TEXT COLLATE NOCASE,
  Focus TEXT COLLATE NOCASE,
  NCDescriptor MEMO COLLATE NOCASE,
  StrandID INT
);
CREATE TABLE FFT (
  UPN TEXT COLLATE NOCASE,
  Subject TEXT COLLATE NOCASE,
  KS3 TEXT COLLATE NOCASE,
  FFTGrade TEXT COLLATE NOCASE
);
CREATE TABLE NCTransition (
  Subject TEXT COLLATE NOCASE,
  NCGrade TEXT COLLATE NOCASE,
  Points DOUBLE
);
CREATE TABLE KS4FFT (
  KS3TA TEXT COLLATE NOCASE,
  FFT TEXT COLLATE NOCASE,
  TG TEXT COLLATE NOCASE
);
CREATE TABLE SuperBlocks (
  SuperBlocksID INTEGER PRIMARY KEY,
  SBYear INT,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE Blocks (
  BlocksID INTEGER PRIMARY KEY,
  BYear INT,
  Block INT DEFAULT 0,
  Description TEXT COLLATE NOCASE,
  SuperBlockID INT DEFAULT 0,
  Size INT DEFAULT 0,
  Fixed YESNO DEFAULT 0,
  LessonSplit TEXT COLLATE NOCASE
);
CREATE TABLE Options (
  OptionsID INTEGER PRIMARY KEY,
  BlockID INT,
  Item INT DEFAULT 0,
  Subject TEXT COLLATE NOCASE
);
CREATE TABLE OptionSplit (
  OptionSplitID INTEGER PRIMARY KEY,
  OptionsID INT,
  STFFCODE TEXT COLLATE NOCASE,
  Lessons INT DEFAULT 0
);
CREATE TABLE OptionLocks (
  Option1 INT,
  Option2 INT
);
CREATE TABLE OptionList (
  OptionsID INT,
  STUDCODE TEXT COLLATE NOCASE
);
CREATE TABLE OptionChoices (
  OptionsID INT,
  STUDCODE TEXT COLLATE NOCASE
);
CREATE TABLE NewTT (
  NewTTID INTEGER PRIMARY KEY,
  DAY INT,
  PERIOD INT,
  SID INT DEFAULT 0,
  BID INT DEFAULT 0,
  OID INT DEFAULT 0,
  OSID INT DEFAULT 0,
  ROOM TEXT COLLATE NOCASE,
  Item INT DEFAULT 0
);
CREATE TABLE SpecialBlocks (
  Code TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE Responsibility (
  ResponsibilityID INTEGER PRIMARY KEY,
  Responsibility TEXT COLLATE NOCASE,
  Code TEXT COLLATE NOCASE,
  Timetabled YESNO DEFAULT 0
);
CREATE TABLE Responsibilities (
  ResponsibilityID INT,
  STFFCODE TEXT COLLATE NOCASE,
  Periods DOUBLE DEFAULT 0
);
CREATE TABLE TimetableOptionLines (
  OptionNumber INT,
  Year TEXT COLLATE NOCASE
);
CREATE TABLE TimetableOptionChoices (
  TimetableOptionChoicesID INTEGER PRIMARY KEY,
  OptionYear TEXT COLLATE NOCASE,
  OptionOrder INT,
  Subject TEXT COLLATE NOCASE,
  MaximumClassSize INT
);
CREATE TABLE TimetableStudentOptions (
  STUDCODE TEXT COLLATE NOCASE,
  Subject TEXT COLLATE NOCASE,
  OptionOrder INT
);
CREATE TABLE TimetableOptionSplit (
  TimetableOptionSplitID INTEGER PRIMARY KEY,
  STFFCODE TEXT COLLATE NOCASE,
  Lessons INT
);
CREATE TABLE AdmissionSchools (
  AdmissionSchoolsID INTEGER PRIMARY KEY,
  SchoolCode TEXT COLLATE NOCASE,
  SchoolName TEXT COLLATE NOCASE,
  Capacity INT DEFAULT 0,
  CapacityMale INT DEFAULT 0,
  CapacityFemale INT DEFAULT 0
);
CREATE TABLE COLLECT (
  Term TEXT COLLATE NOCASE,
  ReferenceDate DATETIME,
  MessageDateTime DATETIME,
  MessageNo INT,
  Year INT,
  Estab INT,
  MessageName TEXT COLLATE NOCASE,
  LEA INT,
  AppealsLodged INT,
  AppealsWithdrawn INT,
  AppealsHeard INT,
  AppealsUpheld INT,
  AppealsRejected INT,
  SchoolName TEXT COLLATE NOCASE,
  Phase TEXT COLLATE NOCASE,
  SchoolType TEXT COLLATE NOCASE,
  YearsFrom INT,
  YearsTo INT,
  GenderMain TEXT COLLATE NOCASE,
  GenderSixth TEXT COLLATE NOCASE,
  Spec1 TEXT COLLATE NOCASE,
  Spec2 TEXT COLLATE NOCASE,
  FSMs INT,
  AttendanceSessions INT,
  StaffICT INT,
  Whiteboards INT,
  Computers INT,
  ExclusionDescription MEMO COLLATE NOCASE,
  AttendanceFromDate DATETIME,
  AttendanceToDate DATETIME,
  AttendanceSumFromDate DATETIME,
  AttendanceSumToDate DATETIME,
  FSMFromDate DATETIME,
  FSMToDate DATETIME,
  LearningSupportFromDate DATETIME,
  LearningSupportToDate DATETIME,
  ExclusionsFromDate DATETIME,
  ExclusionsToDate DATETIME,
  LearningAimsFromDate DATETIME,
  LearningAimsToDate DATETIME,
  DayNumber INT DEFAULT 0,
  LessonNumber INT DEFAULT 0
);
CREATE TABLE COLLECTData (
  Value TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  Type TEXT COLLATE NOCASE
);
CREATE TABLE COLLECTClasses (
  COLLECTClassesID INTEGER PRIMARY KEY,
  CLSSCODE TEXT COLLATE NOCASE,
  Teachers INT,
  NonTeachers INT,
  YearGroup TEXT COLLATE NOCASE,
  HomePupils INT,
  GuestPupils INT
);
CREATE TABLE SpecialismList (
  SpecialismListID INTEGER PRIMARY KEY,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE ExtendedServicesList (
  ID INTEGER PRIMARY KEY,
  AtSchool YESNO DEFAULT 0,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE EthnicCodes (
  MainCode TEXT COLLATE NOCASE,
  ExtendedCode TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE
);
CREATE TABLE Attendances (
  STUDCODE TEXT COLLATE NOCASE,
  Year INT,
  Term TEXT COLLATE NOCASE,
  SessionsPossible INT,
  SessionsAuthorised INT,
  SessionsUnauthorised INT
);
CREATE TABLE LearningAims (
  STUDCODE TEXT COLLATE NOCASE,
  LearningAims TEXT COLLATE NOCASE,
  DateStarted DATETIME,
  EndPlannedDate DATETIME,
  EndActualDate DATETIME,
  Status TEXT COLLATE NOCASE,
  DiscountCode TEXT COLLATE NOCASE,
  CoreAim TEXT COLLATE NOCASE,
  PartnerUKPRN TEXT COLLATE NOCASE,
  LearningAimWithdrawalReason TEXT COLLATE NOCASE
);
CREATE TABLE Exclusions (
  ExclusionsID INTEGER PRIMARY KEY,
  STUDCODE TEXT COLLATE NOCASE,
  StartDate DATETIME,
  Category TEXT COLLATE NOCASE,
  Reason TEXT COLLATE NOCASE,
  Sessions INT,
  InCare YESNO DEFAULT 0,
  SENProvision TEXT COLLATE NOCASE
);

-- The school. LEA 999 and SchoolNumber 9999 are the code's own "Independent"/not-chosen values (frmSetupWizard.8.vb SaveSchool).
INSERT INTO CurrentSchool (LEA, SchoolNumber, GenderRange, BookingPeriod, StaffFTE, TimeServer, MailServer, MailServerPortNumber, MailServerAuthentication, PastoralRoot, AdminEmail, AdmissionsEmail, DataManager, AdminDatabase, LicenceEmail, Licence) VALUES (999, 9999, 'MF', 14, 25, '', '', 25, 0, 'pastoral', 'office@school.example', 'admissions@school.example', 'datamanager@school.example', 'Finance.accdb', '', '');

-- One lesson pattern: five lessons, a break and lunch (breaks: BreakPeriod true, TeachingPeriod false; lunch row keeps DaySession AM as frmSetupWizard.4.vb does).
INSERT INTO LessonPattern (LessonPatternID, PatternDescription) VALUES (1, 'Standard Day');
INSERT INTO Lessons (LessonsID, PatternID, Lesson, Code, Description, tStart, tFinish, TeachingPeriod, BreakPeriod, DaySession) VALUES (1, 1, 1, 'L1', 'Lesson 1', '1899-12-30 08:50:00', '1899-12-30 09:50:00', 1, 0, 'AM');
INSERT INTO Lessons (LessonsID, PatternID, Lesson, Code, Description, tStart, tFinish, TeachingPeriod, BreakPeriod, DaySession) VALUES (2, 1, 2, 'L2', 'Lesson 2', '1899-12-30 09:50:00', '1899-12-30 10:50:00', 1, 0, 'AM');
INSERT INTO Lessons (LessonsID, PatternID, Lesson, Code, Description, tStart, tFinish, TeachingPeriod, BreakPeriod, DaySession) VALUES (3, 1, 3, 'BR', 'Break', '1899-12-30 10:50:00', '1899-12-30 11:10:00', 0, 1, 'AM');
INSERT INTO Lessons (LessonsID, PatternID, Lesson, Code, Description, tStart, tFinish, TeachingPeriod, BreakPeriod, DaySession) VALUES (4, 1, 4, 'L3', 'Lesson 3', '1899-12-30 11:10:00', '1899-12-30 12:10:00', 1, 0, 'AM');
INSERT INTO Lessons (LessonsID, PatternID, Lesson, Code, Description, tStart, tFinish, TeachingPeriod, BreakPeriod, DaySession) VALUES (5, 1, 5, 'LU', 'Lunch', '1899-12-30 12:10:00', '1899-12-30 13:00:00', 0, 1, 'AM');
INSERT INTO Lessons (LessonsID, PatternID, Lesson, Code, Description, tStart, tFinish, TeachingPeriod, BreakPeriod, DaySession) VALUES (6, 1, 6, 'L4', 'Lesson 4', '1899-12-30 13:00:00', '1899-12-30 14:00:00', 1, 0, 'PM');
INSERT INTO Lessons (LessonsID, PatternID, Lesson, Code, Description, tStart, tFinish, TeachingPeriod, BreakPeriod, DaySession) VALUES (7, 1, 7, 'L5', 'Lesson 5', '1899-12-30 14:00:00', '1899-12-30 15:00:00', 1, 0, 'PM');

-- Week 1 and its five days (DAYID = position in the timetable cycle, DayNumber = weekday, Week = Weeks.WeekCode).
INSERT INTO Weeks (WeeksID, WeekCode, WeekName, WeekOrder, BackColour, FontColour, Red, Green, Blue) VALUES (1, '1', 'Week 1', 1, -1, -16777216, 255, 255, 255);
INSERT INTO Days (DaysID, DAYID, Day, Week, DayNumber, LessonPatternID) VALUES (1, 1, 'Monday', '1', 1, 1);
INSERT INTO Days (DaysID, DAYID, Day, Week, DayNumber, LessonPatternID) VALUES (2, 2, 'Tuesday', '1', 2, 1);
INSERT INTO Days (DaysID, DAYID, Day, Week, DayNumber, LessonPatternID) VALUES (3, 3, 'Wednesday', '1', 3, 1);
INSERT INTO Days (DaysID, DAYID, Day, Week, DayNumber, LessonPatternID) VALUES (4, 4, 'Thursday', '1', 4, 1);
INSERT INTO Days (DaysID, DAYID, Day, Week, DayNumber, LessonPatternID) VALUES (5, 5, 'Friday', '1', 5, 1);

-- Security levels (FillSecurity, frmSetupMenus): 255 = everyone, 254 = users with no staff row, 0 = administrators.
INSERT INTO SecurityLevel (SecurityLevel, Description) VALUES (0, 'Administrators');
INSERT INTO SecurityLevel (SecurityLevel, Description) VALUES (1, 'Staff');
INSERT INTO SecurityLevel (SecurityLevel, Description) VALUES (254, 'Users with no staff record');
INSERT INTO SecurityLevel (SecurityLevel, Description) VALUES (255, 'Everyone');

-- Register codes (Database.Absence: Counted, then Absent/Authorised, then Lates).
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('/', 'Present (AM)', 'Present', 1, 1, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('\', 'Present (PM)', 'Present', 2, 1, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('L', 'Late (before registers closed)', 'Late', 3, 1, 0, 0, 1);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('U', 'Late (after registers closed)', 'Late', 4, 1, 1, 0, 1);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('B', 'Educated off site', 'Approved activity', 5, 1, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('P', 'Approved sporting activity', 'Approved activity', 6, 1, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('V', 'Educational visit or trip', 'Approved activity', 7, 1, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('W', 'Work experience', 'Approved activity', 8, 1, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('C', 'Other authorised circumstances', 'Authorised', 9, 1, 1, 1, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('E', 'Excluded', 'Authorised', 10, 1, 1, 1, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('H', 'Authorised holiday', 'Authorised', 11, 1, 1, 1, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('I', 'Illness', 'Authorised', 12, 1, 1, 1, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('M', 'Medical or dental appointment', 'Authorised', 13, 1, 1, 1, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('R', 'Religious observance', 'Authorised', 14, 1, 1, 1, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('S', 'Study leave', 'Authorised', 15, 1, 1, 1, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('T', 'Traveller absence', 'Authorised', 16, 1, 1, 1, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('G', 'Holiday not authorised', 'Unauthorised', 17, 1, 1, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('O', 'Unauthorised absence', 'Unauthorised', 18, 1, 1, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('N', 'No reason yet provided', 'Unauthorised', 19, 1, 1, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('D', 'Dual registered', 'Not counted', 20, 0, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('X', 'Not required to attend', 'Not counted', 21, 0, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('Y', 'Enforced closure', 'Not counted', 22, 0, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('Z', 'Not on roll', 'Not counted', 23, 0, 0, 0, 0);
INSERT INTO AbsenceReasonsList (Code, Description, Reason, DisplayOrder, Counted, Absent, Authorised, Lates) VALUES ('#', 'School closed', 'Not counted', 24, 0, 0, 0, 0);

-- The COLLECT screen edits its single row (frmAdminCOLLECT.3.vb loads controls only when COLLECT has exactly one row).
INSERT INTO COLLECT (DayNumber, LessonNumber) VALUES (0, 0);

-- Menus (frmMenu.5.vb/.6.vb SetupMenus, MenuClick): top-level rows have no Parent; Parent holds the newMenusID of the parent as text.
-- Privilege /255/254/ = everyone and users with no staff row; /0/254/ = administrators and users with no staff row.
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (1, 'mnuFile', '&File', NULL, 1, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (2, 'mnuStudents', '&Students', NULL, 2, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (3, 'mnuStaff', 'Staf&f', NULL, 3, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (4, 'mnuPastoral', '&Pastoral', NULL, 4, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (5, 'mnuRooms', '&Rooms', NULL, 5, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (6, 'mnuTimetabling', '&Timetabling', NULL, 6, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (7, 'mnuAdmin', '&Admin', NULL, 7, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (8, 'mnuAdmissions', 'A&dmissions', NULL, 8, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (9, 'mnuSetup', 'S&etup', NULL, 9, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (10, 'mnuWindow', '&Window', NULL, 10, NULL, NULL, 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (11, 'mnuPrint', '&Print', '1', 1, '', '', 8, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (12, 'mnuExportWord', 'Export to &Word', '1', 2, '', '', 7, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (13, 'mnuExportExcel', 'Export to &Excel', '1', 3, '', '', 6, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (14, 'mnuClose', '&Close', '1', 4, '', '', 5, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (15, 'mnuCloseAll', 'Close &All', '1', 5, '', '', 4, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (16, 'mnuExit', 'E&xit', '1', 6, '', '', 3, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (17, 'mnuStudentDetails', 'Student Details', '2', 1, 'frmStudentsShow', '', 11, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (18, 'mnuClassLists', 'Class Lists', '2', 2, 'frmClassesStudents', '', 50, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (19, 'mnuStaffTimetable', 'Staff Timetables', '3', 1, 'frmStaffTimetable', '', 21, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (20, 'mnuFormRegistration', 'Form Registration', '3', 2, 'frmStaffFormRegistration', '', 23, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (21, 'mnuClassRegistration', 'Class Registration', '3', 3, 'frmStaffClassRegistration', '', 24, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (22, 'mnuDetentions', 'Detentions', '3', 4, 'frmStaffDetentionsEnter', '', 25, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (23, 'mnuEmailsOwn', 'My E-mails', '3', 5, 'frmStaffEmails', 'S', 26, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (24, 'mnuEmailsAll', 'All E-mails', '3', 6, 'frmStaffEmails', 'A', 26, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (25, 'mnuFTReviewsOwn', 'Tutor Reviews (My Form)', '3', 7, 'frmStaffFTReviews', 'S', 27, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (26, 'mnuFTReviewsAll', 'Tutor Reviews (All Forms)', '3', 8, 'frmStaffFTReviews', 'A', 27, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (27, 'mnuStaffReviews', 'Staff Reviews', '3', 9, 'frmStaffReviews', '', 28, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (28, 'mnuReportsOwn', 'Reports (My Classes)', '3', 10, 'frmStaffReports', 'S', 29, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (29, 'mnuReportsDept', 'Reports (Department)', '3', 11, 'frmStaffReports', 'D', 29, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (30, 'mnuReportsFac', 'Reports (Faculty)', '3', 12, 'frmStaffReports', 'F', 29, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (31, 'mnuReportsAll', 'Reports (All Classes)', '3', 13, 'frmStaffReports', 'A', 29, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (32, 'mnuUCASOwn', 'UCAS References (My Classes)', '3', 14, 'frmStaffUCAS', 'S', 30, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (33, 'mnuUCASDept', 'UCAS References (Department)', '3', 15, 'frmStaffUCAS', 'D', 30, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (34, 'mnuUCASFac', 'UCAS References (Faculty)', '3', 16, 'frmStaffUCAS', 'F', 30, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (35, 'mnuUCASAll', 'UCAS References (All Classes)', '3', 17, 'frmStaffUCAS', 'A', 30, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (36, 'mnuKASetupAll', 'KA Setup (All Subjects)', '3', 18, 'frmStaffKASetup', 'A', 31, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (37, 'mnuKASetupFac', 'KA Setup (Faculty)', '3', 19, 'frmStaffKASetup', 'F', 31, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (38, 'mnuKASetupDept', 'KA Setup (Department)', '3', 20, 'frmStaffKASetup', 'D', 31, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (39, 'mnuKAsOwn', 'Key Assessments (My Classes)', '3', 21, 'frmStaffKAs', 'S', 32, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (40, 'mnuKAsDept', 'Key Assessments (Department)', '3', 22, 'frmStaffKAs', 'D', 32, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (41, 'mnuKAsFac', 'Key Assessments (Faculty)', '3', 23, 'frmStaffKAs', 'F', 32, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (42, 'mnuKAsAll', 'Key Assessments (All Classes)', '3', 24, 'frmStaffKAs', 'A', 32, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (43, 'mnuCFC', 'Causes for Concern', '4', 1, 'frmPastoralCFC', '', 33, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (44, 'mnuPrefects', 'Prefects', '4', 2, 'frmPrefects', '', 34, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (45, 'mnuSENSupport', 'SEN Support', '4', 3, 'frmSENSupport', '', 35, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (46, 'mnuPrintouts', 'Printouts', '4', 4, 'frmPrintouts', '', 36, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (47, 'mnuRoomTimetable', 'Room Timetables', '5', 1, 'frmRoomTimetable', '', 22, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (48, 'mnuRoomBooking', 'Room Booking', '5', 2, 'frmRoomBooking', '', 37, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (49, 'mnuRoomFree', 'Free Rooms', '5', 3, 'frmRoomFree', '', 38, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (50, 'mnuVirtual', 'Site Maps', '5', 4, 'frmVirtual', '', 39, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (51, 'mnuStaffTimetableAdmin', 'Staff Timetables (Edit)', '6', 1, 'frmStaffTimetable', 'A', 21, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (52, 'mnuTTBlocks', 'Blocks', '6', 2, 'frmTimetablingBlocks', '', 1150, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (53, 'mnuTTBlocksAssign', 'Assign Blocks', '6', 3, 'frmTimetablingBlocksAssign', '', 1169, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (54, 'mnuTTChoices', 'Option Choices', '6', 4, 'frmTimetablingChoices', '', 40, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (55, 'mnuTTClasses', 'Option Classes', '6', 5, 'frmTimetablingClasses', '', 1250, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (56, 'mnuTTStaffGrid', 'Staff Grid', '6', 6, 'frmTimetablingStaffGrid', '', 1268, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (57, 'mnuTTSummary', 'Timetable Summary', '6', 7, 'frmTimetablingSummary', 'A', 1140, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (58, 'mnuTTSummaryView', 'Timetable Summary (View)', '6', 8, 'frmTimetablingSummary', '', 1140, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (59, 'mnuTTStaffSubjects', 'Staff Subjects', '6', 9, 'frmTimetablingStaffSubjects', '', 1137, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (60, 'mnuTTMatrix', 'Timetable Matrix', '6', 10, 'frmTimetablingMatrix', '', 1222, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (61, 'mnuTTBlockFit', 'Block Fit', '6', 11, 'frmTimetablingBlockFit', '', 1162, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (62, 'mnuTTAdmin', 'Timetabling Admin', '6', 12, 'frmTimetablingAdmin', '', 1246, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (63, 'mnuAdminClassesAll', 'Administer Classes (All)', '7', 1, 'frmAdminClasses', 'A', 41, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (64, 'mnuAdminClassesFac', 'Administer Classes (Faculty)', '7', 2, 'frmAdminClasses', 'F', 41, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (65, 'mnuAdminClassesDept', 'Administer Classes (Department)', '7', 3, 'frmAdminClasses', 'D', 41, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (66, 'mnuAdminClassesOwn', 'Administer Classes (My Classes)', '7', 4, 'frmAdminClasses', 'S', 41, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (67, 'mnuAssignClasses', 'Assign Classes to Students', '7', 5, 'frmAdminAssignClasses', '', 42, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (68, 'mnuNewYear', 'New Academic Year', '7', 6, 'frmAdminNewYear', '', 43, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (69, 'mnuCOLLECT', 'COLLECT Return', '7', 7, 'frmAdminCOLLECT', '', 44, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (70, 'mnuSWF', 'School Workforce Census', '7', 8, 'frmFinanceSWF', '', 45, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (71, 'mnuAdmissionsAdminister', 'Administer Admissions', '8', 1, 'frmAdmissionsAdminister', '', 46, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (72, 'mnuAdmissionsAssign', 'Assign Test School', '8', 2, 'frmAdmissionsAssignSchool', '', 47, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (73, 'mnuAdmissionsEmail', 'Admissions E-mail Centre', '8', 3, 'frmAdmissionsEmailCentre', '', 48, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (74, 'mnuSeatingPlans', 'Seating Plans', '8', 4, 'frmAdmissionsSeatingPlans', '', 49, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (75, 'mnuRoomTemplates', 'Room Templates', '8', 5, 'frmAdmissionsRoomTemplates', '', 51, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (76, 'mnuSetupWizard', 'Setup Wizard', '9', 1, 'frmSetupWizard', '', 52, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (77, 'mnuSetupBasics', 'Setup Basics', '9', 2, 'frmSetupBasics', '', 53, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (78, 'mnuSetupMenus', 'Menus and Security', '9', 3, 'frmSetupMenus', '', 54, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (79, 'mnuCTFExport', 'CTF Export', '9', 4, 'frmSetupCTFExport', '', 55, '/0/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (80, 'mnuCascade', '&Cascade', '10', 1, '', '', 0, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (81, 'mnuTileHorizontal', 'Tile &Horizontal', '10', 2, '', '', 2, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (82, 'mnuTileVertical', 'Tile &Vertical', '10', 3, '', '', 1, '/255/254/');
INSERT INTO newMenus (newMenusID, MENU, Caption, Parent, DisplayOrder, FormName, Flags, Image, Privilege) VALUES (83, 'mnuArrange', 'Arrange Windows', '10', 4, '', '', 0, '/255/254/');

-- Toolbar (frmMenu.4.vb ButtonClick): Form is the caption; Print/Close/Close All/Exit are handled by caption.
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (1, 'Student Details', 11, '/255/254/', 1, 'frmStudentsShow', '');
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (2, 'Class Lists', 50, '/255/254/', 2, 'frmClassesStudents', '');
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (3, 'Timetables', 21, '/255/254/', 3, 'frmStaffTimetable', '');
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (4, 'Registration', 23, '/255/254/', 4, 'frmStaffFormRegistration', '');
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (5, 'Room Booking', 37, '/255/254/', 5, 'frmRoomBooking', '');
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (6, 'Print', 8, '/255/254/', 6, '', '');
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (7, 'Close', 5, '/255/254/', 7, '', '');
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (8, 'Close All', 4, '/255/254/', 8, '', '');
INSERT INTO newButtons (newButtonsID, Form, Image, Privilege, ButtonOrder, FormName, Flags) VALUES (9, 'Exit', 3, '/255/254/', 9, '', '');

-- Screens offered by frmSetupMenus (ApplicationFormsName = class name written into newMenus/newButtons.FormName).
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (1, 'frmStudentsShow', 'Student Details');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (2, 'frmClassesStudents', 'Class Lists');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (3, 'frmStaffTimetable', 'Staff Timetables');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (4, 'frmStaffFormRegistration', 'Form Registration');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (5, 'frmStaffClassRegistration', 'Class Registration');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (6, 'frmStaffDetentionsEnter', 'Detentions');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (7, 'frmStaffEmails', 'E-mail Log');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (8, 'frmStaffFTReviews', 'Tutor Reviews');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (9, 'frmStaffReviews', 'Staff Reviews');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (10, 'frmStaffReports', 'Reports');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (11, 'frmStaffUCAS', 'UCAS References');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (12, 'frmStaffKASetup', 'KA Setup');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (13, 'frmStaffKAs', 'Key Assessments');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (14, 'frmPastoralCFC', 'Causes for Concern');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (15, 'frmPrefects', 'Prefects');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (16, 'frmSENSupport', 'SEN Support');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (17, 'frmPrintouts', 'Printouts');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (18, 'frmRoomTimetable', 'Room Timetables');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (19, 'frmRoomBooking', 'Room Booking');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (20, 'frmRoomFree', 'Free Rooms');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (21, 'frmVirtual', 'Site Maps');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (22, 'frmTimetablingBlocks', 'Blocks');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (23, 'frmTimetablingBlocksAssign', 'Assign Blocks');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (24, 'frmTimetablingChoices', 'Option Choices');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (25, 'frmTimetablingClasses', 'Option Classes');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (26, 'frmTimetablingStaffGrid', 'Staff Grid');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (27, 'frmTimetablingSummary', 'Timetable Summary');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (28, 'frmTimetablingStaffSubjects', 'Staff Subjects');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (29, 'frmTimetablingMatrix', 'Timetable Matrix');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (30, 'frmTimetablingBlockFit', 'Block Fit');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (31, 'frmTimetablingAdmin', 'Timetabling Admin');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (32, 'frmAdminClasses', 'Administer Classes');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (33, 'frmAdminAssignClasses', 'Assign Classes to Students');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (34, 'frmAdminNewYear', 'New Academic Year');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (35, 'frmAdminCOLLECT', 'COLLECT Return');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (36, 'frmFinanceSWF', 'School Workforce Census');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (37, 'frmAdmissionsAdminister', 'Administer Admissions');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (38, 'frmAdmissionsAssignSchool', 'Assign Test School');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (39, 'frmAdmissionsEmailCentre', 'Admissions E-mail Centre');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (40, 'frmAdmissionsSeatingPlans', 'Seating Plans');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (41, 'frmAdmissionsRoomTemplates', 'Room Templates');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (42, 'frmSetupWizard', 'Setup Wizard');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (43, 'frmSetupBasics', 'Setup Basics');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (44, 'frmSetupMenus', 'Menus and Security');
INSERT INTO ApplicationForms (ApplicationFormsID, ApplicationFormsName, Description) VALUES (45, 'frmSetupCTFExport', 'CTF Export');
