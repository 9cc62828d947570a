-- The blank database (blank2013.mdb): its tables and the rows the program starts from.
-- The start command and the tests make SQLite files from it.

CREATE TABLE Messages (
    ID INTEGER PRIMARY KEY,
    Code TEXT NOT NULL,
    Message TEXT
);
-- IDs 1 to 4 belong to the template and are renewed on an upgrade; the rest keep the user's values.
INSERT INTO Messages (ID, Code, Message) VALUES (1, 'DatabaseVersion', '1.0.0');
INSERT INTO Messages (ID, Code, Message) VALUES (5, 'InstanceId', '');
INSERT INTO Messages (ID, Code, Message) VALUES (6, 'DefaultUtility', '0');
INSERT INTO Messages (ID, Code, Message) VALUES (7, 'DefaultProgramType', '0');
INSERT INTO Messages (ID, Code, Message) VALUES (8, 'DefaultIncentiveProgram', '0');
INSERT INTO Messages (ID, Code, Message) VALUES (9, 'ScreenPlacement', '');
INSERT INTO Messages (ID, Code, Message) VALUES (10, 'DoNotAskStartupQuestions', 'False');
INSERT INTO Messages (ID, Code, Message) VALUES (11, 'Restarting', 'False');

CREATE TABLE Project (
    ID INTEGER PRIMARY KEY,
    Name TEXT,
    SponsorID INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE ProjectMeasure (
    ProjectID INTEGER NOT NULL,
    MeasureID INTEGER NOT NULL
);

CREATE TABLE MeasureType (
    ID INTEGER PRIMARY KEY,
    Name TEXT
);

CREATE TABLE Measure (
    ID INTEGER PRIMARY KEY,
    Name TEXT,
    MeasureTypeID INTEGER NOT NULL DEFAULT 0
);
