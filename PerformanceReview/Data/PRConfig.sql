-- PRConfig.kpd: configuration, users and the supplied design library (SQLite; built into template/ at build).
CREATE TABLE INICONFIG ([GROUP] TEXT(50) COLLATE NOCASE NOT NULL, [CODE] INT NOT NULL, [DESC] TEXT(100) COLLATE NOCASE,
  REMARK TEXT(255), [DEFAULT] BOOLEAN NOT NULL DEFAULT 0, PRIMARY KEY ([GROUP], [CODE]));
CREATE TABLE MstUserID (UserID TEXT(20) COLLATE NOCASE PRIMARY KEY, UserPwd TEXT(50), EmployeeTreeID INT NOT NULL DEFAULT 0,
  Active BOOLEAN NOT NULL DEFAULT 0, IsAdmin BOOLEAN NOT NULL DEFAULT 0, CreatedDate DATETIME, CreatedBy TEXT(20) COLLATE NOCASE,
  ModifiedDate DATETIME, ModifiedBy TEXT(20) COLLATE NOCASE);
CREATE TABLE MstUserConfig (UserID TEXT(20) COLLATE NOCASE, [Code] INT, [VALUE] TEXT(50), REMARK TEXT(100), PRIMARY KEY (UserID, [Code]));
CREATE TABLE Sections (SectionID INTEGER PRIMARY KEY AUTOINCREMENT, [Section] TEXT(255), Supplied TEXT(1));
CREATE TABLE SubSections (SectionID INT, SubSectionID INT, SubSectionName TEXT(255), PRIMARY KEY (SectionID, SubSectionID));
CREATE TABLE Fields (FieldID INTEGER PRIMARY KEY AUTOINCREMENT, [Field] TEXT(255));
CREATE TABLE Ratings (Rating INT, RatingText TEXT(255) COLLATE NOCASE, Supplied BOOLEAN NOT NULL DEFAULT 0, PRIMARY KEY (Rating, RatingText));
CREATE TABLE Elements (ElementID INT, ElementType TEXT(10) COLLATE NOCASE, ElementVersion TEXT(10), ElementName TEXT(255),
  ITDNumRatingLevels INT, PRIMARY KEY (ElementID, ElementType, ElementVersion));
CREATE TABLE AlternateElements (ElementID INT, ElementType TEXT(10) COLLATE NOCASE, Alternate1 TEXT(255), Alternate2 TEXT(255),
  Alternate3 TEXT(255), Alternate4 TEXT(255), Alternate5 TEXT(255), Alternate6 TEXT(255), Alternate7 TEXT(255), Alternate8 TEXT(255),
  PRIMARY KEY (ElementID, ElementType));
CREATE TABLE Factors (ElementID INT, ElementType TEXT(10) COLLATE NOCASE, ElementVersion TEXT(10), FactorID INT, FactorName TEXT(255),
  PRIMARY KEY (ElementID, ElementType, ElementVersion, FactorID));
CREATE TABLE FactorIntellitext (ElementID INT, ElementType TEXT(10) COLLATE NOCASE, ElementVersion TEXT(10), FactorID INT, RatingID INT,
  [NAME] TEXT(1), [ALONE] TEXT(1), [TEXT1] TEXT, [SPEN1] TEXT(1), [TEXT2] TEXT, [SPEN2] TEXT(1), [TEXT3] TEXT,
  PRIMARY KEY (ElementID, ElementType, ElementVersion, FactorID, RatingID));
CREATE TABLE CoachingIdeas (ElementID INT, ElementType TEXT(10) COLLATE NOCASE, ElementVersion TEXT(10), FactorID INT, Seqno INT,
  Devlop_Improve TEXT(3) COLLATE NOCASE, IdeaText TEXT, PRIMARY KEY (ElementID, ElementType, ElementVersion, FactorID, Devlop_Improve, Seqno));
CREATE TABLE Summary (SummaryID INTEGER PRIMARY KEY AUTOINCREMENT, Example TEXT);
CREATE TABLE Currency (Code INT PRIMARY KEY, Curr TEXT(50) COLLATE NOCASE);
CREATE TABLE MstUnitManager (UnitID INT PRIMARY KEY, ManagerID INT);
CREATE TABLE MstJobDesc (JDID INT PRIMARY KEY, JDTitle TEXT(255));

