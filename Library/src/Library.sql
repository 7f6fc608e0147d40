-- The Library database: every table of the program and of its data layer, in MariaDB.
CREATE DATABASE IF NOT EXISTS Library;
USE Library;

CREATE TABLE SystemValue (
    ValueName VARCHAR(50) NOT NULL PRIMARY KEY,
    ValueData VARCHAR(100) NOT NULL
);
INSERT INTO SystemValue (ValueName, ValueData) VALUES ('DatabaseVersion', '1');

CREATE TABLE Holidays (
    HolidayDate DATE NOT NULL PRIMARY KEY,
    FullName VARCHAR(50) NOT NULL
);

CREATE TABLE Author (
    ID BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    LastName VARCHAR(50) NOT NULL,
    FirstName VARCHAR(30),
    MiddleName VARCHAR(30),
    Suffix VARCHAR(10),
    BirthYear SMALLINT,
    DeathYear SMALLINT,
    Comments VARCHAR(250)
);

CREATE TABLE CodeMediaType (
    ID BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FullName VARCHAR(50) NOT NULL,
    CheckoutDays SMALLINT NOT NULL,
    RenewDays SMALLINT NOT NULL,
    RenewTimes SMALLINT NOT NULL,
    DailyFine DECIMAL(19,4) NOT NULL
);

CREATE TABLE CodeSeries (
    ID BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FullName VARCHAR(50) NOT NULL
);

CREATE TABLE Publisher (
    ID BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FullName VARCHAR(100) NOT NULL,
    WebSite VARCHAR(255)
);

CREATE TABLE Subject (
    ID BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FullName VARCHAR(150) NOT NULL
);

CREATE TABLE Keyword (
    ID BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FullName VARCHAR(50) NOT NULL
);

CREATE TABLE NamedItem (
    ID BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Title VARCHAR(150) NOT NULL,
    Subtitle VARCHAR(150),
    Description LONGTEXT,
    Edition VARCHAR(10),
    Publisher BIGINT,
    Dewey VARCHAR(20),
    LC VARCHAR(25),
    ISxN VARCHAR(20),
    LCCN VARCHAR(12),
    Copyright SMALLINT,
    Series BIGINT,
    MediaType BIGINT NOT NULL,
    OutOfPrint BOOLEAN NOT NULL
);

CREATE TABLE ItemAuthor (
    ItemID BIGINT NOT NULL,
    AuthorID BIGINT NOT NULL,
    Sequence SMALLINT NOT NULL,
    AuthorType BIGINT NOT NULL,
    PRIMARY KEY (ItemID, AuthorID)
);

CREATE TABLE ItemCopy (
    ID BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ItemID BIGINT NOT NULL,
    CopyNumber SMALLINT NOT NULL,
    Description LONGTEXT,
    Available BOOLEAN NOT NULL,
    Missing BOOLEAN NOT NULL,
    Reference BOOLEAN NOT NULL,
    `Condition` VARCHAR(30),
    Acquired DATETIME,
    Cost DECIMAL(19,4),
    Status BIGINT NOT NULL,
    Barcode VARCHAR(20),
    Location BIGINT
);

CREATE TABLE ItemKeyword (
    ItemID BIGINT NOT NULL,
    KeywordID BIGINT NOT NULL,
    PRIMARY KEY (ItemID, KeywordID)
);

CREATE TABLE ItemSubject (
    ItemID BIGINT NOT NULL,
    SubjectID BIGINT NOT NULL,
    PRIMARY KEY (ItemID, SubjectID)
);
