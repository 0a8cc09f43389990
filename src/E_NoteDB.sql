-- E_NoteDB: the table that frmLogin reads, and the account of the program's connection string.
CREATE DATABASE IF NOT EXISTS E_NoteDB;
USE E_NoteDB;

CREATE TABLE IF NOT EXISTS tblUser (
    noteUser VARCHAR(50) NOT NULL PRIMARY KEY,
    notePwd VARCHAR(50) NOT NULL,
    lastDB VARCHAR(100) NULL
);

CREATE USER IF NOT EXISTS 'noteuser'@'localhost' IDENTIFIED BY 'notepass';
GRANT SELECT ON E_NoteDB.tblUser TO 'noteuser'@'localhost';
