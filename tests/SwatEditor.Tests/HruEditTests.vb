''' <summary>The HRU parameters editor, opened from the main window through the subbasin input chooser.</summary>
Public Class HruEditTests
    ''' <summary>Opens the sample project and the editor for subbasin 1, AGRR, TX047 and the given slope.</summary>
    Private Function OpenHru(Optional ByVal strSlope As String = "0-2") As frmHruEdit
        ' Messages is cleared before the editor opens. So the tests that compare the whole list
        ' also prove that opening raises no message.
        OpenSampleProject()
        Messages.Clear()
        OnUi(Sub() OpenSubInput("HRU (.Hru)", "1", "AGRR", "TX047", strSlope))
        Return frmHruEditForm
    End Function

    ''' <summary>Edits one box of the open editor and saves to the scope box given (ticked as a click does:
    ''' Mono raises CheckStateChanged only when CheckState is set).</summary>
    Private Sub EditAndSave(ByVal frm As frmHruEdit, ByVal txt As TextBox, ByVal strValue As String, ByVal chkScope As CheckBox, Optional ByVal bolExtendAll As Boolean = False)
        OnUi(Sub()
                 frm.cmdEdit.PerformClick()
                 TypeInto(txt, strValue)
                 chkScope.CheckState = CheckState.Checked
                 ' This is set on every call, so a False value clears a tick that an earlier call
                 ' left.
                 frm.chkExtendAll.Checked = bolExtendAll
                 frm.cmdSave.PerformClick()
             End Sub)
    End Sub

    ''' <summary>
    ''' Returns one column for all six HRUs, ordered by subbasin and then HRU number and joined with
    ''' commas. The first four entries are subbasin 1. The first entry is the opened 0-2 HRU, and
    ''' the second is its 2-9999 neighbour.
    ''' </summary>
    Private Function Column(ByVal strCol As String) As String
        Return String.Join(",", Query("SELECT " & strCol & " FROM hru ORDER BY SUBBASIN, HRU;").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Function

    <Fact>
    Public Sub OpensTheChosenHru()
        Dim frm As frmHruEdit = OpenHru("2-9999")
        Assert.Equal("0.08", frm.txtHRU_SLP.Text)
        Assert.Equal("24.39", frm.txtSLSUBBSN.Text)
        Assert.Contains("Subbasin 1, Land Use AGRR, Soil TX047, Slope 2-9999", frm.Text)
        ' The tooltip shows the allowed range for the box.
        Assert.Contains("Min 0 Max 1", frm.ToolTip1.GetToolTip(frm.txtHRU_SLP))
    End Sub

    <Fact>
    Public Sub EditUnlocksTheParameters()
        Dim frm As frmHruEdit = OpenHru()
        Assert.False(frm.grpParams.Enabled)
        OnUi(Sub() frm.cmdEdit.PerformClick())
        Assert.True(frm.grpParams.Enabled And frm.grpPothole.Enabled And frm.cmdSave.Enabled And frm.cmdCancel.Enabled)
    End Sub

    <Fact>
    Public Sub AValueOutOfRangeIsRefused()
        Dim frm As frmHruEdit = OpenHru()
        OnUi(Sub()
                 ' Each refusal puts the loaded value back, and a letter is refused the same way
                 ' as an out-of-range number. That gives three messages in this exact order, with
                 ' HRU_FR's message appearing twice.
                 TypeInto(frm.txtESCO, "1.5")
                 TypeInto(frm.txtHRU_FR, "2")
                 Assert.Equal("0.4", frm.txtHRU_FR.Text)
                 TypeInto(frm.txtHRU_FR, "a")
             End Sub)
        Assert.Equal("0.95", frm.txtESCO.Text)
        Assert.Equal("0.4", frm.txtHRU_FR.Text)
        Assert.Equal({"ESCO should be >= 0 and <= 1", "HRU_FR should be >=0 and <=1", "HRU_FR should be >=0 and <=1"}, Messages)
    End Sub

    <Fact>
    Public Sub SavesToTheCurrentHruOnly()
        Dim frm As frmHruEdit = OpenHru()
        EditAndSave(frm, frm.txtESCO, "0.8", frm.chkCurrentHru)
        ' Only the first entry, the opened HRU, changes.
        Assert.Equal("0.8,0.95,0.95,0.95,0.95,0.95", Column("ESCO"))
        Assert.Equal("Edits Saved!", Messages.Last())
    End Sub

    <Fact>
    Public Sub SavesToAllHrus()
        Dim frm As frmHruEdit = OpenHru()
        EditAndSave(frm, frm.txtCMN, "0.002", frm.chkAllHrus)
        Assert.Equal("0.002,0.002,0.002,0.002,0.002,0.002", Column("CMN"))
        ' HRU_SLP keeps its mixed values, which shows that only the edited parameter is copied to
        ' every HRU.
        Assert.Equal("0.01,0.08,0.01,0.01,0.08,0.01", Column("HRU_SLP"))
    End Sub

    <Fact>
    Public Sub SavesToTheSelectedHrus()
        Dim frm As frmHruEdit = OpenHru()
        OnUi(Sub()
                 frm.chkSelHrus.CheckState = CheckState.Checked
                 frm.lstSubbasins.SelectedIndex = 1
                 frm.lstLandUse.SelectedItem = "AGRR"
                 Assert.Equal({"All", "TX047", "TX236"}, frm.lstSoils.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                 frm.lstSoils.SelectedItem = "TX047"
                 frm.lstSlope.SelectedIndex = 0
             End Sub)
        ' The result changes the first two entries. These are the AGRR/TX047 HRUs of subbasin 1 in
        ' both slope classes, and no other HRU is touched.
        EditAndSave(frm, frm.txtESCO, "0.8", frm.chkSelHrus)
        Assert.Equal("0.8,0.8,0.95,0.95,0.95,0.95", Column("ESCO"))
    End Sub

    <Fact>
    Public Sub ExtendAllCopiesEveryParameter()
        ' Opened at 2-9999 with Extend All, so every parameter of this HRU is copied, not only
        ' ESCO. HRU_SLP therefore becomes 0.08 everywhere, even though it was never typed.
        Dim frm As frmHruEdit = OpenHru("2-9999")
        EditAndSave(frm, frm.txtESCO, "0.8", frm.chkAllHrus, True)
        Assert.Equal("0.8,0.8,0.8,0.8,0.8,0.8", Column("ESCO"))
        Assert.Equal("0.08,0.08,0.08,0.08,0.08,0.08", Column("HRU_SLP"))
    End Sub

    <Fact>
    Public Sub CancelRestoresTheStoredValues()
        Dim frm As frmHruEdit = OpenHru()
        OnUi(Sub()
                 frm.cmdEdit.PerformClick()
                 frm.txtPSP.Text = "0.6"
                 frm.cmdCancel.PerformClick()
             End Sub)
        ' Cancel restores the stored 0.4, and the database is left unchanged.
        Assert.Equal("0.4", frm.txtPSP.Text)
        Assert.Equal("0.4,0.4,0.4,0.4,0.4,0.4", Column("PSP"))
    End Sub

    <Fact>
    Public Sub ExitClosesTheEditor()
        Dim frm As frmHruEdit = OpenHru()
        OnUi(Sub() frm.cmdExit.PerformClick())
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpWindow()
        Dim frm As frmHruEdit = OpenHru()
        OnUi(Sub() frm.ContextMenu1.MenuItems(0).PerformClick())
        Assert.True(helpwin.Visible)
    End Sub

    <Fact>
    Public Sub ASavedEditIsNotSavedAgain()
        Dim frm As frmHruEdit = OpenHru()
        ' IWETGW is saved to the current HRU only. The second save to all HRUs must not carry that
        ' earlier, already saved edit along, so IWETGW stays 1 only in the first entry.
        EditAndSave(frm, frm.txtIWETGW, "1", frm.chkCurrentHru)
        EditAndSave(frm, frm.txtESCO, "0.8", frm.chkAllHrus)
        Assert.Equal("1,0,0,0,0,0", Column("IWETGW"))
        ' After both saves nothing is pending, so Save reports that no parameters were edited.
        OnUi(Sub() frm.cmdSave.PerformClick())
        Assert.Equal("No parameters were edited since last save!", Messages.Last())
    End Sub

    <Fact>
    Public Sub SelectedHrusNeedAChoiceInEachList()
        Dim frm As frmHruEdit = OpenHru()
        ' This scope needs a choice in every list. With none made, the save is refused and ESCO
        ' stays 0.95 in every HRU.
        EditAndSave(frm, frm.txtESCO, "0.8", frm.chkSelHrus)
        Assert.Equal("You must select at least 1 subbasin, land use, soil, and slope to save parameter edits.", Messages.Last())
        Assert.Equal("0.95,0.95,0.95,0.95,0.95,0.95", Column("ESCO"))
    End Sub
End Class
