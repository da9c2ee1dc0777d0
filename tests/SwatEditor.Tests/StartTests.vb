''' <summary>
''' Opening the sample project sets the project path with backslashes, the application folder, the
''' TxtInOut folder and Parameters.mdb, and opens both database connections without any message. A
''' project that cannot be found, or one whose MasterProgress names a missing parameter database,
''' makes mStart.OpenProject return False with a message. The main window's subbasin input chooser
''' narrows each list to the land uses, soils and slopes the choices above it allow. Its land-use
''' list is disabled for the weather generator file.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub OpensTheSampleProjectThroughTheStart()
        Dim strProject As String = OpenSampleProject()
        ' m_wsnOutGDB holds backslashes, so the expected path has "/" replaced before comparing.
        Assert.Equal(IO.Path.GetFullPath(strProject).Replace("/", "\"), m_wsnOutGDB)
        Assert.EndsWith("\", strSWATAppPath)
        Assert.EndsWith("\Scenarios\Default\TxtInOut", m_wsnTextInOut)
        Assert.EndsWith("Parameters.mdb", m_wsnSwatGDB)
        Assert.Equal(ConnectionState.Open, cnSwatInput.State)
        Assert.Equal(ConnectionState.Open, cnSwatParam.State)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub AMissingProjectOrParameterDatabaseIsReported()
        OnUi(Sub() Assert.False(mStart.OpenProject("/nowhere/none.mdb")))
        Assert.Contains("could not be opened", Messages.Last())
        Dim strProject As String = OpenSampleProject(False)
        ' SwatGDB in MasterProgress is pointed at a database that does not exist.
        Query("UPDATE MasterProgress SET SwatGDB = 'C:\nowhere\none.mdb';", strProject)
        OnUi(Sub() Assert.False(mStart.OpenProject(strProject)))
        Assert.Contains("does not exists", Messages(0))
    End Sub
End Class

Public Class EditSubInputTests
    <Fact>
    Public Sub TheChoicesFollowEachOther()
        OpenSampleProject()
        OnUi(Sub()
                 Dim main As New frmMain
                 main.Show()
                 main.cmdSubInput.PerformClick()
                 Dim frm As frmEditSubInput = frmEditSubInputForm
                 Assert.Equal("HRU (.Hru)", frm.cboFile.Text)
                 Assert.Equal({"1", "2"}, frm.cboSub.Items.Cast(Of String).ToArray())
                 Assert.Equal({"AGRR", "PAST"}, frm.cboLu.Items.Cast(Of String).ToArray())
                 Assert.Equal({"TX047", "TX236"}, frm.cboSoil.Items.Cast(Of String).ToArray())
                 Assert.Equal({"0-2", "2-9999"}, frm.cboSlope.Items.Cast(Of String).ToArray())
                 ' Choosing soil TX236 leaves only the 0-2 slope class.
                 frm.cboSoil.SelectedItem = "TX236"
                 Assert.Equal({"0-2"}, frm.cboSlope.Items.Cast(Of String).ToArray())
                 ' Subbasin 2 offers FRSD and PAST as land uses and only TX236 as soil.
                 frm.cboSub.SelectedItem = "2"
                 Assert.Equal({"FRSD", "PAST"}, frm.cboLu.Items.Cast(Of String).ToArray())
                 Assert.Equal({"TX236"}, frm.cboSoil.Items.Cast(Of String).ToArray())
                 ' The land-use list is disabled once the weather generator file is chosen.
                 frm.cboFile.SelectedItem = "Weather Generator (.Wgn)"
                 Assert.False(frm.cboLu.Enabled)
                 frm.Close()
                 main.Close()
             End Sub)
    End Sub
End Class