INSERT INTO INICONFIG ([GROUP], [CODE], [DESC], REMARK, [DEFAULT]) VALUES
 ('CONFIGURATION', 1, 'My Company', 'Business name', 0),
 ('CONFIGURATION', 2, '0', 'Business name alignment', 0),
 ('CONFIGURATION', 3, '', 'Logo path', 0),
 ('CONFIGURATION', 4, '0', 'Logo alignment', 0),
 ('CONFIGURATION', 5, 'yyyy-MM-dd', 'Date format', 0),
 ('CONFIGURATION', 6, '', 'Employee list from date', 0),
 ('CONFIGURATION', 7, '', 'Employee list to date', 0),
 ('CONFIGURATION', 8, '0', 'Ignore zero rating', 0),
 ('CONFIGURATION', 9, '0', 'Flag Employee Numbering', 0),
 ('CONFIGURATION', 10, '', 'Prefix Employee Numbering', 0),
 ('CONFIGURATION', 11, '1', 'Flag include Year Month for employee Numbering', 0),
 ('CONFIGURATION', 12, '3', 'Length Seq number', 0),
 ('CONFIGURATION', 13, '1', 'Flag for View Employee Support Text for Non Manager', 0),
 ('CONFIGURATION', 14, '1', 'Flag for View Result Document for Non Manager', 0),
 ('CONFIGURATION', 15, '5', 'Flag for Total Manager Rights', 0),
 ('CONFIGURATION', 16, '1', 'Employee List Order', 0),
 ('CONFIGURATION', 17, '', 'Employee User Defined Text 1', 0),
 ('CONFIGURATION', 18, '', 'Employee User Defined Text 2', 0),
 ('CONFIGURATION', 19, '', 'Employee User Defined Text 3', 0),
 ('CONFIGURATION', 20, '', 'Employee User Defined Text 4', 0),
 ('REMINDER', 1, '1', 'Review reminder', 0),
 ('REMINDER', 2, '1', 'Log reminder', 0),
 ('REMINDER', 3, '-65536', 'Due colour', 0),
 ('REMINDER', 4, '-16744448', 'Future colour', 0),
 ('REMINDER', 5, '1', 'Sort option', 0),
 ('REMINDER', 6, '30', 'Reminder period (days)', 0),
 ('REVIEWMODE', 1, '3', 'Review mode', 0),
 ('REVIEWMODE', 2, 'MULTIPLE REVIEWERS', 'Review mode description', 0),
 ('REVIEWSTATUS', 1, 'OPEN', '', 1),
 ('REVIEWSTATUS', 2, 'FINAL', '', 1),
 ('GOALSTATUS', 1, 'IN PROGRESS', '', 1),
 ('GOALSTATUS', 2, 'COMPLETED', '', 1),
 ('GOALSTATUS', 3, 'CANCELLED', '', 1),
 ('LOGSTATUS', 1, 'OPEN', '', 1),
 ('LOGSTATUS', 2, 'CLOSED', '', 1),
 ('LOGCATEGORY', 1, 'GENERAL', '', 1),
 ('LOGCATEGORY', 2, 'ACHIEVEMENT', '', 1),
 ('LOGCATEGORY', 3, 'CONCERN', '', 1),
 ('GOALCATEGORY', 1, 'PERFORMANCE', '', 1),
 ('GOALCATEGORY', 2, 'DEVELOPMENT', '', 1),
 ('LOGGROUP', 1, 'NOT CONFIDENTIAL', '', 1),
 ('LOGGROUP', 2, 'MANAGER AND EMPLOYEE', '', 1),
 ('LOGGROUP', 3, 'MANAGER ONLY', '', 1),
 ('CURRENCY', 1, 'USD', '', 1),
 ('CURRENCY', 2, 'EUR', '', 1),
 ('CURRENCY', 3, 'GBP', '', 1),
 ('TAX STATUS', 1, 'EXEMPT', '', 1),
 ('TAX STATUS', 2, 'NON-EXEMPT', '', 1),
 ('FREQUENCY', 1, 'ANNUAL', '', 1),
 ('FREQUENCY', 2, 'MONTHLY', '', 1),
 ('FREQUENCY', 3, 'HOURLY', '', 1);

INSERT INTO MstUserID VALUES ('ADMIN', '0', 0, 1, 1, '2024-01-01', 'ADMIN', '2024-01-01', 'ADMIN');

INSERT INTO Sections (SectionID, [Section], Supplied) VALUES
 (2, 'Development Plan', 'Y'), (4, 'Employee Signature', 'Y'), (6, 'Employee Comments', 'Y'),
 (10, 'Reviewer Comments', 'Y'), (11, 'Summary', 'Y'), (22, 'Performance Competencies', 'Y'),
 (23, 'Overall Rating Scale', 'Y'), (24, 'Current Goals', 'Y'), (25, 'Future Goals', 'Y'),
 (26, 'Reviewer Signature', 'Y'), (30, 'Competency Graph', 'Y');
