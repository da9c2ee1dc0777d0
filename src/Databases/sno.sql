-- Ranges of the snow parameters that the snow / elevation-band editor checks (bsnrng). The basin
-- editor's bsn.sql ships the same rows and runs first; each row here is added only where it is
-- missing, because a CRNAME that stands twice in bsnrng stops the editor's load.
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'SFTMP', -5, 5, 'Snowfall temperature (deg C)' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'SFTMP');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'SMTMP', -5, 5, 'Snow melt base temperature (deg C)' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'SMTMP');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'SMFMX', 0, 10, 'Melt factor for snow on June 21 (mm H2O/deg C-day)' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'SMFMX');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'SMFMN', 0, 10, 'Melt factor for snow on December 21 (mm H2O/deg C-day)' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'SMFMN');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'TIMP', 0.01, 1, 'Snow pack temperature lag factor' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'TIMP');
