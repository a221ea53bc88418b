-- Database dell'applicazione (dbFile.sdf): impostazioni del programma e elenco dei comuni.
-- La build lo trasforma nella risorsa incorporata dbFile.sdf, che GestioneDb.openApplicationDb ripristina.
CREATE TABLE KeyValue (IdKey nvarchar(20) PRIMARY KEY, Value nvarchar(255));
INSERT INTO KeyValue VALUES ('defLang', '0');
INSERT INTO KeyValue VALUES ('dbUser', '');
INSERT INTO KeyValue VALUES ('posX', '');
INSERT INTO KeyValue VALUES ('posY', '');
INSERT INTO KeyValue VALUES ('dimX', '');
INSERT INTO KeyValue VALUES ('dimY', '');
INSERT INTO KeyValue VALUES ('urlDevice', '');

CREATE TABLE ListCountry (Istat nvarchar(6) PRIMARY KEY, Comune nvarchar(100), Provincia nvarchar(2), Regione nvarchar(50),
    Prefisso nvarchar(5), Cap nvarchar(5), CodFisco nvarchar(4), Abitanti int, Link nvarchar(255));
INSERT INTO ListCountry VALUES ('058091', 'Roma', 'RM', 'Lazio', '06', '00100', 'H501', 2761632, 'http://www.comune.roma.it');
INSERT INTO ListCountry VALUES ('015146', 'Milano', 'MI', 'Lombardia', '02', '20100', 'F205', 1366155, 'http://www.comune.milano.it');
INSERT INTO ListCountry VALUES ('063049', 'Napoli', 'NA', 'Campania', '081', '80100', 'F839', 913462, 'http://www.comune.napoli.it');
INSERT INTO ListCountry VALUES ('001272', 'Torino', 'TO', 'Piemonte', '011', '10100', 'L219', 841600, 'http://www.comune.torino.it');
INSERT INTO ListCountry VALUES ('082053', 'Palermo', 'PA', 'Sicilia', '091', '90100', 'G273', 630167, 'http://www.comune.palermo.it');
INSERT INTO ListCountry VALUES ('010025', 'Genova', 'GE', 'Liguria', '010', '16100', 'D969', 558745, 'http://www.comune.genova.it');
INSERT INTO ListCountry VALUES ('037006', 'Bologna', 'BO', 'Emilia-Romagna', '051', '40100', 'A944', 390734, 'http://www.comune.bologna.it');
INSERT INTO ListCountry VALUES ('048017', 'Firenze', 'FI', 'Toscana', '055', '50100', 'D612', 361619, 'http://www.comune.fi.it');
INSERT INTO ListCountry VALUES ('072006', 'Bari', 'BA', 'Puglia', '080', '70100', 'A662', 316015, 'http://www.comune.bari.it');
INSERT INTO ListCountry VALUES ('027042', 'Venezia', 'VE', 'Veneto', '041', '30100', 'L736', 250369, 'http://www.comune.venezia.it');
INSERT INTO ListCountry VALUES ('023091', 'Verona', 'VR', 'Veneto', '045', '37100', 'L781', 255588, 'http://www.comune.verona.it');
INSERT INTO ListCountry VALUES ('028060', 'Padova', 'PD', 'Veneto', '049', '35100', 'G224', 206496, 'http://www.padovanet.it');
