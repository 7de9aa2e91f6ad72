-- SQL Server stand-in over PostgreSQL: helper objects that emulate the SQL Server built-ins the T-SQL uses.
-- Installed by the stand-in (embedded resource) in schema tsql on the first login to a database; tsql is put
-- on each session's search_path. Idempotent.
CREATE SCHEMA IF NOT EXISTS tsql;
-- an older version's objects go first, unless objects of the database depend on them
DO $$
DECLARE r record;
BEGIN
  FOR r IN SELECT 'OPERATOR ' || o.oid::regoperator AS n FROM pg_operator o WHERE o.oprnamespace = 'tsql'::regnamespace
      UNION ALL SELECT 'ROUTINE ' || p.oid::regprocedure FROM pg_proc p WHERE p.pronamespace = 'tsql'::regnamespace LOOP
    BEGIN
      EXECUTE 'DROP ' || r.n;
    EXCEPTION WHEN dependent_objects_still_exist THEN NULL;
    END;
  END LOOP;
END$$;
CREATE OR REPLACE FUNCTION tsql.getdate() RETURNS timestamp LANGUAGE sql STABLE AS 'SELECT localtimestamp(3)';
CREATE OR REPLACE FUNCTION tsql.db_name() RETURNS text LANGUAGE sql STABLE AS 'SELECT current_database()::text';
-- server catalog (master..sysdatabases, sysprocesses, <db>..sysfiles) and KILL; spids are backend pids, dbids oids
CREATE OR REPLACE FUNCTION tsql.db_id(text DEFAULT current_database()) RETURNS int LANGUAGE sql STABLE AS 'SELECT oid::int FROM pg_database WHERE datname = $1';
CREATE OR REPLACE VIEW tsql.sysdatabases AS SELECT datname::text AS name, oid::int AS dbid FROM pg_database WHERE NOT datistemplate;
CREATE OR REPLACE VIEW tsql.sysprocesses AS SELECT pid AS spid, datid::int AS dbid, usename::text AS loginame, state AS status
  FROM pg_stat_activity WHERE backend_type = 'client backend';
CREATE OR REPLACE FUNCTION tsql.sysfiles(text) RETURNS TABLE(fileid int, name text, filename text, type text) LANGUAGE sql IMMUTABLE AS $$
  SELECT f, $1 || s, '/var/lib/postgresql/data/' || $1 || s || e, t FROM (VALUES (1, '', '.mdf', 'D'), (2, '_log', '.ldf', 'L')) v(f, s, e, t)$$;
CREATE OR REPLACE PROCEDURE tsql.kill(int) LANGUAGE plpgsql AS $$
BEGIN
  IF $1 = pg_backend_pid() THEN RAISE EXCEPTION 'Cannot use KILL to kill your own process.'; END IF;
  IF NOT pg_terminate_backend($1) THEN RAISE EXCEPTION 'Process ID % is not an active process ID.', $1; END IF;
END$$;
CREATE OR REPLACE FUNCTION tsql.sp_configure(p_configname text DEFAULT NULL, p_configvalue int DEFAULT NULL) RETURNS int LANGUAGE sql AS 'SELECT 0';
-- global ##temp tables: tables of schema tempdb, owned by the backend whose pid is their comment (tsql.own);
-- tsql.temps(pid) drops those whose backend is gone (or is pid) and lists the others (tempdb.sysobjects)
CREATE SCHEMA IF NOT EXISTS tempdb;
CREATE OR REPLACE FUNCTION tsql.own(text) RETURNS void LANGUAGE plpgsql AS
  $$BEGIN EXECUTE format('COMMENT ON TABLE tempdb.%I IS %L', $1, pg_backend_pid()); END$$;
CREATE OR REPLACE FUNCTION tsql.temps(int DEFAULT 0) RETURNS TABLE(name text, id int) LANGUAGE plpgsql AS $$
DECLARE t regclass;
BEGIN
  FOR t IN SELECT c.oid FROM pg_class c WHERE c.relnamespace = 'tempdb'::regnamespace AND c.relkind = 'r' AND
      obj_description(c.oid, 'pg_class') NOT IN (SELECT a.pid::text FROM pg_stat_activity a WHERE a.pid <> $1) LOOP
    BEGIN EXECUTE 'DROP TABLE ' || t; EXCEPTION WHEN others THEN NULL; END;
  END LOOP;
  RETURN QUERY SELECT c.relname::text, c.oid::int FROM pg_class c WHERE c.relnamespace = 'tempdb'::regnamespace AND c.relkind = 'r';
