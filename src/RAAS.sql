-- RAAS Workflow Manager database, for SQL Server.
-- Run once on an empty database. The seed rows are a settings row with no licence key and a
-- first administrator, RAAS user "admin" with password "admin": change that password first.

CREATE TABLE sqlchanges (
    RequestsID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Field1Label nvarchar(255) NULL,
    Field1Value nvarchar(255) NULL,
    Field2Label nvarchar(255) NULL,
    Field2Value nvarchar(255) NULL,
    Field3Label nvarchar(255) NULL,
    Field3Value nvarchar(255) NULL,
    Field4Label nvarchar(255) NULL,
    Field4Value nvarchar(255) NULL,
    Field5Label nvarchar(255) NULL,
    Field5Value nvarchar(255) NULL,
    Field6Label nvarchar(255) NULL,
    Field6Value nvarchar(255) NULL,
    Field7Label nvarchar(255) NULL,
    Field7Value nvarchar(255) NULL,
    Field8Label nvarchar(255) NULL,
    Field8Value nvarchar(255) NULL,
    SQLText nvarchar(max) NULL,
    SubmittedBy nvarchar(50) NULL,
    SubmitDate datetime NOT NULL DEFAULT GETDATE(),
    Approved bit NOT NULL DEFAULT 0,
    ApprovedBy nvarchar(50) NULL
)
GO

CREATE TABLE users (
    UserID nvarchar(50) NOT NULL PRIMARY KEY,
    Type nvarchar(20) NOT NULL,
    Password nvarchar(50) NULL,
    Submit bit NOT NULL DEFAULT 0,
    Admin bit NOT NULL DEFAULT 0,
    Script bit NOT NULL DEFAULT 0,
    Approve bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE settings (
    LicenseKey nvarchar(50) NOT NULL DEFAULT '',
    intmode bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE InputFields (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FCaption nvarchar(255) NOT NULL,
    FType nvarchar(20) NOT NULL,
    FOrder int NOT NULL,
    HasValues bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE InputFieldValues (
    InputFieldID int NOT NULL,
    FValue nvarchar(255) NOT NULL
)
GO

INSERT INTO settings (LicenseKey, intmode) VALUES ('', 0)
GO

INSERT INTO users (UserID, Type, Password, Submit, Admin, Script, Approve) VALUES ('admin', 'RAAS', 'admin', 1, 1, 1, 1)
GO
