-- HOUSEDB: the tables the program reads and writes, and a first user with every right.
CREATE TABLE USERS (
    USR1 int NOT NULL PRIMARY KEY,
    USR2 nvarchar(50),
    USR3 nvarchar(50),
    USR4 nvarchar(50),
    USR5 int,
    USR6 int,
    USR7 int,
    USR8 int,
    USR9 int
);

CREATE TABLE THOUSE1 (
    A1 int NOT NULL PRIMARY KEY,
    A2 nvarchar(100),
    A3 nvarchar(255),
    A4 nvarchar(50),
    A5 nvarchar(255),
    A6 nvarchar(50),
    A7 nvarchar(50),
    A8 nvarchar(50),
    A9 nvarchar(50),
    A10 nvarchar(255)
);

CREATE TABLE THOUSE2 (
    B1 int NOT NULL PRIMARY KEY,
    B2 nvarchar(100),
    B3 nvarchar(50),
    B4 nvarchar(100),
    B5 nvarchar(50),
    B6 datetime,
    B7 datetime,
    B8 nvarchar(50),
    B9 nvarchar(255),
    B10 nvarchar(255),
    B11 nvarchar(255)
);

INSERT INTO USERS (USR1, USR2, USR3, USR4, USR5, USR6, USR7, USR8, USR9)
VALUES (1, 'admin', 'admin', 'admin', 1, 1, 1, 1, 1);
