-- The exclusion database (ex_me.mdb) as a SQLite file, for the Jet stand-in (stubs/OleDb.vb):
-- the 9-digit codes of the drugs that the generic-drug share leaves out.
CREATE TABLE ex_masta (code INTEGER);
