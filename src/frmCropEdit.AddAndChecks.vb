' Backs the crop editor's Add New command and tracks unsaved edits in ArrayParam, which holds an
' original value in column 0 and an edited value in column 1 for each of rows 0 through 43.
' cmdAddNew_Click fills the form from a crop, renames it and sets both columns equal. The change
' and leave handlers then write only column 1 as the user edits. DataChanged compares the two
' columns, so both must be set before any edit can count. Row 1 holds the numeric IDC code, row 36
' the fertilizer flag, and rows 2 to 35 and 37 to 43 the text boxes.
Partial Public Class frmCropEdit
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Starts a new crop from the values already on screen, so a selected crop is copied as shown.
    ''' With nothing selected, the first row of tbCrop is loaded, so tbCrop needs at least one row
    ''' in that case. The name and code are then replaced and unlocked for typing.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click

        'check if user wants to save new values
        If DataChanged() = True Then
            Dim ivalues As Integer
            ivalues = MsgBox("Values have been modified, do you want to save new values?", MsgBoxStyle.YesNo, "ArcSWAT")
            If ivalues = MsgBoxResult.Yes Then
                SaveValues()
            End If
        End If

        If lstCrop.SelectedItems.Count = 0 Then
            ' Columns are read by position: 4 is the name, 2 the code, 3 the IDC code, 5 through
            ' 46 the parameters, and 39 the fertilizer flag.
            txtCROPNAME.Text = tbCrop.Rows(0).Item(4)
            txtCPNM.Text = tbCrop.Rows(0).Item(2)
            ' Maps the IDC code to its combo text; a code outside 1 to 7 leaves the combo showing
            ' its previous text.
            If tbCrop.Rows(0).Item(3) = 4 Then
                cboIDC.Text = "Warm season annual"
            ElseIf tbCrop.Rows(0).Item(3) = 3 Then
                cboIDC.Text = "Perennial legume"
            ElseIf tbCrop.Rows(0).Item(3) = 6 Then
                cboIDC.Text = "Perennial"
            ElseIf tbCrop.Rows(0).Item(3) = 7 Then
                cboIDC.Text = "Trees"
            ElseIf tbCrop.Rows(0).Item(3) = 5 Then
                cboIDC.Text = "Cold season annual"
            ElseIf tbCrop.Rows(0).Item(3) = 1 Then
                cboIDC.Text = "Warm season annual legume"
            ElseIf tbCrop.Rows(0).Item(3) = 2 Then
                cboIDC.Text = "Cold season annual legume"
            End If
            txtBIO_E.Text = tbCrop.Rows(0).Item(5)
            txtHVSTI.Text = tbCrop.Rows(0).Item(6)
            txtBLAI.Text = tbCrop.Rows(0).Item(7)
            txtFRGRW1.Text = tbCrop.Rows(0).Item(8)
            txtLAIMX1.Text = tbCrop.Rows(0).Item(9)
            txtFRGRW2.Text = tbCrop.Rows(0).Item(10)
            txtLAIMX2.Text = tbCrop.Rows(0).Item(11)
            txtDLAI.Text = tbCrop.Rows(0).Item(12)
            txtCHTMX.Text = tbCrop.Rows(0).Item(13)
            txtRDMX.Text = tbCrop.Rows(0).Item(14)
            txtT_OPT.Text = tbCrop.Rows(0).Item(15)
            txtT_BASE.Text = tbCrop.Rows(0).Item(16)
            txtCNYLD.Text = tbCrop.Rows(0).Item(17)
            txtCPYLD.Text = tbCrop.Rows(0).Item(18)
            txtBN1.Text = tbCrop.Rows(0).Item(19)
            txtBN2.Text = tbCrop.Rows(0).Item(20)
            txtBN3.Text = tbCrop.Rows(0).Item(21)
            txtBP1.Text = tbCrop.Rows(0).Item(22)
            txtBP2.Text = tbCrop.Rows(0).Item(23)
            txtBP3.Text = tbCrop.Rows(0).Item(24)
            txtWSYF.Text = tbCrop.Rows(0).Item(25)
            txtUSLE_C.Text = tbCrop.Rows(0).Item(26)
            txtGSI.Text = tbCrop.Rows(0).Item(27)
            txtVPDFR.Text = tbCrop.Rows(0).Item(28)
            txtFRGMAX.Text = tbCrop.Rows(0).Item(29)
            txtWAVP.Text = tbCrop.Rows(0).Item(30)
            txtCO2HI.Text = tbCrop.Rows(0).Item(31)
            txtBIOEHI.Text = tbCrop.Rows(0).Item(32)
            txtRSDCO_PL.Text = tbCrop.Rows(0).Item(33)
            ' Setting Checked here can raise chkFert_CheckedChanged, which writes only column 1;
            ' the later step sets both columns, so they still start equal.
            If tbCrop.Rows(0).Item(39) = 1 Then
                chkFert.Checked = True
            Else
                chkFert.Checked = False
            End If
            txtOV_N.Text = tbCrop.Rows(0).Item(34)
            txtCN2A.Text = tbCrop.Rows(0).Item(35)
            txtCN2B.Text = tbCrop.Rows(0).Item(36)
            txtCN2C.Text = tbCrop.Rows(0).Item(37)
            txtCN2D.Text = tbCrop.Rows(0).Item(38)
            txtALAI_MIN.Text = tbCrop.Rows(0).Item(40)
            txtBIO_LEAF.Text = tbCrop.Rows(0).Item(41)
            txtMAT_YRS.Text = tbCrop.Rows(0).Item(42)
            txtBMX_TREES.Text = tbCrop.Rows(0).Item(43)
            txtEXT_COEF.Text = tbCrop.Rows(0).Item(44)
            txtBM_DIEOFF.Text = tbCrop.Rows(0).Item(45)
            txtOpSchedule.Text = tbCrop.Rows(0).Item(46)
        End If


        ' These placeholder values replace the loaded name and code. Once the name box is
        ' editable, DataChanged reports True no matter what the parameter rows hold.
        txtCROPNAME.Text = "New Crop"

        txtCPNM.Text = "NEWC"

        txtCROPNAME.ReadOnly = False
        txtCPNM.ReadOnly = False

        'default values for initial comparison in case use doesn't change anything
        ArrayParam(0, 0) = 9
        ArrayParam(0, 1) = 9
        ' Each text box value goes into both columns, so every row starts equal and a later edit
        ' changes only column 1. Row 36 is skipped here and set from the checkbox below.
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
        ' The fertilizer flag is stored as 1 or 0 rather than as a Boolean, matching what
        ' chkFert_CheckedChanged writes.
        If chkFert.Checked = True Then
            ArrayParam(36, 0) = 1
            ArrayParam(36, 1) = 1
        Else
            ArrayParam(36, 0) = 0
            ArrayParam(36, 1) = 0
        End If

        ' Reverses the code-to-text mapping above, so Cold season annual stores 5 in both columns.
        ' Text that matches no entry leaves row 1 as it was.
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

        ' Once the selection is cleared, the count below is zero, so Delete always ends disabled
        ' while the new crop is entered.
        lstCrop.ClearSelected()
        grpHydro.Enabled = True
        grpCrop.Enabled = True
        cmdSave.Enabled = True
        cmdDefault.Enabled = True
        cmdCancelEdits.Enabled = True
        If lstCrop.SelectedItems.Count > 0 Then
            cmdDelete.Enabled = True
        Else
            cmdDelete.Enabled = False
        End If
    End Sub


    Private Sub cboIDC_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIDC.SelectedValueChanged

        ' Writes only the edited column. For example, choosing Trees (7) for a crop set up as
        ' Perennial (6) makes row 1 differ, so DataChanged reports a change. An item that matches
        ' no entry leaves the row unchanged.
        If cboIDC.SelectedItem = "Warm season annual" Then
            ArrayParam(1, 1) = 4
        ElseIf cboIDC.SelectedItem = "Perennial legume" Then
            ArrayParam(1, 1) = 3
        ElseIf cboIDC.SelectedItem = "Perennial" Then
            ArrayParam(1, 1) = 6
        ElseIf cboIDC.SelectedItem = "Trees" Then
            ArrayParam(1, 1) = 7
        ElseIf cboIDC.SelectedItem = "Cold season annual" Then
            ArrayParam(1, 1) = 5
        ElseIf cboIDC.SelectedItem = "Warm season annual legume" Then
            ArrayParam(1, 1) = 1
        ElseIf cboIDC.SelectedItem = "Cold season annual legume" Then
            ArrayParam(1, 1) = 2
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever the name box loses focus. An empty name restores the placeholder and cancels
    ''' the edits; a duplicate only warns and leaves the typed name in place.
    ''' </summary>
    Private Sub txtCROPNAME_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCROPNAME.Leave
        On Error GoTo L0
        Dim i As Integer
        ' The empty check comes first, so the duplicate scan never runs for a blank name.
        If txtCROPNAME.Text = "" Then
            MsgBox("You must enter a crop name.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
            txtCROPNAME.Text = "New Crop"
            Call cmdCancelEdits_Click(Nothing, Nothing)
        Else
            ' Compares against every row's CROPNAME with an exact equality test and stops at the
            ' first match, so at most one warning appears.
            For i = 0 To tbCrop.Rows.Count - 1
                If tbCrop.Rows(i).Item("CROPNAME") = txtCROPNAME.Text Then
                    MsgBox("This crop name already exists ... you must choose a different name.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit For
                End If
            Next
        End If
        Exit Sub
' Any runtime error in the checks above lands here and is handled the same way as an empty name.
L0:
        MsgBox("You must enter a crop name.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
        txtCROPNAME.Text = "New Crop"
        Call cmdCancelEdits_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Same pattern as txtCROPNAME_Leave, applied to the crop code and the CPNM column, with NEWC
    ''' as the reset value.
    ''' </summary>
    Private Sub txtCPNM_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCPNM.Leave
        On Error GoTo L0
        Dim i As Integer
        If txtCPNM.Text = "" Then
            MsgBox("You must enter a crop code.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
            txtCPNM.Text = "NEWC"
            Call cmdCancelEdits_Click(Nothing, Nothing)
        Else
            For i = 0 To tbCrop.Rows.Count - 1
                If tbCrop.Rows(i).Item("CPNM") = txtCPNM.Text Then
                    MsgBox("This CPNM already exists ... you must choose a different name.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit For
                End If
            Next
        End If
        Exit Sub
L0:
        MsgBox("You must enter a crop code.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
        txtCPNM.Text = "NEWC"
        Call cmdCancelEdits_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The operation schedule is stored without a range check, because this box is not in the list
    ''' handled by txtParam_Leave.
    ''' </summary>
    Private Sub txtOpSchedule_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpSchedule.Leave
        ArrayParam(43, 1) = txtOpSchedule.Text
    End Sub

    Private Sub txtParam_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtBIO_E.Leave, txtHVSTI.Leave, txtBLAI.Leave, txtFRGRW1.Leave, txtLAIMX1.Leave, _
        txtFRGRW2.Leave, txtLAIMX2.Leave, txtDLAI.Leave, txtCHTMX.Leave, txtRDMX.Leave, _
        txtT_OPT.Leave, txtT_BASE.Leave, txtCNYLD.Leave, txtCPYLD.Leave, txtBN1.Leave, _
        txtBN2.Leave, txtBN3.Leave, txtBP1.Leave, txtBP2.Leave, txtBP3.Leave, txtWSYF.Leave, _
        txtUSLE_C.Leave, txtGSI.Leave, txtVPDFR.Leave, txtFRGMAX.Leave, txtWAVP.Leave, _
        txtCO2HI.Leave, txtBIOEHI.Leave, txtRSDCO_PL.Leave, txtOV_N.Leave, txtCN2A.Leave, _
        txtCN2B.Leave, txtCN2C.Leave, txtCN2D.Leave, txtALAI_MIN.Leave, txtBIO_LEAF.Leave, _
        txtMAT_YRS.Leave, txtBMX_TREES.Leave, txtEXT_COEF.Leave, txtBM_DIEOFF.Leave
        ' Each numeric box reaches the edited column of its ArrayParam row when it loses focus, after
        ' the range check in croprng; an entry out of range gets the last accepted value back.
        Dim k As Integer = Array.IndexOf(New TextBox() {Nothing, Nothing, txtBIO_E, txtHVSTI, _
            txtBLAI, txtFRGRW1, txtLAIMX1, txtFRGRW2, txtLAIMX2, txtDLAI, txtCHTMX, txtRDMX, _
            txtT_OPT, txtT_BASE, txtCNYLD, txtCPYLD, txtBN1, txtBN2, txtBN3, txtBP1, txtBP2, _
            txtBP3, txtWSYF, txtUSLE_C, txtGSI, txtVPDFR, txtFRGMAX, txtWAVP, txtCO2HI, txtBIOEHI, _
            txtRSDCO_PL, txtOV_N, txtCN2A, txtCN2B, txtCN2C, txtCN2D, Nothing, txtALAI_MIN, _
            txtBIO_LEAF, txtMAT_YRS, txtBMX_TREES, txtEXT_COEF, txtBM_DIEOFF}, sender)
        ' k is the sender's position in the array built above, and that position equals the
        ' ArrayParam row. The Nothing entries at 0, 1 and 36 hold the places of rows that have no
        ' text box, so txtBIO_E gives k = 2 and txtALAI_MIN gives k = 37. The array is rebuilt on
        ' every call.
        InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, ArrayParam(k, 1))
        ' The text is read after the check, so this stores whatever the validation left in the
        ' box, not the raw entry.
        ArrayParam(k, 1) = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Keeps row 36 in step with the checkbox. Only column 1 changes, so toggling the box twice
    ''' leaves no difference.
    ''' </summary>
    Private Sub chkFert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFert.CheckedChanged
        If chkFert.Checked = True Then
            ArrayParam(36, 1) = 1
        Else
            ArrayParam(36, 1) = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any of rows 0 to 43 differs between the original and edited columns, or
    ''' when the name box is editable. For example, BIO_E set up as 39 and edited to 40 makes row 2
    ''' differ.
    ''' </summary>
    Function DataChanged() As Boolean
        DataChanged = False 'default
        Dim i As Integer
        ' The loop checks every row without stopping early; the result depends only on whether at
        ' least one row differs.
        For i = 0 To 43
            If ArrayParam(i, 0) <> ArrayParam(i, 1) Then
                DataChanged = True
            End If
        Next
        ' cmdAddNew_Click unlocks this box, so an unsaved new crop counts as changed even when no
        ' parameter was touched.
        If txtCROPNAME.ReadOnly = False Then
            DataChanged = True
        End If

    End Function

End Class
