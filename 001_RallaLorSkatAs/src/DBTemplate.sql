-- The template database DBTemplate.mdb (a SQLite file, opened through the OleDb stand-in) is made
-- from this file: sqlite3 DBTemplate.mdb < DBTemplate.sql
-- The tables of dsSkatAs as before database version 1: no DBSystem table and Tourneys without
-- QuadTables. DataAccess.CheckDatabase adds them when the new database is first written.
-- Results are not deleted with their tourney or player: frmTourneys deletes a tourney's results
-- itself, and a player who is still in a tourney cannot be deleted.
-- Writer is a Yes/No field as in Jet: never NULL (a NULL written becomes No).

CREATE TABLE Players (
    Player_GUID GUID NOT NULL PRIMARY KEY,
    FirstName TEXT,
    LastName TEXT,
    Status TEXT,
    Birthdate DATETIME,
    Street TEXT,
    Zip TEXT,
    City TEXT,
    eMail TEXT
);

CREATE TABLE Tourneys (
    Tourney_GUID GUID NOT NULL PRIMARY KEY,
    Name TEXT,
    Remark TEXT,
    TourneyDate DATETIME,
    Location TEXT
);

CREATE TABLE Results (
    Result_GUID GUID NOT NULL PRIMARY KEY,
    Tourney_GUID GUID REFERENCES Tourneys (Tourney_GUID),
    Player_GUID GUID REFERENCES Players (Player_GUID),
    Series INT,
    StartNumber INT,
    TableNumber INT,
    TablePosition TINYINT,
    GamesWon INT,
    GamesLost INT,
    Points INT,
    TotalPoints INT,
    Writer BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0
);

CREATE TABLE Teams (
    Team_GUID GUID NOT NULL PRIMARY KEY,
    TeamName TEXT,
    TeamShortName TEXT
);

CREATE TABLE TeamPlayer (
    TeamPlayer_GUID GUID NOT NULL PRIMARY KEY,
    Team_GUID GUID REFERENCES Teams (Team_GUID),
    Player_GUID GUID REFERENCES Players (Player_GUID)
);
