-- The sample database: made on first use by the SQL Server stand-in in stubs/ (SQLite).
CREATE TABLE Customers (
    cust_pk INTEGER PRIMARY KEY AUTOINCREMENT,
    cust_Company NVARCHAR(150) NOT NULL DEFAULT '',
    cust_Prefix NVARCHAR(20) NOT NULL DEFAULT '',
    cust_FirstName NVARCHAR(60) NOT NULL DEFAULT '',
    cust_MiddleName NVARCHAR(60) NOT NULL DEFAULT '',
    cust_LastName NVARCHAR(60) NOT NULL DEFAULT '',
    cust_Suffix NVARCHAR(20) NOT NULL DEFAULT '',
    cust_Address1 NVARCHAR(150) NOT NULL DEFAULT '',
    cust_Address2 NVARCHAR(150) NOT NULL DEFAULT '',
    cust_City NVARCHAR(60) NOT NULL DEFAULT '',
    cust_State NVARCHAR(128) NOT NULL DEFAULT '',
    cust_Postal VARCHAR(20) NOT NULL DEFAULT '',
    cust_Country NVARCHAR(120) NOT NULL DEFAULT '',
    cust_Email VARCHAR(100) NOT NULL DEFAULT '',
    cust_PhoneDay VARCHAR(20) NOT NULL DEFAULT '',
    cust_PhoneDayType INT NOT NULL DEFAULT 0,
    cust_PhoneNight VARCHAR(20) NOT NULL DEFAULT '',
    cust_PhoneNightType INT NOT NULL DEFAULT 0,
    cust_Created DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    cust_Version INT NOT NULL DEFAULT 0);

CREATE TABLE Orders (
    or_pk INTEGER PRIMARY KEY AUTOINCREMENT,
    or_cust_pk INT NOT NULL DEFAULT 0,
    or_ponumber NVARCHAR(25) NOT NULL DEFAULT '',
    or_Created DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    or_Version INT NOT NULL DEFAULT 0);

INSERT INTO Customers (cust_FirstName, cust_LastName) VALUES ('Ada', 'Lovelace');
INSERT INTO Customers (cust_FirstName, cust_LastName) VALUES ('Charles', 'Babbage');
INSERT INTO Customers (cust_FirstName, cust_LastName) VALUES ('Grace', 'Hopper');
INSERT INTO Orders (or_cust_pk, or_ponumber, or_Created) VALUES (1, 'PO-1001', '2026-01-15 00:00:00');
INSERT INTO Orders (or_cust_pk, or_ponumber, or_Created) VALUES (2, 'PO-2001', '2026-02-20 00:00:00');
INSERT INTO Orders (or_cust_pk, or_ponumber, or_Created) VALUES (3, 'PO-3001', '2026-03-25 00:00:00');
INSERT INTO Orders (or_cust_pk, or_ponumber, or_Created) VALUES (3, 'PO-3002', '2026-04-30 00:00:00');
