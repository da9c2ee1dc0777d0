' Writes the crop editor's changes to the crop table over the shared cnSwatParam connection, then
' keeps tbCrop, lstCrop and ArrayParam in step with the database. ArrayParam holds one row per
' parameter. Column 0 keeps the values last loaded or saved, column 1 the values written by SQL,
' and row 0 chooses update (0) or insert (9). Save checks new names and calls SaveValues, which
' writes, reloads the table and list, and makes both columns equal. Cancel copies column 0 back
' into the controls and column 1. Delete removes the selected crop and clears the form, and
' closing reloads the table for PrintCrop.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Public Class frmCropEdit
    Inherits System.Windows.Forms.Form
    'update table with edits
    Private Sub SaveValues()
        ' Builds one UPDATE or INSERT from ArrayParam column 1, runs it, reloads tbCrop and
        ' lstCrop, then resets ArrayParam from the controls so the saved state becomes the new
        ' baseline.
        Dim Ccount As Integer
        Dim cmdInput As OleDbCommand
        Dim mySQL As String
        Dim rn As Integer
        Dim i As Integer

        ' The command is created while mySQL is still unassigned. Its text is set only after the
        ' branch below builds the statement, and parameters added before that are kept.
        cmdInput = New OleDbCommand(mySQL, cnSwatParam)
        ' Taken from the table before it is reloaded. It becomes OBJECTID and ICNUM of an inserted
        ' row: one more than the highest ICNUM, so a number freed by a delete is not repeated.
        Ccount = tbCrop.Compute("MAX(ICNUM)", "") + 1
        ' Row 0, column 0 chooses the statement: 0 updates the crop named in txtCROPNAME, and 9
        ' inserts a new row.
        If ArrayParam(0, 0) = 0 Then
            ' Numeric values are concatenated straight into the SQL, and only OpSchedule and
            ' CROPNAME go in as parameters. OleDb matches ? marks by position, not by name, so the
            ' two AddWithValue calls must stay in this order.
            mySQL = "UPDATE crop SET IDC = " & ArrayParam(1, 1) & ", BIO_E = " & ArrayParam(2, 1) & ", HVSTI = " & ArrayParam(3, 1) & ", BLAI = " & ArrayParam(4, 1) & ", FRGRW1 = " & ArrayParam(5, 1) & ", LAIMX1 = " & ArrayParam(6, 1) & ", FRGRW2 = " & ArrayParam(7, 1) & ", LAIMX2 = " & ArrayParam(8, 1) & ", DLAI = " & ArrayParam(9, 1) & ", CHTMX = " & ArrayParam(10, 1) & ", RDMX = " & ArrayParam(11, 1) & ", T_OPT = " & ArrayParam(12, 1) & ", T_BASE = " & ArrayParam(13, 1) & ", CNYLD = " & ArrayParam(14, 1) & ", CPYLD = " & ArrayParam(15, 1) & ", BN1 = " & ArrayParam(16, 1) & ", BN2 = " & ArrayParam(17, 1) & ", BN3 = " & ArrayParam(18, 1) & ", BP1 = " & ArrayParam(19, 1) & ", BP2 = " & ArrayParam(20, 1) & ", BP3 = " & ArrayParam(21, 1) & ", WSYF = " & ArrayParam(22, 1) & ", USLE_C = " & ArrayParam(23, 1) & ", GSI = " & ArrayParam(24, 1) & ", VPDFR = " & ArrayParam(25, 1) & ", FRGMAX = " & ArrayParam(26, 1) & ", WAVP = " & ArrayParam(27, 1) & ", CO2HI = " & ArrayParam(28, 1) & ", BIOEHI = " & ArrayParam(29, 1) & ", RSDCO_PL = " & ArrayParam(30, 1) & ", OV_N = " & ArrayParam(31, 1) & ", CN2A = " & ArrayParam(32, 1) & ", CN2B = " & ArrayParam(33, 1) & ", CN2C = " & ArrayParam(34, 1) & ", CN2D = " & ArrayParam(35, 1) & ", FERTFIELD = " & ArrayParam(36, 1) & ", ALAI_MIN = " & ArrayParam(37, 1) & ", BIO_LEAF = " & ArrayParam(38, 1) & ", MAT_YRS = " & ArrayParam(39, 1) & ", BMX_TREES = " & ArrayParam(40, 1) & ", EXT_COEF = " & ArrayParam(41, 1) & ", BM_DIEOFF = " & ArrayParam(42, 1) & ", OpSchedule = ? WHERE (((CROPNAME) = ?))"
            ' Appending "" turns a Nothing entry into an empty string, so the parameter always has
            ' a value.
            cmdInput.Parameters.AddWithValue("?", ArrayParam(43, 1) & "")
            cmdInput.Parameters.AddWithValue("?", txtCROPNAME.Text)
        ElseIf ArrayParam(0, 0) = 9 Then
            ' INSERT ... SELECT with no FROM supplies literal values. Ccount fills both OBJECTID
            ' and ICNUM, and the three parameters bind in order to CROPNAME, CPNM and OpSchedule.
            mySQL = "INSERT INTO crop (OBJECTID, ICNUM, CROPNAME, CPNM, IDC, BIO_E, HVSTI, BLAI, FRGRW1, LAIMX1, FRGRW2, LAIMX2, DLAI, CHTMX, RDMX, T_OPT, T_BASE, CNYLD, CPYLD, BN1, BN2, BN3, BP1, BP2, BP3, WSYF, USLE_C, GSI, VPDFR, FRGMAX, WAVP, CO2HI, BIOEHI, RSDCO_PL, OV_N, CN2A, CN2B, CN2C, CN2D, FERTFIELD, ALAI_MIN, BIO_LEAF, MAT_YRS, BMX_TREES, EXT_COEF, BM_DIEOFF, OpSchedule) SELECT " & Ccount & ", " & Ccount & ", ?, ?, " & ArrayParam(1, 1) & ", " & ArrayParam(2, 1) & ", " & ArrayParam(3, 1) & ", " & ArrayParam(4, 1) & ", " & ArrayParam(5, 1) & ", " & ArrayParam(6, 1) & ", " & ArrayParam(7, 1) & ", " & ArrayParam(8, 1) & ", " & ArrayParam(9, 1) & ", " & ArrayParam(10, 1) & ", " & ArrayParam(11, 1) & ", " & ArrayParam(12, 1) & ", " & ArrayParam(13, 1) & ", " & ArrayParam(14, 1) & ", " & ArrayParam(15, 1) & ", " & ArrayParam(16, 1) & ", " & ArrayParam(17, 1) & ", " & ArrayParam(18, 1) & ", " & ArrayParam(19, 1) & ", " & ArrayParam(20, 1) & ", " & ArrayParam(21, 1) & ", " & ArrayParam(22, 1) & ", " & ArrayParam(23, 1) & ", " & ArrayParam(24, 1) & ", " & ArrayParam(25, 1) & ", " & ArrayParam(26, 1) & ", " & ArrayParam(27, 1) & ", " & ArrayParam(28, 1) & ", " & ArrayParam(29, 1) & ", " & ArrayParam(30, 1) & ", " & ArrayParam(31, 1) & ", " & ArrayParam(32, 1) & ", " & ArrayParam(33, 1) & ", " & ArrayParam(34, 1) & ", " & ArrayParam(35, 1) & ", " & ArrayParam(36, 1) & ", " & ArrayParam(37, 1) & ", " & ArrayParam(38, 1) & ", " & ArrayParam(39, 1) & ", " & ArrayParam(40, 1) & ", " & ArrayParam(41, 1) & ", " & ArrayParam(42, 1) & ", ?"
            cmdInput.Parameters.AddWithValue("?", txtCROPNAME.Text)
            cmdInput.Parameters.AddWithValue("?", txtCPNM.Text)
            cmdInput.Parameters.AddWithValue("?", ArrayParam(43, 1) & "")
        End If
        cmdInput.CommandText = mySQL
        cmdInput.ExecuteNonQuery()

        ' The table is reloaded with ORDER BY CROPNAME, so the list comes back alphabetical and
        ' includes an inserted crop. tbCrop must be reassigned to the new DataSet's table or it
        ' would keep pointing at the cleared one.
        dsCropInput.Tables("crop").Clear()
        cmdCropInput = New OleDbCommand("SELECT * FROM crop ORDER BY CROPNAME", cnSwatParam)
        cmdCropInput.CommandTimeout = 30
        adpCropInput = New OleDbDataAdapter
        adpCropInput.SelectCommand = cmdCropInput
        dsCropInput = New DataSet
        adpCropInput.Fill(dsCropInput, "crop")
        tbCrop = dsCropInput.Tables("crop")

        lstCrop.Items.Clear()
        ' With an empty table rn is -1 and the loop adds nothing.
        rn = tbCrop.Rows.Count - 1
        For i = 0 To rn
            ' The list is filled from the fifth column by position, so a change to the table's
            ' column order changes what the list shows.
            lstCrop.Items.Add(tbCrop.Rows(i).Item(4))
        Next

        ' Returning to update mode means a second Save of a just-inserted crop updates that row
        ' instead of inserting a duplicate.
        ArrayParam(0, 0) = 0
        ArrayParam(0, 1) = 0
        ' Both columns get the same control values, so a later Cancel restores what was just saved
        ' rather than what was first loaded.
        ArrayParam(2, 0) = txtBIO_E.Text
        ArrayParam(2, 1) = txtBIO_E.Text
        ArrayParam(3, 0) = txtHVSTI.Text
        ArrayParam(3, 1) = txtHVSTI.Text
        ArrayParam(4, 0) = txtBLAI.Text
        ArrayParam(4, 1) = txtBLAI.Text
        ArrayParam(5, 0) = txtFRGRW1.Text
        ArrayParam(5, 1) = txtFRGRW1.Text
        ArrayParam(6, 0) = txtLAIMX1.Text
        ArrayParam(6, 1) = txtLAIMX1.Text
        ArrayParam(7, 0) = txtFRGRW2.Text
        ArrayParam(7, 1) = txtFRGRW2.Text
        ArrayParam(8, 0) = txtLAIMX2.Text
        ArrayParam(8, 1) = txtLAIMX2.Text
        ArrayParam(9, 0) = txtDLAI.Text
        ArrayParam(9, 1) = txtDLAI.Text
        ArrayParam(10, 0) = txtCHTMX.Text
        ArrayParam(10, 1) = txtCHTMX.Text
        ArrayParam(11, 0) = txtRDMX.Text
        ArrayParam(11, 1) = txtRDMX.Text
        ArrayParam(12, 0) = txtT_OPT.Text
        ArrayParam(12, 1) = txtT_OPT.Text
        ArrayParam(13, 0) = txtT_BASE.Text
        ArrayParam(13, 1) = txtT_BASE.Text
        ArrayParam(14, 0) = txtCNYLD.Text
        ArrayParam(14, 1) = txtCNYLD.Text
        ArrayParam(15, 0) = txtCPYLD.Text
        ArrayParam(15, 1) = txtCPYLD.Text
        ArrayParam(16, 0) = txtBN1.Text
        ArrayParam(16, 1) = txtBN1.Text
        ArrayParam(17, 0) = txtBN2.Text
        ArrayParam(17, 1) = txtBN2.Text
        ArrayParam(18, 0) = txtBN3.Text
        ArrayParam(18, 1) = txtBN3.Text
        ArrayParam(19, 0) = txtBP1.Text
        ArrayParam(19, 1) = txtBP1.Text
        ArrayParam(20, 0) = txtBP2.Text
        ArrayParam(20, 1) = txtBP2.Text
        ArrayParam(21, 0) = txtBP3.Text
        ArrayParam(21, 1) = txtBP3.Text
        ArrayParam(22, 0) = txtWSYF.Text
        ArrayParam(22, 1) = txtWSYF.Text
        ArrayParam(23, 0) = txtUSLE_C.Text
        ArrayParam(23, 1) = txtUSLE_C.Text
        ArrayParam(24, 0) = txtGSI.Text
        ArrayParam(24, 1) = txtGSI.Text
        ArrayParam(25, 0) = txtVPDFR.Text
        ArrayParam(25, 1) = txtVPDFR.Text
        ArrayParam(26, 0) = txtFRGMAX.Text
        ArrayParam(26, 1) = txtFRGMAX.Text
        ArrayParam(27, 0) = txtWAVP.Text
        ArrayParam(27, 1) = txtWAVP.Text
        ArrayParam(28, 0) = txtCO2HI.Text
        ArrayParam(28, 1) = txtCO2HI.Text
        ArrayParam(29, 0) = txtBIOEHI.Text
        ArrayParam(29, 1) = txtBIOEHI.Text
        ArrayParam(30, 0) = txtRSDCO_PL.Text
        ArrayParam(30, 1) = txtRSDCO_PL.Text
        ArrayParam(31, 0) = txtOV_N.Text
        ArrayParam(31, 1) = txtOV_N.Text
        ArrayParam(32, 0) = txtCN2A.Text
        ArrayParam(32, 1) = txtCN2A.Text
        ArrayParam(33, 0) = txtCN2B.Text
        ArrayParam(33, 1) = txtCN2B.Text
        ArrayParam(34, 0) = txtCN2C.Text
        ArrayParam(34, 1) = txtCN2C.Text
        ArrayParam(35, 0) = txtCN2D.Text
        ArrayParam(35, 1) = txtCN2D.Text
        ArrayParam(37, 0) = txtALAI_MIN.Text
        ArrayParam(37, 1) = txtALAI_MIN.Text
        ArrayParam(38, 0) = txtBIO_LEAF.Text
        ArrayParam(38, 1) = txtBIO_LEAF.Text
        ArrayParam(39, 0) = txtMAT_YRS.Text
        ArrayParam(39, 1) = txtMAT_YRS.Text
        ArrayParam(40, 0) = txtBMX_TREES.Text
        ArrayParam(40, 1) = txtBMX_TREES.Text
        ArrayParam(41, 0) = txtEXT_COEF.Text
        ArrayParam(41, 1) = txtEXT_COEF.Text
        ArrayParam(42, 0) = txtBM_DIEOFF.Text
        ArrayParam(42, 1) = txtBM_DIEOFF.Text
        ArrayParam(43, 0) = txtOpSchedule.Text
        ArrayParam(43, 1) = txtOpSchedule.Text

        ' Row 36 stores the checkbox as 1 or 0, and the ElseIf always covers the unchecked case.
        If chkFert.Checked = True Then
            ArrayParam(36, 0) = 1
            ArrayParam(36, 1) = 1
        ElseIf chkFert.Checked = False Then
            ArrayParam(36, 0) = 0
            ArrayParam(36, 1) = 0
        End If

        ' Maps the combo text to its IDC code, e.g. "Trees" puts 7 in both columns. Text matching
        ' none of these seven leaves row 1 as it was.
        If cboIDC.Text = "Warm season annual" Then
            ArrayParam(1, 0) = 4
            ArrayParam(1, 1) = 4
        ElseIf cboIDC.Text = "Perennial legume" Then
            ArrayParam(1, 0) = 3
            ArrayParam(1, 1) = 3
        ElseIf cboIDC.Text = "Perennial" Then
            ArrayParam(1, 0) = 6
            ArrayParam(1, 1) = 6
        ElseIf cboIDC.Text = "Trees" Then
            ArrayParam(1, 0) = 7
            ArrayParam(1, 1) = 7
        ElseIf cboIDC.Text = "Cold season annual" Then
            ArrayParam(1, 0) = 5
            ArrayParam(1, 1) = 5
        ElseIf cboIDC.Text = "Warm season annual legume" Then
            ArrayParam(1, 0) = 1
            ArrayParam(1, 1) = 1
        ElseIf cboIDC.Text = "Cold season annual legume" Then
            ArrayParam(1, 0) = 2
            ArrayParam(1, 1) = 2
        End If

        ' Locking the names makes the next Save skip the uniqueness checks. Those checks would
        ' otherwise reject the crop's own name, which is now in tbCrop.
        txtCROPNAME.ReadOnly = True
        txtCPNM.ReadOnly = True
        MsgBox("Edits Saved!", MsgBoxStyle.Information, "ArcSWAT")
    End Sub

    ''' <summary>
    ''' Name checks run only while the name boxes are editable, i.e. for a new crop. Editing an
    ''' existing crop goes straight to the change test.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        'update table with edits
        Dim i As Integer

        If txtCROPNAME.ReadOnly = False Then
            If txtCROPNAME.Text = "New Crop" Then
                MsgBox("You must modify the default 'New Crop' name before saving.", MsgBoxStyle.Information, "ArcSWAT")
                Exit Sub
            End If

            ' Duplicates are checked against tbCrop as last loaded, by comparing each row's
            ' CROPNAME with the typed text.
            For i = 0 To tbCrop.Rows.Count - 1
                If tbCrop.Rows(i).Item("CROPNAME") = txtCROPNAME.Text Then
                    MsgBox("This crop name already exists ... you must choose a different name.", MsgBoxStyle.Information, "ArcSWAT")
                    Exit Sub
                End If
            Next

            If txtCPNM.Text = "NEWC" Then
                MsgBox("You must modify the default 'NEWC' name before saving.", MsgBoxStyle.Information, "ArcSWAT")
                Exit Sub
            End If

            ' CPNM must be unique across all loaded rows as well, checked separately after the
            ' default-name test.
            For i = 0 To tbCrop.Rows.Count - 1
                If tbCrop.Rows(i).Item("CPNM") = txtCPNM.Text Then
                    MsgBox("This CPNM already exists ... you must choose a different name.", MsgBoxStyle.Information, "ArcSWAT")
                    Exit Sub
                End If
            Next
        End If

        ' When DataChanged reports no change, nothing is written and no confirmation appears.
        If DataChanged() = True Then
            SaveValues()
        End If
    End Sub

    ''' <summary>
    ''' The save prompt comes before the connection is closed, because SaveValues needs the open
    ''' connection to run its statement and reload.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        If DataChanged() = True Then
            If MsgBox("Values have been modified, do you want to save new values?", MsgBoxStyle.YesNo, "ArcSWAT") = MsgBoxResult.Yes Then
                SaveValues()
            End If
        End If
        ' The Closing handler still reloads the table after this line. DataAdapter.Fill opens a
        ' closed connection itself and closes it again afterwards.
        cnSwatParam.Close()
        Me.Close()
        If helpwin IsNot Nothing Then
            helpwin.noclose = False
            helpwin.Close()
        End If
    End Sub

    ''' <summary>
    ''' Discards unsaved edits by copying ArrayParam column 0 back into every control.
    ''' </summary>
    Private Sub cmdCancelEdits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelEdits.Click
        Dim i As Integer

        txtBIO_E.Text = ArrayParam(2, 0)
        txtHVSTI.Text = ArrayParam(3, 0)
        txtBLAI.Text = ArrayParam(4, 0)
        txtFRGRW1.Text = ArrayParam(5, 0)
        txtLAIMX1.Text = ArrayParam(6, 0)
        txtFRGRW2.Text = ArrayParam(7, 0)
        txtLAIMX2.Text = ArrayParam(8, 0)
        txtDLAI.Text = ArrayParam(9, 0)
        txtCHTMX.Text = ArrayParam(10, 0)
        txtRDMX.Text = ArrayParam(11, 0)
        txtT_OPT.Text = ArrayParam(12, 0)
        txtT_BASE.Text = ArrayParam(13, 0)
        txtCNYLD.Text = ArrayParam(14, 0)
        txtCPYLD.Text = ArrayParam(15, 0)
        txtBN1.Text = ArrayParam(16, 0)
        txtBN2.Text = ArrayParam(17, 0)
        txtBN3.Text = ArrayParam(18, 0)
        txtBP1.Text = ArrayParam(19, 0)
        txtBP2.Text = ArrayParam(20, 0)
        txtBP3.Text = ArrayParam(21, 0)
        txtWSYF.Text = ArrayParam(22, 0)
        txtUSLE_C.Text = ArrayParam(23, 0)
        txtGSI.Text = ArrayParam(24, 0)
        txtVPDFR.Text = ArrayParam(25, 0)
        txtFRGMAX.Text = ArrayParam(26, 0)
        txtWAVP.Text = ArrayParam(27, 0)
        txtCO2HI.Text = ArrayParam(28, 0)
        txtBIOEHI.Text = ArrayParam(29, 0)
        txtRSDCO_PL.Text = ArrayParam(30, 0)
        txtOV_N.Text = ArrayParam(31, 0)
        txtCN2A.Text = ArrayParam(32, 0)
        txtCN2B.Text = ArrayParam(33, 0)
        txtCN2C.Text = ArrayParam(34, 0)
        txtCN2D.Text = ArrayParam(35, 0)
        txtALAI_MIN.Text = ArrayParam(37, 0)
        txtBIO_LEAF.Text = ArrayParam(38, 0)
        txtMAT_YRS.Text = ArrayParam(39, 0)
        txtBMX_TREES.Text = ArrayParam(40, 0)
        txtEXT_COEF.Text = ArrayParam(41, 0)
        txtBM_DIEOFF.Text = ArrayParam(42, 0)
        txtOpSchedule.Text = ArrayParam(43, 0)

        ' A row 36 value other than 1 or 0 leaves the checkbox unchanged.
        If ArrayParam(36, 0) = 1 Then
            chkFert.Checked = True
        ElseIf ArrayParam(36, 0) = 0 Then
            chkFert.Checked = False
        End If

        ' This is the reverse of the IDC mapping in SaveValues, e.g. 5 shows "Cold season annual".
        ' A code outside 1 to 7 leaves the combo text as it was.
        If ArrayParam(1, 0) = 4 Then
            cboIDC.Text = "Warm season annual"
        ElseIf ArrayParam(1, 0) = 3 Then
            cboIDC.Text = "Perennial legume"
        ElseIf ArrayParam(1, 0) = 6 Then
            cboIDC.Text = "Perennial"
        ElseIf ArrayParam(1, 0) = 7 Then
            cboIDC.Text = "Trees"
        ElseIf ArrayParam(1, 0) = 5 Then
            cboIDC.Text = "Cold season annual"
        ElseIf ArrayParam(1, 0) = 1 Then
            cboIDC.Text = "Warm season annual legume"
        ElseIf ArrayParam(1, 0) = 2 Then
            cboIDC.Text = "Cold season annual legume"
        End If

        ' The loop starts at 1, so row 0 keeps its update-or-insert mode. A new crop stays pending
        ' as an insert after a cancel.
        For i = 1 To 43
            ArrayParam(i, 1) = ArrayParam(i, 0)
        Next i

    End Sub

    ''' <summary>
    ''' Each click creates and shows a new non-modal form, and the field keeps only the most recent
    ''' instance.
    ''' </summary>
    Private Sub cmdLookUpOVN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLookUpOVN.Click
        frmLookUpOVNForm = New frmLookUpOVN
        frmLookUpOVNForm.Show()
    End Sub

    ''' <summary>
    ''' Like the OV_N lookup, this opens a fresh non-modal form on every click.
    ''' </summary>
    Private Sub cmdLookUpSCS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLookUpSCS.Click
        frmLookUpSCSForm = New frmLookUpSCS
        frmLookUpSCSForm.Show()
    End Sub

    ''' <summary>
    ''' Runs on every close, including the one started by cmdExit. It reloads the crop table without
    ''' ORDER BY and hands the fresh tbCrop to PrintCrop.
    ''' </summary>
    Private Sub frmCropEdit_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        cmdCropInput = New OleDbCommand("SELECT * FROM crop;", cnSwatParam) 'open crop cmd
        cmdCropInput.CommandTimeout = 30
        adpCropInput = New OleDbDataAdapter
        adpCropInput.SelectCommand = cmdCropInput
        dsCropInput = New DataSet
        adpCropInput.Fill(dsCropInput, "crop")
        tbCrop = dsCropInput.Tables("crop")
        Call PrintCrop(tbCrop)

        If helpwin IsNot Nothing Then
            helpwin.noclose = False
            helpwin.Close()
        End If
    End Sub

    ''' <summary>
    ''' Deletes every row whose CROPNAME equals the selected list entry, then reloads the list and
    ''' blanks the form.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim cmdInput As OleDbCommand
        Dim mySQL As String
        Dim rn As Integer
        Dim i As Integer

        cmdInput = New OleDbCommand(mySQL, cnSwatParam)
        mySQL = "DELETE FROM crop WHERE CROPNAME = ?;"
        ' With no selection, the & "" gives an empty string, so only a crop with an empty name
        ' would match.
        cmdInput.Parameters.AddWithValue("?", lstCrop.SelectedItem & "")
        cmdInput.CommandText = mySQL
        cmdInput.ExecuteNonQuery()

        ' Reuses whichever select cmdCropInput currently holds, so the list order follows that
        ' command, for example alphabetical after a save.
        adpCropInput = New OleDbDataAdapter
        adpCropInput.SelectCommand = cmdCropInput
        dsCropInput = New DataSet
        adpCropInput.Fill(dsCropInput, "crop")
        tbCrop = dsCropInput.Tables("crop")

        rn = tbCrop.Rows.Count - 1

        lstCrop.Items.Clear()
        For i = 0 To rn
            lstCrop.Items.Add(tbCrop.Rows(i).Item(4))
        Next

        ' Blanking the fields leaves ArrayParam untouched, so its columns still hold the deleted
        ' crop's values.
        txtCROPNAME.Text = ""
        txtCPNM.Text = ""
        cboIDC.Text = ""
        txtBIO_E.Text = ""
        txtHVSTI.Text = ""
        txtBLAI.Text = ""
        txtFRGRW1.Text = ""
        txtLAIMX1.Text = ""
        txtFRGRW2.Text = ""
        txtLAIMX2.Text = ""
        txtDLAI.Text = ""
        txtCHTMX.Text = ""
        txtRDMX.Text = ""
        txtT_OPT.Text = ""
        txtT_BASE.Text = ""
        txtCNYLD.Text = ""
        txtCPYLD.Text = ""
        txtBN1.Text = ""
        txtBN2.Text = ""
        txtBN3.Text = ""
        txtBP1.Text = ""
        txtBP2.Text = ""
        txtBP3.Text = ""
        txtWSYF.Text = ""
        txtUSLE_C.Text = ""
        txtGSI.Text = ""
        txtVPDFR.Text = ""
        txtFRGMAX.Text = ""
        txtWAVP.Text = ""
        txtCO2HI.Text = ""
        txtBIOEHI.Text = ""
        txtRSDCO_PL.Text = ""
        ' The checkbox is set checked here, unlike the text fields, which are emptied.
        chkFert.Checked = True
        txtOV_N.Text = ""
        txtCN2A.Text = ""
        txtCN2B.Text = ""
        txtCN2C.Text = ""
        txtCN2D.Text = ""
        txtALAI_MIN.Text = ""
        txtBIO_LEAF.Text = ""
        txtMAT_YRS.Text = ""
        txtBMX_TREES.Text = ""
        txtEXT_COEF.Text = ""
        txtBM_DIEOFF.Text = ""
        txtOpSchedule.Text = ""

        ' Locks the form back to its no-selection state until another crop is chosen: hydrology
        ' group on, crop group and the edit buttons off.
        txtCROPNAME.ReadOnly = True
        txtCPNM.ReadOnly = True
        grpHydro.Enabled = True
        grpCrop.Enabled = False
        cmdSave.Enabled = False
        cmdDefault.Enabled = False
        cmdCancelEdits.Enabled = False
        cmdDelete.Enabled = False

    End Sub

End Class
