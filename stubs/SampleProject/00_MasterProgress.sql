-- Stand-in for the GIS host that makes a project (not to be had here): the build runs these
-- files, in name order, through sqlite3 into SampleProject/Sample.mdb beside the program, makes
-- its Scenarios/Default/TxtInOut folder and points MasterProgress.SwatGDB at the shipped
-- parameter database. Two subbasins, HRUs with different land uses, soils and slopes.
CREATE TABLE MasterProgress (OBJECTID INTEGER PRIMARY KEY, WorkDir Text(255), OutputGDB Text(255), SwatGDB Text(255), DoneModelSetup Long, ArcSWAT_V_Create Text(12), ArcSWAT_V_Curr Text(12), MGT1_Checked Long);
INSERT INTO MasterProgress (WorkDir, OutputGDB, SwatGDB, DoneModelSetup, ArcSWAT_V_Create, ArcSWAT_V_Curr, MGT1_Checked) VALUES ('', '', '', 1, '2012.10_2.19', '2012.10_2.19', 1);
