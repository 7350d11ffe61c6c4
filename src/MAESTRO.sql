-- The tables of MAESTRO.SDF, the handheld's database.
CREATE TABLE ditta (codice nvarchar(20), ragione_sociale nvarchar(100), indirizzo_1 nvarchar(100), indirizzo_2 nvarchar(100), piva nvarchar(20));
CREATE TABLE clienti (codcliente int, descrizione nvarchar(100), indirizzo_1 nvarchar(100), indirizzo_2 nvarchar(100), piva nvarchar(20));
CREATE TABLE fornitori (codfornitore int, descrizione nvarchar(100));
CREATE TABLE categorie (codcat int, descrizione nvarchar(100));
CREATE TABLE articoli (codice int, codedue nvarchar(20), barcode nvarchar(20), descrizion nvarchar(100), prezzo1 numeric(10,2), prezzo2 numeric(10,2), prezzo3 numeric(10,2), codcat int, codIVA int, quantita int, data nvarchar(20));
CREATE TABLE ordini (prog int, descrizion nvarchar(100), barcode nvarchar(20), codice int, przvend numeric(10,2), prztot numeric(10,2), quantita int, codcliente int, data nvarchar(20), cod_listino int);
CREATE TABLE ordini_bck (prog int, descrizion nvarchar(100), barcode nvarchar(20), codice int, przvend numeric(10,2), prztot numeric(10,2), quantita int, codcliente int, data nvarchar(20), cod_listino int);
CREATE TABLE carico (prog int, barcode nvarchar(20), descrizion nvarchar(100), codice int, quantita int, codfornitore int, bolla nvarchar(20), data nvarchar(20));
CREATE TABLE carico_bck (prog int, barcode nvarchar(20), descrizion nvarchar(100), codice int, quantita int, codfornitore int, bolla nvarchar(20), data nvarchar(20));
CREATE TABLE prog_ordini (max_ordini int);
CREATE TABLE prog_carico (max_carico int);
-- One counter row for the codes of the customers and articles made on the handheld; it starts
-- above the codes that come from the PC.
CREATE TABLE codici (codice int);
INSERT INTO codici (codice) VALUES (90000);
