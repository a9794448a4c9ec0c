-- The sample database that parts 001 and 002 open, in place of their Access file db97.mdb.
-- The build turns this script into a SQLite file of that name.
CREATE TABLE TableItems (
    ItemId INTEGER PRIMARY KEY AUTOINCREMENT,
    ItemValue TEXT
);
CREATE TABLE TableValues (
    TableId INTEGER PRIMARY KEY AUTOINCREMENT,
    Value1 TEXT,
    Value2 INTEGER DEFAULT 0,
    Value3 DATETIME,
    Value5 TEXT,
    Value4 BOOLEAN NOT NULL DEFAULT 0,
    ItemId TEXT,
    ItemValue TEXT
);
INSERT INTO TableItems (ItemValue) VALUES ('Item 1'), ('Item 2'), ('Item 3');
INSERT INTO TableValues (Value1, Value2, Value3, Value5, Value4, ItemId, ItemValue) VALUES
    ('abc', 5, '2004-05-17 10:15:42', 'First', 1, 'Item1', 'Item 1'),
    ('def', 1, '2004-06-01 08:30:00', 'Second', 0, 'Item2', 'Item 2'),
    ('ghi', 2, '2004-07-12 17:45:10', 'Third', 1, 'Item3', 'Item 3'),
    ('1234', 1, '2004-08-23 12:00:00', 'To delete', 0, 'Item4', 'Item 4');
