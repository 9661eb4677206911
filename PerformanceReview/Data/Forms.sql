-- Forms.kpd: review-form designs (SQLite; built into template/ at build).
CREATE TABLE Forms (FormID INTEGER PRIMARY KEY AUTOINCREMENT, FormName TEXT(255),
  IncludeNumeric BOOLEAN NOT NULL DEFAULT 0, IncludeFactors BOOLEAN NOT NULL DEFAULT 0, IncludeRatingDescription BOOLEAN NOT NULL DEFAULT 0,
  DisplayRatingScale BOOLEAN NOT NULL DEFAULT 0, OneLowest BOOLEAN NOT NULL DEFAULT 0, Supplied BOOLEAN NOT NULL DEFAULT 0,
  ElementWeightingEnabled BOOLEAN NOT NULL DEFAULT 0, GoalWeightingEnabled BOOLEAN NOT NULL DEFAULT 0, WeightAsPercentage BOOLEAN NOT NULL DEFAULT 0,
  UserDefinedSectionWeights BOOLEAN NOT NULL DEFAULT 0, UserDefinedElementWeights BOOLEAN NOT NULL DEFAULT 0,
  IncludeForm BOOLEAN NOT NULL DEFAULT 0, BriefcaseForm BOOLEAN NOT NULL DEFAULT 0, ReviewTitle TEXT(255),
  NumberOfRatingLevels INT, DevPlanPosition INT, isAvailableForReview BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE FormElements (FormID INT, ElementID INT, ElementType TEXT(10) COLLATE NOCASE, ElementAlias TEXT(255),
  ElementExplanatoryText TEXT, ElementWeight DOUBLE, Sequence INT, PRIMARY KEY (FormID, ElementID, ElementType));
CREATE TABLE FormFields (FormID INT, FieldID INT, FieldAlias TEXT(255), Sequence INT, PRIMARY KEY (FormID, FieldID));
CREATE TABLE FormRatings (FormID INT, RatingID INT, RatingNumeric INT, RatingText TEXT(255), BreakPointLower DOUBLE,
  BreakPointUpper DOUBLE, PRIMARY KEY (FormID, RatingID));
-- FormSections has no key: GetForm reads a form's sections unordered, so they must come back in the order written
CREATE TABLE FormSections (FormID INT, SectionID INT, SectionAlias TEXT(255), SectionExplanatoryText TEXT, SectionWeight DOUBLE,
  Sequence INT);
CREATE TABLE SubSectionAlias (FormID INT, SectionID INT, SubSectionID INT, SubSectionAlias TEXT(255),
  PRIMARY KEY (FormID, SectionID, SubSectionID));
CREATE TABLE FormGoalCategories (FormID INT, GoalCategoryName TEXT(255));

-- one supplied form, available for review (FormID 24 is the form FrmSetFirstAdmin gives the first employee)
INSERT INTO Forms VALUES (24, 'Standard Review', 1, 1, 1, 1, 1, 1, 0, 0, 0, 0, 0, 1, 0, 'Performance Review', 5, 0, 1);
INSERT INTO FormElements VALUES (24, 1, 'STD', '', '', NULL, 1), (24, 2, 'STD', '', '', NULL, 2), (24, 3, 'STD', '', '', NULL, 3);
INSERT INTO FormFields VALUES (24, 1, '', 1), (24, 3, '', 2), (24, 5, '', 3), (24, 8, '', 4), (24, 15, '', 5), (24, 16, '', 6);
INSERT INTO FormRatings VALUES (24, 1, 1, 'Unsatisfactory', 0, 1.49), (24, 2, 2, 'Needs Improvement', 1.5, 2.49),
 (24, 3, 3, 'Meets Expectations', 2.5, 3.49), (24, 4, 4, 'Exceeds Expectations', 3.5, 4.49), (24, 5, 5, 'Outstanding', 4.5, 5);
INSERT INTO FormSections VALUES (24, 22, '', '', 50, 1), (24, 24, '', '', 50, 2), (24, 2, '', '', NULL, 3),
 (24, 11, '', '', NULL, 4), (24, 23, '', '', NULL, 5), (24, 6, '', '', NULL, 6), (24, 4, '', '', NULL, 7);
INSERT INTO SubSectionAlias VALUES (24, 0, 1, 'Development ideas'), (24, 0, 2, 'Improvement ideas');
INSERT INTO FormGoalCategories VALUES (24, 'PERFORMANCE'), (24, 'DEVELOPMENT');
