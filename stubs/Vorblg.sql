-- Schema of Vorblg.mdb, the clients, in its plainest form for the SQLite replacement of the Jet
-- provider in stubs/. The program reads Name1, Strasse, Land, Plz and Ort by position (1, 4-7).
-- Text compares and orders without regard to case, as with Jet.
CREATE TABLE Mandanten_Tabelle (
    Ident_Str TEXT NOT NULL COLLATE NOCASE,
    Name1 TEXT COLLATE NOCASE,
    Name2 TEXT COLLATE NOCASE,
    Name3 TEXT COLLATE NOCASE,
    Strasse TEXT COLLATE NOCASE,
    Land TEXT COLLATE NOCASE,
    Plz TEXT COLLATE NOCASE,
    Ort TEXT COLLATE NOCASE,
    Kunden_Nr TEXT COLLATE NOCASE,
    Bildpfad TEXT COLLATE NOCASE
);
CREATE INDEX Name1_Index ON Mandanten_Tabelle (Name1);
CREATE UNIQUE INDEX Kürzel_Index ON Mandanten_Tabelle (Ident_Str);
