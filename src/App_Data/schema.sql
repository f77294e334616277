-- The site's SQLite database, with a few seed rows; start.sh loads it when the database is missing.
CREATE TABLE UserLevels (
  UserLevelID INTEGER PRIMARY KEY,
  UserLevelName TEXT NOT NULL
);
-- Permission bits: 1 add, 2 delete, 4 edit, 8 list
CREATE TABLE UserLevelPermissions (
  UserLevelID INTEGER NOT NULL,
  TableName TEXT NOT NULL,
  Permission INTEGER NOT NULL,
  PRIMARY KEY (UserLevelID, TableName)
);
CREATE TABLE ApplicationDetails (
  ApplicationID INTEGER PRIMARY KEY,
  Tittle_AR TEXT,
  Tittle_EN TEXT,
  TabName_AR TEXT,
  TabName_EN TEXT,
  Photo TEXT,
  PhotoCaption_AR TEXT,
  PhotoCaption_EN TEXT,
  Description_AR TEXT,
  Description_EN TEXT,
  Sort INTEGER,
  Show INTEGER,
  UserID_Add INTEGER,
  Date_Add DATETIME,
  UserID_Edit INTEGER,
  Date_Edit DATETIME
);
INSERT INTO UserLevels VALUES (-2, 'Anonymous'), (-1, 'Administrator'), (0, 'Default'), (1, 'Travel Officer'), (2, 'Employee');
INSERT INTO UserLevelPermissions VALUES (-2, 'ApplicationDetails', 15), (-2, 'UserLevels', 15);
INSERT INTO ApplicationDetails VALUES
  (1, 'طلب سفر', 'Travel Request', 'الطلبات', 'Requests', 'images/travel.png', 'صورة الطلب', 'Request photo', 'طلب سفر لمهمة عمل', 'A travel request for a business trip', 1, 1, 1, '2026-01-10 09:30:00', 1, '2026-02-01 14:00:00'),
  (2, 'تأشيرة', 'Visa', 'التأشيرات', 'Visas', NULL, NULL, NULL, 'طلب تأشيرة', 'A visa application', 2, 0, 1, '2026-01-12 11:00:00', NULL, NULL);
