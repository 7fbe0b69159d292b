-- Stands in for SQL Server (TDS front end over PostgreSQL): the PostgreSQL objects that give
-- the translated T-SQL its SQL Server behaviour (schema tsql, searched after the database's schema).
CREATE EXTENSION IF NOT EXISTS citext;
CREATE SCHEMA IF NOT EXISTS tsql;
CREATE SCHEMA IF NOT EXISTS master;

-- a nonzero number stored in a bit column becomes 1, as SQL Server converts it (tsql.rtrim_fila)
CREATE DOMAIN tsql.bit AS smallint;

-- + on strings is concatenation
CREATE FUNCTION tsql.concatena(a text, b text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT a || b';
CREATE FUNCTION tsql.concatena(a citext, b citext) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT (a::text || b::text)::citext';
CREATE OPERATOR tsql.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = tsql.concatena);
CREATE OPERATOR tsql.+ (LEFTARG = citext, RIGHTARG = citext, FUNCTION = tsql.concatena);

-- comparing a number with a string converts the string (data type precedence); '' is 0
CREATE FUNCTION tsql.num(t text) RETURNS numeric LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN btrim(t) = '' THEN 0 ELSE btrim(t)::numeric END$$;
-- (its operators are made with the date ones, below cv_fecha)

-- scalar functions
CREATE FUNCTION tsql.len(t text) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT length(rtrim(t))';
CREATE FUNCTION tsql.len(n numeric) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT length(n::text)';
CREATE FUNCTION tsql.str(n numeric, largo integer DEFAULT 10, decimales integer DEFAULT 0) RETURNS text LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN length(s) > largo THEN repeat('*', largo) ELSE lpad(s, largo) END
    FROM (SELECT round(n, least(decimales, 16))::text AS s) x$$;
CREATE FUNCTION tsql.str(n double precision, largo integer DEFAULT 10, decimales integer DEFAULT 0) RETURNS text LANGUAGE sql IMMUTABLE AS
  'SELECT tsql.str(n::numeric, largo, decimales)';
-- a string argument is converted to a number first, as SQL Server does ('' is 0)
CREATE FUNCTION tsql.str(t text, largo integer DEFAULT 10, decimales integer DEFAULT 0) RETURNS text LANGUAGE sql IMMUTABLE AS
  'SELECT tsql.str(tsql.num(t), largo, decimales)';
CREATE FUNCTION tsql.getdate() RETURNS timestamp(3) LANGUAGE sql STABLE AS 'SELECT localtimestamp(3)';
CREATE FUNCTION tsql.year(f timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(year FROM f)::integer';
CREATE FUNCTION tsql.month(f timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(month FROM f)::integer';
CREATE FUNCTION tsql.day(f timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(day FROM f)::integer';
CREATE FUNCTION tsql.patindex(patron text, t text) RETURNS integer LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN t ILIKE patron THEN greatest(position(lower(btrim(patron, '%')) IN lower(t)), 1) ELSE 0 END$$;
CREATE FUNCTION tsql.charindex(buscado text, t text, inicio integer DEFAULT 1) RETURNS integer LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN position(lower(buscado) IN lower(substr(t, greatest(inicio, 1)))) = 0 THEN 0
           ELSE position(lower(buscado) IN lower(substr(t, greatest(inicio, 1)))) + greatest(inicio, 1) - 1 END$$;
CREATE FUNCTION tsql.isnumeric(t text) RETURNS integer LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN t ~ '^\s*[-+]?(\d+\.?\d*|\.\d+)\s*$' THEN 1 ELSE 0 END$$;
CREATE FUNCTION tsql.isnumeric(n numeric) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT 1';
CREATE FUNCTION tsql.round(n double precision, d integer) RETURNS double precision LANGUAGE sql IMMUTABLE AS 'SELECT round(n::numeric, d)::double precision';
CREATE FUNCTION tsql.space(n integer) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT repeat(' ', n)$$;
CREATE FUNCTION tsql.replicate(t text, n integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT repeat(t, n)';

-- FORMAT(date, '.NET pattern')
CREATE FUNCTION tsql.format(f timestamp, patron text) RETURNS text LANGUAGE sql IMMUTABLE AS
  $$SELECT to_char(f, replace(replace(replace(replace(replace(replace(replace(replace(patron,
      'yyyy', 'YYYY'), 'yyy', 'YYYY'), 'yy', 'YY'), 'dd', 'DD'), 'HH', 'HH24'), 'hh', 'HH12'), 'mm', 'MI'), 'ss', 'SS'))$$;

-- CONVERT(date-type, x, style)
CREATE FUNCTION tsql.cv_fecha(t text, estilo integer) RETURNS timestamp LANGUAGE sql STABLE AS
  $$SELECT CASE
      WHEN t IS NULL OR btrim(t) = '' THEN NULL
      WHEN estilo IN (3, 103) THEN to_date(left(btrim(t), 10), 'DD/MM/YYYY')::timestamp
      WHEN estilo IN (1, 101) THEN to_date(left(btrim(t), 10), 'MM/DD/YYYY')::timestamp
      WHEN estilo IN (12, 112) THEN to_date(left(btrim(t), 8), 'YYYYMMDD')::timestamp
      ELSE btrim(t)::timestamp END$$;
CREATE FUNCTION tsql.cv_fecha(f timestamp, estilo integer) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT f';
CREATE FUNCTION tsql.cv_fecha(f date, estilo integer) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT f::timestamp';

-- CONVERT(string-type, x, style)
CREATE FUNCTION tsql.cv_texto(f timestamp, estilo integer) RETURNS text LANGUAGE sql IMMUTABLE AS
  $$SELECT to_char(f, CASE estilo
      WHEN 1 THEN 'MM/DD/YY' WHEN 101 THEN 'MM/DD/YYYY' WHEN 3 THEN 'DD/MM/YY' WHEN 103 THEN 'DD/MM/YYYY'
      WHEN 12 THEN 'YYMMDD' WHEN 112 THEN 'YYYYMMDD' WHEN 23 THEN 'YYYY-MM-DD'
      WHEN 8 THEN 'HH24:MI:SS' WHEN 108 THEN 'HH24:MI:SS' WHEN 20 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 120 THEN 'YYYY-MM-DD HH24:MI:SS'
      WHEN 21 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 121 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 126 THEN 'YYYY-MM-DD"T"HH24:MI:SS.MS'
      ELSE 'Mon DD YYYY FMHH12:MIAM' END)$$;
CREATE FUNCTION tsql.cv_texto(f date, estilo integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT tsql.cv_texto(f::timestamp, estilo)';
CREATE FUNCTION tsql.cv_texto(n numeric, estilo integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT n::text';
CREATE FUNCTION tsql.cv_texto(n double precision, estilo integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT n::text';
CREATE FUNCTION tsql.cv_texto(t text, estilo integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT t';

-- trailing blanks do not count in comparisons: stored strings lose them
CREATE FUNCTION tsql.rtrim_fila() RETURNS trigger LANGUAGE plpgsql AS $$
BEGIN
  NEW := jsonb_populate_record(NEW, (SELECT jsonb_object_agg(key, CASE WHEN jsonb_typeof(value) = 'string'
           THEN to_jsonb(rtrim(value #>> '{}')) WHEN jsonb_typeof(value) = 'number' AND value::text NOT IN ('0', '1') AND key IN
             (SELECT attname FROM pg_attribute WHERE attrelid = TG_RELID AND atttypid = 'tsql.bit'::regtype) THEN '1' ELSE value END) FROM jsonb_each(to_jsonb(NEW))));
  RETURN NEW;
END $$;

-- SET IDENTITY_INSERT ... OFF: the identity goes on after the largest value inserted
CREATE FUNCTION tsql.sincroniza_identidad(t text) RETURNS void LANGUAGE plpgsql AS $$
DECLARE r regclass := t::regclass; c name;
BEGIN
  SELECT attname INTO c FROM pg_attribute WHERE attrelid = r AND attidentity <> '';
  IF c IS NOT NULL THEN
    EXECUTE format('SELECT setval(pg_get_serial_sequence(%L, %L), coalesce((SELECT max(%I) FROM %s), 0) + 1, false)', r::text, c, c, r);
  END IF;
END $$;

-- catalogue views of the current database (schema)
CREATE VIEW tsql.information_schema_tables AS
  SELECT current_schema()::citext AS table_catalog, 'dbo'::citext AS table_schema, c.relname::citext AS table_name,
         (CASE c.relkind WHEN 'v' THEN 'VIEW' ELSE 'BASE TABLE' END)::citext AS table_type
  FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
  WHERE n.nspname = current_schema() AND c.relkind IN ('r', 'v', 'p');
COMMENT ON COLUMN tsql.information_schema_tables.table_catalog IS 'TABLE_CATALOG';
COMMENT ON COLUMN tsql.information_schema_tables.table_schema IS 'TABLE_SCHEMA';
COMMENT ON COLUMN tsql.information_schema_tables.table_name IS 'TABLE_NAME';
COMMENT ON COLUMN tsql.information_schema_tables.table_type IS 'TABLE_TYPE';

CREATE VIEW tsql.information_schema_columns AS
  SELECT current_schema()::citext AS table_catalog, 'dbo'::citext AS table_schema, c.relname::citext AS table_name,
         split_part(coalesce(col_description(c.oid, a.attnum), a.attname), '|', 1)::citext AS column_name, a.attnum::integer AS ordinal_position,
         format_type(a.atttypid, a.atttypmod)::citext AS data_type
  FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid JOIN pg_namespace n ON n.oid = c.relnamespace
  WHERE n.nspname = current_schema() AND c.relkind IN ('r', 'v', 'p') AND a.attnum > 0 AND NOT a.attisdropped;

CREATE VIEW tsql.sys_indexes AS
  SELECT i.relname::citext AS name, x.indrelid::integer AS object_id, x.indisunique::integer AS is_unique,
         x.indisprimary::integer AS is_primary_key
  FROM pg_index x JOIN pg_class i ON i.oid = x.indexrelid JOIN pg_namespace n ON n.oid = i.relnamespace
  WHERE n.nspname = current_schema();

CREATE VIEW tsql.sys_tables AS
  SELECT c.relname::citext AS name, c.oid::integer AS object_id
  FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
  WHERE n.nspname = current_schema() AND c.relkind IN ('r', 'p');

-- LTRIM/RTRIM/UPPER of a number work on its text
CREATE FUNCTION tsql.ltrim(n numeric) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT n::text';
CREATE FUNCTION tsql.rtrim(n numeric) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT n::text';
CREATE FUNCTION tsql.upper(n numeric) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT n::text';

-- comparing a number or a date with a string converts the string (data type precedence): a number
-- through tsql.num, a date as CONVERT without style
DO $$
DECLARE t text[]; o text[]; s text;
BEGIN
  FOREACH t SLICE 1 IN ARRAY ARRAY[['numeric','n','tsql.num(%s)','IMMUTABLE'],['timestamp','f','tsql.cv_fecha(%s::text, 0)','STABLE']] LOOP
    FOREACH o SLICE 1 IN ARRAY ARRAY[['=','ig'],['<>','di'],['<','me'],['>','ma'],['<=','mi'],['>=','mai']] LOOP
      FOREACH s IN ARRAY ARRAY['text','citext'] LOOP
        EXECUTE format('CREATE FUNCTION tsql.%s_%s%s(a %s, b %s) RETURNS boolean LANGUAGE sql %s AS %L', o[2], t[2], s, t[1], s, t[4], 'SELECT a ' || o[1] || ' ' || format(t[3], 'b'));
        EXECUTE format('CREATE OPERATOR tsql.%s (LEFTARG = %s, RIGHTARG = %s, FUNCTION = tsql.%s_%s%s)', o[1], t[1], s, o[2], t[2], s);
        EXECUTE format('CREATE FUNCTION tsql.%s_%s%s(a %s, b %s) RETURNS boolean LANGUAGE sql %s AS %L', o[2], s, t[2], s, t[1], t[4], 'SELECT ' || format(t[3], 'a') || ' ' || o[1] || ' b');
        EXECUTE format('CREATE OPERATOR tsql.%s (LEFTARG = %s, RIGHTARG = %s, FUNCTION = tsql.%s_%s%s)', o[1], s, t[1], o[2], s, t[2]);
      END LOOP;
    END LOOP;
  END LOOP;
END $$;
