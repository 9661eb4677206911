-- EmployeeList.kpd: the tree of groups and employees (SQLite; built into template/ at build).
CREATE TABLE EmployeeTree (EmployeeTreeID INTEGER PRIMARY KEY AUTOINCREMENT, GroupName TEXT(255) COLLATE NOCASE,
  FirstName TEXT(255) COLLATE NOCASE, LastName TEXT(255) COLLATE NOCASE, Email TEXT(255) COLLATE NOCASE,
  EmployeeID TEXT(255) COLLATE NOCASE, DateOfBirth DATETIME, Gender BOOLEAN NOT NULL DEFAULT 0, Depth INT DEFAULT 0,
  NodeOrder INT DEFAULT 0, PNodeID INT DEFAULT 0, NodeType TEXT(10) COLLATE NOCASE, CreatedBy INT NOT NULL DEFAULT 0,
  ModifiedBy INT NOT NULL DEFAULT 0, ApprovedBy INT NOT NULL DEFAULT 0, Deleted BOOLEAN NOT NULL DEFAULT 0);

-- the root group; the counter stands at 2, so the first employee gets 3 (FrmSetFirstAdmin relies on it)
INSERT INTO EmployeeTree (EmployeeTreeID, GroupName, Depth, NodeOrder, PNodeID, NodeType) VALUES (1, 'My Company', 0, 1, 0, 'Group');
UPDATE sqlite_sequence SET seq = 2 WHERE name = 'EmployeeTree';
