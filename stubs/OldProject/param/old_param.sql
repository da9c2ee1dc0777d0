-- Stand-in for a parameter database of an earlier version: range tables without the newer rows,
-- OpSchedules without the 2009 columns, OP_NUM and its ID key, and no septic or operation range
-- tables (septwq, septwqdefault, septwqrng, seprng, opsrng): the project update adds them.
CREATE TABLE bsnrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('ESCO', 0, 1, 'Soil evaporation compensation factor');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SURLAG', 0.05, 24, 'Surface runoff lag time (days)');
CREATE TABLE chmrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, MOFLAG Long, TYPE Text(10), FORMAT Text(10), TITLE Text(100), DEF Text(100));
INSERT INTO chmrng (CRNAME, MIN_, MAX_, MOFLAG, TYPE, FORMAT, TITLE, DEF) VALUES ('SOL_NO3', 0, 100, 0, 0, 0, 'a', 'Initial NO3 concentration in the soil layer (mg/kg)');
CREATE TABLE gwrng (OBJECTID INTEGER PRIMARY KEY, CNUM Long, CRNAME Text(20), MIN_ Double, MAX_ Double, POS Long, DEF Text(100));
INSERT INTO gwrng (CNUM, CRNAME, MIN_, MAX_, POS, DEF) VALUES (3, 'GW_DELAY', 0, 500, 3, 'Groundwater delay (days)');
INSERT INTO gwrng (CNUM, CRNAME, MIN_, MAX_, POS, DEF) VALUES (4, 'ALPHA_BF', 0, 1, 4, 'Baseflow alpha factor (days)');
CREATE TABLE hrurng (OBJECTID INTEGER PRIMARY KEY, HNAME Text(20), CRNAME Text(20), MIN_ Double, MAX_ Double, FORMAT Text(10), POS Long, DEF Text(100));
INSERT INTO hrurng (HNAME, CRNAME, MIN_, MAX_, DEF) VALUES ('ESCO', 'ESCO', 0, 1, 'Soil evaporation compensation factor');
INSERT INTO hrurng (HNAME, CRNAME, MIN_, MAX_, DEF) VALUES ('DIS_STREAM', 'DIS_STREAM', 0, 100000, 'Average distance to stream (m)');
CREATE TABLE mgtoprng (OBJECTID INTEGER PRIMARY KEY, VARIABLE Text(20), CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(50));
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('PST_DEP', 'PST_DEP', 0, 500, 'Depth of pesticide incorporation (mm)');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IHV_GBM', 'IHV_GBM', 0, 1, 'Grain or biomass harvest code');
CREATE TABLE pndrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO pndrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PND_FR', 0, 1, 'Fraction of subbasin area that drains into ponds');
CREATE TABLE resrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO resrng (CRNAME, MIN_, MAX_, DEF) VALUES ('RES_K', 0, 1, 'Hydraulic conductivity of the reservoir bottom (mm/hr)');
CREATE TABLE rterng (OBJECTID INTEGER PRIMARY KEY, CNUM Long, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (6, 'CH_N2', 0.01, 0.3, 'Manning''s n value for the main channel');
CREATE TABLE wwqrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO wwqrng (CRNAME, MIN_, MAX_, DEF) VALUES ('AI0', 50, 100, 'Ratio of chlorophyll-a to algal biomass');
CREATE TABLE OpSchedules (SID Text(50), YEAR Long, MONTH Long, DAY Long, HUSC Double, MGT_OP Long, PLANT_ID Long, HEATUNITS Double, FERT_ID Long, FRT_KG Double, PEST_ID Long, PST_KG Double, PST_DEP Double, IHV_GBM Long);
INSERT INTO OpSchedules (SID, YEAR, MONTH, DAY, HUSC, MGT_OP, PLANT_ID, HEATUNITS, FERT_ID, FRT_KG, PEST_ID, PST_KG, PST_DEP, IHV_GBM) VALUES ('Corn', 1, 4, 15, 0.15, 1, 19, 1700, 0, 0, 0, 0, 0, 0);
INSERT INTO OpSchedules (SID, YEAR, MONTH, DAY, HUSC, MGT_OP, PLANT_ID, HEATUNITS, FERT_ID, FRT_KG, PEST_ID, PST_KG, PST_DEP, IHV_GBM) VALUES ('Corn', 1, 5, 1, 0.2, 3, 0, 0, 1, 150, 0, 0, 0, 0);
INSERT INTO OpSchedules (SID, YEAR, MONTH, DAY, HUSC, MGT_OP, PLANT_ID, HEATUNITS, FERT_ID, FRT_KG, PEST_ID, PST_KG, PST_DEP, IHV_GBM) VALUES ('Corn', 1, 10, 15, 1.2, 5, 0, 0, 0, 0, 0, 0, 0, 0);
INSERT INTO OpSchedules (SID, YEAR, MONTH, DAY, HUSC, MGT_OP, PLANT_ID, HEATUNITS, FERT_ID, FRT_KG, PEST_ID, PST_KG, PST_DEP, IHV_GBM) VALUES ('Pasture', 1, 1, 1, 0.15, 1, 12, 1800, 0, 0, 0, 0, 0, 0);
INSERT INTO OpSchedules (SID, YEAR, MONTH, DAY, HUSC, MGT_OP, PLANT_ID, HEATUNITS, FERT_ID, FRT_KG, PEST_ID, PST_KG, PST_DEP, IHV_GBM) VALUES ('Pasture', 1, 0, 0, 0, 17, 0, 0, 0, 0, 0, 0, 0, 0);
