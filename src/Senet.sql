-- The tables of Senet.db, as SQL.vb, Savegame, Restoregame and RemoveSaveGames read and write them.
CREATE TABLE SaveGames (
    ID INTEGER PRIMARY KEY,
    TIMESTAMP TEXT,
    GAMESTAGE TEXT,
    CURRENT_PLAYER INTEGER,
    TXT_INFO TEXT,
    DESCRIPTION TEXT,
    Score INTEGER,
    SpinnerState BOOLEAN
);
CREATE TABLE Player (
    INX INTEGER,
    GME_ID INTEGER REFERENCES SaveGames (ID) ON DELETE CASCADE,
    FirstDiceThrow INTEGER,
    myAlias TEXT,
    myTypeOfPlayer TEXT,
    myColor TEXT
);
CREATE TABLE Pawns (
    INX INTEGER,
    GME_ID INTEGER REFERENCES SaveGames (ID) ON DELETE CASCADE,
    MyCurrentLocation TEXT,
    MyBaseLocation TEXT,
    MyFinishLocation TEXT,
    MyDestination TEXT,
    MyColor TEXT,
    CanMove BOOLEAN,
    Swappable BOOLEAN,
    Blockade BOOLEAN,
    EnteredTheHouseOfHappiness BOOLEAN,
    Finished BOOLEAN
);
CREATE TABLE Logrecord (
    MHN_ID INTEGER REFERENCES SaveGames (ID) ON DELETE CASCADE,
    REGELNR INTEGER,
    TEXT TEXT
);
CREATE TABLE GME_SEQ1 (
    NEXTVAL INTEGER
);
