-- The program's database: the tables and columns its SQL uses, in the order that
-- SELECT * and reads by position rely on. Runs once, in a new database file.
-- Text compares ignoring case, as Access does. Dates are stored as 'yyyy-MM-dd HH:mm:ss'.
-- Yes/no columns are BIT, holding 1 or 0.

CREATE TABLE songs (
    songID INTEGER PRIMARY KEY AUTOINCREMENT,
    songNumber TEXT COLLATE NOCASE,
    songTitle TEXT COLLATE NOCASE,
    firstLine TEXT COLLATE NOCASE,
    Active BIT DEFAULT 0,
    numberSlides INTEGER,
    numberVerses INTEGER,
    verse1 INTEGER,
    verse2 INTEGER,
    verse3 INTEGER,
    verse4 INTEGER,
    verse5 INTEGER,
    verse6 INTEGER,
    verse7 INTEGER,
    verse8 INTEGER,
    verse9 INTEGER,
    verse10 INTEGER,
    songKey TEXT COLLATE NOCASE,
    startNote TEXT COLLATE NOCASE,
    useCCLI BIT DEFAULT 0,
    link TEXT COLLATE NOCASE,
    deepIndex TEXT COLLATE NOCASE
);

CREATE TABLE users (
    userID INTEGER PRIMARY KEY AUTOINCREMENT,
    userName TEXT COLLATE NOCASE
);

CREATE TABLE userSettings (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    userPath TEXT COLLATE NOCASE,
    userFormat TEXT COLLATE NOCASE,
    numberPrompt TEXT COLLATE NOCASE,
    license TEXT COLLATE NOCASE,
    instDate DATETIME,
    FreeTrial BIT DEFAULT 0
);

CREATE TABLE servicePlan (
    serviceID INTEGER PRIMARY KEY AUTOINCREMENT,
    userID INTEGER,
    svcPlan TEXT COLLATE NOCASE,
    usedDate DATETIME,
    AM BIT DEFAULT 0
);

CREATE TABLE history (
    usedID INTEGER PRIMARY KEY AUTOINCREMENT,
    songID INTEGER,
    usedDate DATETIME,
    userID INTEGER,
    AM BIT DEFAULT 0
);

-- Column 1 is the theme text (getThemes reads it from SELECT *).
CREATE TABLE themes (
    themeID INTEGER PRIMARY KEY AUTOINCREMENT,
    theme TEXT COLLATE NOCASE,
    songID INTEGER
);

CREATE TABLE songsByTheme (
    themeSongsID INTEGER PRIMARY KEY AUTOINCREMENT,
    songID INTEGER,
    themeID INTEGER
);

CREATE TABLE keyHx (
    keyID INTEGER PRIMARY KEY AUTOINCREMENT,
    oldKey TEXT COLLATE NOCASE
);

-- Theme numbers start at 350.
INSERT INTO sqlite_sequence (name, seq) VALUES ('themes', 349);

-- The settings row read at start: the free trial, with the placeholder install date
-- that the first start replaces with today.
INSERT INTO userSettings (ID, userPath, userFormat, numberPrompt, license, instDate, FreeTrial)
VALUES (1, 'C:', '4x3', '1', 'lairTeerF', '2018-04-04 00:00:00', 1);
