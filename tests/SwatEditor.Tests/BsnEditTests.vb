''' <summary>The general watershed parameters editor, opened from the main window's button.</summary>
Public Class BsnEditTests

    ''' <summary>
    ''' Opens the editor as a user does, by showing the main window and clicking its basin button,
    ''' then reads the form back from frmBsnEditForm. That works only because the click leaves the
    ''' opened instance there. Messages is cleared last, so later Assert.Empty and Messages.Last
    ''' calls see only what the test itself triggers.
    ''' </summary>
    Private Shared Function OpenEditor(Optional ByVal edit As Boolean = True) As frmBsnEdit
        Dim main As New frmMain
        main.Show()
        main.cmdBsn.PerformClick()
        ' With edit False the form stays in its browsing state, where the groups are locked.
        ' OpensWithTheProjectValues, HelpOpensTheHelpWindow and ExitClosesTheForm need that state.
        If edit Then frmBsnEditForm.cmdEdit.PerformClick()
        Messages.Clear()
        Return frmBsnEditForm
    End Function

    ''' <summary>
    ''' m_wsnTextInOut keeps backslashes, and the tests join "/pet.txt" and "/dep.atm" onto it.
    ''' Turning every separator into "/" keeps the joined path in one form for System.IO.
    ''' </summary>
    Private Shared Function TxtInOut() As String
        Return m_wsnTextInOut.Replace("\", "/")
    End Function

    <Fact>
    Public Sub OpensWithTheProjectValues()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor(False)
                 ' These are the sample project's stored basin values, shown before Edit is
                 ' clicked.
                 Assert.Equal("0.95", frm.txtESCO.Text)
                 Assert.Equal("1", frm.txtPRF.Text)
                 Assert.Equal("6000", frm.txtDEPIMP_BSN.Text)
                 Assert.Equal("Atrazine", frm.cboIRTPEST.SelectedItem)
                 ' The list's selection mirrors the stored urban land uses that do not drain,
                 ' which is only URHD here. UrbanLandUsesThatDoNotDrainAreSaved adds UCOM to this.
                 Assert.Equal(New Object() {"URHD"}, frm.lstUrbLus.SelectedItems.Cast(Of Object).ToArray())
                 Assert.False(frm.grpWaterBal.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub EditUnlocksTheSettings()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 Assert.True(frm.grpWaterBal.Enabled AndAlso frm.grpUrban.Enabled AndAlso frm.cmdSave.Enabled AndAlso frm.cmdCancel.Enabled)
             End Sub)
    End Sub

    ''' <summary>
    ''' 0.1 for BC1_BSN is in range and raises no message. ESCO 1.5 is above its 0 to 1 range, so
    ''' the message names that range and the box returns to the loaded 0.95. An emptied CN_FROZ box
    ''' gets its own message and returns to 0.000862, so empty input is refused rather than stored
    ''' as zero.
    ''' </summary>
    <Fact>
    Public Sub ABoundIsKeptAndAValueOutOfRangeIsRefusedAndReset()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 TypeInto(frm.txtBC1_BSN, "0.1")
                 Assert.Empty(Messages)
                 TypeInto(frm.txtESCO, "1.5")
                 Assert.Equal("ESCO should be >= 0 and <= 1", Messages.Last())
                 Assert.Equal("0.95", frm.txtESCO.Text)
                 TypeInto(frm.txtCN_FROZ, "")
                 Assert.Equal("You must eneter a value for this parameter.", Messages.Last())
                 Assert.Equal("0.000862", frm.txtCN_FROZ.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' txtPRF is stored in PRF_BSN and txtDEPIMP_BSN in DEP_IMP, as the query in
    ''' SaveWritesTheChangedValues shows. The range check still names the box, and both refusals
    ''' arrive in typing order with no other message. -1 is below the lower bound of 0, and 5 is
    ''' above PRF's upper bound of 2.
    ''' </summary>
    <Fact>
    Public Sub BoxesWhoseColumnHasAnotherNameAreCheckedAndReset()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 TypeInto(frm.txtPRF, "5")
                 TypeInto(frm.txtDEPIMP_BSN, "-1")
                 Assert.Equal({"PRF should be >= 0 and <= 2", "DEPIMP_BSN should be >= 0 and <= 6000"}, Messages)
                 Assert.Equal("1", frm.txtPRF.Text)
                 Assert.Equal("6000", frm.txtDEPIMP_BSN.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' One save writes two tables: the basin values go to bsn and the deposition file name goes to
    ''' cio. The assertions run after OnUi returns, so the save has finished.
    ''' </summary>
    <Fact>
    Public Sub SaveWritesTheChangedValues()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 frm.txtESCO.Text = "0.8"
                 frm.txtPRF.Text = "1.5"
                 frm.txtDEPIMP_BSN.Text = "3000"
                 frm.cboIPET.SelectedIndex = 2
                 frm.cboIRTPEST.SelectedItem = "Glyphosate"
                 frm.txtDEPFile.Text = "dep.atm"
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("Edits Saved!", Messages.Last())
        Dim row As DataRow = Query("SELECT ESCO, PRF_BSN, DEP_IMP, IPET, IRTPEST, EPCO FROM bsn").Rows(0)
        ' IPET keeps the list index, so index 2 is stored as 2. The pesticide box shows names, but
        ' IRTPEST stores a number: Glyphosate, at list index 1, is saved as 3. EPCO was not
        ' touched and must stay 1, which shows the save keeps unedited columns.
        Assert.Equal({0.8, 1.5, 3000, 2, 3, 1}, row.ItemArray.Select(Function(v) CDbl(v)).ToArray())
        Assert.Equal("dep.atm", Query("SELECT DEPFILE FROM cio").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub CancelRestoresTheLoadedValues()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 frm.txtESCO.Text = "0.5"
                 frm.cboIRTPEST.SelectedIndex = 1
                 frm.cmdCancel.PerformClick()
                 Assert.Equal("0.95", frm.txtESCO.Text)
                 ' The exact item list also shows that Cancel's reload does not add the pesticide
                 ' names a second time.
                 Assert.Equal({"Atrazine", "Glyphosate"}, frm.cboIRTPEST.Items.Cast(Of String).ToArray())
                 Assert.Equal("Atrazine", frm.cboIRTPEST.SelectedItem)
             End Sub)
    End Sub

    <Fact>
    Public Sub APetFileInTxtInOutIsTakenForReadInPet()
        OpenSampleProject()
        IO.File.WriteAllText(TxtInOut() & "/pet.txt", "")
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 ' The browse button stays disabled until the PET method at index 3 is chosen.
                 Assert.False(frm.cmdFile.Enabled)
                 frm.cboIPET.SelectedIndex = 3
                 Assert.True(frm.txtETFile.Enabled AndAlso frm.cmdFile.Enabled)
                 PickFile(frm.OpenFileDialog1, TxtInOut() & "/pet.txt")
                 frm.cmdFile.PerformClick()
                 ' Only the bare file name is kept, because the file sits in TxtInOut. The save
                 ' then writes it to bsn.ETFILE.
                 Assert.Equal("pet.txt", frm.txtETFile.Text)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("pet.txt", Query("SELECT ETFILE FROM bsn").Rows(0)(0))
    End Sub

    ''' <summary>
    ''' pet.txt is placed in the project folder, not in TxtInOut. The pick is refused with a
    ''' message, and the box is emptied instead of keeping the earlier "old.txt".
    ''' </summary>
    <Fact>
    Public Sub APetFileOutsideTxtInOutIsRefused()
        Dim strProject As String = OpenSampleProject()
        Dim strFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(strProject), "pet.txt")
        IO.File.WriteAllText(strFile, "")
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 frm.cboIPET.SelectedIndex = 3
                 frm.txtETFile.Text = "old.txt"
                 PickFile(frm.OpenFileDialog1, strFile)
                 frm.cmdFile.PerformClick()
                 Assert.Equal("PET file must be located in the SWAT TxtInOut folder.", Messages.Last())
                 Assert.Equal("", frm.txtETFile.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' The file picked from the project folder is copied into TxtInOut, and the copy keeps its
    ''' content, "deposition". "dep.atm" has 7 characters and is accepted. "deposition_long.atm" has
    ''' 19 characters, which is over the 13 allowed, so it is refused and not copied.
    ''' </summary>
    <Fact>
    Public Sub ADepositionFilePickedIsCopiedIntoTxtInOut()
        Dim strProject As String = OpenSampleProject()
        Dim strDir As String = IO.Path.GetDirectoryName(strProject)
        IO.File.WriteAllText(IO.Path.Combine(strDir, "dep.atm"), "deposition")
        IO.File.WriteAllText(IO.Path.Combine(strDir, "deposition_long.atm"), "")
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 frm.TabControl1.SelectedTab = frm.TabPage2
                 PickFile(frm.OpenFileDialog1, IO.Path.Combine(strDir, "dep.atm"))
                 frm.cmdDepFile.PerformClick()
                 Assert.Equal("dep.atm", frm.txtDEPFile.Text)
                 PickFile(frm.OpenFileDialog1, IO.Path.Combine(strDir, "deposition_long.atm"))
                 frm.cmdDepFile.PerformClick()
                 Assert.Equal("The file name length must be 13 characters or less.", Messages.Last())
             End Sub)
        Assert.Equal("deposition", IO.File.ReadAllText(TxtInOut() & "/dep.atm"))
        Assert.False(IO.File.Exists(TxtInOut() & "/deposition_long.atm"))
    End Sub

    ''' <summary>
    ''' URHD is already selected, so adding UCOM saves both. They are saved in list order and joined
    ''' by one space.
    ''' </summary>
    <Fact>
    Public Sub UrbanLandUsesThatDoNotDrainAreSaved()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor()
                 frm.lstUrbLus.SetSelected(frm.lstUrbLus.Items.IndexOf("UCOM"), True)
                 frm.cmdSave.PerformClick()
             End Sub)
        Assert.Equal("URHD UCOM", Query("SELECT LU_NODRAIN FROM bsn").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpWindow()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor(False)
                 ' The first context menu item carries the help title, and clicking it shows
                 ' helpwin. The window is closed afterwards so it does not stay open into other
                 ' tests.
                 Assert.Equal("Get Help: General Watershed Parameters", frm.ContextMenu.MenuItems(0).Text)
                 frm.ContextMenu.MenuItems(0).PerformClick()
                 Assert.True(helpwin.Visible)
                 helpwin.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        OpenSampleProject()
        OnUi(Sub()
                 Dim frm As frmBsnEdit = OpenEditor(False)
                 ' Exit disposes the form and also closes the shared project connection
                 ' cnSwatInput.
                 frm.cmdExit.PerformClick()
                 Assert.True(frm.IsDisposed)
                 Assert.Equal(ConnectionState.Closed, cnSwatInput.State)
             End Sub)
    End Sub
End Class
