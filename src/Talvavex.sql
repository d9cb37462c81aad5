-- Talvavex database schema for SQLite (the dOOdads stand-in runs the program's data access on it).
-- Create a database with:  sqlite3 Talvavex.db < Talvavex.sql
-- Dates are stored as text 'yyyy-MM-dd HH:mm:ss', Booleans as 1/0.

CREATE TABLE tblAccounts (
    fldID INTEGER PRIMARY KEY AUTOINCREMENT,
    fldFirstName TEXT,
    fldLastName TEXT,
    fldPhoneNumber TEXT,
    fldRecieveSms BOOLEAN,
    fldEmail TEXT,
    fldPassword TEXT,
    fldAdsEmail TEXT,
    fldAdsPhoneNumber TEXT,
    fldSkype TEXT,
    fldHideMyInfo BOOLEAN,
    fldAgent BOOLEAN,
    fldAntiSpam BOOLEAN
);

CREATE TABLE tblAds (
    fldID INTEGER PRIMARY KEY AUTOINCREMENT,
    fldTitle TEXT,
    fldDescription TEXT,
    fldYouTubeURL TEXT,
    fldLocation TEXT,
    fldLocationRequired TEXT,
    fldPricePounds REAL,
    fldFrequency TEXT,
    fldContractType TEXT,
    fldStartDate DATETIME,
    fldEndDate DATETIME,
    fldHouseType TEXT,
    fldNumOfBedrooms TEXT,
    fldRoomType TEXT,
    fldAge SMALLINT,
    fldCouples BOOLEAN
);

CREATE TABLE tblCampaigns (
    fldID INTEGER PRIMARY KEY AUTOINCREMENT,
    fldTitle TEXT,
    fldDescription TEXT,
    fldStartDate DATETIME,
    fldEndDate DATETIME,
    fldSubmissionTime DATETIME,
    fldSchedule INTEGER,
    fldIntervalBetweenPosts INTEGER
);

CREATE TABLE tblCampaignAds (
    fldID INTEGER PRIMARY KEY AUTOINCREMENT,
    fldCampaignID INTEGER,
    fldAdID INTEGER
);

CREATE TABLE tblCampaignAccounts (
    fldID INTEGER PRIMARY KEY AUTOINCREMENT,
    fldCampaignID INTEGER,
    fldAccountID INTEGER
);

CREATE TABLE tblCampaignSiteID (
    fldID INTEGER PRIMARY KEY AUTOINCREMENT,
    fldCampaignID INTEGER,
    fldSiteID INTEGER
);

CREATE TABLE tblCategories (
    fldID INTEGER PRIMARY KEY,
    fldCategory TEXT,
    fldParentID INTEGER
);

CREATE TABLE tbPostHistory (
    fldRefNumber INTEGER PRIMARY KEY,
    fldDate DATETIME,
    fldAdTitle TEXT,
    fldAccountName TEXT,
    fldCamaignTitle TEXT
);

CREATE TABLE tblRegions (
    fldID INTEGER PRIMARY KEY,
    fldRegion TEXT,
    fldDomain TEXT
);

CREATE TABLE tblRegCat (
    fldID INTEGER PRIMARY KEY AUTOINCREMENT,
    fldRegionID INTEGER,
    fldSiteID INTEGER
);

-- The saved queries the generated classes call as stored procedures (proc_<table><action>),
-- with @-named parameters.
CREATE TABLE tblStoredProcedures (
    fldName TEXT PRIMARY KEY,
    fldSQL TEXT NOT NULL
);

INSERT INTO tblStoredProcedures (fldName, fldSQL) VALUES
('proc_tblAccountsLoadAll', 'SELECT * FROM tblAccounts'),
('proc_tblAccountsLoadByPrimaryKey', 'SELECT * FROM tblAccounts WHERE fldID = @FldID'),
('proc_tblAccountsInsert', 'INSERT INTO tblAccounts (fldID, fldFirstName, fldLastName, fldPhoneNumber, fldRecieveSms, fldEmail, fldPassword, fldAdsEmail, fldAdsPhoneNumber, fldSkype, fldHideMyInfo, fldAgent, fldAntiSpam) VALUES (@FldID, @FldFirstName, @FldLastName, @FldPhoneNumber, @FldRecieveSms, @FldEmail, @FldPassword, @FldAdsEmail, @FldAdsPhoneNumber, @FldSkype, @FldHideMyInfo, @FldAgent, @FldAntiSpam)'),
('proc_tblAccountsUpdate', 'UPDATE tblAccounts SET fldFirstName = @FldFirstName, fldLastName = @FldLastName, fldPhoneNumber = @FldPhoneNumber, fldRecieveSms = @FldRecieveSms, fldEmail = @FldEmail, fldPassword = @FldPassword, fldAdsEmail = @FldAdsEmail, fldAdsPhoneNumber = @FldAdsPhoneNumber, fldSkype = @FldSkype, fldHideMyInfo = @FldHideMyInfo, fldAgent = @FldAgent, fldAntiSpam = @FldAntiSpam WHERE fldID = @FldID'),
('proc_tblAccountsDelete', 'DELETE FROM tblAccounts WHERE fldID = @FldID'),
('proc_tblAdsLoadAll', 'SELECT * FROM tblAds'),
('proc_tblAdsLoadByPrimaryKey', 'SELECT * FROM tblAds WHERE fldID = @FldID'),
('proc_tblAdsInsert', 'INSERT INTO tblAds (fldID, fldTitle, fldDescription, fldYouTubeURL, fldLocation, fldLocationRequired, fldPricePounds, fldFrequency, fldContractType, fldStartDate, fldEndDate, fldHouseType, fldNumOfBedrooms, fldRoomType, fldAge, fldCouples) VALUES (@FldID, @FldTitle, @FldDescription, @FldYouTubeURL, @FldLocation, @FldLocationRequired, @FldPricePounds, @FldFrequency, @FldContractType, @FldStartDate, @FldEndDate, @FldHouseType, @FldNumOfBedrooms, @FldRoomType, @FldAge, @FldCouples)'),
('proc_tblAdsUpdate', 'UPDATE tblAds SET fldTitle = @FldTitle, fldDescription = @FldDescription, fldYouTubeURL = @FldYouTubeURL, fldLocation = @FldLocation, fldLocationRequired = @FldLocationRequired, fldPricePounds = @FldPricePounds, fldFrequency = @FldFrequency, fldContractType = @FldContractType, fldStartDate = @FldStartDate, fldEndDate = @FldEndDate, fldHouseType = @FldHouseType, fldNumOfBedrooms = @FldNumOfBedrooms, fldRoomType = @FldRoomType, fldAge = @FldAge, fldCouples = @FldCouples WHERE fldID = @FldID'),
('proc_tblAdsDelete', 'DELETE FROM tblAds WHERE fldID = @FldID'),
('proc_tblCampaignsLoadAll', 'SELECT * FROM tblCampaigns'),
('proc_tblCampaignsLoadByPrimaryKey', 'SELECT * FROM tblCampaigns WHERE fldID = @FldID'),
('proc_tblCampaignsInsert', 'INSERT INTO tblCampaigns (fldID, fldTitle, fldDescription, fldStartDate, fldEndDate, fldSubmissionTime, fldSchedule, fldIntervalBetweenPosts) VALUES (@FldID, @FldTitle, @FldDescription, @FldStartDate, @FldEndDate, @FldSubmissionTime, @FldSchedule, @FldIntervalBetweenPosts)'),
('proc_tblCampaignsUpdate', 'UPDATE tblCampaigns SET fldTitle = @FldTitle, fldDescription = @FldDescription, fldStartDate = @FldStartDate, fldEndDate = @FldEndDate, fldSubmissionTime = @FldSubmissionTime, fldSchedule = @FldSchedule, fldIntervalBetweenPosts = @FldIntervalBetweenPosts WHERE fldID = @FldID'),
('proc_tblCampaignsDelete', 'DELETE FROM tblCampaigns WHERE fldID = @FldID'),
('proc_tblCampaignAdsLoadAll', 'SELECT * FROM tblCampaignAds'),
('proc_tblCampaignAdsLoadByPrimaryKey', 'SELECT * FROM tblCampaignAds WHERE fldID = @FldID'),
('proc_tblCampaignAdsInsert', 'INSERT INTO tblCampaignAds (fldID, fldCampaignID, fldAdID) VALUES (@FldID, @FldCampaignID, @FldAdID)'),
('proc_tblCampaignAdsUpdate', 'UPDATE tblCampaignAds SET fldCampaignID = @FldCampaignID, fldAdID = @FldAdID WHERE fldID = @FldID'),
('proc_tblCampaignAdsDelete', 'DELETE FROM tblCampaignAds WHERE fldID = @FldID'),
('proc_tblCampaignAccountsLoadAll', 'SELECT * FROM tblCampaignAccounts'),
('proc_tblCampaignAccountsLoadByPrimaryKey', 'SELECT * FROM tblCampaignAccounts WHERE fldID = @FldID'),
('proc_tblCampaignAccountsInsert', 'INSERT INTO tblCampaignAccounts (fldID, fldCampaignID, fldAccountID) VALUES (@FldID, @FldCampaignID, @FldAccountID)'),
('proc_tblCampaignAccountsUpdate', 'UPDATE tblCampaignAccounts SET fldCampaignID = @FldCampaignID, fldAccountID = @FldAccountID WHERE fldID = @FldID'),
('proc_tblCampaignAccountsDelete', 'DELETE FROM tblCampaignAccounts WHERE fldID = @FldID'),
('proc_tblCampaignSiteIDLoadAll', 'SELECT * FROM tblCampaignSiteID'),
('proc_tblCampaignSiteIDLoadByPrimaryKey', 'SELECT * FROM tblCampaignSiteID WHERE fldID = @FldID'),
('proc_tblCampaignSiteIDInsert', 'INSERT INTO tblCampaignSiteID (fldID, fldCampaignID, fldSiteID) VALUES (@FldID, @FldCampaignID, @FldSiteID)'),
('proc_tblCampaignSiteIDUpdate', 'UPDATE tblCampaignSiteID SET fldCampaignID = @FldCampaignID, fldSiteID = @FldSiteID WHERE fldID = @FldID'),
('proc_tblCampaignSiteIDDelete', 'DELETE FROM tblCampaignSiteID WHERE fldID = @FldID'),
('proc_tblCategoriesLoadAll', 'SELECT * FROM tblCategories'),
('proc_tblCategoriesLoadByPrimaryKey', 'SELECT * FROM tblCategories WHERE fldID = @FldID'),
('proc_tblCategoriesInsert', 'INSERT INTO tblCategories (fldID, fldCategory, fldParentID) VALUES (@FldID, @FldCategory, @FldParentID)'),
('proc_tblCategoriesUpdate', 'UPDATE tblCategories SET fldCategory = @FldCategory, fldParentID = @FldParentID WHERE fldID = @FldID'),
('proc_tblCategoriesDelete', 'DELETE FROM tblCategories WHERE fldID = @FldID'),
('proc_tbPostHistoryLoadAll', 'SELECT * FROM tbPostHistory'),
('proc_tbPostHistoryLoadByPrimaryKey', 'SELECT * FROM tbPostHistory WHERE fldRefNumber = @FldRefNumber'),
('proc_tbPostHistoryInsert', 'INSERT INTO tbPostHistory (fldRefNumber, fldDate, fldAdTitle, fldAccountName, fldCamaignTitle) VALUES (@FldRefNumber, @FldDate, @FldAdTitle, @FldAccountName, @FldCamaignTitle)'),
('proc_tbPostHistoryUpdate', 'UPDATE tbPostHistory SET fldDate = @FldDate, fldAdTitle = @FldAdTitle, fldAccountName = @FldAccountName, fldCamaignTitle = @FldCamaignTitle WHERE fldRefNumber = @FldRefNumber'),
('proc_tbPostHistoryDelete', 'DELETE FROM tbPostHistory WHERE fldRefNumber = @FldRefNumber'),
('proc_tblRegionsLoadByPrimaryKey', 'SELECT * FROM tblRegions WHERE fldID = @FldID');

-- Reference data: the regions (their site addresses) and the site's categories (fldID is the
-- site's category number, sent as posting_cat), and which categories each region has.
INSERT INTO tblRegions (fldID, fldRegion, fldDomain) VALUES
(1, 'London', 'http://localhost:8642/london/'),
(2, 'Manchester', 'http://localhost:8642/manchester/'),
(3, 'Birmingham', 'http://localhost:8642/birmingham/');

INSERT INTO tblCategories (fldID, fldCategory, fldParentID) VALUES
(10, 'Property to rent', 0),
(11, 'Flat share', 10),
(12, 'Rooms to rent', 10),
(13, 'Houses to rent', 10),
(20, 'Jobs', 0),
(21, 'Part-time jobs', 20),
(22, 'Full-time jobs', 20);

INSERT INTO tblRegCat (fldRegionID, fldSiteID) VALUES
(1, 11), (1, 12), (1, 13), (1, 21), (1, 22),
(2, 11), (2, 12), (2, 21),
(3, 12), (3, 13);
