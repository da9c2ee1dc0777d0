''' <summary>
''' The shared helpers that no screen calls: DBHelper, AccessTableExists2, WritePET and the
''' database file writers of PrintAllDatabaseTables.
''' </summary>
Public Class HelperTests
    ''' <summary>
    ''' Subbasins 1 and 2 come back in order from GetDataTable. GetScalar counts the HRUs of
    ''' subbasin 1: four of the six in the sample.
    ''' </summary>
    <Fact>
    Public Sub DBHelperReadsATableAndAScalar()
        Dim helper As New DBHelper
        helper.DBPath = OpenSampleProject(False)
        Dim dt As DataTable = helper.GetDataTable("SELECT SUBBASIN FROM sub ORDER BY SUBBASIN;")
        Assert.Equal(New Object() {1, 2}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray())
        Assert.Equal(4, CInt(helper.GetScalar("SELECT COUNT(*) FROM hru WHERE SUBBASIN = 1;")))
    End Sub

    ''' <summary>
    ''' The check finds an existing table and returns False for an unknown name, rather than
    ''' failing.
    ''' </summary>
    <Fact>
    Public Sub AccessTableExists2FindsOnlyTablesThatAreThere()
        OpenSampleProject()
        Assert.True(AccessTableExists2(cnSwatInput, "hru"))
        Assert.False(AccessTableExists2(cnSwatInput, "nosuchtable"))
    End Sub

    <Fact>
    Public Sub WritePETMarksDaysOutsideTheTableAsMissing()
        ' A fresh temporary folder stands in for TxtInOut. It is given backslashes because that is
        ' the form m_wsnTextInOut normally holds.
        Dim strDir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        m_wsnTextInOut = strDir.Replace("/", "\")
        Dim tbPet As New DataTable
        tbPet.Columns.Add("OBJECTID", GetType(Integer))
        tbPet.Columns.Add("Date", GetType(Date))
        tbPet.Columns.Add("PET1", GetType(Single))
        tbPet.Columns.Add("PET2", GetType(Single))
        tbPet.Rows.Add(1, #1/2/2003#, 1.5F, -99.0F)
        tbPet.Rows.Add(2, #1/3/2003#, 12.25F, 3.0F)
        ' The range from 1 January to 4 January covers four days, and the file gets one header
        ' line plus a line per day, so 5 lines. Each day line is the year and a three-digit day of
        ' the year, then one 8-character field per PET column. Days with no row, like the 1st and
        ' 4th, get -099.000 in every column.
        WritePET(#1/1/2003#, #1/4/2003#, tbPet)
        Dim lines() As String = IO.File.ReadAllLines(IO.Path.Combine(strDir, "pet.pet"))
        Assert.Equal(5, lines.Length)
        Assert.Equal("2003001-099.000-099.000", lines(1))
        Assert.Equal("20030020001.500-099.000", lines(2))
        Assert.Equal("20030030012.2500003.000", lines(3))
        Assert.Equal("2003004-099.000-099.000", lines(4))
        WritePET(#1/3/2003#, #1/3/2003#, tbPet)
        Assert.Equal("20030030012.2500003.000", IO.File.ReadAllLines(IO.Path.Combine(strDir, "pet.pet"))(1))
    End Sub

    <Fact>
    Public Sub PrintAllDatabaseTablesWritesEachDatabaseFile()
        OpenSampleProject()
        ' All the database files are written into m_wsnTextInOut without a single message. Each
        ' assertion below fixes the column layout of one file's first record.
        OnUi(Sub() PrintAllDatabaseTables(m_wsnSwatGDB))
        Assert.Empty(Messages)
        Dim strOut As String = m_wsnTextInOut.Replace("\", "/")
        Dim plant() As String = IO.File.ReadAllLines(IO.Path.Combine(strOut, "plant.dat"))
        Assert.Equal({"   1  AGRL   4",
                      "   33.5000    0.4500    3.0000    0.1500    0.0500    0.5000    0.9500    0.6400    1.0000    2.0000",
                      "   30.0000   11.0000    0.0199    0.0032    0.0440    0.0164    0.0128    0.0060    0.0022    0.0018",
                      "    0.2500    0.2000    0.0050    4.0000    0.7500    7.2000  660.0000   39.0000    0.0500    0.0000",
                      "    0.0000         0    0.0000    0.6500    0.1000"}, plant.Take(5))
        Assert.Equal({"  1  GCON                Generic type conventional system",
                      "       0.227     175.000      75.000      60.000      48.000       0.004       0.000      12.000      15.000       9.600       5.40010000000.000"},
                     IO.File.ReadAllLines(IO.Path.Combine(strOut, "septwq.dat")).Take(2))
        Assert.Equal("   1    FALLPLOW           0.550         150.000          30.000", IO.File.ReadAllLines(IO.Path.Combine(strOut, "till.dat"))(0))
        Assert.Equal({"  1 URHD                                Residential-High Density   0.600   0.440",
                      "       0.240   0.180 225.000   0.750 550.000 223.000   7.200  98.0"},
                     IO.File.ReadAllLines(IO.Path.Combine(strOut, "urban.dat")).Take(2))
        Assert.Equal("  1         Alachlor     170.0 0.45     5.0    15.0 0.75    242.000", IO.File.ReadAllLines(IO.Path.Combine(strOut, "pest.dat"))(0))
        Assert.StartsWith("   1   Elem-N   1.000", IO.File.ReadAllLines(IO.Path.Combine(strOut, "fert.dat"))(0))
    End Sub
End Class
