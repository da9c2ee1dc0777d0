-- Parameter database: the range tables (one row per parameter: name, lower and upper bound,
-- description). Each editor's own file adds its rows.
CREATE TABLE bsnrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
CREATE TABLE chmrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, MOFLAG Long, TYPE Text(10), FORMAT Text(10), TITLE Text(100), DEF Text(100));
CREATE TABLE croprng (OBJECTID INTEGER PRIMARY KEY, CNUM Long, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
CREATE TABLE gwrng (OBJECTID INTEGER PRIMARY KEY, CNUM Long, CRNAME Text(20), MIN_ Double, MAX_ Double, POS Long, DEF Text(100));
CREATE TABLE hrurng (OBJECTID INTEGER PRIMARY KEY, HNAME Text(20), MIN_ Double, MAX_ Double, FORMAT Text(10), POS Long, DEF Text(100));
CREATE TABLE mgtoprng (OBJECTID INTEGER PRIMARY KEY, VARIABLE Text(20), CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
CREATE TABLE opsrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100), [DEFAULT] Double);
CREATE TABLE pndrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
CREATE TABLE resrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
CREATE TABLE rterng (OBJECTID INTEGER PRIMARY KEY, CNUM Long, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
CREATE TABLE wgnrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
CREATE TABLE wwqrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
