-- The example project's data, on top of src/EsquemaBD.sql.
INSERT INTO ECO_Escenarios VALUES (1, 'Actual'), (2, 'Futuro');
INSERT INTO ECO_Hpu VALUES (1, 'Trucha adulta'), (2, 'Barbo');
INSERT INTO ECO_Hpu_Temp VALUES (1, 1, 0, 0), (1, 1, 2.5, 0.4), (1, 1, 5, 0.8), (1, 1, 10, 1),
    (1, 2, 0, 0), (1, 2, 4, 0.6), (1, 2, 8, 0.9), (2, 1, 0, 0), (2, 1, 3, 0.5), (2, 1, 6, 1);
INSERT INTO ECO_Biop VALUES (1, 'Freza'), (2, 'Cría');
WITH RECURSIVE m(Mes) AS (SELECT 1 UNION ALL SELECT Mes + 1 FROM m WHERE Mes < 12)
INSERT INTO ECO_Biop_Temp SELECT e.CodEscenario, b.Cod_Biop, m.Mes, CASE WHEN (b.Cod_Biop = 1 AND m.Mes BETWEEN 11 AND 12) OR (b.Cod_Biop = 2 AND m.Mes BETWEEN 3 AND 6) THEN 1 ELSE 0 END
    FROM ECO_Escenarios e, ECO_Biop b, m ORDER BY e.CodEscenario, b.Cod_Biop, m.Mes;
