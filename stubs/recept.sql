-- The receipt database (recept.mdb) as a SQLite file, for the Jet stand-in (stubs/OleDb.vb):
-- the tables and columns that Form1's SQL reads. Dates are text such as R08/05/14 or H30/04/02.
CREATE TABLE PATMAS (patcod INTEGER PRIMARY KEY, patknj TEXT, patank TEXT);
CREATE TABLE RPPSTMHIST (stmcode INTEGER, patcod INTEGER, stmday TEXT, yakpay INTEGER, tenchk INTEGER);
CREATE TABLE RPPSTMBYOIN (r_stmcode INTEGER, paycode INTEGER, medname TEXT, outdate TEXT);
CREATE TABLE RPPSTMINFO (infocode INTEGER PRIMARY KEY, r_paycode INTEGER, days INTEGER);
-- kouflag is "1" for a generic drug; knpplus starts with the drug's 9-digit code.
CREATE TABLE RPPSTMPHY (r_infocode INTEGER, knpplus TEXT, yakname TEXT, yakrate REAL, kouflag TEXT, heft REAL);
