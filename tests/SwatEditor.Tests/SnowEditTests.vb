''' <summary>
''' The snow / elevation-band editor, opened from the main window through the subbasin input
''' chooser on a fresh copy of the sample project (sno rows: SFTMP 1, SMTMP 0.5, SMFMX 4.5,
''' SMFMN 4.5, TIMP 1 in every band of subbasins 1 and 2).
''' </summary>
Public Class SnowEditTests
    ''' <summary>
    ''' Messages is cleared before opening, so each check sees only messages raised by this editor.
    ''' </summary>
    Private Shared Function OpenSnow(ByVal strSub As String) As frmSnowEdit
        Messages.Clear()
        OpenSubInput("Snow / Elevation Bands (.Sno)", strSub)
        Return frmSnowEditForm
    End Function

    ''' <summary>
    ''' Reads the field from the first sno row of the subbasin as a Double.
    ''' </summary>
    Private Shared Function Value(ByVal strField As String, ByVal intSub As Integer) As Double
        Return CDbl(Query("SELECT " & strField & " FROM sno WHERE SUBBASIN = " & intSub & ";").Rows(0)(0))
    End Function

    <Fact>
    Public Sub ShowsTheChosenSubbasinsTenBands()
        OpenSampleProject()
        ' Band 7 of subbasin 2 is changed in the table first, to show that each box reads its own
        ' band's column.
        Query("UPDATE sno SET SFTMP7 = 2.5 WHERE SUBBASIN = 2;")
        OnUi(Sub()
                 Dim frm As frmSnowEdit = OpenSnow("2")
                 Assert.EndsWith("Subbasin 2", frm.Text)
                 Assert.Equal("2.5", frm.txtSFTMP7.Text)
                 Assert.Equal("1", frm.txtSFTMP10.Text)
                 Assert.Equal("4.5", frm.txtSMFMX9.Text)
                 ' The boxes are read-only until Edit is clicked.
                 Assert.True(frm.txtTIMP1.ReadOnly)
                 frm.cmdExit.PerformClick()
             End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub EditThenSaveWritesTheCurrentSubbasinWhenTheFormCloses()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmSnowEdit = OpenSnow("1")
                 frm.cmdEdit.PerformClick()
                 Assert.False(frm.txtSMFMX5.ReadOnly)
                 TypeInto(frm.txtSMFMX5, "6")
                 frm.cmdSave.PerformClick()
                 ' Save leaves the table at 4.5. The 6 is written only when Exit closes the form,
                 ' and subbasin 2 stays 4.5.
                 Assert.Equal(4.5, Value("SMFMX5", 1))
                 frm.cmdExit.PerformClick()
             End Sub)
        Assert.Equal({"Edits Saved!"}, Messages)
        Assert.Equal(6, Value("SMFMX5", 1))
        Assert.Equal(4.5, Value("SMFMX5", 2))
    End Sub

    <Fact>
    Public Sub AValueOutOfRangeIsRefused()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmSnowEdit = OpenSnow("1")
                 frm.cmdEdit.PerformClick()
                 ' TIMP must lie in 0.01 to 1, so 5 is refused and the box returns to 1.
                 TypeInto(frm.txtTIMP3, "5")
                 Assert.Equal("1", frm.txtTIMP3.Text)
             End Sub)
        Assert.Equal({"TIMP should be >= 0.01 and <= 1"}, Messages)
    End Sub

    ''' <summary>
    ''' SMTMP2 is edited on subbasin 1; SFTMP1 is changed in the table behind the open form, so
    ''' only "extend all" (every field written) puts the form's value back.
    ''' </summary>
    <Theory>
    <InlineData("current", False, True, False)>
    <InlineData("current", True, True, False)>
    <InlineData("all", False, True, True)>
    <InlineData("all", True, True, True)>
    <InlineData("selected", False, False, True)>
    <InlineData("selected", True, False, True)>
    Public Sub SaveWritesTheChosenSubbasins(ByVal strScope As String, ByVal bolExtendAll As Boolean, ByVal bolSub1 As Boolean, ByVal bolSub2 As Boolean)
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmSnowEdit = OpenSnow("1")
                 ' SFTMP1 is changed to 3 after the form has loaded its value of 1, so only a save
                 ' that writes every field restores 1.
                 Query("UPDATE sno SET SFTMP1 = 3;")
                 frm.cmdEdit.PerformClick()
                 If strScope = "all" Then frm.chkAllSubs.CheckState = CheckState.Checked
                 If strScope = "selected" Then
                     frm.chkSelSubs.CheckState = CheckState.Checked
                     ' For "selected", subbasin 2 is picked by its exact list text, and the
                     ' current subbasin 1 is left unselected.
                     frm.lstSubbasins.SetSelected(frm.lstSubbasins.FindStringExact("2"), True)
                 End If
                 frm.chkExtendAll.Checked = bolExtendAll
                 TypeInto(frm.txtSMTMP2, "1.5")
                 frm.cmdSave.PerformClick()
                 ' Close triggers the write that Save deferred.
                 frm.Close()
             End Sub)
        Assert.Equal({"Edits Saved!"}, Messages)
        Assert.Equal(If(bolSub1, 1.5, 0.5), Value("SMTMP2", 1))
        Assert.Equal(If(bolSub2, 1.5, 0.5), Value("SMTMP2", 2))
        ' Example: "all" with extend-all off gives SMTMP2 1.5 in both subbasins, but SFTMP1 stays
        ' 3 in both because only changed fields are written.
        Assert.Equal(If(bolSub1 And bolExtendAll, 1, 3), Value("SFTMP1", 1))
        Assert.Equal(If(bolSub2 And bolExtendAll, 1, 3), Value("SFTMP1", 2))
    End Sub

    <Fact>
    Public Sub CancelDropsTheEditsAndWritesNothing()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmSnowEdit = OpenSnow("1")
                 frm.cmdEdit.PerformClick()
                 frm.txtSFTMP2.Text = "2"
                 ' Cancel puts back the loaded 1 and re-enables Edit. No message is raised and the
                 ' table keeps 1.
                 frm.cmdCancel.PerformClick()
                 Assert.Equal("1", frm.txtSFTMP2.Text)
                 Assert.True(frm.cmdEdit.Enabled)
                 frm.cmdExit.PerformClick()
             End Sub)
        Assert.Empty(Messages)
        Assert.Equal(1, Value("SFTMP2", 1))
    End Sub

    <Fact>
    Public Sub ExitClosesTheEditor()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmSnowEdit = OpenSnow("1")
                 frm.cmdExit.PerformClick()
                 Assert.False(frm.Visible)
             End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SaveWithNothingChangedIsReportedAndWritesNothing()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmSnowEdit = OpenSnow("1")
                 ' The table is changed behind the form and nothing is typed, so Save reports no
                 ' changes and closing leaves SFTMP1 at 3.
                 Query("UPDATE sno SET SFTMP1 = 3;")
                 frm.cmdEdit.PerformClick()
                 frm.cmdSave.PerformClick()
                 frm.Close()
             End Sub)
        Assert.Equal({"No parameters have been changed ... database will not be updated."}, Messages)
        Assert.Equal(3, Value("SFTMP1", 1))
    End Sub

    <Fact>
    Public Sub AProjectWithoutTheSnoTableIsReported()
        OpenSampleProject()
        Query("DROP TABLE sno;")
        Dim errors As New List(Of String)
        OnUi(Sub()
                 ' The handler records any exception that reaches the UI thread while the editor
                 ' opens without the sno table. Pump lets deferred work run before the handler is
                 ' removed.
                 Dim handler As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception.Message)
                 AddHandler Application.ThreadException, handler
                 Dim frm As frmSnowEdit = OpenSnow("1")
                 Pump()
                 RemoveHandler Application.ThreadException, handler
                 Assert.False(frm.Visible)
             End Sub)
        Assert.Empty(errors)
        Assert.Single(Messages)
        Assert.Contains("'sno' table has not been created yet", Messages(0))
    End Sub
End Class
