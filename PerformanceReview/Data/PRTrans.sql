-- PRTrans.kpd: goals, logs and reviews (SQLite; built into template/ at build).
CREATE TABLE EmployeeGoals (GoalID INTEGER PRIMARY KEY AUTOINCREMENT, EmployeeTreeID INT, GoalTitle TEXT(255), ReviewByDate DATETIME,
  GoalWeight TEXT(50), GoalCategory TEXT(50), GoalDescription TEXT, GoalMeasurement TEXT, GoalStatus INT,
  GoalTarget DOUBLE DEFAULT 0, GoalAchieve DOUBLE DEFAULT 0, GoalPct DOUBLE DEFAULT 0);
CREATE TABLE EmployeeLogs (LogEntryID INTEGER PRIMARY KEY AUTOINCREMENT, EmployeeTreeID INT, EventTitle TEXT(255), CategoryName INT,
  EventDate DATETIME, EventText TEXT, DiscussionDate DATETIME, DiscussionText TEXT, LastModifiedByUserID TEXT(50) COLLATE NOCASE,
  LastModifiedDateTime DATETIME, CreationDate DATETIME, CreationUserID TEXT(50) COLLATE NOCASE, LogStatus INT,
  LogGroup DOUBLE DEFAULT 1, ActionPlan TEXT, EmpComment TEXT, MgrComment TEXT);
CREATE TABLE LogAttachments (LogEntryID INT, AttachmentID INT, AttachmentTitle TEXT(255), AttachmentPath TEXT(255),
  AttachmentDate DATETIME, PRIMARY KEY (LogEntryID, AttachmentID));
CREATE TABLE ReviewInfo (ReviewID INT, Seq INT, EmployeeTreeID INT, EmployeeName TEXT(100), ReviewerID INT,
  ReviewPeriodEndDate DATETIME, ReviewPeriodStartDate DATETIME, ReviewName TEXT(100), Gender BOOLEAN NOT NULL DEFAULT 0,
  JobTitle TEXT(100), JobCode TEXT(50), Department TEXT(100), Division TEXT(100), Location TEXT(100), ReviewerName TEXT(100),
  ReviewerTitle TEXT(100), LastReviewDate DATETIME, NextReviewDate DATETIME, Salary DOUBLE, SalaryCur TEXT(50), Frequency TEXT(50),
  SalaryGrade TEXT(100), Exempt TEXT(30), UserDefined1 TEXT(150), UserDefined2 TEXT(150), UserDefined3 TEXT(150),
  UserDefined4 TEXT(150), ReviewFormName TEXT(255), ReviewFormID INT, ElementsSectionOverallRating TEXT(50),
  ElementsSectionOverallRatingText TEXT(255), GoalsSectionOverallRating TEXT(50), GoalsSectionOverallRatingText TEXT(255),
  SummarySectionOverallRating TEXT(50), SummarySectionOverallRatingText TEXT(255), ElementsSectionWeight TEXT(50),
  GoalsSectionWeight TEXT(50), ReviewDocument TEXT, ReviewInUseByUserID TEXT(50) COLLATE NOCASE, ElementVersion TEXT(10),
  Completed BOOLEAN NOT NULL DEFAULT 0, Status INT, Category INT, CreatedDate DATETIME, GroupReviewID INT, EmpComment TEXT,
  RevComment TEXT, CompletedDate DATETIME, isFinal BOOLEAN NOT NULL DEFAULT 0, PRIMARY KEY (ReviewID, Seq));
CREATE TABLE ReviewGroup (ReViewGroupID INTEGER PRIMARY KEY, CreatedDate DATETIME);
CREATE TABLE ReviewRatings_Elements (ReviewID INT, Seq INT, ElementID INT, ElementType TEXT(10) COLLATE NOCASE, ElementWeight TEXT(50),
  FactorRatings TEXT(255), Result DOUBLE, EmpSupportText TEXT, PRIMARY KEY (ReviewID, Seq, ElementID));
CREATE TABLE ReviewRatings_Goals (ReviewID INT, Seq INT, GoalID INT, GoalTitle TEXT(255), GoalWeight TEXT(50), ReviewByDate DATETIME,
  GoalCategory TEXT(50), GoalDescription TEXT, GoalMeasurement TEXT, GoalResults TEXT, GoalRating TEXT(50),
  GoalTarget DOUBLE DEFAULT 0, GoalAchieve DOUBLE DEFAULT 0, GoalPct DOUBLE DEFAULT 0, PRIMARY KEY (ReviewID, Seq, GoalID));
CREATE TABLE ReviewRatings_EleFact (ReviewID INT, Seq INT, ElementID INT, FactorID INT, Result DOUBLE, idxResult INT,
  PRIMARY KEY (ReviewID, Seq, ElementID, FactorID));
