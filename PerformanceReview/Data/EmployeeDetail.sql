-- EmployeeDetail.kpd: job and pay data and reviewers per employee (SQLite; built into template/ at build).
CREATE TABLE Employee (EmployeeTreeID INT PRIMARY KEY, ReviewForm INT, ReviewerID INT, ReviewerTitle TEXT(100), JobCode TEXT(50),
  JobTitle TEXT(100), SalaryGrade TEXT(100), Salary DOUBLE, SalaryCur TEXT(50), PayFreq TEXT(50), TaxStatus TEXT(50),
  Department TEXT(100) COLLATE NOCASE, Division TEXT(100) COLLATE NOCASE, LastReviewDate DATETIME, NextReviewDate DATETIME,
  JDJobNo INT, UDF1 TEXT(150), UDF2 TEXT(150), UDF3 TEXT(150), UDF4 TEXT(150));
CREATE TABLE Reviewer (EmployeeTreeID INT, Seq INT, ReviewerID INT, Category INT, PRIMARY KEY (EmployeeTreeID, Seq));
