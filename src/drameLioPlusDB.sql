-- The database drameLioPlusDB, for <root>\Database\drameLioPlusDB.accdb (or .mdb), as SQLite
-- (sqlite3 <root>/Database/drameLioPlusDB.accdb < drameLioPlusDB.sql).
-- Table InitialCode keeps one record, ID 1; it ships with no code set.
CREATE TABLE InitialCode (
    ID INTEGER PRIMARY KEY,
    I_Code VARCHAR(200),
    B_Code VARCHAR(200),
    E_Code VARCHAR(200),
    L1_Code VARCHAR(200),
    L2_Code VARCHAR(200),
    Update_Date DATETIME
);
INSERT INTO InitialCode (ID) VALUES (1);

-- The saved queries that InitialCode runs with EXECUTE. Their parameters are bound by position:
-- :p1 is the first one the command adds, :p2 the second, :p3 the third.
CREATE TABLE SavedQueries (
    Name VARCHAR(64) PRIMARY KEY,
    Definition TEXT NOT NULL
);
INSERT INTO SavedQueries (Name, Definition) VALUES
    ('spGetInitialCode', 'SELECT I_Code, B_Code, E_Code, L1_Code, L2_Code, Update_Date FROM InitialCode WHERE ID = :p1'),
    ('spUpdateICode', 'UPDATE InitialCode SET I_Code = :p2, Update_Date = :p3 WHERE ID = :p1'),
    ('spUpdateBCode', 'UPDATE InitialCode SET B_Code = :p2, Update_Date = :p3 WHERE ID = :p1');
