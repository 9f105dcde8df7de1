-- Stand-in for SQL Server: what the given SQL Server SQL needs to run unchanged on PostgreSQL.
-- Load it into the database (as its owner) before db/schema.sql.

-- String concatenation with +, e.g. sLast + ', ' + sFirst (varchar and literals resolve to text).
DO $$
BEGIN
    IF NOT EXISTS (SELECT 1 FROM pg_operator
                   WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
        CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
    END IF;
END
$$;

-- Tables live in schema dbo, which is on the search path, so <db>.dbo.tblX and tblX both resolve.
-- Dates written as VB prints them (e.g. 1/31/2024 2:05:00 PM) are read month first.
CREATE SCHEMA IF NOT EXISTS dbo;
DO $$
BEGIN
    EXECUTE format('ALTER DATABASE %I SET search_path = dbo, public', current_database());
    EXECUTE format('ALTER DATABASE %I SET datestyle = %L', current_database(), 'ISO, MDY');
END
$$;
SET search_path = dbo, public;
SET datestyle = 'ISO, MDY';
