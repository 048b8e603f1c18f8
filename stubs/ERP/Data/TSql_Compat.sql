-- Stand-in for the SQL Server side of ERP.Data: the T-SQL pieces that PostgreSQL lacks and the
-- project's SQL uses, in schema dbo (the database's search_path is dbo, public). The rest of the
-- T-SQL (TOP, CONVERT, DATEPART, [brackets], CREATE OR ALTER) is rewritten by Data_Command.vb.
CREATE SCHEMA IF NOT EXISTS dbo;
SET search_path = dbo, public;

-- String concatenation with +; NULL + text stays NULL as in SQL Server.
CREATE OPERATOR dbo.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);

-- bit columns are boolean here; T-SQL compares them with 0 and 1.
CREATE FUNCTION dbo.tsql_bool_eq(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 = ($2 <> 0)';
CREATE FUNCTION dbo.tsql_bool_ne(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 <> ($2 <> 0)';
CREATE OPERATOR dbo.= (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = dbo.tsql_bool_eq);
CREATE OPERATOR dbo.<> (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = dbo.tsql_bool_ne);

CREATE FUNCTION dbo.isnull(anycompatible, anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'SELECT COALESCE($1, $2)';
CREATE FUNCTION dbo.iif(boolean, anycompatible, anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN $1 THEN $2 ELSE $3 END';
-- LEN ignores trailing blanks; LTRIM of a number gives its text.
CREATE FUNCTION dbo.len(text) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT length(rtrim($1))';
CREATE FUNCTION dbo.ltrim(bigint) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE FUNCTION dbo.year(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(year FROM $1)::integer';
CREATE FUNCTION dbo.month(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(month FROM $1)::integer';
CREATE FUNCTION dbo.day(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(day FROM $1)::integer';
-- DATEPART(hh, x) arrives as datepart('hh', x).
CREATE FUNCTION dbo.datepart(text, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT extract(hour FROM $2)::integer WHERE lower($1) IN ('hh', 'hour')
  UNION ALL SELECT extract(minute FROM $2)::integer WHERE lower($1) IN ('mi', 'n', 'minute')
  UNION ALL SELECT extract(day FROM $2)::integer WHERE lower($1) IN ('dd', 'd', 'day')
  UNION ALL SELECT extract(month FROM $2)::integer WHERE lower($1) IN ('mm', 'm', 'month')
  UNION ALL SELECT extract(year FROM $2)::integer WHERE lower($1) IN ('yy', 'yyyy', 'year')$$;
CREATE FUNCTION dbo.datetimefromparts(integer, integer, integer, integer, integer, integer, integer) RETURNS timestamp
  LANGUAGE sql IMMUTABLE AS 'SELECT make_timestamp($1, $2, $3, $4, $5, $6 + $7 / 1000.0)';
