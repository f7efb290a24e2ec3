-- Stand-in for the cyber-café program's sales database: another program's data, which cannot be
-- had here. TelteNia only reads today's rows of SALES from it (SyncCyberSales). The build makes
-- CyberCafe.db from this script with sqlite3 when there is none; it starts empty.
CREATE TABLE SALES (
    AMOUNT DOUBLE,
    DISCOUNT DOUBLE,
    TAX1 DOUBLE,
    TAX2 DOUBLE,
    TAX3 DOUBLE,
    DATETIME DATETIME
);
