-- The tables of evtalin.mdb, the database beside EvtaLin.exe (an SQLite file: see stubs/JetOleDb).
-- Columns stand in the order that the program's INSERT statements write them.

-- One row a puzzle. MARK_1..MARK_3 and TEMP hold the panel count of bookmarks 1-3 and of the last
-- save (0 when empty); CMP_FLG is 1 once the puzzle is solved.
CREATE TABLE GAMEID (
    TIME_ID   TEXT PRIMARY KEY,
    NAME_ID   TEXT,
    CMP_FLG   INTEGER,
    GAME_TYPE INTEGER,
    MARK_1    INTEGER,
    MARK_2    INTEGER,
    MARK_3    INTEGER,
    MARK_4    INTEGER,
    MARK_5    INTEGER,
    TEMP      INTEGER
);

-- One row a cell and slot. MARK: 0 = last save, 1..3 = bookmarks, 4 = the puzzle as made,
-- 5 = the completed answer. NP_KEY is TIME_ID, TBLNO in three digits and MARK in two.
CREATE TABLE NPINFO (
    NP_KEY         INTEGER PRIMARY KEY,
    TIME_ID        TEXT,
    MARK           INTEGER,
    TBLNO          INTEGER,
    PanelLock      INTEGER,
    PanelNo        INTEGER,
    PanelGroup     INTEGER,
    PanelBackColor INTEGER,
    PanelPositionX INTEGER,
    PanelPositionY INTEGER,
    DiagGroup      INTEGER,
    ShowX          INTEGER,
    ShowY          INTEGER,
    ShowWidth      INTEGER,
    ShowHeight     INTEGER,
    ChildFLG       TEXT,
    ChildMark      TEXT
);
