-- Stand-in for SQL Server: the T-SQL functions and operators the code calls, as PostgreSQL takes them.
-- Loaded after schema.sql. Bodies are not checked when created, so table order does not matter;
-- every statement can run again.
SET check_function_bodies = off;

-- '+' between strings joins them; a NULL on either side gives NULL, as in T-SQL.
DO $$ BEGIN
  CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
EXCEPTION WHEN duplicate_function THEN NULL;
END $$;

-- STR(number [, length [, decimals]]): rounded, right-justified; '*' filled when it does not fit.
CREATE OR REPLACE FUNCTION str(x double precision, len integer DEFAULT 10, decimals integer DEFAULT 0) RETURNS text AS $$
  SELECT CASE WHEN length(s) > len THEN repeat('*', len) ELSE lpad(s, len) END
  FROM (SELECT round(x::numeric, decimals)::text AS s) AS v
$$ LANGUAGE sql IMMUTABLE STRICT;

-- DATEPART(unit, date): the rewriter passes the unit as text. dw counts Sunday as 1 (DATEFIRST 7).
CREATE OR REPLACE FUNCTION datepart(unit text, d timestamp) RETURNS integer AS $$
  SELECT CASE lower(unit)
    WHEN 'year' THEN extract(year FROM d) WHEN 'yy' THEN extract(year FROM d) WHEN 'yyyy' THEN extract(year FROM d)
    WHEN 'quarter' THEN extract(quarter FROM d) WHEN 'qq' THEN extract(quarter FROM d) WHEN 'q' THEN extract(quarter FROM d)
    WHEN 'month' THEN extract(month FROM d) WHEN 'mm' THEN extract(month FROM d) WHEN 'm' THEN extract(month FROM d)
    WHEN 'dayofyear' THEN extract(doy FROM d) WHEN 'dy' THEN extract(doy FROM d) WHEN 'y' THEN extract(doy FROM d)
    WHEN 'day' THEN extract(day FROM d) WHEN 'dd' THEN extract(day FROM d) WHEN 'd' THEN extract(day FROM d)
    WHEN 'weekday' THEN extract(dow FROM d) + 1 WHEN 'dw' THEN extract(dow FROM d) + 1
    WHEN 'hour' THEN extract(hour FROM d) WHEN 'hh' THEN extract(hour FROM d)
    WHEN 'minute' THEN extract(minute FROM d) WHEN 'mi' THEN extract(minute FROM d) WHEN 'n' THEN extract(minute FROM d)
    WHEN 'second' THEN floor(extract(second FROM d)) WHEN 'ss' THEN floor(extract(second FROM d)) WHEN 's' THEN floor(extract(second FROM d))
  END::integer
$$ LANGUAGE sql IMMUTABLE STRICT;

-- PATINDEX('%pattern%', s): 1-based start of the first match, 0 when none (case-insensitive).
CREATE OR REPLACE FUNCTION patindex(pattern text, s text) RETURNS integer AS $$
BEGIN
  IF left(pattern, 1) <> '%' THEN RETURN CASE WHEN s ILIKE pattern THEN 1 ELSE 0 END; END IF;
  FOR i IN 1 .. length(s) LOOP
    IF substr(s, i) ILIKE substr(pattern, 2) THEN RETURN i; END IF;
  END LOOP;
  RETURN 0;
END $$ LANGUAGE plpgsql IMMUTABLE STRICT;

CREATE SCHEMA IF NOT EXISTS dbo;
GRANT USAGE ON SCHEMA dbo TO PUBLIC;

-- Weekday name of DATEPART(dw, ...): 1 = Domingo.
CREATE OR REPLACE FUNCTION dbo.DiaSemana(dia integer) RETURNS varchar AS $$
  SELECT (ARRAY['Domingo', 'Segunda-feira', 'Terça-feira', 'Quarta-feira', 'Quinta-feira', 'Sexta-feira', 'Sábado'])[dia]
$$ LANGUAGE sql IMMUTABLE STRICT;

