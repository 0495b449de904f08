-- Stand-in for Microsoft SQL Server (a TDS listener handing T-SQL on to PostgreSQL):
-- the helper schema "tsql" that every session has on its search_path, run at each start of the stand-in.
-- Names compare with COLLATE "C" so that upper()/lower() of identifiers ignore the Turkish I/ı rules.
CREATE SCHEMA IF NOT EXISTS tsql;
CREATE SCHEMA IF NOT EXISTS master;

-- string + string, bit = int, varchar = int (SQL Server converts implicitly)
CREATE OR REPLACE FUNCTION tsql.strcat(a text, b text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT a || b';
CREATE OR REPLACE FUNCTION tsql.booleq(a boolean, b integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT a = (b <> 0)';
CREATE OR REPLACE FUNCTION tsql.boolne(a boolean, b integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT a <> (b <> 0)';
CREATE OR REPLACE FUNCTION tsql.texteq(a text, b integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT a::numeric = b';
CREATE OR REPLACE FUNCTION tsql.textne(a text, b integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT a::numeric <> b';
CREATE OR REPLACE FUNCTION tsql.inteq(a integer, b text) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT a = b::numeric';
CREATE OR REPLACE FUNCTION tsql.intne(a integer, b text) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT a <> b::numeric';
CREATE OR REPLACE FUNCTION tsql.int2bool(smallint) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 <> 0';
CREATE OR REPLACE FUNCTION tsql.numbool(numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 <> 0';
CREATE OR REPLACE FUNCTION tsql.boolint2(boolean) RETURNS smallint LANGUAGE sql IMMUTABLE AS 'SELECT (CASE WHEN $1 THEN 1 ELSE 0 END)::smallint';
DO $$ DECLARE s text; BEGIN
  FOREACH s IN ARRAY ARRAY[
    'CREATE OPERATOR tsql.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = tsql.strcat)',
    'CREATE OPERATOR tsql.= (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = tsql.booleq)',
    'CREATE OPERATOR tsql.<> (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = tsql.boolne)',
    'CREATE OPERATOR tsql.= (LEFTARG = text, RIGHTARG = integer, FUNCTION = tsql.texteq)',
    'CREATE OPERATOR tsql.<> (LEFTARG = text, RIGHTARG = integer, FUNCTION = tsql.textne)',
    'CREATE OPERATOR tsql.= (LEFTARG = integer, RIGHTARG = text, FUNCTION = tsql.inteq)',
    'CREATE OPERATOR tsql.<> (LEFTARG = integer, RIGHTARG = text, FUNCTION = tsql.intne)',
    'CREATE CAST (smallint AS boolean) WITH FUNCTION tsql.int2bool(smallint) AS ASSIGNMENT',
    'CREATE CAST (numeric AS boolean) WITH FUNCTION tsql.numbool(numeric) AS ASSIGNMENT',
    'CREATE CAST (boolean AS smallint) WITH FUNCTION tsql.boolint2(boolean) AS ASSIGNMENT']
  LOOP
    BEGIN EXECUTE s; EXCEPTION WHEN duplicate_function OR duplicate_object THEN NULL; END;
  END LOOP;
END $$;
-- 1 and 0 go into bit (boolean) columns, and bit into int columns
UPDATE pg_cast SET castcontext = 'a' WHERE castcontext = 'e'
  AND ((castsource = 'integer'::regtype AND casttarget = 'boolean'::regtype) OR (castsource = 'boolean'::regtype AND casttarget = 'integer'::regtype));

-- ISNULL keeps a bit a bit: ISNULL(bitcol, 0)
CREATE OR REPLACE FUNCTION tsql.isnull(a anycompatible, b anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN a IS NULL THEN b ELSE a END';
CREATE OR REPLACE FUNCTION tsql.isnull(a boolean, b integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN a IS NULL THEN b <> 0 ELSE a END';
-- and a parameter's text stays a number beside a number: ISNULL('5', 0) is 5, not a bit
CREATE OR REPLACE FUNCTION tsql.isnull(a integer, b integer) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN a IS NULL THEN b ELSE a END';
CREATE OR REPLACE FUNCTION tsql.isnull(a text, b text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN a IS NULL THEN b ELSE a END';
CREATE OR REPLACE FUNCTION tsql.iif(c boolean, a anycompatible, b anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN c THEN a ELSE b END';

-- date and time
CREATE OR REPLACE FUNCTION tsql.getdate() RETURNS timestamp LANGUAGE sql VOLATILE AS 'SELECT clock_timestamp()::timestamp';
CREATE OR REPLACE FUNCTION tsql.sysdatetime() RETURNS timestamp LANGUAGE sql VOLATILE AS 'SELECT clock_timestamp()::timestamp';
CREATE OR REPLACE FUNCTION tsql.getutcdate() RETURNS timestamp LANGUAGE sql VOLATILE AS $$SELECT clock_timestamp() AT TIME ZONE 'UTC'$$;
CREATE OR REPLACE FUNCTION tsql.year(d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(year FROM d)::int';
CREATE OR REPLACE FUNCTION tsql.month(d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(month FROM d)::int';
CREATE OR REPLACE FUNCTION tsql.day(d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(day FROM d)::int';
CREATE OR REPLACE FUNCTION tsql.unit(p text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE lower(p COLLATE "C")
    WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter'
    WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month' WHEN 'dy' THEN 'dayofyear' WHEN 'y' THEN 'dayofyear'
    WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day' WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week' WHEN 'dw' THEN 'weekday'
    WHEN 'hh' THEN 'hour' WHEN 'mi' THEN 'minute' WHEN 'n' THEN 'minute' WHEN 'ss' THEN 'second' WHEN 's' THEN 'second'
    WHEN 'ms' THEN 'millisecond' ELSE lower(p COLLATE "C") END $$;
CREATE OR REPLACE FUNCTION tsql.datepart(p text, d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE tsql.unit(p) WHEN 'dayofyear' THEN extract(doy FROM d)::int WHEN 'weekday' THEN extract(dow FROM d)::int + 1
    WHEN 'millisecond' THEN (extract(milliseconds FROM d)::int % 1000) ELSE date_part(tsql.unit(p), d)::int END $$;
CREATE OR REPLACE FUNCTION tsql.datename(p text, d timestamp) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT tsql.datepart(p, d)::text';
CREATE OR REPLACE FUNCTION tsql.dateadd(p text, n numeric, d timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT d + trunc(n)::int * CASE tsql.unit(p) WHEN 'year' THEN interval '1 year' WHEN 'quarter' THEN interval '3 months'
    WHEN 'month' THEN interval '1 month' WHEN 'week' THEN interval '7 days' WHEN 'hour' THEN interval '1 hour'
    WHEN 'minute' THEN interval '1 minute' WHEN 'second' THEN interval '1 second' WHEN 'millisecond' THEN interval '1 millisecond'
    ELSE interval '1 day' END $$;
CREATE OR REPLACE FUNCTION tsql.datediff(p text, a timestamp, b timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE tsql.unit(p)
    WHEN 'year' THEN extract(year FROM b) - extract(year FROM a)
    WHEN 'quarter' THEN (extract(year FROM b) * 4 + extract(quarter FROM b)) - (extract(year FROM a) * 4 + extract(quarter FROM a))
    WHEN 'month' THEN (extract(year FROM b) * 12 + extract(month FROM b)) - (extract(year FROM a) * 12 + extract(month FROM a))
    WHEN 'week' THEN ((b::date - extract(dow FROM b)::int) - (a::date - extract(dow FROM a)::int)) / 7
    WHEN 'hour' THEN extract(epoch FROM date_trunc('hour', b) - date_trunc('hour', a)) / 3600
    WHEN 'minute' THEN extract(epoch FROM date_trunc('minute', b) - date_trunc('minute', a)) / 60
    WHEN 'second' THEN extract(epoch FROM date_trunc('second', b) - date_trunc('second', a))
    WHEN 'millisecond' THEN extract(epoch FROM b - a) * 1000
    ELSE b::date - a::date END::int $$;
-- CONVERT(varchar, date, style) and CONVERT(datetime, text, style)
CREATE OR REPLACE FUNCTION tsql.style(s int) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE s WHEN 1 THEN 'MM/DD/YY' WHEN 101 THEN 'MM/DD/YYYY' WHEN 2 THEN 'YY.MM.DD' WHEN 102 THEN 'YYYY.MM.DD'
    WHEN 3 THEN 'DD/MM/YY' WHEN 103 THEN 'DD/MM/YYYY' WHEN 4 THEN 'DD.MM.YY' WHEN 104 THEN 'DD.MM.YYYY'
    WHEN 5 THEN 'DD-MM-YY' WHEN 105 THEN 'DD-MM-YYYY' WHEN 8 THEN 'HH24:MI:SS' WHEN 108 THEN 'HH24:MI:SS'
    WHEN 11 THEN 'YY/MM/DD' WHEN 111 THEN 'YYYY/MM/DD' WHEN 12 THEN 'YYMMDD' WHEN 112 THEN 'YYYYMMDD'
    WHEN 20 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 120 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 21 THEN 'YYYY-MM-DD HH24:MI:SS.MS'
    WHEN 121 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 23 THEN 'YYYY-MM-DD' WHEN 126 THEN 'YYYY-MM-DD"T"HH24:MI:SS.MS' END $$;
CREATE OR REPLACE FUNCTION tsql.convert_text(d timestamp, s int) RETURNS text LANGUAGE sql STABLE AS 'SELECT coalesce(to_char(d, tsql.style(s)), d::text)';
CREATE OR REPLACE FUNCTION tsql.convert_text(x numeric, s int) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT x::text';
CREATE OR REPLACE FUNCTION tsql.convert_text(x text, s int) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT x';
CREATE OR REPLACE FUNCTION tsql.convert_date(x text, s int) RETURNS timestamp LANGUAGE sql STABLE AS
  'SELECT CASE WHEN tsql.style(s) IS NULL THEN x::timestamp ELSE to_timestamp(x, tsql.style(s))::timestamp END';

-- strings and numbers
CREATE OR REPLACE FUNCTION tsql.len(s text) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT length(rtrim(s))';
CREATE OR REPLACE FUNCTION tsql.charindex(f text, s text, start int DEFAULT 1) RETURNS int LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN start <= 1 THEN strpos(s, f) WHEN strpos(substr(s, start), f) = 0 THEN 0 ELSE strpos(substr(s, start), f) + start - 1 END $$;
CREATE OR REPLACE FUNCTION tsql.isnumeric(s text) RETURNS int LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN s ~ '^\s*[-+]?(\d+\.?\d*|\.\d+)([eE][-+]?\d+)?\s*$' THEN 1 ELSE 0 END$$;
CREATE OR REPLACE FUNCTION tsql.isnumeric(x numeric) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT 1';
CREATE OR REPLACE FUNCTION tsql.space(n int) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT repeat(' ', n)$$;
CREATE OR REPLACE FUNCTION tsql.replicate(s text, n int) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT repeat(s, n)';
CREATE OR REPLACE FUNCTION tsql.round(x double precision, n int) RETURNS double precision LANGUAGE sql IMMUTABLE AS 'SELECT round(x::numeric, n)::float8';
CREATE OR REPLACE FUNCTION tsql.newid() RETURNS uuid LANGUAGE sql VOLATILE AS 'SELECT gen_random_uuid()';
CREATE OR REPLACE FUNCTION tsql.scope_identity() RETURNS numeric LANGUAGE sql VOLATILE AS 'SELECT lastval()::numeric';

-- catalog: databases are schemas, their tables are tables
CREATE OR REPLACE FUNCTION tsql.db_name() RETURNS text LANGUAGE sql STABLE AS 'SELECT upper(current_schema() COLLATE "C")';
CREATE OR REPLACE FUNCTION tsql.db_id(n text) RETURNS int LANGUAGE sql STABLE AS
  'SELECT oid::int FROM pg_namespace WHERE nspname = lower(n COLLATE "C")';
CREATE OR REPLACE FUNCTION tsql.object_id(n text, t text DEFAULT NULL) RETURNS int LANGUAGE plpgsql STABLE AS $$
DECLARE p text[] := string_to_array(replace(replace(n, '[', ''), ']', ''), '.'); k int := array_length(p, 1);
BEGIN
  IF k >= 3 AND p[k - 2] <> '' AND lower(p[k - 2] COLLATE "C") <> 'tempdb' THEN
    RETURN to_regclass(quote_ident(lower(p[k - 2] COLLATE "C")) || '.' || quote_ident(lower(p[k] COLLATE "C")))::oid::int;
  END IF;
  RETURN to_regclass(quote_ident(lower(p[k] COLLATE "C")))::oid::int;
END $$;
CREATE OR REPLACE FUNCTION tsql.col_length(t text, c text) RETURNS int LANGUAGE sql STABLE AS $$
  SELECT CASE WHEN a.atttypmod > 4 AND a.atttypid IN ('varchar'::regtype, 'bpchar'::regtype) THEN a.atttypmod - 4 ELSE a.attlen END::int
  FROM pg_attribute a WHERE a.attrelid = tsql.object_id(t)::oid AND a.attname = lower(c COLLATE "C") AND NOT a.attisdropped $$;
CREATE OR REPLACE FUNCTION tsql.databases() RETURNS TABLE(name text, database_id int) LANGUAGE sql STABLE AS $$
  SELECT upper(n.nspname COLLATE "C"), n.oid::int FROM pg_namespace n
  WHERE n.nspname NOT LIKE 'pg\_%' AND n.nspname NOT IN ('information_schema', 'tsql', 'public') $$;
CREATE OR REPLACE FUNCTION tsql.columns(sch text) RETURNS TABLE(table_catalog text, table_schema text, table_name text,
  column_name text, ordinal_position int, column_default text, is_nullable text, data_type text,
  character_maximum_length int, numeric_precision int, numeric_scale int) LANGUAGE sql STABLE AS $$
  SELECT upper(c.table_schema COLLATE "C"), 'dbo', upper(c.table_name COLLATE "C"), upper(c.column_name COLLATE "C"),
    c.ordinal_position::int, c.column_default::text, c.is_nullable::text, c.data_type::text,
    c.character_maximum_length::int, c.numeric_precision::int, c.numeric_scale::int
  FROM information_schema.columns c WHERE c.table_schema = sch $$;
CREATE OR REPLACE FUNCTION tsql.tables(sch text) RETURNS TABLE(table_catalog text, table_schema text, table_name text,
  table_type text) LANGUAGE sql STABLE AS $$
  SELECT upper(t.table_schema COLLATE "C"), 'dbo', upper(t.table_name COLLATE "C"), t.table_type::text
  FROM information_schema.tables t WHERE t.table_schema = sch $$;
CREATE OR REPLACE FUNCTION tsql.sys_tables(sch text) RETURNS TABLE(name text, object_id int, type text) LANGUAGE sql STABLE AS $$
  SELECT upper(c.relname COLLATE "C"), c.oid::int, 'U' FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
  WHERE n.nspname = sch AND c.relkind IN ('r', 'p') $$;
CREATE OR REPLACE FUNCTION tsql.sys_columns(sch text) RETURNS TABLE(object_id int, name text, column_id int) LANGUAGE sql STABLE AS $$
  SELECT a.attrelid::int, upper(a.attname COLLATE "C"), a.attnum::int FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid
  JOIN pg_namespace n ON n.oid = c.relnamespace WHERE n.nspname = sch AND c.relkind IN ('r', 'p') AND a.attnum > 0 AND NOT a.attisdropped $$;
-- after SET IDENTITY_INSERT t OFF: identity columns continue after the highest value
CREATE OR REPLACE FUNCTION tsql.identity_sync(t regclass) RETURNS void LANGUAGE plpgsql AS $$
DECLARE c name;
BEGIN
  FOR c IN SELECT attname FROM pg_attribute WHERE attrelid = t AND attidentity <> '' LOOP
    EXECUTE format('SELECT setval(pg_get_serial_sequence(%L, %L), coalesce((SELECT max(%I) FROM %s), 0) + 1, false)', t::text, c, c, t);
  END LOOP;
END $$;
