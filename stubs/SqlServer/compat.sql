-- Stand-in for Microsoft SQL Server's built-ins on PostgreSQL 15: what the T-SQL of the DAOs calls that
-- PostgreSQL lacks. Run it as a superuser in the application's database BEFORE the schema
-- (005_ZalsaNex/src/App_Data/schema.sql), so that the DDL trigger below records how the schema spells
-- its names. The stand-in (SqlServerStandIn.dll) strips "dbo." and keeps every object in the public schema.
-- Conventions for the schema: unquoted names spelled as the code spells them (e.g. idTipoEmpresa),
-- BIT columns as boolean, text columns as citext, identity columns as serial/identity (SCOPE_IDENTITY and
-- @@IDENTITY give lastval()), stored procedures as functions of the same name whose parameters are
-- named as the callers' (without '@'; a leading p_ or _ is allowed).

CREATE EXTENSION IF NOT EXISTS citext;

-- Spelling of the schema's names. PostgreSQL folds unquoted names to lower case; the stand-in gives result
-- columns back as the DDL wrote them, read from compat_nombres.
CREATE TABLE IF NOT EXISTS compat_nombres_ddl (
    minuscula text NOT NULL,
    nombre text NOT NULL,
    veces integer NOT NULL,
    orden serial,
    PRIMARY KEY (minuscula, nombre)
);

CREATE OR REPLACE VIEW compat_nombres AS
    SELECT DISTINCT ON (minuscula) minuscula, nombre
    FROM compat_nombres_ddl
    ORDER BY minuscula, veces DESC, orden;

