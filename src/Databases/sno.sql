-- Ranges of the snow parameters that the snow / elevation-band editor checks (bsnrng).
-- TEMPORARY: these five rows belong to the basin editor's bsn.sql; remove them here once it ships them.
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SFTMP', -5, 5, 'Snowfall temperature (deg C)');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SMTMP', -5, 5, 'Snow melt base temperature (deg C)');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SMFMX', 0, 10, 'Melt factor for snow on June 21 (mm H2O/deg C-day)');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SMFMN', 0, 10, 'Melt factor for snow on December 21 (mm H2O/deg C-day)');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TIMP', 0.01, 1, 'Snow pack temperature lag factor');
