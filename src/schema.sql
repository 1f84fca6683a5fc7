CREATE TABLE IF NOT EXISTS Sifar (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Barkod TEXT,
    Naziv TEXT NOT NULL,
    Jmere TEXT,
    Jcena DOUBLE, -- not REAL: Mono.Data.Sqlite reads REAL columns as Single
    Oznake TEXT
);
CREATE TABLE IF NOT EXISTS Klijenti (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Naziv TEXT NOT NULL,
    Adresa TEXT,
    Pib TEXT,
    Mbr TEXT
);
CREATE TABLE IF NOT EXISTS Racuni (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    BrojRacuna TEXT NOT NULL,
    Oznaka TEXT NOT NULL,
    PfrVreme TEXT NOT NULL,
    Iznos DOUBLE NOT NULL,
    Zahtev TEXT NOT NULL,
    Odgovor TEXT NOT NULL
);
