''' <summary>
''' The project update that runs when a project is opened (mStart.OpenProject runs CheckUpdate).
''' </summary>
Public Class UpdateTests
    ''' <summary>Every table of a database, its columns and rows, as one text.</summary>
    Private Shared Function Snapshot(ByVal strDB As String) As String
        Dim sb As New Text.StringBuilder
        For Each t As DataRow In Query("SELECT name FROM sqlite_master WHERE type = 'table' ORDER BY name", strDB).Rows
            Dim dt As DataTable = Query("SELECT * FROM [" & t(0) & "]", strDB)
            sb.AppendLine(t(0) & ": " & String.Join(",", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each r As DataRow In dt.Rows
                sb.AppendLine(String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))
            Next
        Next
        Return sb.ToString()
    End Function

    Private Shared Sub AssertOpenChangesNothing(ByVal strProject As String, ByVal strParam As String)
        Dim strBefore As String = Snapshot(strProject) & Snapshot(strParam)
        Messages.Clear()
        OnUi(Sub() Assert.True(mStart.OpenProject(strProject)))
        Assert.Empty(Messages)
        Assert.Equal(strBefore, Snapshot(strProject) & Snapshot(strParam))
    End Sub

    ''' <summary>
    ''' Copies the old project (with its own older parameter database) to a new folder, points it at
    ''' that copy and returns the project database path.
    ''' </summary>
    Private Shared Function CopyOldProject() As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "swatedit-" & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(TestDir, "OldProject"), strDir)
        Dim strProject As String = IO.Path.Combine(strDir, "Old.mdb")
        Query("UPDATE MasterProgress SET SwatGDB = '" & IO.Path.Combine(strDir, "OldParameters.mdb").Replace("/", "\") & "';", strProject)
        Messages.Clear()
        Answers.Clear()
        Return strProject
    End Function

    Private Shared Function Column(ByVal strSQL As String, Optional ByVal strDB As String = Nothing) As String
        Return String.Join(",", Query(strSQL, strDB).Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r(0), Globalization.CultureInfo.InvariantCulture)))
    End Function

    <Fact>
    Public Sub AnOldProjectIsBroughtToTheCurrentLayout()
        Dim strProject As String = CopyOldProject()
        OnUi(Sub() Assert.True(mStart.OpenProject(strProject)))
        Dim strParam As String = m_wsnSwatGDB.Replace("\", "/")
        ' The only message tells that the old sep is kept as sep_backup.
        Assert.Equal(1, Messages.Count)
        Assert.Contains("sep_backup", Messages(0))
        ' Added columns with their defaults; columns the update drops are gone.
        Dim row As DataRow = Query("SELECT cio.DEPFILE, cio.ISOL, cio.IHUMUS, cio.ISNOW, gw.LAT_ORGN, " &
            "chm.PPERCO_SUB10, bsn.VCRIT, bsn.BFLO_DIST, rte.CH_SIDE, rte.CH_EQN, mgt1.CN_SLOPE, wwq.CHLA_SUBCO, pnd.PNDEVCOEFF, " &
            "pnd.PND_D50, res.EVRSV, sub.SUBSNOW FROM cio, hru, gw, chm, bsn, rte, mgt1, wwq, pnd, res, sub").Rows(0)
        Assert.Equal({"ATMO.ATM", "0", "0", "0", "0", "10", "0", "0.75", "0", "0", "0", "1", "0", "0", "0.6", "0"},
                     row.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)).ToArray())
        Assert.False(Query("SELECT * FROM bsn").Columns.Contains("BUFF_CF"))
        Assert.False(Query("SELECT * FROM rte").Columns.Contains("CH_SAN"))
        Assert.Equal("0,0,0,0,0", Column("SELECT IRR_SC FROM mgt2 ORDER BY OID"))
        ' sno is made from sub; sep is rebuilt, one row per HRU, the old one kept.
        Assert.Equal("1,2", Column("SELECT SUBBASIN FROM sno WHERE SFTMP1 = 1 AND TIMP10 = 1 ORDER BY SUBBASIN"))
        Assert.Equal("0,0,0", Column("SELECT ISEP_OPT FROM sep ORDER BY OID"))
        Assert.Equal("1995", Column("SELECT ISEP_IYR FROM sep_backup"))
        ' HRUs with operations get HUSC 0, and their operations are numbered per HRU and year.
        Assert.Equal("0,0,1", Column("SELECT HUSC FROM mgt1 ORDER BY SUBBASIN, HRU"))
        Assert.Equal("1,2,3,1,1", Column("SELECT OP_NUM FROM mgt2 ORDER BY OID"))
        Assert.Equal("1,2,3,1,0", Column("SELECT OP_NUM FROM OpSchedules ORDER BY ID", strParam))
        ' Range rows added once each; template tables copied; version stamped.
        Assert.Equal("1,1,1,1,1,1,1", Column("SELECT COUNT(*) FROM bsnrng WHERE CRNAME = 'SIG_G' UNION ALL SELECT COUNT(*) FROM hrurng WHERE HNAME = 'CF' " &
            "UNION ALL SELECT COUNT(*) FROM rterng WHERE CRNAME = 'CH_ERODM12' UNION ALL SELECT COUNT(*) FROM mgtoprng WHERE CRNAME = 'IRR_NOA' " &
            "UNION ALL SELECT COUNT(*) FROM resrng WHERE CRNAME = 'STARG_FPS' UNION ALL SELECT COUNT(*) FROM pndrng WHERE CRNAME = 'PND_D50' " &
            "UNION ALL SELECT COUNT(*) FROM gwrng WHERE CRNAME = 'LAT_ORGP'", strParam))
        ' The editors' range rows, with the update's, are those of the shipped parameter database.
        Dim strRanges As String = String.Join(" UNION ALL ", {"bsn", "crop", "hru", "res", "wgn"}.Select(Function(t) "SELECT '" & t & " ' || " &
            If(t = "hru", "HNAME", "CRNAME") & " FROM " & t & "rng")) & " ORDER BY 1"
        Assert.Equal(Column(strRanges, IO.Path.Combine(TestDir, "Databases", "Parameters.mdb")), Column(strRanges, strParam))
        Assert.Equal("2,2,6,4", Column("SELECT COUNT(*) FROM septwq UNION ALL SELECT COUNT(*) FROM septwqdefault UNION ALL " &
            "SELECT COUNT(*) FROM septwqrng UNION ALL SELECT COUNT(*) FROM seprng", strParam))
        Assert.NotNull(Query("SELECT * FROM opsrng", strParam))
        Assert.Equal("2012.10_2.19|1", Column("SELECT ArcSWAT_V_Curr || '|' || MGT1_Checked FROM MasterProgress"))
        AssertOpenChangesNothing(strProject, strParam)
        ' Each editor opens on the updated project and saves an edit; the update makes no ops table,
        ' and the operations editor says so.
        OnUi(Sub()
                 Dim main As New frmMain
                 main.Show()
                 main.cmdBsn.PerformClick()
                 frmBsnEditForm.cmdEdit.PerformClick()
                 frmBsnEditForm.txtESCO.Text = "0.8"
                 frmBsnEditForm.cmdSave.PerformClick()
                 main.cmdCrop.PerformClick()
                 frmCropEditForm.lstCrop.SelectedItem = "Pasture"
                 TypeInto(frmCropEditForm.txtBIO_E, "41.5")
                 frmCropEditForm.cmdSave.PerformClick()
                 OpenSubInput("HRU (.Hru)", "1", "AGRR", "TX047", "0-2")
                 frmHruEditForm.cmdEdit.PerformClick()
                 TypeInto(frmHruEditForm.txtESCO, "0.8")
                 frmHruEditForm.chkCurrentHru.CheckState = CheckState.Checked
                 frmHruEditForm.cmdSave.PerformClick()
                 OpenSubInput("Operations (.Ops)", "1")
                 OpenSubInput("Weather Generator (.Wgn)", "2")
                 frmWgnEditForm.cmdEdit.PerformClick()
                 frmWgnEditForm.txtWELEV.Text = "400"
                 frmWgnEditForm.cmdSave.PerformClick()
                 OpenSubInput("Snow / Elevation Bands (.Sno)", "2")
                 frmSnowEditForm.cmdEdit.PerformClick()
                 TypeInto(frmSnowEditForm.txtSMFMX5, "6")
                 frmSnowEditForm.cmdSave.PerformClick()
                 frmSnowEditForm.cmdExit.PerformClick()
                 OpenSubInput("Reservoir (.Res)", "2")
                 frmResEditForm.cmdEdit.PerformClick()
                 frmResEditForm.txtRES_ESA.Text = "50"
                 frmResEditForm.cmdSave.PerformClick()
                 Pump()
             End Sub)
        Assert.Equal(6, Messages.Where(Function(m) m = "Edits Saved!").Count)
        Assert.StartsWith("The 'ops' table has not been created yet", Messages(3))
        Assert.Equal(7, Messages.Count)
        Assert.Equal("0.8|0.8|400.0|6.0|50.0|41.5", Column("SELECT bsn.ESCO || '|' || hru.ESCO || '|' || wgn.WELEV || '|' || sno.SMFMX5 || '|' || res.RES_ESA " &
            "FROM bsn, hru, wgn, sno, res WHERE hru.OBJECTID = 1 AND wgn.SUBBASIN = 2 AND sno.SUBBASIN = 2 AND res.SUBBASIN = 2") & "|" &
            Column("SELECT BIO_E FROM crop WHERE CPNM = 'PAST'", strParam))
    End Sub

    <Fact>
    Public Sub APartlyUpdatedProjectGetsOnlyWhatIsMissing()
        ' The old project once updated, then stamped with a 2009 version, and wwq and hru without the
        ' columns the update adds to them.
        Dim strProject As String = CopyOldProject()
        OnUi(Sub() Assert.True(mStart.OpenProject(strProject)))
        Dim strPartly As String = "UPDATE MasterProgress SET ArcSWAT_V_Curr = '2009.93.7';|ALTER TABLE wwq DROP COLUMN CHLA_SUBCO;" &
            String.Concat("EVPOT CF CFH CFDEC SED_CON ORGN_CON ORGP_CON SOLN_CON SOLP_CON".Split(" "c).Select(Function(c) "|ALTER TABLE hru DROP COLUMN " & c & ";"))
        Array.ForEach(strPartly.Split("|"c), Sub(q) Query(q, strProject))
        Dim strBefore As String = Snapshot(strProject)
        Messages.Clear()
        OnUi(Sub() Assert.True(mStart.OpenProject(strProject)))
        ' Only wwq and hru get their columns and the version is stamped: the current sep is not rebuilt.
        Assert.Empty(Messages)
        Assert.Equal("1", Column("SELECT CHLA_SUBCO FROM wwq"))
        Assert.Equal("0.5|1.0,0.5|1.0,0.5|1.0", Column("SELECT EVPOT || '|' || CF FROM hru"))
        Assert.Equal("2012.10_2.19", Column("SELECT ArcSWAT_V_Curr FROM MasterProgress"))
        Array.ForEach(strPartly.Split("|"c), Sub(q) Query(q, strProject))
        Assert.Equal(strBefore, Snapshot(strProject))
    End Sub

    <Fact>
    Public Sub ACurrentProjectIsLeftAsItIs()
        Dim strProject As String = OpenSampleProject(False)
        Dim strParam As String = IO.Path.Combine(IO.Path.GetDirectoryName(strProject), "Parameters.mdb")
        AssertOpenChangesNothing(strProject, strParam)
        AssertOpenChangesNothing(strProject, strParam)
    End Sub
End Class