END$$;
CREATE OR REPLACE VIEW tempdb.sysobjects AS SELECT name, id, 'U'::text AS xtype, 'U'::text AS type FROM tsql.temps();
-- CONVERT(char type, x, style): x as text in the SQL Server style
CREATE OR REPLACE FUNCTION tsql.conv(timestamp, int) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT to_char($1, CASE $2 WHEN 120 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 20 THEN 'YYYY-MM-DD HH24:MI:SS'
    WHEN 121 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 21 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 126 THEN 'YYYY-MM-DD"T"HH24:MI:SS.MS'
    WHEN 23 THEN 'YYYY-MM-DD' WHEN 111 THEN 'YYYY/MM/DD' WHEN 11 THEN 'YY/MM/DD' WHEN 112 THEN 'YYYYMMDD' WHEN 12 THEN 'YYMMDD'
    WHEN 102 THEN 'YYYY.MM.DD' WHEN 101 THEN 'MM/DD/YYYY' WHEN 1 THEN 'MM/DD/YY' WHEN 103 THEN 'DD/MM/YYYY' WHEN 110 THEN 'MM-DD-YYYY'
    WHEN 108 THEN 'HH24:MI:SS' WHEN 8 THEN 'HH24:MI:SS' WHEN 114 THEN 'HH24:MI:SS:MS' ELSE 'Mon FMDD YYYY FMHH12:MIAM' END)$$;
-- operators: '+' joins strings; strings and numbers compare as numbers; bit compares with 1/0; date + days
CREATE OR REPLACE FUNCTION tsql.eq(text, int) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1::numeric = $2';
CREATE OR REPLACE FUNCTION tsql.ne(text, int) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1::numeric <> $2';
CREATE OR REPLACE FUNCTION tsql.eq(int, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 = $2::numeric';
CREATE OR REPLACE FUNCTION tsql.ne(int, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 <> $2::numeric';
CREATE OR REPLACE FUNCTION tsql.eq(boolean, int) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 = ($2 <> 0)';
CREATE OR REPLACE FUNCTION tsql.ne(boolean, int) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 <> ($2 <> 0)';
CREATE OR REPLACE FUNCTION tsql.addd(timestamp, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT $1 + $2 * interval ''1 day''';
CREATE OR REPLACE FUNCTION tsql.subd(timestamp, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT $1 - $2 * interval ''1 day''';
CREATE OR REPLACE FUNCTION tsql.liket(timestamp, text) RETURNS boolean LANGUAGE sql STABLE AS 'SELECT $1::text ILIKE $2';
CREATE OR REPLACE FUNCTION tsql.likei(bigint, text) RETURNS boolean LANGUAGE sql STABLE AS 'SELECT $1::text ILIKE $2';
DO $$
DECLARE o text[];
BEGIN
  FOREACH o SLICE 1 IN ARRAY ARRAY[
    ['+', 'text', 'text', 'pg_catalog.textcat'], ['=', 'text', 'int', 'tsql.eq'], ['<>', 'text', 'int', 'tsql.ne'],
    ['=', 'int', 'text', 'tsql.eq'], ['<>', 'int', 'text', 'tsql.ne'], ['=', 'boolean', 'int', 'tsql.eq'],
    ['<>', 'boolean', 'int', 'tsql.ne'], ['+', 'timestamp', 'int', 'tsql.addd'], ['-', 'timestamp', 'int', 'tsql.subd'],
    ['~~*', 'timestamp', 'text', 'tsql.liket'], ['~~*', 'bigint', 'text', 'tsql.likei']] LOOP
    BEGIN
      EXECUTE format('CREATE OPERATOR tsql.%s (LEFTARG = %s, RIGHTARG = %s, FUNCTION = %s)', o[1], o[2], o[3], o[4]);
    EXCEPTION WHEN duplicate_function THEN NULL;
    END;
  END LOOP;
END$$;
