-- Schema of a message data base (<G7Path>\Message\GM<Name>.mdb, a SQLite file).
-- One text per message domain, code and language; Language '' is the default text.
CREATE TABLE IF NOT EXISTS Message (
    Domain INTEGER NOT NULL,
    Code INTEGER NOT NULL,
    Language TEXT NOT NULL DEFAULT '',
    Text TEXT,
    PRIMARY KEY (Domain, Code, Language)
);