INSERT INTO SubSections VALUES (0, 1, 'Development ideas'), (0, 2, 'Improvement ideas');
INSERT INTO Fields (FieldID, [Field]) VALUES
 (1, 'Name'), (2, 'ID Badge'), (3, 'Job Title'), (4, 'Job Code'), (5, 'Department'), (6, 'Division'),
 (7, 'Location'), (8, 'Reviewer Name'), (9, 'Reviewer Title'), (10, 'Salary'), (11, 'Pay Frequency'),
 (12, 'Salary Grade'), (13, 'Tax Status'), (14, 'Review Type'), (15, 'Start Date'), (16, 'End Date'),
 (17, 'Last Review'), (18, 'Next Review'), (19, 'UDF1'), (20, 'UDF2'), (21, 'UDF3'), (22, 'UDF4');
INSERT INTO Ratings VALUES
 (1, 'Unsatisfactory', 1), (2, 'Needs Improvement', 1), (3, 'Meets Expectations', 1), (4, 'Exceeds Expectations', 1),
 (5, 'Outstanding', 1), (6, 'Poor', 1), (7, 'Not Rated', 1);

-- the supplied 'STD' competency library, version '1' (copied to '2' below)
INSERT INTO Elements VALUES (1, 'STD', '1', 'Communication', 5), (2, 'STD', '1', 'Teamwork', 5), (3, 'STD', '1', 'Job Knowledge', 5);
INSERT INTO AlternateElements VALUES (1, 'STD', 'Communication Skills', '', '', '', '', '', '', ''),
 (2, 'STD', 'Cooperation', '', '', '', '', '', '', ''), (3, 'STD', 'Expertise', '', '', '', '', '', '', '');
INSERT INTO Factors VALUES (1, 'STD', '1', 1, 'Speaks clearly'), (1, 'STD', '1', 2, 'Listens to others'),
 (2, 'STD', '1', 1, 'Helps colleagues'), (2, 'STD', '1', 2, 'Shares information'),
 (3, 'STD', '1', 1, 'Knows the job'), (3, 'STD', '1', 2, 'Keeps skills current');
INSERT INTO FactorIntellitext
 SELECT ElementID, ElementType, ElementVersion, FactorID, r.id, 'Y', CASE WHEN r.id < 3 THEN 'N' ELSE 'Y' END,
        r.txt || ' ' || lower(FactorName), 'N', '', '', ''
 FROM Factors, (SELECT 1 AS id, 'rarely' AS txt UNION ALL SELECT 2, 'sometimes' UNION ALL SELECT 3, 'usually'
                UNION ALL SELECT 4, 'nearly always' UNION ALL SELECT 5, 'always') r;
INSERT INTO CoachingIdeas SELECT ElementID, ElementType, ElementVersion, FactorID, 1, 'DEV', 'Take a course on: ' || lower(FactorName) FROM Factors;
INSERT INTO CoachingIdeas SELECT ElementID, ElementType, ElementVersion, FactorID, 1, 'IMP', 'Agree a plan with the manager to improve: ' || lower(FactorName) FROM Factors;
INSERT INTO Elements SELECT ElementID, ElementType, '2', ElementName, ITDNumRatingLevels FROM Elements;
INSERT INTO Factors SELECT ElementID, ElementType, '2', FactorID, FactorName FROM Factors;
INSERT INTO FactorIntellitext SELECT ElementID, ElementType, '2', FactorID, RatingID, [NAME], [ALONE], [TEXT1], [SPEN1], [TEXT2], [SPEN2], [TEXT3] FROM FactorIntellitext;
INSERT INTO CoachingIdeas SELECT ElementID, ElementType, '2', FactorID, Seqno, Devlop_Improve, IdeaText FROM CoachingIdeas;

-- summary examples, best first (FrmSummaryExample grades them by position)
INSERT INTO Summary (Example) VALUES
 ('#FNAME# is an outstanding member of the team.'), ('#FNAME# sets the standard for #HISHER# colleagues.'),
 ('#HESHE# goes well beyond what the role asks.'), ('#FNAME# regularly exceeds expectations.'),
 ('#FNAME# delivers high quality work.'), ('#HESHE# is a strong performer.'),
 ('#FNAME# meets every expectation of the role.'), ('#FNAME# is a reliable member of the team.'),
 ('#HESHE# does #HISHER# job well.'), ('#FNAME# meets most expectations.'), ('#HESHE# needs some guidance.'),
 ('#FNAME# needs to improve in several areas.'), ('#HISHER# results are below expectations.'),
 ('#FNAME# needs close supervision.'), ('#FNAME# does not meet the expectations of the role.'),
 ('#HISHER# performance is unsatisfactory.'), ('#FNAME# must improve at once.');
