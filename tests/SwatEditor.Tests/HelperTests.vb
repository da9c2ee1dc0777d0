''' <summary>
''' The shared helpers that no screen calls: DBHelper, AccessTableExists2, WritePET and the
''' database file writers of PrintAllDatabaseTables.
''' </summary>
Public Class HelperTests
    <Fact>
    Public Sub DBHelperReadsATableAndAScalar()
        Dim helper As New DBHelper
        helper.DBPath = OpenSampleProject(False)
        Dim dt As DataTable = helper.GetDataTable("SELECT SUBBASIN FROM sub ORDER BY SUBBASIN;")
        Assert.Equal(New Object() {1, 2}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray())
        Assert.Equal(4, CInt(helper.GetScalar("SELECT COUNT(*) FROM hru WHERE SUBBASIN = 1;")))
    End Sub

    <Fact>
    Public Sub AccessTableExists2FindsOnlyTablesThatAreThere()
        OpenSampleProject()
        Assert.True(AccessTableExists2(cnSwatInput, "hru"))
        Assert.False(AccessTableExists2(cnSwatInput, "nosuchtable"))
    End Sub

    <Fact>
    Public Sub WritePETMarksDaysOutsideTheTableAsMissing()
        Dim strDir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        m_wsnTextInOut = strDir.Replace("/", "\")
        Dim tbPet As New DataTable
        tbPet.Columns.Add("OBJECTID", GetType(Integer))
        tbPet.Columns.Add("Date", GetType(Date))
        tbPet.Columns.Add("PET1", GetType(Single))
        tbPet.Columns.Add("PET2", GetType(Single))
        tbPet.Rows.Add(1, #1/2/2003#, 1.5F, -99.0F)
        tbPet.Rows.Add(2, #1/3/2003#, 12.25F, 3.0F)
        WritePET(#1/1/2003#, #1/4/2003#, tbPet)
        Dim lines() As String = IO.File.ReadAllLines(IO.Path.Combine(strDir, "pet.pet"))
        Assert.Equal(5, lines.Length)
        Assert.Equal("2003001-099.000-099.000", lines(1))
        Assert.Equal("20030020001.500-099.000", lines(2))
        Assert.Equal("20030030012.2500003.000", lines(3))
        Assert.Equal("2003004-099.000-099.000", lines(4))
    End Sub

    <Fact>
    Public Sub PrintAllDatabaseTablesWritesEachDatabaseFile()
        Dim strDir As String = IO.Path.GetDirectoryName(OpenSampleProject(False))
        Dim strGDB As String = IO.Path.Combine(strDir, "Small.mdb")
        IO.File.WriteAllBytes(strGDB, New Byte() {})
        For Each strSQL As String In {
            "CREATE TABLE crop (OBJECTID Long, ICNUM Long, CPNM Text(4), IDC Long, BIO_E Single, HVSTI Single, BLAI Single, FRGRW1 Single, LAIMX1 Single, FRGRW2 Single, LAIMX2 Single, DLAI Single, CHTMX Single, RDMX Single, T_OPT Single, T_BASE Single, CNYLD Single, CPYLD Single, BN1 Single, BN2 Single, BN3 Single, BP1 Single, BP2 Single, BP3 Single, WSYF Single, USLE_C Single, GSI Single, VPDFR Single, FRGMAX Single, WAVP Single, CO2HI Single, BIOEHI Single, RSDCO_PL Single, ALAI_MIN Single, BIO_LEAF Single, MAT_YRS Single, BMX_TREES Single, EXT_COEF Single, BM_DIEOFF Single);",
            "INSERT INTO crop VALUES (1, 19, 'CORN', 4, 39, 0.5, 3, 0.15, 0.05, 0.5, 0.95, 0.7, 2.5, 2, 25, 8, 0.0141, 0.002, 0.047, 0.0177, 0.0138, 0.0048, 0.0018, 0.0014, 0.3, 0.2, 0.006, 4, 0.75, 7.2, 660, 45, 0.05, 0.75, 0, 0, 0, 0.65, 0.1);",
            "CREATE TABLE urban (OBJECTID Long, IUNUM Long, URBNAME Text(4), URBFLNM Text(55), FIMP Single, FCIMP Single, CURBDEN Single, URBCOEF Single, DIRTMX Single, THALF Single, TNCONC Single, TPCONC Single, TNO3CONC Single, OV_N Single, CN2A Single, CN2B Single, CN2C Single, CN2D Single, URBCN2 Single);",
            "INSERT INTO urban VALUES (1, 1, 'URHD', 'Residential-High Density', 0.6, 0.44, 0.24, 0.18, 225, 0.75, 550, 223, 7.2, 0.1, 31, 59, 72, 79, 98);",
            "CREATE TABLE pest (OBJECTID Long, IPNUM Long, PESTNAME Text(17), SKOC Single, WOF Single, HLIFE_F Single, HLIFE_S Single, AP_EF Single, WSOL Single);",
            "INSERT INTO pest VALUES (1, 1, '2,4-D', 20, 0.45, 9, 10, 0.75, 890);",
            "CREATE TABLE fert (OBJECTID Long, IFNUM Long, FERTNM Text(8), FMINN Single, FMINP Single, FORGN Single, FORGP Single, FNH3N Single, BACTPDB Single, BACTLPDB Single, BACTKDDB Single);",
            "INSERT INTO fert VALUES (1, 4, 'UREA', 0.46, 0, 0, 0, 1, 0, 0, 0);",
            "CREATE TABLE till (OBJECTID Long, ITNUM Long, TILLNM Text(8), EFFMIX Single, DEPTIL Single, RRNS Single);",
            "INSERT INTO till VALUES (1, 5, 'MOLDBRD', 0.95, 150, 50);",
            "CREATE TABLE septwq (OBJECTID Long, IST Long, SPTNAME Text(20), SPTFULLNAME Text(100), SPTQ Single, BODCONC Single, TSSCONC Single, TNCONC Single, NH4CONC Single, NO3CONC Single, NO2CONC Single, ORGNCONC Single, TPCONC Single, PO4CONC Single, ORGPCONC Single, FCOLI Single);",
            "INSERT INTO septwq VALUES (1, 1, 'GCON', 'Generic conventional', 0.227, 175, 75, 60, 48, 0.004, 0, 12, 15, 9.6, 5.4, 10000000);"}
            Query(strSQL, strGDB)
        Next
        m_wsnSwatGDB = strGDB.Replace("/", "\")
        m_wsnProject = strDir.Replace("/", "\")
        m_wsnTextInOut = m_wsnProject & "\Scenarios\Default\TxtInOut"
        OnUi(Sub() PrintAllDatabaseTables(m_wsnSwatGDB))
        Assert.Empty(Messages)
        Dim strOut As String = IO.Path.Combine(strDir, "Scenarios", "Default", "TxtInOut")
        Dim plant() As String = IO.File.ReadAllLines(IO.Path.Combine(strOut, "plant.dat"))
        Assert.Equal({"  19  CORN   4",
                      "   39.0000    0.5000    3.0000    0.1500    0.0500    0.5000    0.9500    0.7000    2.5000    2.0000",
                      "   25.0000    8.0000    0.0141    0.0020    0.0470    0.0177    0.0138    0.0048    0.0018    0.0014",
                      "    0.3000    0.2000    0.0060    4.0000    0.7500    7.2000  660.0000   45.0000    0.0500    0.7500",
                      "    0.0000         0    0.0000    0.6500    0.1000"}, plant)
        Assert.Equal({"  1  GCON                Generic conventional",
                      "       0.227     175.000      75.000      60.000      48.000       0.004       0.000      12.000      15.000       9.600       5.40010000000.000"},
                     IO.File.ReadAllLines(IO.Path.Combine(strOut, "septwq.dat")))
        Assert.Equal("   5    MOLDBRD            0.950         150.000          50.000", IO.File.ReadAllLines(IO.Path.Combine(strOut, "till.dat"))(0))
        Assert.Equal(2, IO.File.ReadAllLines(IO.Path.Combine(strOut, "urban.dat")).Length)
        Assert.StartsWith("  1            2,4-D", IO.File.ReadAllLines(IO.Path.Combine(strOut, "pest.dat"))(0))
        Assert.StartsWith("   4     UREA   0.460", IO.File.ReadAllLines(IO.Path.Combine(strOut, "fert.dat"))(0))
    End Sub
End Class
