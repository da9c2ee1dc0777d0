''' <summary>
''' The weather generator editor, opened from the main window through the subbasin input chooser.
''' </summary>
Public Class WgnEditTests
    ''' <summary>
    ''' Each test opens a fresh copy of the sample project and then opens the weather generator
    ''' editor for one subbasin on the window thread. It drives the editor's boxes and buttons there
    ''' and checks what they show, the message boxes recorded in Messages, or what lands in the wgn
    ''' table. Wgn reads the stored value that the editor is expected to show or to have written.
    ''' Boxes take input only after cmdEdit is clicked. After a save or a refused value, Pump runs
    ''' before the last message is checked.
    ''' </summary>
    Private Function OpenEditor(ByVal strSub As String) As frmWgnEdit
        OpenSubInput("Weather Generator (.Wgn)", strSub)
        Return frmWgnEditForm
    End Function

    ''' <summary>
    ''' Returns the first row's value and so needs the subbasin to have a wgn row. For example,
    ''' Wgn("TMPMX1", 2) runs SELECT TMPMX1 FROM wgn WHERE SUBBASIN = 2.
    ''' </summary>
    Private Function Wgn(ByVal strCol As String, ByVal intSub As Integer) As Object
        Return Query("SELECT " & strCol & " FROM wgn WHERE SUBBASIN = " & intSub).Rows(0)(0)
    End Function

    <Fact>
    Public Sub ShowsTheStationAndEachStatisticsMonths()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("2")
                 Assert.Equal("Edit Weather Generator Data: Subbasin 2", frm.Text)
                 Assert.Equal("Station B", frm.txtSTATION.Text)
                 Assert.Equal("TMPMX", frm.cboWeather.Text)
                 ' The month boxes show the columns of the statistic chosen in cboWeather. TMPMX
                 ' for January is TMPMX1, and PR_W2 for December is PR_W2_12, with an underscore
                 ' before the month because the statistic's name ends in a digit.
                 Assert.Equal(CStr(Wgn("TMPMX1", 2)), frm.txtJan.Text)
                 frm.cboWeather.Text = "PR_W2"
                 Assert.Equal(CStr(Wgn("PR_W2_12", 2)), frm.txtDec.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub EditMakesTheBoxesEditable()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 Assert.False(frm.txtJan.Enabled)
                 frm.cmdEdit.PerformClick()
                 Assert.True(frm.txtJan.Enabled AndAlso frm.txtWELEV.Enabled AndAlso frm.cmdSave.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub OutOfRangeMonthValuesAreRefused()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 frm.cmdEdit.PerformClick()
                 frm.cboWeather.Text = "DEWPT"
                 ' Leaving a box whose value was not changed raises no range message, so Messages
                 ' stays empty.
                 LeaveControl(frm.txtJan)
                 Assert.Empty(Messages)
                 frm.cboWeather.Text = "PR_W1"
                 ' 0.99 is above PR_W1's maximum of 0.95, so the box goes back to the stored value
                 ' and the range is reported.
                 TypeInto(frm.txtJan, "0.99")
                 Pump()
                 Assert.Equal(CStr(Wgn("PR_W1_1", 1)), frm.txtJan.Text)
                 Assert.Equal("PR_W1 range is: Min 0.0 Max 0.95", Messages.Last())
                 frm.cboWeather.Text = "PCPSTD"
                 TypeInto(frm.txtJul, "100")
                 Pump()
                 Assert.Equal(CStr(Wgn("PCPSTD7", 1)), frm.txtJul.Text)
                 Assert.Equal("PCPSTD range is: Min 0.0 Max 50.0", Messages.Last())
                 ' Text that is not a number is also put back to the stored value, with its own
                 ' message.
                 TypeInto(frm.txtMar, "abc")
                 Pump()
                 Assert.Equal(CStr(Wgn("PCPSTD3", 1)), frm.txtMar.Text)
                 Assert.Equal("Item must contain a numeric value.", Messages.Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub OutOfRangeStationValuesAreRefused()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 frm.cmdEdit.PerformClick()
                 ' A latitude of 95 lies outside -90 to 90, so it is refused like the month
                 ' values.
                 TypeInto(frm.txtWLATITUDE, "95")
                 Pump()
                 Assert.Equal(CStr(Wgn("WLATITUDE", 1)), frm.txtWLATITUDE.Text)
                 Assert.Equal("WLATITUDE should be >= -90 and <= 90", Messages.Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheEditsOfEveryStatisticToTheCurrentSubbasin()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 frm.cmdEdit.PerformClick()
                 frm.txtWELEV.Text = "400"
                 frm.txtJan.Text = "11.5"
                 frm.cboWeather.Text = "PCPMM"
                 ' The January edit was made under TMPMX before cboWeather changed to PCPMM, so
                 ' the save must keep edits from more than one statistic.
                 frm.txtFeb.Text = "45.5"
                 frm.cmdSave.PerformClick()
                 Pump()
                 Assert.Equal("Edits Saved!", Messages.Last())
             End Sub)
        Assert.Equal(400.0, Wgn("WELEV", 1))
        Assert.Equal(11.5, Wgn("TMPMX1", 1))
        Assert.Equal(45.5, Wgn("PCPMM2", 1))
        ' Subbasin 2 must be untouched: its WELEV stays 295 and PCPMM2 does not take the edit.
        Assert.Equal(295.0, Wgn("WELEV", 2))
        Assert.NotEqual(45.5, Wgn("PCPMM2", 2))
    End Sub

    <Fact>
    Public Sub SaveWithNoEditsSaysSo()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 frm.cmdEdit.PerformClick()
                 frm.cmdSave.PerformClick()
                 Pump()
             End Sub)
        Assert.Equal("No parameters were edited since last save!", Messages.Last())
    End Sub

    <Fact>
    Public Sub SaveWithNoSubbasinsChosenSaysSo()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 frm.cmdEdit.PerformClick()
                 ' With the current subbasin unchecked and no other choice made, nothing is saved
                 ' and the stored TMPMX1 is unchanged.
                 frm.chkCurrentSub.Checked = False
                 frm.txtJan.Text = "11.5"
                 frm.cmdSave.PerformClick()
                 Pump()
             End Sub)
        Assert.Equal("Please select the subbasins to update.", Messages.Last())
        Assert.NotEqual(11.5, Wgn("TMPMX1", 1))
    End Sub

    <Fact>
    Public Sub SaveUnderADecimalCommaCultureKeepsTheValues()
        OpenSampleProject()
        Dim before() As Object = Query("SELECT * FROM wgn WHERE SUBBASIN = 1").Rows(0).ItemArray
        OnUi(Sub()
                 ' Every test runs on the same window thread, so the culture is put back in
                 ' Finally so that it does not carry into later tests.
                 Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                 Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                 Try
                     Dim frm As frmWgnEdit = OpenEditor("1")
                     frm.cmdEdit.PerformClick()
                     ' Saving the whole row with no edits under a decimal-comma culture must write
                     ' back exactly the values read before the save.
                     frm.chkExtendAll.Checked = True
                     frm.cmdSave.PerformClick()
                     Pump()
                 Finally
                     Threading.Thread.CurrentThread.CurrentCulture = culture
                 End Try
             End Sub)
        Assert.Equal(before, Query("SELECT * FROM wgn WHERE SUBBASIN = 1").Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub SaveToAllSubbasinsWritesOnlyTheEditedValues()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 frm.cmdEdit.PerformClick()
                 ' The May value goes to every subbasin, but subbasin 2 keeps its own station, so
                 ' only edited values are spread.
                 frm.chkAllSubs.Checked = True
                 frm.txtMay.Text = "27"
                 frm.cmdSave.PerformClick()
                 Pump()
             End Sub)
        Assert.Equal(27.0, Wgn("TMPMX5", 1))
        Assert.Equal(27.0, Wgn("TMPMX5", 2))
        Assert.Equal("Station B", Wgn("STATION", 2))
    End Sub

    <Fact>
    Public Sub SaveToSelectedSubbasinsWithExtendAllCopiesTheWholeRow()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 frm.cmdEdit.PerformClick()
                 frm.chkSelSubs.CheckState = CheckState.Checked
                 frm.lstSubbasins.SelectedItem = 2
                 frm.chkExtendAll.Checked = True
                 frm.cmdSave.PerformClick()
                 Pump()
             End Sub)
        Dim row1 As DataRow = Query("SELECT * FROM wgn WHERE SUBBASIN = 1").Rows(0)
        Dim row2 As DataRow = Query("SELECT * FROM wgn WHERE SUBBASIN = 2").Rows(0)
        ' Every column from index 2 on must match subbasin 1, so the whole row is copied except
        ' the first two columns.
        For i As Integer = 2 To row1.Table.Columns.Count - 1
            Assert.Equal(row1(i), row2(i))
        Next
    End Sub

    <Fact>
    Public Sub CancelPutsBackTheSavedValues()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 frm.cmdEdit.PerformClick()
                 frm.txtSTATION.Text = "Other"
                 frm.txtJan.Text = "1"
                 ' Cancel restores both the station and the month box from the saved data,
                 ' dropping the typed values.
                 frm.cmdCancel.PerformClick()
                 Assert.Equal("Station A", frm.txtSTATION.Text)
                 Assert.Equal(CStr(Wgn("TMPMX1", 1)), frm.txtJan.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpWindowAndExitClosesBoth()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmWgnEdit = OpenEditor("1")
                 ' The first context menu item opens helpwin at page 1. OpenSampleProject resets
                 ' helpwin to Nothing, so the window checked here is the one this editor opened.
                 frm.ContextMenu1.MenuItems(0).PerformClick()
                 Assert.True(helpwin.Visible)
                 Assert.Equal(1, helpwin.ASPDF_WD.CurrentPage)
                 ' Exit must dispose the help window together with the editor.
                 frm.cmdExit.PerformClick()
                 Pump()
                 Assert.True(frm.IsDisposed)
                 Assert.True(helpwin.IsDisposed)
             End Sub)
    End Sub
End Class
