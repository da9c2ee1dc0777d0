-- Stand-in for a parameter database of an earlier version: range tables without the newer rows,
-- OpSchedules without the 2009 columns, OP_NUM and its ID key, and no septic or operation range
-- tables (septwq, septwqdefault, septwqrng, seprng, opsrng): the project update adds them. The
-- tables the editors read and the update does not add hold a few rows each (crop, cropdefault,
-- croprng, pest, urban, wgnrng).
CREATE TABLE bsnrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SFTMP', -5, 5, 'Snowfall temperature (deg C)');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SMTMP', -5, 5, 'Snow melt base temperature (deg C)');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SMFMX', 0, 10, 'Melt factor for snow on June 21 (mm H2O/deg C-day)');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SMFMN', 0, 10, 'Melt factor for snow on December 21 (mm H2O/deg C-day)');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TIMP', 0.01, 1, 'Snow pack temperature lag factor');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('ESCO', 0, 1, 'Soil evaporation compensation factor');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SURLAG', 0.05, 24, 'Surface runoff lag time (days)');
CREATE TABLE chmrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, MOFLAG Long, TYPE Text(10), FORMAT Text(10), TITLE Text(100), DEF Text(100));
INSERT INTO chmrng (CRNAME, MIN_, MAX_, MOFLAG, TYPE, FORMAT, TITLE, DEF) VALUES ('SOL_NO3', 0, 100, 0, 0, 0, 'a', 'Initial NO3 concentration in the soil layer (mg/kg)');
CREATE TABLE gwrng (OBJECTID INTEGER PRIMARY KEY, CNUM Long, CRNAME Text(20), MIN_ Double, MAX_ Double, POS Long, DEF Text(100));
INSERT INTO gwrng (CNUM, CRNAME, MIN_, MAX_, POS, DEF) VALUES (3, 'GW_DELAY', 0, 500, 3, 'Groundwater delay (days)');
INSERT INTO gwrng (CNUM, CRNAME, MIN_, MAX_, POS, DEF) VALUES (4, 'ALPHA_BF', 0, 1, 4, 'Baseflow alpha factor (days)');
CREATE TABLE hrurng (OBJECTID INTEGER PRIMARY KEY, HNAME Text(20), MIN_ Double, MAX_ Double, FORMAT Text(10), POS Long, DEF Text(100));
INSERT INTO hrurng (HNAME, MIN_, MAX_, DEF) VALUES ('ESCO', 0, 1, 'Soil evaporation compensation factor');
INSERT INTO hrurng (HNAME, MIN_, MAX_, DEF) VALUES ('DIS_STREAM', 0, 100000, 'Average distance to stream (m)');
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
CREATE TABLE crop (OBJECTID INTEGER PRIMARY KEY, ICNUM Long, CPNM Text(4), IDC Long, CROPNAME Text(60), BIO_E Single, HVSTI Single, BLAI Single, FRGRW1 Single, LAIMX1 Single, FRGRW2 Single, LAIMX2 Single, DLAI Single, CHTMX Single, RDMX Single, T_OPT Single, T_BASE Single, CNYLD Single, CPYLD Single, BN1 Single, BN2 Single, BN3 Single, BP1 Single, BP2 Single, BP3 Single, WSYF Single, USLE_C Single, GSI Single, VPDFR Single, FRGMAX Single, WAVP Single, CO2HI Single, BIOEHI Single, RSDCO_PL Single, OV_N Single, CN2A Single, CN2B Single, CN2C Single, CN2D Single, FERTFIELD Long, ALAI_MIN Single, BIO_LEAF Single, MAT_YRS Long, BMX_TREES Single, EXT_COEF Single, BM_DIEOFF Single, OpSchedule Text(50));
INSERT INTO crop (OBJECTID, ICNUM, CPNM, IDC, CROPNAME, BIO_E, HVSTI, BLAI, FRGRW1, LAIMX1, FRGRW2, LAIMX2, DLAI, CHTMX, RDMX, T_OPT, T_BASE, CNYLD, CPYLD, BN1, BN2, BN3, BP1, BP2, BP3, WSYF, USLE_C, GSI, VPDFR, FRGMAX, WAVP, CO2HI, BIOEHI, RSDCO_PL, OV_N, CN2A, CN2B, CN2C, CN2D, FERTFIELD, ALAI_MIN, BIO_LEAF, MAT_YRS, BMX_TREES, EXT_COEF, BM_DIEOFF, OpSchedule) VALUES (1, 1, 'AGRL', 4, 'Agricultural Land-Generic', 33.5, 0.45, 3, 0.15, 0.05, 0.5, 0.95, 0.64, 1, 2, 30, 11, 0.0199, 0.0032, 0.044, 0.0164, 0.0128, 0.006, 0.0022, 0.0018, 0.25, 0.2, 0.005, 4, 0.75, 7.2, 660, 39, 0.05, 0.14, 67, 77, 83, 87, 1, 0, 0, 0, 0, 0.65, 0.1, 'Agricultural Land-Generic');
INSERT INTO crop (OBJECTID, ICNUM, CPNM, IDC, CROPNAME, BIO_E, HVSTI, BLAI, FRGRW1, LAIMX1, FRGRW2, LAIMX2, DLAI, CHTMX, RDMX, T_OPT, T_BASE, CNYLD, CPYLD, BN1, BN2, BN3, BP1, BP2, BP3, WSYF, USLE_C, GSI, VPDFR, FRGMAX, WAVP, CO2HI, BIOEHI, RSDCO_PL, OV_N, CN2A, CN2B, CN2C, CN2D, FERTFIELD, ALAI_MIN, BIO_LEAF, MAT_YRS, BMX_TREES, EXT_COEF, BM_DIEOFF, OpSchedule) VALUES (6, 6, 'PAST', 6, 'Pasture', 35, 0.9, 4, 0.05, 0.05, 0.49, 0.95, 0.99, 0.5, 2, 25, 12, 0.0234, 0.0033, 0.06, 0.0231, 0.0134, 0.0084, 0.0032, 0.0019, 0.9, 0.003, 0.005, 4, 0.75, 10, 660, 36, 0.05, 0.15, 49, 69, 79, 84, 0, 0.75, 0, 0, 0, 0.65, 0.1, 'Pasture');
CREATE TABLE cropdefault (OBJECTID INTEGER PRIMARY KEY, ICNUM Long, CPNM Text(4), IDC Long, CROPNAME Text(60), BIO_E Single, HVSTI Single, BLAI Single, FRGRW1 Single, LAIMX1 Single, FRGRW2 Single, LAIMX2 Single, DLAI Single, CHTMX Single, RDMX Single, T_OPT Single, T_BASE Single, CNYLD Single, CPYLD Single, BN1 Single, BN2 Single, BN3 Single, BP1 Single, BP2 Single, BP3 Single, WSYF Single, USLE_C Single, GSI Single, VPDFR Single, FRGMAX Single, WAVP Single, CO2HI Single, BIOEHI Single, RSDCO_PL Single, OV_N Single, CN2A Single, CN2B Single, CN2C Single, CN2D Single, FERTFIELD Long, ALAI_MIN Single, BIO_LEAF Single, MAT_YRS Long, BMX_TREES Single, EXT_COEF Single, BM_DIEOFF Single, OpSchedule Text(50));
INSERT INTO cropdefault (OBJECTID, ICNUM, CPNM, IDC, CROPNAME, BIO_E, HVSTI, BLAI, FRGRW1, LAIMX1, FRGRW2, LAIMX2, DLAI, CHTMX, RDMX, T_OPT, T_BASE, CNYLD, CPYLD, BN1, BN2, BN3, BP1, BP2, BP3, WSYF, USLE_C, GSI, VPDFR, FRGMAX, WAVP, CO2HI, BIOEHI, RSDCO_PL, OV_N, CN2A, CN2B, CN2C, CN2D, FERTFIELD, ALAI_MIN, BIO_LEAF, MAT_YRS, BMX_TREES, EXT_COEF, BM_DIEOFF, OpSchedule) VALUES (1, 1, 'AGRL', 4, 'Agricultural Land-Generic', 33.5, 0.45, 3, 0.15, 0.05, 0.5, 0.95, 0.64, 1, 2, 30, 11, 0.0199, 0.0032, 0.044, 0.0164, 0.0128, 0.006, 0.0022, 0.0018, 0.25, 0.2, 0.005, 4, 0.75, 7.2, 660, 39, 0.05, 0.14, 67, 77, 83, 87, 1, 0, 0, 0, 0, 0.65, 0.1, 'Agricultural Land-Generic');
INSERT INTO cropdefault (OBJECTID, ICNUM, CPNM, IDC, CROPNAME, BIO_E, HVSTI, BLAI, FRGRW1, LAIMX1, FRGRW2, LAIMX2, DLAI, CHTMX, RDMX, T_OPT, T_BASE, CNYLD, CPYLD, BN1, BN2, BN3, BP1, BP2, BP3, WSYF, USLE_C, GSI, VPDFR, FRGMAX, WAVP, CO2HI, BIOEHI, RSDCO_PL, OV_N, CN2A, CN2B, CN2C, CN2D, FERTFIELD, ALAI_MIN, BIO_LEAF, MAT_YRS, BMX_TREES, EXT_COEF, BM_DIEOFF, OpSchedule) VALUES (6, 6, 'PAST', 6, 'Pasture', 35, 0.9, 4, 0.05, 0.05, 0.49, 0.95, 0.99, 0.5, 2, 25, 12, 0.0234, 0.0033, 0.06, 0.0231, 0.0134, 0.0084, 0.0032, 0.0019, 0.9, 0.003, 0.005, 4, 0.75, 10, 660, 36, 0.05, 0.15, 49, 69, 79, 84, 0, 0.75, 0, 0, 0, 0.65, 0.1, 'Pasture');
CREATE TABLE croprng (OBJECTID INTEGER PRIMARY KEY, CNUM Long, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO croprng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (1, 'BIO_E', 10, 90, 'Radiation-use efficiency or biomass-energy ratio ((kg/ha)/(MJ/m2))');
INSERT INTO croprng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (2, 'HVSTI', 0.01, 1.25, 'Harvest index for optimal growing conditions');
INSERT INTO croprng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (31, 'CN2A', 25, 98, 'SCS curve number for moisture condition II, hydrologic soil group A');
CREATE TABLE pest (OBJECTID INTEGER PRIMARY KEY, IPNUM Long, PESTNAME Text(17), SKOC Single, WOF Single, HLIFE_F Single, HLIFE_S Single, AP_EF Single, WSOL Single);
INSERT INTO pest (IPNUM, PESTNAME, SKOC, WOF, HLIFE_F, HLIFE_S, AP_EF, WSOL) VALUES (2, 'Atrazine', 100, 0.45, 5, 60, 0.75, 33);
INSERT INTO pest (IPNUM, PESTNAME, SKOC, WOF, HLIFE_F, HLIFE_S, AP_EF, WSOL) VALUES (3, 'Glyphosate', 24000, 0.6, 3, 47, 0.75, 900000);
CREATE TABLE urban (OBJECTID INTEGER PRIMARY KEY, IUNUM Long, URBNAME Text(4), URBFLNM Text(55), FIMP Single, FCIMP Single, CURBDEN Single, URBCOEF Single, DIRTMX Single, THALF Single, TNCONC Single, TPCONC Single, TNO3CONC Single, OV_N Single, CN2A Single, CN2B Single, CN2C Single, CN2D Single, URBCN2 Single);
INSERT INTO urban (IUNUM, URBNAME, URBFLNM, FIMP, FCIMP, CURBDEN, URBCOEF, DIRTMX, THALF, TNCONC, TPCONC, TNO3CONC, OV_N, CN2A, CN2B, CN2C, CN2D, URBCN2) VALUES (1, 'URHD', 'Residential-High Density', 0.6, 0.44, 0.24, 0.18, 225, 0.75, 550, 223, 7.2, 0.1, 31, 59, 72, 79, 98);
INSERT INTO urban (IUNUM, URBNAME, URBFLNM, FIMP, FCIMP, CURBDEN, URBCOEF, DIRTMX, THALF, TNCONC, TPCONC, TNO3CONC, OV_N, CN2A, CN2B, CN2C, CN2D, URBCN2) VALUES (4, 'URLD', 'Residential-Low Density', 0.12, 0.1, 0.24, 0.18, 225, 0.75, 550, 223, 7.2, 0.1, 31, 59, 72, 79, 98);
CREATE TABLE wgnrng (OBJECTID INTEGER PRIMARY KEY, CRNAME Text(20), MIN_ Double, MAX_ Double, DEF Text(100));
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('WLATITUDE', -90, 90, 'Latitude of weather station (degrees)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('WELEV', -500, 9000, 'Elevation of weather station (m)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TMPMX', -10, 42, 'Average daily maximum air temperature for month (deg C)');
