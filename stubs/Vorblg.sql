-- Schema of Vorblg.mdb, the clients, in its plainest form for the SQLite replacement of the Jet
-- provider in stubs/. The program reads Name1, Strasse, Land, Plz and Ort by position (1, 4-7).
CREATE TABLE Mandanten_Tabelle (
    Ident_Str TEXT NOT NULL,
    Name1 TEXT,
    Name2 TEXT,
    Name3 TEXT,
    Strasse TEXT,
    Land TEXT,
    Plz TEXT,
    Ort TEXT,
    Kunden_Nr TEXT,
    Bildpfad TEXT
);
CREATE INDEX Name1_Index ON Mandanten_Tabelle (Name1);
CREATE UNIQUE INDEX Kürzel_Index ON Mandanten_Tabelle (Ident_Str);
