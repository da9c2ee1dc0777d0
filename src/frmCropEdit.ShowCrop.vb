' When the user picks a crop in lstCrop, the handler first offers to save pending edits and then
' copies the matching tbCrop row into the form's text boxes, type combo and fertilizer check box.
' It then records every loaded value in both columns of ArrayParam, so the two columns start out
' equal for each parameter, and finally unlocks the parameter groups and buttons. The save prompt
' must come before the loading, because loading overwrites the text boxes that still hold the
' previous crop's edits.
#Region "Options and Imports"


#End Region

Partial Public Class frmCropEdit
    Inherits System.Windows.Forms.Form

#Region " Variables "

    ''' <summary>
    ''' Holds one row per crop parameter (indexes 0 to 43) and two columns (0 and 1), as strings;
    ''' the selection handler fills both columns with the same loaded value.
    ''' </summary>
    Public ArrayParam(43, 1) As String

#End Region

#Region " Controls "

    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents grpCrop As System.Windows.Forms.GroupBox
    Friend WithEvents grpHydro As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDefault As System.Windows.Forms.Button
    Friend WithEvents txtOpSchedule As System.Windows.Forms.TextBox

#End Region

#Region "ListBox Control"

    ''' <summary>
    ''' Uses the list's selected index directly as the tbCrop row index, so the list items must be
    ''' in the same order as the table rows.
    ''' </summary>
    Private Sub lstcrop_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCrop.SelectedValueChanged
   
        Dim i As Integer

        i = lstCrop.SelectedIndex

        ' The event also fires when the selection is cleared, and index -1 would make Rows(i)
        ' fail, so nothing is loaded in that case.
        If i = -1 Then Exit Sub

        ' Answering No discards the edits, because the loading below replaces every field with the
        ' newly selected row.
        If DataChanged() = True Then
            Dim result As MsgBoxResult
            result = MsgBox("Values have been modified, do you want to save new values?", MsgBoxStyle.YesNo, "ArcSWAT")
            If result = MsgBoxResult.Yes Then
                SaveValues()
            End If
        End If

        ' Column 4 fills the name box and column 2 the code box; neither is stored in ArrayParam.
        txtCROPNAME.Text = tbCrop.Rows(i).Item(4)
        txtCPNM.Text = tbCrop.Rows(i).Item(2)
        ' Maps the numeric type in column 3 to combo text; for example, 6 shows "Perennial". A
        ' code outside 1 to 7 matches no branch and leaves the previous crop's text in place.
        If (tbCrop.Rows(i).Item(3)) = 4 Then
            cboIDC.Text = "Warm season annual"
        ElseIf (tbCrop.Rows(i).Item(3)) = 3 Then
            cboIDC.Text = "Perennial legume"
        ElseIf (tbCrop.Rows(i).Item(3)) = 6 Then
            cboIDC.Text = "Perennial"
        ElseIf (tbCrop.Rows(i).Item(3)) = 7 Then
            cboIDC.Text = "Trees"
        ElseIf (tbCrop.Rows(i).Item(3)) = 5 Then
            cboIDC.Text = "Cold season annual"
        ElseIf (tbCrop.Rows(i).Item(3)) = 1 Then
            cboIDC.Text = "Warm season annual legume"
        ElseIf (tbCrop.Rows(i).Item(3)) = 2 Then
            cboIDC.Text = "Cold season annual legume"
        End If
        txtBIO_E.Text = tbCrop.Rows(i).Item(5)
        txtHVSTI.Text = tbCrop.Rows(i).Item(6)
        txtBLAI.Text = tbCrop.Rows(i).Item(7)
        txtFRGRW1.Text = tbCrop.Rows(i).Item(8)
        txtLAIMX1.Text = tbCrop.Rows(i).Item(9)
        txtFRGRW2.Text = tbCrop.Rows(i).Item(10)
        txtLAIMX2.Text = tbCrop.Rows(i).Item(11)
        txtDLAI.Text = tbCrop.Rows(i).Item(12)
        txtCHTMX.Text = tbCrop.Rows(i).Item(13)
        txtRDMX.Text = tbCrop.Rows(i).Item(14)
        txtT_OPT.Text = tbCrop.Rows(i).Item(15)
        txtT_BASE.Text = tbCrop.Rows(i).Item(16)
        txtCNYLD.Text = tbCrop.Rows(i).Item(17)
        txtCPYLD.Text = tbCrop.Rows(i).Item(18)
        txtBN1.Text = tbCrop.Rows(i).Item(19)
        txtBN2.Text = tbCrop.Rows(i).Item(20)
        txtBN3.Text = tbCrop.Rows(i).Item(21)
        txtBP1.Text = tbCrop.Rows(i).Item(22)
        txtBP2.Text = tbCrop.Rows(i).Item(23)
        txtBP3.Text = tbCrop.Rows(i).Item(24)
        txtWSYF.Text = tbCrop.Rows(i).Item(25)
        txtUSLE_C.Text = tbCrop.Rows(i).Item(26)
        txtGSI.Text = tbCrop.Rows(i).Item(27)
        txtVPDFR.Text = tbCrop.Rows(i).Item(28)
        txtFRGMAX.Text = tbCrop.Rows(i).Item(29)
        txtWAVP.Text = tbCrop.Rows(i).Item(30)
        txtCO2HI.Text = tbCrop.Rows(i).Item(31)
        txtBIOEHI.Text = tbCrop.Rows(i).Item(32)
        txtRSDCO_PL.Text = tbCrop.Rows(i).Item(33)
        ' Only the value 1 checks the box; any other value leaves it unchecked.
        If (tbCrop.Rows(i).Item(39)) = 1 Then
            chkFert.Checked = True
        Else
            chkFert.Checked = False
        End If

        ' Column 39 (the fertilizer flag) is read above, so the remaining columns continue at 34
        ' to 38 and 40 to 46.
        txtOV_N.Text = tbCrop.Rows(i).Item(34)
        txtCN2A.Text = tbCrop.Rows(i).Item(35)
        txtCN2B.Text = tbCrop.Rows(i).Item(36)
        txtCN2C.Text = tbCrop.Rows(i).Item(37)
        txtCN2D.Text = tbCrop.Rows(i).Item(38)
        txtALAI_MIN.Text = tbCrop.Rows(i).Item(40)
        txtBIO_LEAF.Text = tbCrop.Rows(i).Item(41)
        txtMAT_YRS.Text = tbCrop.Rows(i).Item(42)
        txtBMX_TREES.Text = tbCrop.Rows(i).Item(43)
        txtEXT_COEF.Text = tbCrop.Rows(i).Item(44)
        txtBM_DIEOFF.Text = tbCrop.Rows(i).Item(45)
        txtOpSchedule.Text = tbCrop.Rows(i).Item(46)

        ' Index 0 gets no value from the row and is simply set to 0 in both columns.
        ArrayParam(0, 0) = 0
        ArrayParam(0, 1) = 0


        ' From here on, the ArrayParam index is the table column minus 3. For example, column 5
        ' (BIO_E) goes to index 2 and column 46 (operation schedule) goes to index 43. The values
        ' are taken back from the text boxes, so they are the displayed strings.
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

        ' The fertilizer flag takes index 36, which is column 39 minus 3, and is stored as 1 or 0
        ' according to the check box.
        If chkFert.Checked = True Then
            ArrayParam(36, 0) = 1
            ArrayParam(36, 1) = 1
        Else
            ArrayParam(36, 0) = 0
            ArrayParam(36, 1) = 0
        End If

        ' Converts the combo text back to its code for index 1, the reverse of the mapping above.
        ' If the row's code was unknown, the leftover text from the previous crop decides the
        ' value. If the text matches no branch, index 1 is left as it was.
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

        ' The crop name and code stay fixed while the parameter groups and the Save, Default and
        ' Cancel buttons are enabled for editing.
        txtCROPNAME.ReadOnly = True
        txtCPNM.ReadOnly = True

        grpHydro.Enabled = True
        grpCrop.Enabled = True
        cmdSave.Enabled = True
        cmdDefault.Enabled = True
        cmdCancelEdits.Enabled = True
        ' Delete is enabled only while the list has a selected item.
        If lstCrop.SelectedItems.Count > 0 Then
            cmdDelete.Enabled = True
        Else
            cmdDelete.Enabled = False
        End If
    End Sub

#End Region

End Class
