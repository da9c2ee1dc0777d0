''' <summary>The crop database editor, opened from the main window's Crop database button.</summary>
Public Class CropEditTests
    ''' <summary>Opens the sample project and the crop editor as a user does; selects a crop if named.</summary>
    Private Function OpenCropEditor(Optional ByVal strCrop As String = Nothing) As frmCropEdit
        ' Mirrors the basin helper: the button click leaves the opened editor in
        ' EditorGlobals.frmCropEditForm. Selecting a display name such as "Corn" is enough to load
        ' that crop's record into the boxes.
        Dim main As New frmMain
        main.Show()
        main.cmdCrop.PerformClick()
        Dim frm As frmCropEdit = EditorGlobals.frmCropEditForm
        If strCrop IsNot Nothing Then frm.lstCrop.SelectedItem = strCrop
        Return frm
    End Function


    ''' <summary>
    ''' Reads the first column of the first matching row from the crop table in the m_wsnSwatGDB
    ''' database, not the project database. Rows(0) fails when no crop has that code, so callers
    ''' pass only codes they expect to be there.
    ''' </summary>
    Private Function CropValue(ByVal strCol As String, ByVal strCpnm As String) As Object
        Return Query("SELECT " & strCol & " FROM crop WHERE CPNM = '" & strCpnm & "'", m_wsnSwatGDB).Rows(0)(0)
    End Function

    <Fact>
    Public Sub BrowsingShowsTheSelectedCrop()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Corn")
                 ' The sample database holds eight crops. The list shows crop names, while CPNM
                 ' shows the code, here CORN for Corn. The crop type appears as its category text,
                 ' not as its number.
                 Assert.Equal(8, frm.lstCrop.Items.Count)
                 Assert.Equal("CORN", frm.txtCPNM.Text)
                 Assert.Equal("Warm season annual", frm.cboIDC.Text)
                 Assert.Equal("39", frm.txtBIO_E.Text)
                 Assert.Equal("67", frm.txtCN2A.Text)
                 Assert.True(frm.chkFert.Checked)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AnEditedCropIsSaved()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Corn")
                 TypeInto(frm.txtBIO_E, "41.5")
                 TypeInto(frm.txtCN2D, "90")
                 ' The category text is turned back into its number on save: "Perennial" is stored
                 ' as IDC 6. Clearing chkFert stores FERTFIELD 0.
                 frm.cboIDC.Text = "Perennial"
                 frm.chkFert.Checked = False
                 frm.cmdSave.PerformClick()
                 Assert.Contains("Edits Saved!", Messages)
                 Assert.Equal(41.5, CDbl(CropValue("BIO_E", "CORN")))
                 Assert.Equal(90, CDbl(CropValue("CN2D", "CORN")))
                 Assert.Equal(6, CInt(CropValue("IDC", "CORN")))
                 Assert.Equal(0, CInt(CropValue("FERTFIELD", "CORN")))
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ANewCropIsAddedWithItsOwnNumber()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Pasture")
                 ' Pasture is deleted first, which leaves a gap in the crop numbers for the new
                 ' crop's number to avoid. Deleting empties the boxes, and moving to Corn then
                 ' counts as leaving an edit, so the queued "No" answers the save prompt without
                 ' saving.
                 frm.cmdDelete.PerformClick()
                 Answers.Enqueue("No") ' the cleared boxes count as an edit
                 frm.lstCrop.SelectedItem = "Corn"
                 frm.cmdAddNew.PerformClick()
                 frm.txtCROPNAME.Text = "Sorghum"
                 frm.txtCPNM.Text = "SGHY"
                 TypeInto(frm.txtBIO_E, "35")
                 frm.cmdSave.PerformClick()
                 Assert.Equal(35, CDbl(CropValue("BIO_E", "SGHY")))
                 ' CHTMX was never typed, so its 2.5 comes from the Corn values that were showing
                 ' when Add New was clicked.
                 Assert.Equal(2.5, CDbl(CropValue("CHTMX", "SGHY")))
                 ' Any ICNUM shared by two crops would return a row here, so zero rows means the
                 ' new crop received a number of its own.
                 Dim tb As DataTable = Query("SELECT ICNUM FROM crop GROUP BY ICNUM HAVING COUNT(*) > 1", m_wsnSwatGDB)
                 Assert.Equal(0, tb.Rows.Count)
                 Assert.Contains("Sorghum", frm.lstCrop.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AValueOutOfRangeIsRefused()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Corn")
                 ' BIO_E must lie from 10 to 90, so 500 is refused and the box returns to 39.
                 ' Non-numeric text in HVSTI returns the box to 0.5. With both edits undone, Save
                 ' has nothing to report.
                 TypeInto(frm.txtBIO_E, "500")
                 Assert.Equal("BIO_E should be >= 10 and <= 90", Messages.Last())
                 Assert.Equal("39", frm.txtBIO_E.Text)
                 TypeInto(frm.txtHVSTI, "abc")
                 Assert.Equal("0.5", frm.txtHVSTI.Text)
                 frm.cmdSave.PerformClick()
                 Assert.DoesNotContain("Edits Saved!", Messages)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ADuplicateNameOrCodeIsRefused()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor()
                 frm.cmdAddNew.PerformClick()
                 ' Names are compared without regard to case: typed "Corn" clashes with the
                 ' existing crop. The clash is reported when the name is typed and again on Save.
                 TypeInto(frm.txtCROPNAME, "Corn")
                 Assert.Contains("crop name already exists", Messages.Last())
                 frm.cmdSave.PerformClick()
                 Assert.Contains("crop name already exists", Messages.Last())
                 frm.txtCROPNAME.Text = "Sorghum"
                 ' With a free name, the code is checked next: "CORN" is already used. Save is
                 ' refused again, and the table still holds its eight crops.
                 TypeInto(frm.txtCPNM, "CORN")
                 Assert.Contains("CPNM already exists", Messages.Last())
                 frm.cmdSave.PerformClick()
                 Assert.Contains("CPNM already exists", Messages.Last())
                 Assert.Equal(8, Query("SELECT * FROM crop", m_wsnSwatGDB).Rows.Count)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ACropIsDeleted()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Soybean")
                 ' Soybean is stored under the code SOYB. After the delete, the list drops from 8
                 ' to 7 and Delete is disabled.
                 frm.cmdDelete.PerformClick()
                 Assert.Equal(0, Query("SELECT * FROM crop WHERE CPNM = 'SOYB'", m_wsnSwatGDB).Rows.Count)
                 Assert.Equal(7, frm.lstCrop.Items.Count)
                 Assert.False(frm.cmdDelete.Enabled)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DefaultsAreLoadedAndSaved()
        OpenSampleProject()
        ' The row is changed straight in the database before the editor opens, so the editor shows
        ' 20. Default then brings back 39 for BIO_E and 4 for IDC, so the defaults come from
        ' somewhere other than this row.
        Query("UPDATE crop SET BIO_E = 20, IDC = 5 WHERE CPNM = 'CORN'", m_wsnSwatGDB)
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Corn")
                 Assert.Equal("20", frm.txtBIO_E.Text)
                 frm.cmdDefault.PerformClick()
                 Assert.Equal("39", frm.txtBIO_E.Text)
                 frm.cmdSave.PerformClick()
                 Assert.Equal(39, CDbl(CropValue("BIO_E", "CORN")))
                 Assert.Equal(4, CInt(CropValue("IDC", "CORN")))
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub EditsAreCancelled()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Pasture")
                 TypeInto(frm.txtBIO_E, "50")
                 frm.cboIDC.Text = "Trees"
                 frm.chkFert.Checked = True
                 ' Cancel restores Pasture's loaded values for the text box, the combo and the
                 ' check box alike. The following Save finds no edit and does not report a save.
                 frm.cmdCancelEdits.PerformClick()
                 Assert.Equal("35", frm.txtBIO_E.Text)
                 Assert.Equal("Perennial", frm.cboIDC.Text)
                 Assert.False(frm.chkFert.Checked)
                 frm.cmdSave.PerformClick()
                 Assert.DoesNotContain("Edits Saved!", Messages)
                 Assert.Equal(35, CDbl(CropValue("BIO_E", "PAST")))
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub LeavingAnEditedCropAsksToSave()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Corn")
                 TypeInto(frm.txtBIO_E, "42")
                 Answers.Enqueue("Yes")
                 ' Changing the selection with an unsaved edit raises the "Values have been
                 ' modified" prompt. "Yes" saves 42 to CORN before Pasture's own value, 35, is
                 ' loaded.
                 frm.lstCrop.SelectedItem = "Pasture"
                 Assert.Contains(Messages, Function(m) m.StartsWith("Values have been modified"))
                 Assert.Equal(42, CDbl(CropValue("BIO_E", "CORN")))
                 Assert.Equal("35", frm.txtBIO_E.Text)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub EachLookUpTableOpens()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Corn")
                 frm.cmdLookUpOVN.PerformClick()
                 Assert.True(EditorGlobals.frmLookUpOVNForm.Visible)
                 ' The OVN table's values are in the second column. The SCS table lists Fallow
                 ' first, with 94 in its seventh column.
                 Assert.Contains("0.410", EditorGlobals.frmLookUpOVNForm.lvwOVN.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                 frm.cmdLookUpSCS.PerformClick()
                 Assert.True(EditorGlobals.frmLookUpSCSForm.Visible)
                 Assert.Equal("Fallow", EditorGlobals.frmLookUpSCSForm.lvwSCS.Items(0).Text)
                 Assert.Equal("94", EditorGlobals.frmLookUpSCSForm.lvwSCS.Items(0).SubItems(6).Text)
                 EditorGlobals.frmLookUpOVNForm.Close()
                 EditorGlobals.frmLookUpSCSForm.Close()
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitWritesThePlantFile()
        OpenSampleProject()
        ' plant.dat is written to Scenarios/Default/TxtInOut beside the output database.
        Dim strFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(m_wsnOutGDB), "Scenarios", "Default", "TxtInOut", "plant.dat")
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor("Corn")
                 TypeInto(frm.txtBIO_E, "40")
                 Answers.Enqueue("Yes")
                 ' Exit asks whether to save the pending BIO_E edit. The queued "Yes" saves it,
                 ' and then the plant file is written and the form hidden.
                 frm.cmdExit.PerformClick()
                 Assert.False(frm.Visible)
             End Sub)
        Dim lines() As String = IO.File.ReadAllLines(strFile)
        Assert.Equal(40, lines.Length)
        Assert.Equal("   1  AGRL   4", lines(0))
        Assert.Equal("   40.0000    0.5000    3.0000    0.1500    0.0500    0.5000    0.9500    0.7000    2.5000    2.0000", lines(11))
        Assert.Equal("    0.0000         0    0.0000    0.6500    0.1000", lines(14))
        Assert.Equal("    0.3000        50 1000.0000    0.6500    0.1000", lines(19))
    End Sub

    <Fact>
    Public Sub HelpOpensFromTheContextMenu()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmCropEdit = OpenCropEditor()
                 frm.ContextMenu.MenuItems(0).PerformClick()
                 Assert.True(EditorGlobals.helpwin.Visible)
                 EditorGlobals.helpwin.Close()
                 frm.Close()
             End Sub)
    End Sub
End Class
