-- Weather generator editor: ranges of the station values (checked on leaving their boxes) and of
-- the monthly statistics.
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('WLATITUDE', -90, 90, 'Latitude of weather station (degrees)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('WLONGITUDE', -180, 180, 'Longitude of weather station (degrees)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('WELEV', -500, 9000, 'Elevation of weather station (m)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('RAIN_YRS', 0, 100, 'Number of years of maximum monthly 0.5 h rainfall data');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TMPMX', -10, 42, 'Average daily maximum air temperature for month (deg C)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TMPMN', -30, 30, 'Average daily minimum air temperature for month (deg C)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TMPSTDMX', 1, 15, 'Standard deviation for daily maximum air temperature in month (deg C)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('TMPSTDMN', 1, 15, 'Standard deviation for daily minimum air temperature in month (deg C)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PCPMM', 0, 500, 'Average total monthly precipitation (mm)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PCPSTD', 0, 50, 'Standard deviation for daily precipitation in month (mm/day)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PCPSKW', 0, 7, 'Skew coefficient for daily precipitation in month');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PR_W1', 0, 0.95, 'Probability of a wet day following a dry day in the month');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PR_W2', 0, 0.95, 'Probability of a wet day following a wet day in the month');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PCPD', 0, 31, 'Average number of days of precipitation in month');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('RAINHHMX', 0, 125, 'Maximum 0.5 hour rainfall in entire period of record for month (mm)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SOLARAV', 0, 100, 'Average daily solar radiation for month (MJ/m2/day)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('DEWPT', 0, 25, 'Average daily dew point temperature in month (deg C)');
INSERT INTO wgnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('WNDAV', 0, 100, 'Average daily wind speed in month (m/s)');