-- The absence abbreviations of an employee's day (TipoHora 1), NULL when none.
CREATE OR REPLACE FUNCTION dbo.FaltasAbreviatura(numero bigint, dia timestamp) RETURNS varchar AS $$
  SELECT string_agg(DISTINCT Faltas.Abreviatura, ' ')
  FROM HorasEmpregado INNER JOIN Faltas ON Faltas.CodigoFalta = HorasEmpregado.CodigoFalta
  WHERE HorasEmpregado.TipoHora = 1 AND HorasEmpregado.NumeroEmpregado = numero AND HorasEmpregado.Data = dia
$$ LANGUAGE sql STABLE;

-- The overtime justifications of an employee's day (TipoHora 2 and 3), NULL when none.
CREATE OR REPLACE FUNCTION dbo.DescJustificacaoExtras(numero bigint, dia timestamp) RETURNS varchar AS $$
  SELECT string_agg(DISTINCT JustificacaoExtras.Descricao, ' ')
  FROM HorasEmpregado INNER JOIN JustificacaoExtras ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra
  WHERE HorasEmpregado.TipoHora IN (2, 3) AND HorasEmpregado.NumeroEmpregado = numero AND HorasEmpregado.Data = dia
$$ LANGUAGE sql STABLE;

-- As the T-SQL RelatorioAnual creates: the names of the employees numbered in 'numeros' (ascending,
-- distinct, NULL first), joined by ' ; ' and cut at 100 characters; NULL when the first number is
-- not above 0, and NULL from a missing name on.
CREATE OR REPLACE FUNCTION dbo.NomesCondominos(numeros integer[]) RETURNS varchar AS $$
DECLARE resultado varchar; nome varchar; numero integer; i integer := 0;
BEGIN
  IF numeros IS NULL OR NOT coalesce(numeros[1] > 0, false) THEN RETURN NULL; END IF;
  FOREACH numero IN ARRAY numeros LOOP
    nome := left((SELECT Pessoal.Nome FROM Pessoal WHERE Pessoal.NumeroEmpregado = numero), 100);
    resultado := left(CASE WHEN i > 0 THEN resultado || ' ; ' || nome ELSE nome END, 100);
    i := i + 1;
  END LOOP;
  RETURN resultado;
END $$ LANGUAGE plpgsql STABLE;

CREATE OR REPLACE FUNCTION dbo.NomeCondominosEntradas(strCodigoMaterial varchar, dtDataInicio date, dtDataFim date) RETURNS varchar AS $$
  SELECT dbo.NomesCondominos(array_agg(DISTINCT MeiosMateriaisEntradas.NumeroEmpregado ORDER BY MeiosMateriaisEntradas.NumeroEmpregado NULLS FIRST))
  FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas
    ON MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem AND MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)
    INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial
  WHERE MeiosMateriais.CodigoMaterial = strCodigoMaterial AND MeiosMateriaisEntradas.TipoEntrada IN (0, 11)
    AND MeiosMateriaisEntradasLinhas.Data >= dtDataInicio AND MeiosMateriaisEntradasLinhas.Data <= dtDataFim
$$ LANGUAGE sql STABLE;

CREATE OR REPLACE FUNCTION dbo.NomeCondominosSaidas(strCodigoMaterial varchar, dtDataInicio date, dtDataFim date) RETURNS varchar AS $$
  SELECT dbo.NomesCondominos(array_agg(DISTINCT MeiosMateriaisSaidas.NumeroEmpregado ORDER BY MeiosMateriaisSaidas.NumeroEmpregado NULLS FIRST))
  FROM (MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas
    ON MeiosMateriaisSaidasLinhas.Armazem = MeiosMateriaisSaidas.Armazem AND MeiosMateriaisSaidasLinhas.Saida = MeiosMateriaisSaidas.Saida)
    INNER JOIN MeiosMateriais ON MeiosMateriaisSaidasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial
  WHERE MeiosMateriais.CodigoMaterial = strCodigoMaterial AND MeiosMateriaisSaidas.TipoSaida IN (0, 11)
    AND MeiosMateriaisSaidasLinhas.Data >= dtDataInicio AND MeiosMateriaisSaidasLinhas.Data <= dtDataFim
$$ LANGUAGE sql STABLE;
