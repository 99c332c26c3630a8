-- The site's database (SQLite, reached through the OleDb stand-in in stubs/OleDb): every table
-- and saved query that the site's SQL reads or writes, and the membership table Users.
PRAGMA journal_mode = WAL;

CREATE TABLE Users (
  pId CHAR(36) PRIMARY KEY, Username VARCHAR(255) NOT NULL, ApplicationName VARCHAR(255) NOT NULL,
  Email VARCHAR(128), Comment VARCHAR(128), Password VARCHAR(255) NOT NULL,
  PasswordQuestion VARCHAR(255), PasswordAnswer VARCHAR(255), IsApproved BOOLEAN,
  LastActivityDate DATETIME, LastLoginDate DATETIME, LastPasswordChangedDate DATETIME,
  CreationDate DATETIME, IsLockedOut BOOLEAN, LastLockedOutDate DATETIME,
  FailedPasswordAttemptCount INTEGER, FailedPasswordAttemptWindowStart DATETIME,
  FailedPasswordAnswerAttemptCount INTEGER, FailedPasswordAnswerAttemptWindowStart DATETIME);

CREATE TABLE UserProfile (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, Username TEXT, Title TEXT, FirstName TEXT, LastName TEXT,
  DOB TEXT, Address1 TEXT, Address2 TEXT, Town TEXT, City TEXT, Postcode TEXT, TelNo TEXT,
  AboutMe TEXT, X6CarsDriven TEXT, FavouriteColour TEXT, MaxSpeedDriven TEXT, PreferedFuel TEXT,
  PreferedLitre TEXT, Gender TEXT, UserImage TEXT, RegistrationDate TEXT);

CREATE TABLE Discussion (
  DiscussionID INTEGER PRIMARY KEY AUTOINCREMENT, Title TEXT, DateCreated TEXT, UserIDFK TEXT);
CREATE TABLE Posts (
  PostID INTEGER PRIMARY KEY AUTOINCREMENT, PostBody TEXT, DatePosted TEXT, TimePosted TEXT,
  UserIDFK TEXT, DiscussionIDFK INTEGER);
CREATE TABLE UserRatingPosts (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, Rating INTEGER, Username TEXT, DiscussionID INTEGER);

CREATE TABLE Images (
  ImageID INTEGER PRIMARY KEY AUTOINCREMENT, ImageLink TEXT, ImageDescription TEXT,
  DateUploaded TEXT, TimeUploaded TEXT, UserIDFK TEXT);
CREATE TABLE Image_Comments (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, CommentBody TEXT, DateUploaded TEXT, TimeUploaded TEXT,
  UserID TEXT, ImageID INTEGER);
CREATE TABLE Image_Likes (ID INTEGER PRIMARY KEY AUTOINCREMENT, ImageIDFK INTEGER, UserID TEXT);
CREATE TABLE Image_Tags (ID INTEGER PRIMARY KEY AUTOINCREMENT, ImageIDFK INTEGER, TagIDFK INTEGER);
CREATE TABLE Tags (TagID INTEGER PRIMARY KEY AUTOINCREMENT, TagName TEXT, UserIDFK TEXT);

CREATE TABLE Maintenance_Discussion (
  MaintenanceDiscussionID INTEGER PRIMARY KEY AUTOINCREMENT, Title TEXT, DateCreated TEXT,
  Website TEXT, UserIDFK TEXT);
CREATE TABLE Maintenance_Posts (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, PostBody TEXT, DatePosted TEXT, TimePosted TEXT,
  UserIDFK TEXT, MaintenanceDisIDFK INTEGER);
CREATE TABLE UserRatingMaintenancePosts (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, Rating INTEGER, Username TEXT,
  MaintenanceDiscussionID INTEGER);
CREATE TABLE Maintenance_Images (
  MaintenanceImageID INTEGER PRIMARY KEY AUTOINCREMENT, ImageLink TEXT, ImageDescription TEXT,
  DateUploaded TEXT, TimeUploaded TEXT, UserIDFK TEXT);
CREATE TABLE Maintenance_Image_Comments (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, CommentBody TEXT, DateUploaded TEXT, TimeUploaded TEXT,
  UserID TEXT, ImageID INTEGER);
CREATE TABLE Maintenance_Image_Tags (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, MaintenanceImageIDFK INTEGER, TagIDFK INTEGER);
CREATE TABLE Image_Likes_Maintenance (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, Image_Likes_Maintenance INTEGER, UserID TEXT);

CREATE TABLE Videos (
  VideoID INTEGER PRIMARY KEY AUTOINCREMENT, VideoLink TEXT, VideoTitle TEXT,
  VideoDescription TEXT, DateUploaded TEXT, TimeUploaded TEXT, UsernameID TEXT);
CREATE TABLE Video_Comments (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, CommentBody TEXT, DateUploaded TEXT, TimeUploaded TEXT,
  UserID TEXT, VideoID INTEGER);
CREATE TABLE Video_Likes (ID INTEGER PRIMARY KEY AUTOINCREMENT, VideoID INTEGER, UserID TEXT);
CREATE TABLE Video_Views_Stats (
  ID INTEGER PRIMARY KEY AUTOINCREMENT, VideoID INTEGER, DateViewed TEXT, TimeViewed TEXT);

-- Saved queries
CREATE VIEW DiscussionAddedCount AS
  SELECT Users.Username AS UserName, COUNT(Discussion.DiscussionID) AS CountOfDiscussionID
  FROM Users LEFT JOIN Discussion ON Discussion.UserIDFK = Users.pId GROUP BY Users.Username;
CREATE VIEW PostsQueryCount AS
  SELECT Users.Username AS UserName, COUNT(Posts.PostID) AS CountOfPostID
  FROM Users LEFT JOIN Posts ON Posts.UserIDFK = Users.pId GROUP BY Users.Username;
CREATE VIEW PostsRatingQuery AS
  SELECT DiscussionID, AVG(Rating) AS AvgOfRating FROM UserRatingPosts GROUP BY DiscussionID;
CREATE VIEW AverageRatingsByMaintenancePosts AS
  SELECT MaintenanceDiscussionID, AVG(Rating) AS AvgOfRating
  FROM UserRatingMaintenancePosts GROUP BY MaintenanceDiscussionID;
CREATE VIEW VideoView AS
  SELECT Videos.VideoID AS VideoID, COUNT(Video_Views_Stats.ID) AS CountOfID
  FROM Videos LEFT JOIN Video_Views_Stats ON Video_Views_Stats.VideoID = Videos.VideoID
  GROUP BY Videos.VideoID;
CREATE VIEW VideoLikesQuery AS
  SELECT Videos.VideoID AS VideoID, COUNT(Video_Likes.ID) AS CountOfID
  FROM Videos LEFT JOIN Video_Likes ON Video_Likes.VideoID = Videos.VideoID GROUP BY Videos.VideoID;
CREATE VIEW Image_Likes_Query AS
  SELECT Images.ImageID AS ImageID, COUNT(Image_Likes.ID) AS CountOfID
  FROM Images LEFT JOIN Image_Likes ON Image_Likes.ImageIDFK = Images.ImageID GROUP BY Images.ImageID;
CREATE VIEW ImageLikeMaintenance AS
  SELECT Maintenance_Images.MaintenanceImageID AS MaintenanceImageID,
    COUNT(Image_Likes_Maintenance.ID) AS CountOfID
  FROM Maintenance_Images LEFT JOIN Image_Likes_Maintenance
    ON Image_Likes_Maintenance.Image_Likes_Maintenance = Maintenance_Images.MaintenanceImageID
  GROUP BY Maintenance_Images.MaintenanceImageID;
