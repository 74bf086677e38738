CREATE TABLE tblName (IdNo INTEGER PRIMARY KEY, FirstName TEXT, LastName TEXT);
INSERT INTO tblName VALUES (1, 'Ada', 'Lovelace');
INSERT INTO tblName VALUES (2, 'Alan', 'Turing');
INSERT INTO tblName VALUES (3, 'Grace', 'Hopper');
