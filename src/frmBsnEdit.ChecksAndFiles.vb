' Checks the basin parameter text boxes on frmBsnEdit as focus leaves each one, and lets the user
' pick the input files the form refers to by name. Nearly every Leave handler passes its own
' control to InpuValidation_Leave, along with the form's shared htMax and htMin tables and tbBsn,
' so the range handling for those fields sits in one routine. RSD_COVCO alone runs its own bounds
' test against the same tables and falls back to a value stored in ArrayParam. The two browse
' buttons split the chosen path into a folder and a bare file name, enforce a 13-character name
' limit, and put only the bare name into a text box. The PET browse button refuses files outside
' the folder held in m_wsnTextInOut, while the deposition browse button copies an outside file
' into that folder; the IPET combo box decides whether the PET file controls can be used at all.
Imports System.IO

Partial Public Class frmBsnEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leave fires when focus moves off the text box, so the value is checked once the user tabs or
    ''' clicks away rather than on every keystroke. Like every one-line handler below, it passes
    ''' sender instead of naming txtTB_ADJ, so the shared routine receives whichever control lost
    ''' focus. A new field only needs another handler of this shape with its own Handles clause.
    ''' </summary>
    Private Sub txtTB_ADJ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTB_ADJ.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub


    Private Sub txtSDNCO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDNCO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtN_UPDIS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtN_UPDIS.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtP_UPDIS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtP_UPDIS.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub


    Private Sub txtWOF_P_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWOF_P.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWOF_LP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWOF_LP.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWDPF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWDPF.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWGPF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWGPF.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWDLPF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWDLPF.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWGLPF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWGLPF.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtBACT_SWF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBACT_SWF.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtBACTMINLP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBACTMINLP.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtBACTMINP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBACTMINP.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWDLPRCH_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWDLPRCH.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWDPRCH_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWDPRCH.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWDLPRES_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWDLPRES.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtWDPRES_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWDPRES.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    ''' <summary>
    ''' Lets the user choose a PET text file, accepting it only if it already sits directly in the
    ''' m_wsnTextInOut folder and its name is short enough; only the bare file name is stored in
    ''' txtETFile.
    ''' </summary>
    Private Sub cmdFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        Dim FName As String
        Dim strPath As String
        ' The trailing backslash matches the form that strPath takes below, so the folder
        ' comparison on the result lines up with this same string.
        OpenFileDialog1.InitialDirectory = m_wsnTextInOut & "\"
        OpenFileDialog1.Filter = "txt files (*.txt)|*.txt"
        OpenFileDialog1.FilterIndex = 3
        OpenFileDialog1.RestoreDirectory = True
        ' If the user cancels, nothing below runs and txtETFile keeps its previous text.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Forward slashes are turned into backslashes so that InStrRev finds the true last
            ' separator whichever style the path uses.
            FName = OpenFileDialog1.FileName.Replace("/", "\")
            ' For example, with "C:\work\data\pet.txt" (20 characters) the last backslash is at
            ' position 13, so strPath becomes "C:\work\data\" and the next line keeps the
            ' rightmost 20 - 13 = 7 characters, "pet.txt".
            strPath = Microsoft.VisualBasic.Left(FName, InStrRev(FName, "\"))
            FName = Microsoft.VisualBasic.Right(FName, Len(FName) - InStrRev(FName, "\"))
            ' This is a plain string comparison of the two folder paths, so a file in a subfolder
            ' of m_wsnTextInOut is rejected. On rejection the box is cleared rather than left
            ' holding an older name.
            If strPath <> m_wsnTextInOut & "\" Then
                MsgBox("PET file must be located in the SWAT TxtInOut folder.", MsgBoxStyle.Information, "ArcSWAT")
                txtETFile.Text = ""
            Else
                ' The limit applies to the name including its extension: "pet.txt" (7) passes,
                ' while "potential_et.txt" (16) is refused and the box is cleared.
                If Len(FName) > 13 Then
                    MsgBox("The file name length must be 13 characters or less.", MsgBoxStyle.Information, "ArcSWAT")
                    txtETFile.Text = ""
                Else
                    txtETFile.Text = FName
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the "Read-In PET" choice enables the PET file box and its browse button. Any other
    ''' selection disables both, so a file name can only be picked while that method is selected.
    ''' </summary>
    Private Sub cboIPET_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIPET.SelectedValueChanged
        If cboIPET.SelectedItem = "Read-In PET" Then
            txtETFile.Enabled = True
            cmdFile.Enabled = True
        Else
            txtETFile.Enabled = False
            cmdFile.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as txtTB_ADJ_Leave, continued for the remaining basin fields.
    ''' </summary>
    Private Sub txtDORM_HR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDORM_HR.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtSMXCO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMXCO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtFIXCO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFIXCO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtNFIXMX_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNFIXMX.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtANION_EXCL_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtANION_EXCL_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtCH_ONCO_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCH_ONCO_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtCH_OPCO_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCH_OPCO_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtHLIFE_NGW_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHLIFE_NGW_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtRCN_SUB_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRCN_SUB_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtBC1_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC1_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtBC2_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC2_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtBC3_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC3_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtBC4_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC4_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtDECR_MIN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDECR_MIN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtICFAC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtICFAC.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this handler tests the RSD_COVCO value itself against the bounds
    ''' stored under the "RSD_COVCO" key. On a bad value it restores the text from ArrayParam(90,
    ''' 0).
    ''' </summary>
    Private Sub txtRSD_COVCO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRSD_COVCO.Leave
        ' Any run-time error from here on, such as a failed lookup or a failed conversion, jumps
        ' to L0 and is treated like an out-of-range entry.
        On Error GoTo L0
        ' parMin and parMax are form-level fields rather than locals, so the L0 message shows
        ' whatever they hold at the time of the error.
        parMin = htMin("RSD_COVCO")
        parMax = htMax("RSD_COVCO")
        ' An empty box is left empty. No bounds test and no reset happen, so clearing the field is
        ' always accepted here.
        If txtRSD_COVCO.Text <> "" Then
            ' Both ends of the range are accepted because the test rejects only values below
            ' parMin or above parMax. For example, with parMin 0.02 and parMax 0.3, an entry of
            ' 0.3 stays and 0.31 is reset.
            If CSng(txtRSD_COVCO.Text) < parMin Or CSng(txtRSD_COVCO.Text) > parMax Then
                MsgBox("RSD_COVCO should be >= " & parMin & " and < " & parMax, MsgBoxStyle.Exclamation, "ArcSWAT")
                ' The rejected text is replaced with the value held in ArrayParam(90, 0) rather
                ' than being cleared, so the box always ends up holding a value after a rejection.
                txtRSD_COVCO.Text = ArrayParam(90, 0)
            End If
        End If
        ' Without this exit, a valid entry would fall through into L0 and be reported and reset
        ' anyway.
        Exit Sub
' This is reached when CSng cannot convert the text (for example "abc") or another statement above
' fails. It shows the same message and restores the same stored value as the out-of-range branch.
L0:
        MsgBox("RSD_COVCO should be >= " & parMin & " and < " & parMax, MsgBoxStyle.Exclamation, "ArcSWAT")
        txtRSD_COVCO.Text = ArrayParam(90, 0)
    End Sub

    ''' <summary>
    ''' From here on every field again defers to InpuValidation_Leave instead of testing htMin/htMax
    ''' itself.
    ''' </summary>
    Private Sub txtVCRIT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVCRIT.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtCSWAT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCSWAT.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtRES_STLR_CO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_STLR_CO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtRAMMO_SUB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRAMMO_SUB.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtRCN_SUB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRCN_SUB.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtDRYDEP_NH4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDRYDEP_NH4.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtDRYDEP_NO3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDRYDEP_NO3.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtPPERCO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPPERCO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtBFLO_DIST_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFLO_DIST.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtIUH_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIUH.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtUHALPHA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUHALPHA.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtEROS_SPL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEROS_SPL.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtRILL_MULT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRILL_MULT.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtEROS_EXPO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEROS_EXPO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtSUBD_CHSED_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSUBD_CHSED.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtC_FACTOR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC_FACTOR.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtSIG_G_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSIG_G.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtCH_D50_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCH_D50.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    Private Sub txtRE_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRE_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtSDRAIN_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDRAIN_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtDRAIN_CO_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDRAIN_CO_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtPC_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPC_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtLATKSATF_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLATKSATF_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtITDRN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtITDRN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtIWTDN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIWTDN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtSOL_P_MODEL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSOL_P_MODEL.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtIABSTR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIABSTR.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtIATMODEP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIATMODEP.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtR2ADJ_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtR2ADJ_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtSSTMAXD_BSN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSSTMAXD_BSN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtISMAX_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISMAX.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtIROUTUNIT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIROUTUNIT.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtCO2_X2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCO2_X2.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtCO2_X_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCO2_X.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtSFSEDMEAN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFSEDMEAN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub
    Private Sub txtSFSEDSTDEV_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFSEDSTDEV.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbBsn, "")
    End Sub

    ''' <summary>
    ''' Lets the user choose a deposition file. Unlike the PET button, a file outside m_wsnTextInOut
    ''' is copied into that folder instead of being refused, and only the bare name is stored in
    ''' txtDEPFile.
    ''' </summary>
    Private Sub cmdDepFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDepFile.Click
        ' The Try block covers the dialog and the file copy, so an I/O failure is reported in a
        ' message box instead of escaping the click handler.
        Try

            Dim FName As String
            Dim stPath As String
            OpenFileDialog1.InitialDirectory = m_wsnTextInOut & "\"
            OpenFileDialog1.Filter = "txt files (*.txt)|*.txt|dat files (*.dat)|*.dat|atm files (*.atm)|*.atm"
            ' FilterIndex is 1-based, so 3 preselects the "*.atm" entry of the three filters
            ' listed above.
            OpenFileDialog1.FilterIndex = 3
            OpenFileDialog1.RestoreDirectory = True

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Path splitting works as in cmdFile_Click: slashes are normalised, then the text
                ' is cut at the last backslash into folder and bare name.
                FName = OpenFileDialog1.FileName.Replace("/", "\")
                stPath = Microsoft.VisualBasic.Left(FName, InStrRev(FName, "\"))
                FName = Microsoft.VisualBasic.Right(FName, Len(FName) - InStrRev(FName, "\"))
                ' The name length is checked before any copy, so a name that is too long never
                ' causes a file to be written into m_wsnTextInOut. Exit Sub also leaves txtDEPFile
                ' cleared.
                If Len(FName) > 13 Then
                    MsgBox("The file name length must be 13 characters or less.", MsgBoxStyle.Information, "ArcSWAT")
                    txtDEPFile.Text = ""
                    Exit Sub
                End If
                ' A file already in m_wsnTextInOut is used where it is. Any other folder has its
                ' file copied there under the same bare name, so the model folder ends up holding
                ' the file the box names.
                If stPath <> m_wsnTextInOut & "\" Then
                    ' The copy source is the dialog's own FileName, not the slash-normalised
                    ' FName. The target is built from the folder plus the bare name checked above.
                    FileCopy(OpenFileDialog1.FileName, m_wsnTextInOut & "\" & FName)
                End If
                ' This is reached both after a successful copy and when the file was already in
                ' place. If FileCopy throws, control jumps to Catch first, so the box keeps its
                ' previous text.
                txtDEPFile.Text = FName
            End If
        Catch ex As Exception
            ' Only the exception message is shown, and the form stays open so the user can try
            ' another file.
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
End Class
