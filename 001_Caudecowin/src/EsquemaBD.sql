-- The project database (an SQLite file under the .mdb name): the tables and the option rows that
-- Tools reads by position.
-- Info_text is written as Tools names its grid column: Mono looks grid columns up by name with case.
CREATE TABLE ECO_Tools (Cod_Tool INTEGER, Cod_Info INTEGER, Etiqueta TEXT, Info_Num DOUBLE, Info_text TEXT);
CREATE TABLE ECO_Escenarios (CodEscenario INTEGER PRIMARY KEY, Nom_Escenario TEXT);
CREATE TABLE ECO_Hpu (Cod_Hpu INTEGER PRIMARY KEY, Nom_Hpu TEXT);
CREATE TABLE ECO_Biop (Cod_Biop INTEGER PRIMARY KEY, Nom_Biop TEXT);
CREATE TABLE ECO_Hpu_Temp (CodEscenario INTEGER, Cod_Hpu INTEGER, Caudal DOUBLE, Valor_Hpu DOUBLE);
CREATE TABLE ECO_Biop_Temp (CodEscenario INTEGER, Cod_Biop INTEGER, Mes INTEGER, Valor_Biop DOUBLE);
INSERT INTO ECO_Tools VALUES (0, 1, 'UNIDADES_CAUDAL', 1, NULL), (0, 2, 'UNIDADES_HABITAT', 1, NULL);
INSERT INTO ECO_Tools VALUES (1, 1, 'SIN_DATOS', -999, NULL);
INSERT INTO ECO_Tools VALUES (2, 1, 'MAX_ELEMENTOS', 100, NULL);
INSERT INTO ECO_Tools VALUES (3, 1, 'RESULTADOS', 0, NULL);
INSERT INTO ECO_Tools VALUES (4, 1, 'ETAPAS', 0, NULL), (4, 2, 'ETAPAS_ESPECIES', 0, NULL), (4, 3, 'ETAPAS_MASAS', 0, NULL);
INSERT INTO ECO_Tools VALUES (5, 0, 'SIMGES', NULL, 'Simges'), (5, 1, 'COEFICIENTES', NULL, 'Coeficientes.txt'),
    (5, 2, 'DATOS', NULL, 'Datos.txt'), (5, 3, 'CAUDALES', NULL, 'Caudales.txt'), (5, 4, 'ERRORES', NULL, 'ErroresCau.txt'),
    (5, 5, 'SERIES_HABITAT', NULL, 'SeriesHabitat.txt'), (5, 6, 'CDH', NULL, 'CDH.txt'),
    (5, 7, 'SERIES_MASAS_ESPECIES', NULL, 'SeriesMasasEspecies.txt'), (5, 8, 'CDH_MASAS_ESPECIES', NULL, 'CDHMasasEspecies.txt'),
    (5, 9, 'SERIES_MASAS', NULL, 'SeriesMasas.txt'), (5, 10, 'CDH_MASAS', NULL, 'CDHMasas.txt'),
    (5, 11, 'SERIES_ESPECIES', NULL, 'SeriesEspecies.txt'), (5, 12, 'CDH_ESPECIES', NULL, 'CDHEspecies.txt');
INSERT INTO ECO_Tools VALUES (6, 0, 'ESTADISTICOS', 0, NULL);
INSERT INTO ECO_Tools VALUES (7, 0, 'ESTADISTICO', 10, NULL), (7, 1, 'ESTADISTICO', 50, NULL), (7, 2, 'ESTADISTICO', 90, NULL);
