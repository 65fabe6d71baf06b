-- The GESCAL dynamic chart's database (an SQLite file under the .mdb name), copied for each run.
CREATE TABLE Calidad (Contaminante TEXT, Fecha TEXT, Elemento TEXT, Valor DOUBLE, Tipo TEXT);
