-- Localisation data base (one SQLite file a program, named after its assembly, e.g. data/Message/Torvozo.AddOnMIREREX.mdb).
CREATE TABLE LocalizedText (
    Domain   INTEGER NOT NULL,
    Number   INTEGER NOT NULL,
    Language TEXT    NOT NULL,
    Text     TEXT    NOT NULL,
    PRIMARY KEY (Domain, Number, Language)
);