-- GETDATE(): the current date and time (not the transaction's start).
CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp LANGUAGE sql VOLATILE AS
$$ SELECT clock_timestamp()::timestamp $$;

-- LEN(): characters without the trailing blanks.
CREATE OR REPLACE FUNCTION len(text) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT length(rtrim($1)) $$;
CREATE OR REPLACE FUNCTION len(integer) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT length($1::text) $$;
CREATE OR REPLACE FUNCTION len(bigint) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT length($1::text) $$;
CREATE OR REPLACE FUNCTION len(numeric) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT length($1::text) $$;

-- STR(number [, length [, decimals]]): right-justified text, '*' when it does not fit.
CREATE OR REPLACE FUNCTION str(double precision, integer DEFAULT 10, integer DEFAULT 0) RETURNS varchar LANGUAGE sql IMMUTABLE AS
$$ SELECT CASE WHEN length(round($1::numeric, $3)::text) > $2 THEN repeat('*', $2)
               ELSE lpad(round($1::numeric, $3)::text, $2) END $$;

-- LEFT/RIGHT of a number take its digits.
CREATE OR REPLACE FUNCTION "left"(numeric, integer) RETURNS text LANGUAGE sql IMMUTABLE AS
$$ SELECT left($1::text, $2) $$;
CREATE OR REPLACE FUNCTION "right"(numeric, integer) RETURNS text LANGUAGE sql IMMUTABLE AS
$$ SELECT right($1::text, $2) $$;

-- ISNULL(x, y): y where x is NULL. Like COALESCE for values of one kind; a BIT compared with 0/1, and
-- a number or date with '' or blanks (which SQL Server reads as 0 and 1900-01-01), have their own forms.
CREATE OR REPLACE FUNCTION isnull(anycompatible, anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS
$$ SELECT coalesce($1, $2) $$;
CREATE OR REPLACE FUNCTION isnull(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT coalesce($1, $2 <> 0) $$;
CREATE OR REPLACE FUNCTION isnull(integer, text) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT coalesce($1, CASE WHEN trim($2) = '' THEN 0 ELSE $2::integer END) $$;
CREATE OR REPLACE FUNCTION isnull(bigint, text) RETURNS bigint LANGUAGE sql IMMUTABLE AS
$$ SELECT coalesce($1, CASE WHEN trim($2) = '' THEN 0 ELSE $2::bigint END) $$;
CREATE OR REPLACE FUNCTION isnull(numeric, text) RETURNS numeric LANGUAGE sql IMMUTABLE AS
$$ SELECT coalesce($1, CASE WHEN trim($2) = '' THEN 0 ELSE $2::numeric END) $$;
CREATE OR REPLACE FUNCTION isnull(double precision, text) RETURNS double precision LANGUAGE sql IMMUTABLE AS
$$ SELECT coalesce($1, CASE WHEN trim($2) = '' THEN 0 ELSE $2::double precision END) $$;
CREATE OR REPLACE FUNCTION isnull(timestamp, text) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
$$ SELECT coalesce($1, CASE WHEN trim($2) = '' THEN '1900-01-01'::timestamp ELSE $2::timestamp END) $$;
-- a whole number as a date counts days from 1900-01-01
CREATE OR REPLACE FUNCTION isnull(timestamp, integer) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
$$ SELECT coalesce($1, '1900-01-01'::timestamp + $2 * interval '1 day') $$;

-- '' as a CASE result next to results of another type (the stand-in writes compat_vacio(other result)).
CREATE OR REPLACE FUNCTION compat_vacio(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT ''::text $$;
CREATE OR REPLACE FUNCTION compat_vacio(timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$ SELECT '1900-01-01'::timestamp $$;
CREATE OR REPLACE FUNCTION compat_vacio(integer) RETURNS integer LANGUAGE sql IMMUTABLE AS $$ SELECT 0 $$;
CREATE OR REPLACE FUNCTION compat_vacio(bigint) RETURNS bigint LANGUAGE sql IMMUTABLE AS $$ SELECT 0::bigint $$;
CREATE OR REPLACE FUNCTION compat_vacio(numeric) RETURNS numeric LANGUAGE sql IMMUTABLE AS $$ SELECT 0::numeric $$;
CREATE OR REPLACE FUNCTION compat_vacio(double precision) RETURNS double precision LANGUAGE sql IMMUTABLE AS $$ SELECT 0::double precision $$;
CREATE OR REPLACE FUNCTION compat_vacio(boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT false $$;

-- SCOPE_IDENTITY() / @@IDENTITY: the last identity value this session generated, NULL if none.
CREATE OR REPLACE FUNCTION scope_identity() RETURNS numeric LANGUAGE plpgsql VOLATILE AS $$
BEGIN
    RETURN lastval();
EXCEPTION WHEN object_not_in_prerequisite_state THEN
    RETURN NULL;
END
$$;

-- ROUND(float, n) returns float in SQL Server.
CREATE OR REPLACE FUNCTION round(double precision, integer) RETURNS double precision LANGUAGE sql IMMUTABLE AS
$$ SELECT round($1::numeric, $2)::double precision $$;

-- AVG of whole numbers is a whole number in SQL Server (truncated). These aggregates take the place of
-- PostgreSQL's numeric ones because the database's search_path puts public before pg_catalog.
CREATE OR REPLACE FUNCTION compat_promedio_entero(bigint[]) RETURNS integer LANGUAGE sql IMMUTABLE AS
$$ SELECT CASE WHEN $1[1] = 0 THEN NULL ELSE trunc($1[2]::numeric / $1[1])::integer END $$;
CREATE OR REPLACE AGGREGATE avg(integer) (SFUNC = int4_avg_accum, STYPE = bigint[], FINALFUNC = compat_promedio_entero, INITCOND = '{0,0}');
CREATE OR REPLACE AGGREGATE avg(smallint) (SFUNC = int2_avg_accum, STYPE = bigint[], FINALFUNC = compat_promedio_entero, INITCOND = '{0,0}');
DO $$ BEGIN
    EXECUTE format('ALTER DATABASE %I SET search_path = public, pg_catalog', current_database());
END $$;

-- A date plus or minus a whole number of days.
CREATE OR REPLACE FUNCTION compat_fecha_mas(timestamp, integer) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
$$ SELECT $1 + $2 * interval '1 day' $$;
CREATE OR REPLACE FUNCTION compat_fecha_menos(timestamp, integer) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
$$ SELECT $1 - $2 * interval '1 day' $$;
DO $$ BEGIN
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'timestamp'::regtype AND oprright = 'integer'::regtype) THEN
        CREATE OPERATOR + (LEFTARG = timestamp, RIGHTARG = integer, FUNCTION = compat_fecha_mas);
        CREATE OPERATOR - (LEFTARG = timestamp, RIGHTARG = integer, FUNCTION = compat_fecha_menos);
    END IF;
END $$;

-- String concatenation with +.
CREATE OR REPLACE FUNCTION compat_concatenar(text, text) RETURNS text LANGUAGE sql IMMUTABLE STRICT AS
$$ SELECT $1 || $2 $$;
DO $$ BEGIN
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
        CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = compat_concatenar);
    END IF;
END $$;

-- BIT: boolean columns compared with 0/1, and 0/1 stored into them.
CREATE OR REPLACE FUNCTION compat_bool_int_eq(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT $1 = ($2 <> 0) $$;
CREATE OR REPLACE FUNCTION compat_int_bool_eq(integer, boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT ($1 <> 0) = $2 $$;
CREATE OR REPLACE FUNCTION compat_bool_int_ne(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT $1 <> ($2 <> 0) $$;
CREATE OR REPLACE FUNCTION compat_int_bool_ne(integer, boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT ($1 <> 0) <> $2 $$;
DO $$ BEGIN
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '=' AND oprleft = 'boolean'::regtype AND oprright = 'integer'::regtype) THEN
        CREATE OPERATOR = (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = compat_bool_int_eq, COMMUTATOR = =, NEGATOR = <>);
        CREATE OPERATOR <> (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = compat_bool_int_ne, COMMUTATOR = <>, NEGATOR = =);
        CREATE OPERATOR = (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = compat_int_bool_eq, COMMUTATOR = =, NEGATOR = <>);
        CREATE OPERATOR <> (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = compat_int_bool_ne, COMMUTATOR = <>, NEGATOR = =);
    END IF;
END $$;
-- Text compared with a whole number is read as a number, as SQL Server does (int outranks varchar).
CREATE OR REPLACE FUNCTION compat_texto_int_eq(citext, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT $1::text::numeric = $2 $$;
CREATE OR REPLACE FUNCTION compat_int_texto_eq(integer, citext) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT $1 = $2::text::numeric $$;
CREATE OR REPLACE FUNCTION compat_texto_int_ne(citext, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT $1::text::numeric <> $2 $$;
CREATE OR REPLACE FUNCTION compat_int_texto_ne(integer, citext) RETURNS boolean LANGUAGE sql IMMUTABLE AS
$$ SELECT $1 <> $2::text::numeric $$;
DO $$ BEGIN
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '=' AND oprleft = 'citext'::regtype AND oprright = 'integer'::regtype) THEN
        CREATE OPERATOR = (LEFTARG = citext, RIGHTARG = integer, FUNCTION = compat_texto_int_eq, COMMUTATOR = =, NEGATOR = <>);
        CREATE OPERATOR <> (LEFTARG = citext, RIGHTARG = integer, FUNCTION = compat_texto_int_ne, COMMUTATOR = <>, NEGATOR = =);
        CREATE OPERATOR = (LEFTARG = integer, RIGHTARG = citext, FUNCTION = compat_int_texto_eq, COMMUTATOR = =, NEGATOR = <>);
        CREATE OPERATOR <> (LEFTARG = integer, RIGHTARG = citext, FUNCTION = compat_int_texto_ne, COMMUTATOR = <>, NEGATOR = =);
    END IF;
END $$;
UPDATE pg_cast SET castcontext = 'a'
WHERE (castsource, casttarget) IN (('integer'::regtype, 'boolean'::regtype), ('boolean'::regtype, 'integer'::regtype));

-- Text stored into number, date and flag columns is converted, as SQL Server does on INSERT/UPDATE.
DO $$
DECLARE
    destino regtype;
BEGIN
    FOREACH destino IN ARRAY ARRAY['smallint', 'integer', 'bigint', 'numeric', 'double precision', 'timestamp', 'boolean']::regtype[] LOOP
        IF NOT EXISTS (SELECT 1 FROM pg_cast WHERE castsource = 'text'::regtype AND casttarget = destino) THEN
            EXECUTE format('CREATE CAST (text AS %s) WITH INOUT AS ASSIGNMENT', destino);
        END IF;
    END LOOP;
END $$;

-- Catalog views for DaoEstudio's cascade delete (names compare without case, as in SQL Server).
CREATE OR REPLACE VIEW sysobjects AS
    SELECT c.oid::integer AS id, coalesce((SELECT x.nombre FROM compat_nombres x WHERE x.minuscula = c.relname), c.relname)::citext AS name,
           (CASE c.relkind WHEN 'v' THEN 'V' ELSE 'U' END)::char(2) AS xtype
    FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
    WHERE n.nspname = 'public' AND c.relkind IN ('r', 'p', 'v')
    UNION ALL
    SELECT k.oid::integer, k.conname::citext, (CASE k.contype WHEN 'f' THEN 'F' WHEN 'p' THEN 'PK' ELSE 'UQ' END)::char(2)
    FROM pg_constraint k JOIN pg_namespace n ON n.oid = k.connamespace
    WHERE n.nspname = 'public' AND k.contype IN ('f', 'p', 'u');

CREATE OR REPLACE VIEW syscolumns AS
    SELECT a.attrelid::integer AS id, a.attnum AS colid,
           coalesce((SELECT x.nombre FROM compat_nombres x WHERE x.minuscula = a.attname), a.attname)::citext AS name
    FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid JOIN pg_namespace n ON n.oid = c.relnamespace
    WHERE n.nspname = 'public' AND c.relkind IN ('r', 'p', 'v') AND a.attnum > 0 AND NOT a.attisdropped;

CREATE OR REPLACE VIEW sysforeignkeys AS
    SELECT k.oid::integer AS constid, k.conrelid::integer AS fkeyid, k.confrelid::integer AS rkeyid,
           c.fkey::smallint AS fkey, c.rkey::smallint AS rkey, c.keyno::smallint AS keyno
    FROM pg_constraint k JOIN pg_namespace n ON n.oid = k.connamespace,
         unnest(k.conkey, k.confkey) WITH ORDINALITY AS c(fkey, rkey, keyno)
    WHERE n.nspname = 'public' AND k.contype = 'f';

GRANT SELECT ON compat_nombres, sysobjects, syscolumns, sysforeignkeys TO PUBLIC;

-- Last, so that only the schema's own DDL is recorded.
CREATE OR REPLACE FUNCTION compat_guardar_nombres() RETURNS event_trigger LANGUAGE plpgsql SECURITY DEFINER SET search_path = public, pg_catalog AS $$
DECLARE
    texto text := current_query();
BEGIN
    texto := regexp_replace(texto, '--[^\n]*', ' ', 'g');
    texto := regexp_replace(texto, '''([^'']|'''')*''', ' ', 'g');
    INSERT INTO compat_nombres_ddl AS c (minuscula, nombre, veces)
        SELECT lower(m[1]), m[1], count(*)
        FROM regexp_matches(texto, '([A-Za-z_][A-Za-z0-9_]*)', 'g') AS m
        GROUP BY m[1]
    ON CONFLICT (minuscula, nombre) DO UPDATE SET veces = c.veces + EXCLUDED.veces;
END
$$;

DROP EVENT TRIGGER IF EXISTS compat_nombres;
CREATE EVENT TRIGGER compat_nombres ON ddl_command_end
    WHEN TAG IN ('CREATE TABLE', 'ALTER TABLE', 'CREATE FUNCTION', 'CREATE PROCEDURE', 'CREATE VIEW')
    EXECUTE FUNCTION compat_guardar_nombres();
