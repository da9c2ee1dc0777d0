-- Septic system types (septwq.dat), their defaults and the septic range tables, which the
-- project update copies into an older parameter database.
CREATE TABLE septwq (OBJECTID INTEGER PRIMARY KEY, IST Long, SPTNAME Text(20), SPTFULLNAME Text(100), SPTQ Single, BODCONC Single, TSSCONC Single, TNCONC Single, NH4CONC Single, NO3CONC Single, NO2CONC Single, ORGNCONC Single, TPCONC Single, PO4CONC Single, ORGPCONC Single, FCOLI Single);
INSERT INTO septwq (IST, SPTNAME, SPTFULLNAME, SPTQ, BODCONC, TSSCONC, TNCONC, NH4CONC, NO3CONC, NO2CONC, ORGNCONC, TPCONC, PO4CONC, ORGPCONC, FCOLI) VALUES (1, 'GCON', 'Generic type conventional system', 0.227, 175, 75, 60, 48, 0.004, 0, 12, 15, 9.6, 5.4, 1.0E+07);
INSERT INTO septwq (IST, SPTNAME, SPTFULLNAME, SPTQ, BODCONC, TSSCONC, TNCONC, NH4CONC, NO3CONC, NO2CONC, ORGNCONC, TPCONC, PO4CONC, ORGPCONC, FCOLI) VALUES (2, 'GADV', 'Generic type advanced system', 0.227, 10, 10, 20, 2, 16, 0, 2, 5, 4, 1, 1.0E+03);
CREATE TABLE septwqdefault (OBJECTID INTEGER PRIMARY KEY, IST Long, SPTNAME Text(20), SPTFULLNAME Text(100), SPTQ Single, BODCONC Single, TSSCONC Single, TNCONC Single, NH4CONC Single, NO3CONC Single, NO2CONC Single, ORGNCONC Single, TPCONC Single, PO4CONC Single, ORGPCONC Single, FCOLI Single);
INSERT INTO septwqdefault SELECT * FROM septwq;
CREATE TABLE septwqrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO septwqrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SPTQ', 0, 1, 'Septic tank effluent flow rate (m3/capita/day)');
INSERT INTO septwqrng (CRNAME, MIN_, MAX_, DEF) VALUES ('BODCONC', 0, 1000, 'Biological oxygen demand of the effluent (mg/l)');
INSERT INTO septwqrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TSSCONC', 0, 1000, 'Total suspended solids in the effluent (mg/l)');
INSERT INTO septwqrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TNCONC', 0, 500, 'Total nitrogen in the effluent (mg/l)');
INSERT INTO septwqrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TPCONC', 0, 100, 'Total phosphorus in the effluent (mg/l)');
INSERT INTO septwqrng (CRNAME, MIN_, MAX_, DEF) VALUES ('FCOLI', 0, 1.0E+09, 'Fecal coliform in the effluent (cfu/100ml)');
CREATE TABLE seprng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO seprng (CRNAME, MIN_, MAX_, DEF) VALUES ('SEP_CAP', 0, 10, 'Number of permanent residents in the house');
INSERT INTO seprng (CRNAME, MIN_, MAX_, DEF) VALUES ('BZ_AREA', 0, 10000, 'Septic biozone area (m2)');
INSERT INTO seprng (CRNAME, MIN_, MAX_, DEF) VALUES ('BZ_Z', 0, 1000, 'Depth to the top of the biozone layer (mm)');
INSERT INTO seprng (CRNAME, MIN_, MAX_, DEF) VALUES ('BZ_THK', 0, 100, 'Thickness of the biozone layer (mm)');
