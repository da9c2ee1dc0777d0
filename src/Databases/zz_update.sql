-- Parameter database: the range rows that the project update (mDatabaseUpdateFunctions,
-- Update*Rng*/Update*Range*) adds when they are missing, so that a current parameter database
-- already holds them. A row that an editor's own file already holds is not repeated.
-- UpdateHruRng_2009
INSERT INTO hrurng (HNAME, MIN_, MAX_, DEF) SELECT 'EVPOT', 0, 2, 'Pothole evaporation coefficient' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'EVPOT');
INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) SELECT 'CF', 0.5, 1, 0, 0, 'Decomposition response to soil temperature and moisture' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'CF');
INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) SELECT 'CFH', 0.5, 1.5, 0, 0, 'Maximum humification rate' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'CFH');
INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) SELECT 'CFDEC', 0.5, 1, 0, 0, 'Undistrurbed soil turnover rate under optimum soil water and temperature' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'CFDEC');
INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) SELECT 'SED_CON', 0, 5000, 0, 0, 'Sediment concentration in runoff, after urban BMP is applied' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'SED_CON');
INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) SELECT 'ORGN_CON', 0, 100, 0, 0, 'Organic nitrogen concentration in runoff, after urban BMP is applied' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'ORGN_CON');
INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) SELECT 'ORGP_CON', 0, 50, 0, 0, 'Organic phosphorus concentration in runoff, after urban BMP is applied' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'ORGP_CON');
INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) SELECT 'SOLN_CON', 0, 10, 0, 0, 'Soluble nitrogen concentration un runoff, after urban BMP is applied' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'SOLN_CON');
INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) SELECT 'SOLP_CON', 0, 3, 0, 0, 'Soluble phosphorus concentration un runoff, after urban BMP is applied' WHERE NOT EXISTS (SELECT 1 FROM hrurng WHERE HNAME = 'SOLP_CON');
-- UpdateGwRng_2009_93_7
INSERT INTO gwrng (CNUM, CRNAME, MIN_, MAX_, POS, DEF) SELECT 14, 'LAT_ORGN', 0, 200, 14, 'Organic N in the base flow (mg/l)' WHERE NOT EXISTS (SELECT 1 FROM gwrng WHERE CRNAME = 'LAT_ORGN');
INSERT INTO gwrng (CNUM, CRNAME, MIN_, MAX_, POS, DEF) SELECT 14, 'LAT_ORGP', 0, 200, 14, 'Organic P in the base flow (mg/l)' WHERE NOT EXISTS (SELECT 1 FROM gwrng WHERE CRNAME = 'LAT_ORGP');
-- UpdateChmRng_2009_93_7
INSERT INTO chmrng (CRNAME, MIN_, MAX_, MOFLAG, TYPE, FORMAT, TITLE, DEF) SELECT 'PPERCO_SUB', 10, 17.5, 0, 0, 0, 'a', '[OPTIONAL] Phosphorus percolation coefficient.' WHERE NOT EXISTS (SELECT 1 FROM chmrng WHERE CRNAME = 'PPERCO_SUB');
-- UpdateBsnRng_2009
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'VCRIT', 0, 10, 'Critical velocity' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'VCRIT');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'CSWAT', 0, 1, 'Code for new carbon routines' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'CSWAT');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'RES_STLR_CO', 0, 1, 'Reservoir sediment settling coefficient' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'RES_STLR_CO');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'RAMMO_SUB', 0, 1, 'Atmospheric deposition of ammonium (mg/l)' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'RAMMO_SUB');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'RCN_SUB', 0, 2, 'Atmospheric deposition of nitrate (mg/l)' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'RCN_SUB');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'DRYDEP_NH4', 0, 1, 'Atmospheric dry deposition of ammonium (kg/ha/yr)' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'DRYDEP_NH4');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'DRYDEP_NO3', 0, 7, 'Atmospheric dry deposition of nitrates (kg/ha/yr)' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'DRYDEP_NO3');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'BFLO_DIST', 0, 1, 'Baseflow distribution factor for subdaily simulation. 1:profile of baseflow in a day follows rainfall pattern, 0:baseflow evenly distributed to each time step during a day' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'BFLO_DIST');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'IUH', 1, 2, 'Unit hydrograph method: 1=triangular UH, 2=gamma function UH' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'IUH');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'UHALPHA', 0.5, 10, 'Alpha coefficient for gamma function unit hydrograph. Required if iuh=2 is selected' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'UHALPHA');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'EROS_SPL', 0.9, 3.1, 'The splash erosion coefficient ' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'EROS_SPL');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'RILL_MULT', 0.5, 2, 'Multiplier to USLE_K for soil susceptible to rill erosion ' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'RILL_MULT');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'EROS_EXPO', 1.5, 3, 'An exponent in the overland flow erosion equation' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'EROS_EXPO');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'SUBD_CHSED', 0, 2, 'Instream sediment routing method' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'SUBD_CHSED');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'C_FACTOR', 0.001, 0.45, 'Scaling parameter for Cover and management factor in ANSWERS erosion model' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'C_FACTOR');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'CH_D50', 10, 100, 'Median particle diameter of main channel bed [mm]' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'CH_D50');
INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) SELECT 'SIG_G', 1, 5, 'Geometric standard deviation of particle sizes' WHERE NOT EXISTS (SELECT 1 FROM bsnrng WHERE CRNAME = 'SIG_G');
-- UpdateRteRng_2009
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 14, 'CH_SIDE', 0, 5, 'Change in horizontal distance per unit vertical distance' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_SIDE');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 15, 'CH_BNK_BD', 1.1, 1.9, 'Bulk density of channel bank sediment (g/cc)' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_BNK_BD');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 16, 'CH_BED_BD', 1.1, 1.9, 'Bulk density of channel bed sediment (g/cc) ' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_BED_BD');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 17, 'CH_BNK_KD', 0.001, 3.75, 'Erodibility of channel bank sediment by jet test (cm3/N-s)' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_BNK_KD');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 18, 'CH_BED_KD', 0.001, 3.75, 'Erodibility of channel bed sediment by jet test (cm3/N-s)' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_BED_KD');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 19, 'CH_BNK_D50', 1, 10000, 'D50 Median particle size diameter of channel bank sediment (μm)' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_BNK_D50');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 20, 'CH_BED_D50', 1, 10000, 'D50 Median particle size diameter of channel bed sediment (μm)' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_BED_D50');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 21, 'CH_BNK_TC', 0, 400, 'Critical shear stress of channel bank (N/m2)' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_BNK_TC');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 22, 'CH_BED_TC', 0, 10, 'Critical shear stress of channel bed (N/m2)' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_BED_TC');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 23, 'CH_ERODMO1', 0, 1, 'Jan. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO1');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 24, 'CH_ERODMO2', 0, 1, 'Feb. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO2');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 25, 'CH_ERODMO3', 0, 1, 'Mar. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO3');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 26, 'CH_ERODMO4', 0, 1, 'Apr. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO4');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 27, 'CH_ERODMO5', 0, 1, 'May channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO5');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 28, 'CH_ERODMO6', 0, 1, 'Jun. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO6');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 29, 'CH_ERODMO7', 0, 1, 'Jul. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO7');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 30, 'CH_ERODMO8', 0, 1, 'Aug. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO8');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 31, 'CH_ERODMO9', 0, 1, 'Sep. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODMO9');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 32, 'CH_ERODM10', 0, 1, 'Oct. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODM10');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 33, 'CH_ERODM11', 0, 1, 'Nov. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODM11');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 34, 'CH_ERODM12', 0, 1, 'Dec. channel erodability factor' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_ERODM12');
INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) SELECT 35, 'CH_EQN', 0, 4, 'Sediment routing method' WHERE NOT EXISTS (SELECT 1 FROM rterng WHERE CRNAME = 'CH_EQN');
-- UpdateMgt2Range_2009
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_SALT', 'IRR_SALT', 0, 100, 'Concentration of salt in irrigation (mg/kg)' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_SALT');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_EFM', 'IRR_EFM', 0, 1, 'Irrigation efficiency (fraction).' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_EFM');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_SQ', 'IRR_SQ', 0, 1, 'Surface runoff ratio (fraction).' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_SQ');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_EFF', 'IRR_EFF', 0, 1, 'Irrigation efficiency (fraction).' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_EFF');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_MX', 'IRR_MX', 0, 100, 'Water applied each time irrigation is triggered (mm)' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_MX');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_ASQ', 'IRR_ASQ', 0, 1, 'Surface runoff ratio (fraction).' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_ASQ');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'CPST_ID', 'CPST_ID', 0, 999, 'Pesticide identification number from pesticide database.' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'CPST_ID');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'PEST_DAYS', 'PEST_DAYS', 0, 365, 'Number of days continuous pesticide will be simulated.' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'PEST_DAYS');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IPEST_FREQ', 'IPEST_FREQ', 0, 60, 'Number of days between applications.' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IPEST_FREQ');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'CPST_KG', 'CPST_KG', 0, 200, 'Amount of pesticide applied to HRU on a given day (kg/ha).' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'CPST_KG');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'BURN_FRLB', 'BURN_FRLB', 0, 1, 'Fraction of biomass and residue that burn (fraction)' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'BURN_FRLB');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_SC', 'IRR_SC', 0, 5, 'Irrigation code.' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_SC');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_NO', 'IRR_NO', 0, 99999, 'Irrigation source.' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_NO');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_SCA', 'IRR_SCA', 0, 5, 'Irrigation code.' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_SCA');
INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) SELECT 'IRR_NOA', 'IRR_NOA', 0, 99999, 'Irrigation source.' WHERE NOT EXISTS (SELECT 1 FROM mgtoprng WHERE CRNAME = 'IRR_NOA');
-- UpdateWqwRng_2009
INSERT INTO wwqrng (CRNAME, MIN_, MAX_, DEF) SELECT 'CHLA_SUBCO', 0, 5, 'Regional adjustment on sub chla_a loading' WHERE NOT EXISTS (SELECT 1 FROM wwqrng WHERE CRNAME = 'CHLA_SUBCO');
-- UpdatePndRng_2009
INSERT INTO pndrng (CRNAME, MIN_, MAX_, DEF) SELECT 'PNDEVCOEFF', 0, 5, '[OPTIONAL] Actual pond evaporation is equal to the potential evaporation times the pond evaporation coefficient.' WHERE NOT EXISTS (SELECT 1 FROM pndrng WHERE CRNAME = 'PNDEVCOEFF');
INSERT INTO pndrng (CRNAME, MIN_, MAX_, DEF) SELECT 'WETEVCOEFF', 0, 5, '[OPTIONAL] Actual pond evaporation is equal to the potential evaporation times the pond evaporation coefficient.' WHERE NOT EXISTS (SELECT 1 FROM pndrng WHERE CRNAME = 'WETEVCOEFF');
INSERT INTO pndrng (CRNAME, MIN_, MAX_, DEF) SELECT 'PND_D50', 0, 32000, '[OPTIONAL] Median particle diameter of sediment [um].' WHERE NOT EXISTS (SELECT 1 FROM pndrng WHERE CRNAME = 'PND_D50');
-- UpdateResRng_2009
INSERT INTO resrng (CRNAME, MIN_, MAX_, DEF) SELECT 'EVRSV', 0, 1, 'Lake evaporation coefficient.' WHERE NOT EXISTS (SELECT 1 FROM resrng WHERE CRNAME = 'EVRSV');
INSERT INTO resrng (CRNAME, MIN_, MAX_, DEF) SELECT 'STARG_FPS', 0, 1, 'Target volume as a fraction of the principal spillway volume.' WHERE NOT EXISTS (SELECT 1 FROM resrng WHERE CRNAME = 'STARG_FPS');
