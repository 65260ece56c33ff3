-- PostgreSQL side of the OracleClient stand-in (run as the postgres superuser, psql -v db=NAME):
-- the role and the database, and what PostgreSQL lacks of the program's Oracle SQL (NVL, DUAL).
SELECT 'CREATE ROLE regmf LOGIN PASSWORD ''regmf''' WHERE NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'regmf') \gexec
DROP DATABASE IF EXISTS :"db";
CREATE DATABASE :"db" OWNER regmf;
\c :"db"
SET ROLE regmf;
CREATE FUNCTION NVL(anycompatible, anycompatible) RETURNS anycompatible AS 'SELECT COALESCE($1, $2)' LANGUAGE sql IMMUTABLE;
CREATE VIEW DUAL AS SELECT 'X'::VARCHAR(1) AS DUMMY;
