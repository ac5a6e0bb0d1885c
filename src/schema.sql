-- The shop database's table of cash-register records that CaisseExport reads.
CREATE TABLE IF NOT EXISTS caisse (
    id            serial PRIMARY KEY,
    date_caisse   date NOT NULL,
    numero_caisse integer NOT NULL,
    montant       numeric(12, 2) NOT NULL
);
CREATE INDEX IF NOT EXISTS caisse_date_caisse ON caisse (date_caisse);
