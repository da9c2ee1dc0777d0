''' <summary>
''' The reservoir editor, opened as a user does: main window, "Subbasin inputs", Reservoir, a
''' subbasin, OK. Subbasin 2 drains into subbasin 1; both have a reservoir.
''' </summary>
Public Class ResEditTests
    ''' <summary>
    ''' The shared data folder, three levels above TestDir, holds resmon.dbf and resday.mdb.
    ''' </summary>
    Private Shared ReadOnly DataDir As String = IO.Path.GetFullPath(IO.Path.Combine(TestDir, "..", "..", "..", "data"))

    ''' <summary>
    ''' Opens the reservoir editor through OpenSubInput with the ".Res" choice and the given
    ''' subbasin, then returns the frmResEditForm instance.
    ''' </summary>
    Private Shared Function OpenRes(ByVal intSub As Integer) As frmResEdit
        OpenSubInput("Reservoir (.Res)", CStr(intSub))
        Return frmResEditForm
    End Function

    ''' <summary>
    ''' Returns the column's raw value for the subbasin, which defaults to 2. Assertions therefore
    ''' compare against the column's own type, for example 50.0 as Double.
    ''' </summary>
    Private Shared Function Res(ByVal strCol As String, Optional ByVal intSub As Integer = 2) As Object
        Return Query("SELECT " & strCol & " FROM res WHERE SUBBASIN = " & intSub & ";").Rows(0)(0)
    End Function

    ''' <summary>Picks a file with the editor's file button, and answers the table-name box with a name.</summary>
    Private Shared Sub PickFile(ByVal frm As frmResEdit, ByVal strPath As String, Optional ByVal strTable As String = "")
        ' The timer answers the "Table Name" box that a multi-table file brings up. It fills the
        ' box's first TextBox with strTable and clicks its AcceptButton.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 ' ToList takes a snapshot of the open forms first, because
                                 ' clicking the accept button closes the form while the loop runs.
                                 For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Text = "Table Name" AndAlso f.Visible).ToList()
                                     box.Controls.OfType(Of TextBox).First().Text = strTable
                                     CType(box.AcceptButton, Button).PerformClick()
                                     tmr.Stop()
                                 Next
                             End Sub
        ' The path is primed on OpenFileDialog1 before cmdFile is clicked, so the click picks that
        ' file.
        TestSupport.PickFile(frm.OpenFileDialog1, strPath)
        tmr.Start()
        frm.cmdFile.PerformClick()
        ' The timer is stopped again after the click, because .txt and .dbf files bring up no
        ' table box and leave it running.
        tmr.Stop()
    End Sub


    <Fact>
    Public Sub OpensTheSubbasinsReservoirAndLakeValues()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 ' The title keeps the form's own "Resrvoir ID:" spelling and two spaces before
                 ' the ID.
                 Assert.Equal("Edit Reservoir Parameters, Subbasin: 2, Resrvoir ID:  1", frm.Text)
                 Assert.Equal("45", frm.txtRES_ESA.Text)
                 Assert.Equal("0.6", frm.txtEVRSV.Text)
                 Assert.Equal("5.5", frm.txtNSETLR1.Text)
                 ' The tooltip of each box gives the parameter's range, here 0 to 1 for CHLAR.
                 Assert.Contains("Min 0 Max 1", frm.ToolTip1.GetToolTip(frm.txtCHLAR))
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesChangedValuesToRes()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 frm.txtRES_ESA.Text = "50"
                 frm.txtLKPST_REA.Text = "0.5"
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("Edits Saved!", Messages.Last())
        Assert.Equal(50.0, Res("RES_ESA"))
        Assert.Equal(0.5, Res("LKPST_REA"))
        ' Subbasin 1 still has 120, so Save wrote only the open subbasin's row.
        Assert.Equal(120.0, Res("RES_ESA", 1))
    End Sub

    <Fact>
    Public Sub SwitchingTheMonthlyBlockKeepsEachBlocksValues()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 frm.txtJan.Text = "5"
                 ' The combo switches the twelve month boxes between parameter blocks. Index 0 is
                 ' OFLOWMX1 to 12 and index 2 is STARG1 to 12, so Jan shows that block's 0.
                 frm.cboMonthParam.SelectedIndex = 2
                 Assert.Equal("0", frm.txtJan.Text)
                 frm.txtDec.Text = "7"
                 frm.cboMonthParam.SelectedIndex = 0
                 ' Returning to index 0 shows the 5 typed earlier, so each block keeps its own
                 ' edits until Save.
                 Assert.Equal("5", frm.txtJan.Text)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal(5.0, Res("OFLOWMX1"))
        Assert.Equal(7.0, Res("STARG12"))
    End Sub

    <Fact>
    Public Sub ChangingTheOutflowOptionIsSaved()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 ' IRESCO index 2 disables the file button. IFLOD1R index 4 is stored as 5, one
                 ' above the list index.
                 frm.cboIRESCO.SelectedIndex = 2
                 Assert.False(frm.cmdFile.Enabled)
                 frm.cboIFLOD1R.SelectedIndex = 4
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal(2, CInt(Res("IRESCO")))
        Assert.Equal(5, CInt(Res("IFLOD1R")))
    End Sub

    <Fact>
    Public Sub AValueOutOfRangeIsRefusedAndOneInRangeKept()
        ' An older parameter database gets its range rows from the project update.
        Dim strProject As String = OpenSampleProject(False)
        Query("DELETE FROM resrng WHERE CRNAME IN ('OFLOWMN_FPS', 'EVRSV');", IO.Path.Combine(IO.Path.GetDirectoryName(strProject), "Parameters.mdb"))
        OnUi(Sub() mStart.OpenProject(strProject))
        ' Messages is cleared after the project opens, so the array checked below holds only the
        ' editor's messages, in order.
        Messages.Clear()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 TypeInto(frm.txtWURTNF, "5")
                 Assert.Equal("0", frm.txtWURTNF.Text)
                 ' OFLOWMN_FPS 0.5 is accepted and saved, while WURTNF 5 and EVRSV 1.5 are
                 ' refused. EVRSV's message shows that its range is known again.
                 TypeInto(frm.txtOFLOWMN_FPS, "0.5")
                 TypeInto(frm.txtEVRSV, "1.5")
                 Assert.Equal("0.6", frm.txtEVRSV.Text)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal({"WURTNF should be >= 0 and <= 1", "EVRSV should be >= 0 and <= 1", "Edits Saved!"}, Messages.ToArray())
        Assert.Equal(0.5, Res("OFLOWMN_FPS"))
        Assert.Equal(0.0, Res("WURTNF"))
    End Sub

    <Fact>
    Public Sub CancelRestoresTheStoredValues()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 frm.txtRES_ESA.Text = "50"
                 ' IFLOD2R index 6 is undone by Cancel, back to index 0, which Save stores as 1.
                 frm.cboIFLOD2R.SelectedIndex = 6
                 frm.cmdCancel.PerformClick()
                 Assert.Equal("45", frm.txtRES_ESA.Text)
                 Assert.Equal(0, frm.cboIFLOD2R.SelectedIndex)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal(45.0, Res("RES_ESA"))
        Assert.Equal(1, CInt(Res("IFLOD2R")))
    End Sub

    <Fact>
    Public Sub ExitClosesTheEditorAndHelpOpensFromItsMenu()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.ContextMenu1.MenuItems(0).PerformClick()
                 Assert.True(helpwin.Visible)
                 frm.cmdExit.PerformClick()
                 ' The editor's disposal is checked only after Pump has processed pending window
                 ' messages.
                 Pump()
                 Assert.True(frm.IsDisposed)
                 Assert.False(helpwin.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub AnOlderResTableGetsTheRoutingReservoirNumbers()
        OpenSampleProject()
        ' With RESID_FIG dropped, opening subbasin 1 puts it back with values. Subbasin 1 gets 2
        ' and subbasin 2 gets 1, and the title shows ID 2.
        Query("ALTER TABLE res DROP COLUMN RESID_FIG;")
        OnUi(Sub() Assert.EndsWith("Resrvoir ID:  2", OpenRes(1).Text))
        Assert.Equal(2, CInt(Res("RESID_FIG", 1)))
        Assert.Equal(1, CInt(Res("RESID_FIG", 2)))
    End Sub

    <Fact>
    Public Sub AMeasuredDailyTextFileFillsTheTimeSeries()
        OpenSampleProject()
        ' The CSV is written next to the project database. Backslashes are turned into slashes so
        ' GetDirectoryName splits the path where "/" is the separator.
        Dim strFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(m_wsnOutGDB.Replace("\", "/")), "resday.txt")
        IO.File.WriteAllText(strFile, "DATE,RESOUTFLOW" & vbCrLf & "2000-01-01,12.5" & vbCrLf & "2000-01-02,14" & vbCrLf)
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 ' IRESCO index 3 takes a daily file whose path is stored in RESDAYO. Index 1
                 ' takes a monthly one in RESMONO.
                 frm.cboIRESCO.SelectedIndex = 3
                 PickFile(frm, strFile)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("Edits Saved!", Messages.Last())
        ' The imported values go to TimeSeries under feature 300003, while feature 300002 keeps
        ' its single existing row.
        Dim dt As DataTable = Query("SELECT TSDateTime, TSValue FROM TimeSeries WHERE FeatureID = 300003 ORDER BY TSDateTime;")
        Assert.Equal({12.5, 14.0}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(1))).ToArray())
        Assert.Equal(#1/2/2000#, CDate(dt.Rows(1)(0)))
        Assert.Equal(1, Query("SELECT * FROM TimeSeries WHERE FeatureID = 300002;").Rows.Count)
        Assert.Equal(3, CInt(Res("IRESCO")))
        Assert.EndsWith("\resday.txt", CStr(Res("RESDAYO")))
    End Sub

    <Fact>
    Public Sub AMeasuredMonthlyDBaseFileFillsTheTimeSeries()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 frm.cboIRESCO.SelectedIndex = 1
                 ' The monthly dBase file yields 12 rows. The last row is 1 December 2000 with
                 ' value 18.
                 PickFile(frm, IO.Path.Combine(DataDir, "resmon.dbf"))
                 frm.cmdSave.PerformClick()
             End Sub)
        Dim dt As DataTable = Query("SELECT TSDateTime, TSValue FROM TimeSeries WHERE FeatureID = 300003 ORDER BY TSDateTime;")
        Assert.Equal(12, dt.Rows.Count)
        Assert.Equal(#12/1/2000#, CDate(dt.Rows(11)(0)))
        Assert.Equal(18.0, CDbl(dt.Rows(11)(1)))
        Assert.EndsWith("\resmon.dbf", CStr(Res("RESMONO")))
    End Sub

    <Fact>
    Public Sub AMeasuredFileInAnAccessTableFillsTheTimeSeries()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 frm.cboIRESCO.SelectedIndex = 3
                 ' The Access database needs a table name. "flow" is answered in the box and shown
                 ' as "resday.mdb\flow".
                 PickFile(frm, IO.Path.Combine(DataDir, "resday.mdb"), "flow")
                 Assert.EndsWith("resday.mdb\flow", frm.txtRESDAYO.Text)
                 frm.cmdSave.PerformClick()
             End Sub)
        Dim dt As DataTable = Query("SELECT TSValue FROM TimeSeries WHERE FeatureID = 300003 ORDER BY TSDateTime;")
        Assert.Equal({12.5, 14.0, 9.75}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub AMeasuredFileWithoutAReservoirMonitoringPointIsReported()
        OpenSampleProject()
        ' Removing monitoring point 300003 makes Save fail with a "no row at position 0" message.
        ' The old TimeSeries row is left, and IRESCO keeps 0.
        Query("DELETE FROM MonitoringPoint WHERE HydroID = 300003;")
        OnUi(Sub()
                 Dim frm = OpenRes(2)
                 frm.cmdEdit.PerformClick()
                 frm.cboIRESCO.SelectedIndex = 1
                 PickFile(frm, IO.Path.Combine(DataDir, "resmon.dbf"))
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Contains("no row at position 0", Messages.Last())
        Assert.Equal(1, Query("SELECT * FROM TimeSeries WHERE FeatureID = 300003;").Rows.Count)
        Assert.Equal(0, CInt(Res("IRESCO")))
    End Sub
End Class
