-- The program's database: one table of weighings, its columns in the order that the list and the
-- overview read them by position.
CREATE TABLE vazeni (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    dt DATETIME,
    vhdata TEXT,
    hmot DOUBLE,
    plu TEXT,
    popis TEXT
);
