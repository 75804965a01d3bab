-- Schema of the asset library database (MariaDB/MySQL) that DataBaseAction, DatabaseDump and
-- the asset editor's forms query. Columns and types follow the SQL in those files. GUIDs are
-- text; flags and rights are 0/1 integers; the dump joins tblCategory.GUID with
-- tblAssetLibrary.CategoryGUID under COLLATE latin1_general_cs, so those two are latin1.

CREATE TABLE tblUser (
  GUID VARCHAR(45) NOT NULL PRIMARY KEY,
  Username VARCHAR(255) NOT NULL DEFAULT '',
  Initials VARCHAR(45) NOT NULL DEFAULT '',
  R_AssetManagement INT NOT NULL DEFAULT 0,
  R_UserRequests INT NOT NULL DEFAULT 0,
  R_Report INT NOT NULL DEFAULT 0,
  R_EditCategories INT NOT NULL DEFAULT 0,
  R_Administrator INT NOT NULL DEFAULT 0,
  Active INT NOT NULL DEFAULT 0,
  Registred INT NOT NULL DEFAULT 0
);

CREATE TABLE tblCategory (
  GUID VARCHAR(45) CHARACTER SET latin1 NOT NULL PRIMARY KEY,
  ParentGUID VARCHAR(45) NOT NULL DEFAULT '',
  Category VARCHAR(255) NOT NULL DEFAULT '',
  Level INT NOT NULL DEFAULT 0
);

CREATE TABLE tblAssetLibrary (
  LibraryGUID VARCHAR(45) NOT NULL PRIMARY KEY,
  AssetType VARCHAR(45) NOT NULL DEFAULT '',
  AssetName VARCHAR(255) NOT NULL DEFAULT '',
  CategoryGUID VARCHAR(45) CHARACTER SET latin1 NOT NULL DEFAULT '',
  CarallonIdent VARCHAR(255) NOT NULL DEFAULT '',
  EditState VARCHAR(45) NOT NULL DEFAULT '',
  LockedFrom VARCHAR(255) NOT NULL DEFAULT '',
  Tags VARCHAR(255) NOT NULL DEFAULT '',
  InternalInformation TEXT,
  PriorityLevel INT NOT NULL DEFAULT 0,
  Detailed3DModel INT NOT NULL DEFAULT 0,
  CorrectPhotometrics INT NOT NULL DEFAULT 0,
  Filename VARCHAR(255) NOT NULL DEFAULT '',
  Filesize INT UNSIGNED NOT NULL DEFAULT 0,
  VisibleFor INT NOT NULL DEFAULT 0
);

CREATE TABLE tblAssetHistory (
  GUID VARCHAR(45) NOT NULL PRIMARY KEY,
  LibraryGUID VARCHAR(45) NOT NULL,
  EventType INT NOT NULL DEFAULT 0,
  Date DATETIME NOT NULL,
  UserIdent VARCHAR(45) NOT NULL DEFAULT '',
  Description TEXT
);

CREATE TABLE tblEditStates (
  GUID VARCHAR(45) NOT NULL PRIMARY KEY,
  EditStateName VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE tblAssetTypes (
  GUID VARCHAR(45) NOT NULL PRIMARY KEY,
  TypeName VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE tblAccess (
  Server VARCHAR(255) NOT NULL DEFAULT '',
  Username VARCHAR(255) NOT NULL DEFAULT '',
  Password VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE tblTimeClock (
  ID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  UserGuid VARCHAR(45) NOT NULL,
  StampDateTime DATETIME NOT NULL,
  Status INT NOT NULL DEFAULT 0,
  Comment TEXT
);

CREATE TABLE tblUpdate (
  ID INT NOT NULL PRIMARY KEY,
  Version VARCHAR(255) NOT NULL DEFAULT '',
  ReleaseDate DATETIME,
  DownloadLink VARCHAR(255) NOT NULL DEFAULT ''
);

-- The asset types the code names by GUID (AssetManagementTools) and the one release row that
-- DatabaseDump.WritePublicReleaseDate updates.
INSERT INTO tblAssetTypes (GUID, TypeName) VALUES
  ('54269a6c-aea5-4a8e-bcb3-63a12965a4c8', 'Module'),
  ('6eb92baf-1f78-41c3-be94-d7b40b12b55a', 'Thumbnail'),
  ('4f73beeb-b358-4426-be27-3751524dca4c', 'Block'),
  ('a3771bf5-57e1-4b0d-914d-67315f1bba9a', 'MaterialLibrary');
INSERT INTO tblUpdate (ID) VALUES (0);
