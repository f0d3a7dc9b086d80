CREATE TABLE IF NOT EXISTS kunde (
    kundeID serial PRIMARY KEY,
    kundeNavn varchar(100),
    kundeBrugernavn varchar(50),
    kundeAdresse varchar(200),
    kundeEmail varchar(100),
    kundeTelefonnummer varchar(20),
    kundeKodeord varchar(50)
);

CREATE TABLE IF NOT EXISTS vare (
    vareID integer PRIMARY KEY,
    varenavn varchar(100) NOT NULL,
    varebeskrivelse varchar(500) NOT NULL,
    varepris numeric(10,2) NOT NULL
);

INSERT INTO vare (vareID, varenavn, varebeskrivelse, varepris) VALUES
    (1, 'Kaffekop', 'Hvid kop af porcelæn, 25 cl', 49.95),
    (2, 'Te-æske', 'Trææske med seks rum til tebreve', 129.00),
    (3, 'Viskestykke', 'Viskestykke i bomuld med striber', 35.50)
ON CONFLICT (vareID) DO NOTHING;
