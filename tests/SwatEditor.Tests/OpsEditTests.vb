''' <summary>
''' The scheduled operations editor (frmOpsEdit) and its add-operation dialog (frmAddOps), opened
''' from the main window's subbasin input chooser on subbasin 1, AGRR, TX047, 0-2 (HRU 1, which has
''' a terrace, a tile drain and a filter strip in the sample project).
''' </summary>
Public Class OpsEditTests
    ''' <summary>
    ''' WHERE fragment for subbasin 1, HRU 1, the HRU the editor opens on. Queries append " AND ..."
    ''' to it to reach a single operation.
    ''' </summary>
    Private Const Hru1 As String = "SUBBASIN = 1 AND HRU = 1"

    ''' <summary>
    ''' Opens the editor through OpenSubInput with the ".Ops" file choice and returns the
    ''' frmOpsEditForm instance. Every caller runs it inside OnUi.
    ''' </summary>
    Private Function ShowOps() As frmOpsEdit
        OpenSubInput("Operations (.Ops)")
        Return frmOpsEditForm
    End Function

    ''' <summary>Clicks Add Operation and answers the dialog with the type at index (or Cancel).</summary>
    Private Sub AddOp(ByVal f As frmOpsEdit, ByVal index As Integer, Optional ByVal ok As Boolean = True)
        ' The timer is armed before cmdAddOp is clicked so that its 50 ms ticks can answer
        ' frmAddOps once the dialog appears.
        Dim answer As New Timer With {.Interval = 50}
        AddHandler answer.Tick, Sub()
                                    ' Ticks that fire before frmAddOpsForm exists and is visible
                                    ' do nothing and wait for the next tick.
                                    If frmAddOpsForm Is Nothing OrElse Not frmAddOpsForm.Visible Then Return
                                    ' The timer stops before answering, so a later tick cannot
                                    ' select or click a second time.
                                    answer.Stop()
                                    ' The index picks the operation type in the dialog list. Index
                                    ' k gives MGT_OP k + 1 and tab page "tp" & (k + 1), as
                                    ' AddsAnOperationOfEachKindWithItsDefaults checks.
                                    frmAddOpsForm.lstOps.SelectedIndex = index
                                    If ok Then frmAddOpsForm.cmdOK.PerformClick() Else frmAddOpsForm.cmdCancel.PerformClick()
                                End Sub
        answer.Start()
        f.cmdAddOp.PerformClick()
    End Sub

    ''' <summary>Clicks a row's header: the row becomes current and selected.</summary>
    Private Sub SelectRow(ByVal f As frmOpsEdit, ByVal i As Integer)
        ' Moving CurrentCell to the row's IYEAR cell makes it the current row, and Selected then
        ' marks it. Both are set because TheTabShownIsThatOfTheRowTheBoxesAreBoundTo shows that
        ' each one alone changes different things.
        f.dgOps.CurrentCell = f.dgOps.Rows(i).Cells("IYEAR")
        f.dgOps.Rows(i).Selected = True
    End Sub

    ''' <summary>
    ''' Reads ops rows matching a raw WHERE fragment, such as "1 = 1" for all rows. They are ordered
    ''' by date and then OID, so a row index picks the same operation every time.
    ''' </summary>
    Private Function Ops(ByVal strWhere As String) As DataTable
        Return Query("SELECT * FROM ops WHERE " & strWhere & " ORDER BY IYEAR, MONTH, DAY, OID;")
    End Function

    <Fact>
    Public Sub ShowsTheHrusOperationsAndTheTabOfTheSelectedOne()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 ' HRU 1 has three operations with MGT_OP 1, 2 and 4. Row 1 is MGT_OP 2, so tp2 is
                 ' the only tab page shown and DRAIN_D reads 1000.
                 Assert.Equal(3, f.dgOps.Rows.Count)
                 SelectRow(f, 1)
                 Assert.Same(f.tp2, f.tbOp.TabPages.Cast(Of TabPage).Single())
                 Assert.Equal("1000", f.txtDRAIN_D.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddsAnOperationOfEachKindWithItsDefaults()
        OpenSampleProject()
        ' cols(k) is the column holding the default for dialog index k, in MGT_OP order 1 to 11.
        ' It is looked up in opsrng below.
        Dim cols() As String = {"TERR_CN", "DRAIN_D", "CONT_P", "VFSRATIO", "STRIP_C", "FIRE_CN", "GWATSPCON", "LAIMX_UPD", "SO_RES", "RO_BMP_SED", "SALT1_SURQ"}
        OnUi(Sub()
                 Dim f = ShowOps()
                 ' Adding operations requires edit mode, so Edit is clicked first.
                 f.cmdEdit.PerformClick()
                 For k As Integer = 0 To 10
                     AddOp(f, k)
                     ' After each add, the first tab page must be the one named tp(k + 1).
                     ' Controls.Find searches the whole control tree for that name.
                     Assert.Same(f.tbOp.TabPages(0), f.Controls.Find("tp" & (k + 1), True)(0))
                     ' Each new operation is committed with OK before the next Add.
                     f.cmdOpOK.PerformClick()
                 Next
                 f.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("Edits Saved!", Messages.Last())
        ' Every added operation is dated 1 January 2000. Ordering by MGT_OP puts type k at row k.
        Dim added = Query("SELECT * FROM ops WHERE " & Hru1 & " AND IYEAR = 2000 AND MONTH = 1 AND DAY = 1 ORDER BY MGT_OP;")
        Assert.Equal(11, added.Rows.Count)
        For k As Integer = 0 To 10
            ' The expected default comes from opsrng in the parameter database. Both sides are
            ' converted to Single so a Double default compares equal to the stored value.
            Dim def = Query("SELECT [DEFAULT] FROM opsrng WHERE CRNAME = '" & cols(k) & "';", m_wsnSwatGDB).Rows(0)(0)
            Assert.Equal(k + 1, CInt(added.Rows(k)("MGT_OP")))
            Assert.Equal(CSng(def), CSng(added.Rows(k)(cols(k))))
        Next
        ' Row 3 is MGT_OP 4, the filter strip, and it also gets its description filled in.
        Assert.Equal("Filter Strip", added.Rows(3)("OP_DESC"))
    End Sub

    <Fact>
    Public Sub EditingAnOperationOkKeepsAndCancelDrops()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 SelectRow(f, 0)
                 f.cmdEditOp.PerformClick()
                 ' The first edit, TERR_CN 75, is committed with OK and is written on Save.
                 TypeInto(f.txtTERR_CN, "75")
                 f.cmdOpOK.PerformClick()
                 f.cmdEditOp.PerformClick()
                 ' The second edit, TERR_SL 40, is cancelled, so the box and the database keep 30.
                 TypeInto(f.txtTERR_SL, "40")
                 f.cmdOpCancel.PerformClick()
                 Assert.Equal("30", f.txtTERR_SL.Text)
                 f.cmdSave.PerformClick()
             End Sub)
        Dim row = Ops(Hru1 & " AND MGT_OP = 1").Rows(0)
        Assert.Equal(75.0F, row("TERR_CN"))
        Assert.Equal(30.0F, row("TERR_SL"))
    End Sub

    <Fact>
    Public Sub DeletesAnOperation()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 ' Row 1 is MGT_OP 2. Deleting it leaves MGT_OP 1 and 4 for HRU 1, and the project
                 ' total drops from 5 to 4.
                 SelectRow(f, 1)
                 f.cmdDelOp.PerformClick()
                 f.cmdSave.PerformClick()
             End Sub)
        Dim left = Ops(Hru1)
        Assert.Equal({1, 4}, left.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("MGT_OP"))).ToArray())
        Assert.Equal(4, Ops("1 = 1").Rows.Count)
    End Sub

    <Fact>
    Public Sub AValueOutOfRangeIsRefused()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 SelectRow(f, 0)
                 f.cmdEditOp.PerformClick()
                 ' TERR_P 5 is outside 0 to 1, so the box returns to its stored 0.6 and a range
                 ' message is shown.
                 TypeInto(f.txtTERR_P, "5")
                 Assert.Equal("0.6", f.txtTERR_P.Text)
             End Sub)
        Assert.Equal("TERR_P should be >= 0 and <= 1", Messages.Last())
    End Sub

    <Fact>
    Public Sub SavesTheScheduleToAllHrus()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 ' With "all HRUs" checked, Save copies HRU 1's schedule to every HRU in the hru
                 ' table.
                 f.chkAllHrus.CheckState = CheckState.Checked
                 f.cmdSave.PerformClick()
             End Sub)
        For Each hru As DataRow In Query("SELECT SUBBASIN, HRU FROM hru;").Rows
            Dim sched = Ops("SUBBASIN = " & hru(0) & " AND HRU = " & hru(1))
            ' Each HRU ends with MGT_OP 1, 2 and 4, and its second row carries the tile drain's
            ' DRAIN_D of 1000.
            Assert.Equal({1, 2, 4}, sched.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("MGT_OP"))).ToArray())
            Assert.Equal(1000.0F, sched.Rows(1)("DRAIN_D"))
        Next
        ' HRU 1's own rows still carry OIDs 1 to 3 after the copy.
        Assert.Equal({1, 2, 3}, Ops(Hru1).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("OID"))).ToArray())
    End Sub

    <Fact>
    Public Sub SavesTheScheduleToTheSelectedHrus()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 f.chkSelHrus.CheckState = CheckState.Checked
                 ' A choice is made in each of the four lists, which the save to selected HRUs
                 ' requires.
                 f.lstSubbasins.SelectedIndex = 2
                 f.lstLandUse.SelectedIndex = 0
                 f.lstSoils.SelectedIndex = 0
                 f.lstSlope.SelectedIndex = 0
                 f.cmdSave.PerformClick()
             End Sub)
        Assert.Equal(6, Ops("SUBBASIN = 2").Rows.Count)
        ' The selected HRUs in subbasin 2 have no MGT_OP 6 afterwards. Subbasin 1 HRU 2 still
        ' starts with MGT_OP 3, so it was not overwritten.
        Assert.Equal(0, Ops("SUBBASIN = 2 AND MGT_OP = 6").Rows.Count)
        Assert.Equal(3, CInt(Ops("SUBBASIN = 1 AND HRU = 2").Rows(0)("MGT_OP")))
    End Sub

    <Fact>
    Public Sub SavingToSelectedHrusNeedsAChoiceInEachList()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 f.chkSelHrus.CheckState = CheckState.Checked
                 ' No list has a selection, so Save is refused with a message and the project
                 ' keeps all 5 ops rows.
                 f.cmdSave.PerformClick()
             End Sub)
        Assert.StartsWith("You must select at least 1 subbasin", Messages.Last())
        Assert.Equal(5, Ops("1 = 1").Rows.Count)
    End Sub

    <Fact>
    Public Sub CancelAllDropsTheUnsavedEdits()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 ' A delete and an added fire operation (index 5) are made unsaved. Cancel must
                 ' then reload the three stored rows and leave edit mode.
                 f.cmdDelOp.PerformClick()
                 AddOp(f, 5)
                 f.cmdOpOK.PerformClick()
                 f.cmdCancel.PerformClick()
                 Assert.Equal(3, f.dgOps.Rows.Count)
                 Assert.True(f.cmdEdit.Enabled)
                 Assert.False(f.cmdSave.Enabled)
             End Sub)
        Assert.Equal(3, Ops(Hru1).Rows.Count)
    End Sub

    <Fact>
    Public Sub CancelInTheAddDialogAddsNothing()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 ' Cancelling the add dialog sets no bAddedOps flag, adds no grid row and
                 ' re-enables the Add button.
                 AddOp(f, 5, ok:=False)
                 Assert.False(f.bAddedOps)
                 Assert.Equal(3, f.dgOps.Rows.Count)
                 Assert.True(f.cmdAddOp.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheEditorAndHelpOpensTheHelpWindow()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 ' The first context menu item opens the help window on Help.pdf at page 1. Exit
                 ' then disposes the editor and hides that window.
                 f.ContextMenu1.Items(0).PerformClick()
                 Assert.True(helpwin.Visible)
                 Assert.EndsWith("Help.pdf", helpwin.ASPDF_WD.src)
                 Assert.Equal(1, helpwin.ASPDF_WD.CurrentPage)
                 f.cmdExit.PerformClick()
                 Assert.True(f.IsDisposed)
                 Assert.False(helpwin.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheTabShownIsThatOfTheRowTheBoxesAreBoundTo()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 ' Joins the first tab page's name with the MONTH and TERR_P boxes, so one string
                 ' shows which row the tab and the boxes follow.
                 Dim shown As Func(Of String) = Function() f.tbOp.TabPages(0).Name & " " & f.txtMONTH.Text & " " & f.txtTERR_P.Text
                 ' Under Mono a row-header click only selects the row, and a cell click only moves the current row.
                 f.dgOps.Rows(2).Selected = True
                 ' Selecting row 2 alone shows its tab tp4 and its values, month 6 and TERR_P 0.
                 Assert.Equal("tp4 6 0", shown())
                 f.dgOps.CurrentCell = f.dgOps.Rows(0).Cells("IYEAR")
                 ' Making row 0 current switches back to tp1 with month 4 and TERR_P 0.6.
                 Assert.Equal("tp1 4 0.6", shown())
                 ' Save and Cancel read the table again and its first row becomes current.
                 f.dgOps.Rows(1).Selected = True
                 f.cmdEdit.PerformClick()
                 f.cmdSave.PerformClick()
                 ' Even with row 1 selected beforehand, the display returns to row 0 after Save.
                 Assert.Equal("tp1 4 0.6", shown())
                 f.dgOps.Rows(2).Selected = True
                 f.cmdEdit.PerformClick()
                 f.cmdCancel.PerformClick()
                 Assert.Equal("tp1 4 0.6", shown())
             End Sub)
    End Sub

    <Fact>
    Public Sub AnOperationAddedAndSavedIsThenEditedInItsOwnRow()
        OpenSampleProject()
        OnUi(Sub()
                 Dim f = ShowOps()
                 f.cmdEdit.PerformClick()
                 ' The added fire operation is dated 2000-01-01, so once saved it sorts first and
                 ' SelectRow(f, 0) edits that new row.
                 AddOp(f, 5)
                 f.cmdOpOK.PerformClick()
                 f.cmdSave.PerformClick()
                 f.cmdEdit.PerformClick()
                 SelectRow(f, 0)
                 f.cmdEditOp.PerformClick()
                 TypeInto(f.txtFIRE_CN, "60")
                 f.cmdOpOK.PerformClick()
                 f.cmdSave.PerformClick()
             End Sub)
        Assert.Equal(60.0F, Ops(Hru1 & " AND MGT_OP = 6").Rows(0)("FIRE_CN"))
        ' The row with OID 4 keeps FIRE_CN 0, so the FIRE_CN edit reached only the new operation.
        Assert.Equal(0.0F, Query("SELECT FIRE_CN FROM ops WHERE OID = 4;").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AProjectWithoutAnOpsTableIsTold()
        OpenSampleProject()
        Query("DROP TABLE ops;")
        ' With the ops table dropped, the editor is disposed right away and only a message is
        ' left.
        OnUi(Sub() Assert.True(ShowOps().IsDisposed))
        Assert.StartsWith("The 'ops' table has not been created yet", Messages.Last())
    End Sub
End Class
