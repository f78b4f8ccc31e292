-- ΜΑΘΗΤΕΣ.MDB: the students database, as an SQLite file (see stubs/OleDb.vb).
-- Dates are kept as 'yyyy-MM-dd HH:mm:ss', the form the SQLite provider writes them in.
CREATE TABLE ΤΑΞΕΙΣ (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ΤΑΞΗ VARCHAR(20)
);
CREATE TABLE ΜΑΘΗΤΕΣ (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ΕΠΩΝΥΜΟ VARCHAR(50),
    ΟΝΟΜΑ VARCHAR(50),
    ΕΤΟΣ_ΓΕΝΝΗΣΗΣ INT,
    ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ DATETIME,
    ΤΑΞΗ INTEGER,
    ΔΙΕΚΟΨΕ BIT
);
INSERT INTO ΤΑΞΕΙΣ (ΤΑΞΗ) VALUES ('Α'), ('Β'), ('Γ');
INSERT INTO ΜΑΘΗΤΕΣ (ΕΠΩΝΥΜΟ, ΟΝΟΜΑ, ΕΤΟΣ_ΓΕΝΝΗΣΗΣ, ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ, ΤΑΞΗ, ΔΙΕΚΟΨΕ) VALUES
    ('Παπαδόπουλος', 'Γιώργος', 2008, '2020-09-11 00:00:00', 3, 0),
    ('Οικονόμου', 'Μαρία', 2009, '2021-09-10 00:00:00', 2, 0),
    ('Νικολάου', 'Ελένη', 2010, '2022-09-12 00:00:00', 1, 0),
    ('Παπαδόπουλος', 'Νίκος', 2010, '2022-09-12 00:00:00', 1, 1),
    ('Γεωργίου', 'Δημήτρης', 2009, '2021-09-10 00:00:00', 2, 0),
    ('Αντωνίου', 'Κατερίνα', NULL, NULL, 3, 0),
    ('Ιωάννου', 'Σοφία', 2008, '2020-09-11 00:00:00', 3, 1),
    ('Βασιλείου', 'Πέτρος', 2010, '2022-09-12 00:00:00', 1, 0);
