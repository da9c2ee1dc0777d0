' Handles the exit, edit and cancel buttons of a form that edits a single basin parameter row held
' in tbBsn. Edit only enables the parameter groups and the Save and Cancel buttons. Cancel refills
' every control from row 0 of tbBsn (plus one file name from tbCio), rebuilds the irrigation
' pesticide list from tbMgt and tbPest, and resets ArrayParam from the same row. Exit closes both
' database connections before closing the form. The Cancel path reads these tables as already
' loaded and expects row 0 of tbBsn and tbCio to exist.
Imports System.Data.OleDb
Partial Public Class frmBsnEdit
    Inherits System.Windows.Forms.Form

#Region " Exit the Form "

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        'Close database connection
        cnSwatInput.Close()
        ' Both connections are closed before Me.Close, so they are not left open once the form
        ' goes away.
        cnSwatParam.Close()
        'Unload the form
        Me.Close()
    End Sub

#End Region

#Region " Edit Table "

    ''' <summary>
    ''' Only unlocks the controls; no data is read or written here.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        'Enable controls for editing
        grpWaterBal.Enabled = True
        grpSurfRo.Enabled = True
        grpReach.Enabled = True
        grpNutrients.Enabled = True
        grpBacteria.Enabled = True
        grpTile.Enabled = True
        grpAddParam.Enabled = True
        grpUrban.Enabled = True
        grpSubDayErosion.Enabled = True
        cmdSave.Enabled = True
        cmdCancel.Enabled = True
    End Sub

#End Region

#Region " Cancel Button "

    ''' <summary>
    ''' Restores the display from the stored table row, not from ArrayParam. Most fields are read by
    ''' fixed column position, and from RE_BSN onward by column name. The groups stay enabled; only
    ''' unsaved edits in the controls are discarded.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'Cancel clicked so reload text boxes with data from table
        'WATER BAL
        txtSFTMP.Text = tbBsn.Rows(0).Item(1)
        txtSMTMP.Text = tbBsn.Rows(0).Item(2)
        txtSMFMX.Text = tbBsn.Rows(0).Item(3)
        txtSMFMN.Text = tbBsn.Rows(0).Item(4)
        txtTIMP.Text = tbBsn.Rows(0).Item(5)
        txtSNOCOVMX.Text = tbBsn.Rows(0).Item(6)
        txtSNO50COV.Text = tbBsn.Rows(0).Item(7)
        ' Stored values 0 to 3 map straight to the list position, so 2 selects the third entry.
        ' Any other value matches no Case, and the previous selection stays.
        Select Case tbBsn.Rows(0).Item(8)
            Case 0
                cboIPET.SelectedIndex = 0
            Case 1
                cboIPET.SelectedIndex = 1
            Case 2
                cboIPET.SelectedIndex = 2
            Case 3
                cboIPET.SelectedIndex = 3
        End Select
        txtESCO.Text = tbBsn.Rows(0).Item(9)
        txtEPCO.Text = tbBsn.Rows(0).Item(10)
        txtEVLAI.Text = tbBsn.Rows(0).Item(11)
        txtFFCB.Text = tbBsn.Rows(0).Item(12)
        txtDEPIMP_BSN.Text = tbBsn.Rows(0).Item(69)
        txtETFile.Text = tbBsn.Rows(0).Item(75)
        'SURF RO
        Select Case tbBsn.Rows(0).Item(13)
            Case 0
                cboIEVENT.SelectedIndex = 0
            Case 1
                cboIEVENT.SelectedIndex = 1
        End Select
        ' Unlike the Select Case blocks, the stored value is used directly as the index, so it
        ' must be a valid position in the list.
        cboICN.SelectedIndex = tbBsn.Rows(0).Item(56)
        cboICRK.SelectedIndex = tbBsn.Rows(0).Item(14)
        txtCNCOEF.Text = tbBsn.Rows(0).Item(57)
        txtCN_FROZ.Text = tbBsn.Rows(0).Item(73)
        txtSURLAG.Text = tbBsn.Rows(0).Item(15)
        cboISED_DET.SelectedIndex = tbBsn.Rows(0).Item(74)
        txtADJ_PKR.Text = tbBsn.Rows(0).Item(16)
        txtTB_ADJ.Text = tbBsn.Rows(0).Item(68)
        'REACH
        txtPRF.Text = tbBsn.Rows(0).Item(17)
        txtSPCON.Text = tbBsn.Rows(0).Item(18)
        txtSPEXP.Text = tbBsn.Rows(0).Item(19)
        txtRCN.Text = tbBsn.Rows(0).Item(20)
        txtCMN.Text = tbBsn.Rows(0).Item(21)
        txtCDN.Text = tbBsn.Rows(0).Item(58)
        txtSDNCO.Text = tbBsn.Rows(0).Item(59)
        'NUTRIENTS
        txtN_UPDIS.Text = tbBsn.Rows(0).Item(22)
        txtP_UPDIS.Text = tbBsn.Rows(0).Item(23)
        txtNPERCO.Text = tbBsn.Rows(0).Item(24)
        txtPPERCO.Text = tbBsn.Rows(0).Item(25)
        txtPHOSKD.Text = tbBsn.Rows(0).Item(26)
        txtPSP.Text = tbBsn.Rows(0).Item(27)
        txtRSDCO.Text = tbBsn.Rows(0).Item(28)
        txtPERCOP.Text = tbBsn.Rows(0).Item(29)
        Select Case tbBsn.Rows(0).Item(30)
            Case 0
                cboISUBWQ.SelectedIndex = 0
            Case 1
                cboISUBWQ.SelectedIndex = 1
        End Select
        txtWDPQ.Text = tbBsn.Rows(0).Item(31)
        txtWGPQ.Text = tbBsn.Rows(0).Item(32)
        txtWDLPQ.Text = tbBsn.Rows(0).Item(33)
        txtWGLPQ.Text = tbBsn.Rows(0).Item(34)
        txtWDPS.Text = tbBsn.Rows(0).Item(35)
        txtWGPS.Text = tbBsn.Rows(0).Item(36)
        txtWDLPS.Text = tbBsn.Rows(0).Item(37)
        txtWGLPS.Text = tbBsn.Rows(0).Item(38)
        'BACTERIA
        txtBACTKDQ.Text = tbBsn.Rows(0).Item(39)
        txtTHBACT.Text = tbBsn.Rows(0).Item(40)
        txtWOF_P.Text = tbBsn.Rows(0).Item(41)
        txtWOF_LP.Text = tbBsn.Rows(0).Item(42)
        txtWDPF.Text = tbBsn.Rows(0).Item(43)
        txtWGPF.Text = tbBsn.Rows(0).Item(44)
        txtWDLPF.Text = tbBsn.Rows(0).Item(45)
        txtWGLPF.Text = tbBsn.Rows(0).Item(46)
        txtBACT_SWF.Text = tbBsn.Rows(0).Item(60)
        txtBACTMX.Text = tbBsn.Rows(0).Item(61)
        txtBACTMINLP.Text = tbBsn.Rows(0).Item(62)
        txtBACTMINP.Text = tbBsn.Rows(0).Item(63)
        txtWDLPRCH.Text = tbBsn.Rows(0).Item(64)
        txtWDPRCH.Text = tbBsn.Rows(0).Item(65)
        txtWDLPRES.Text = tbBsn.Rows(0).Item(66)
        txtWDPRES.Text = tbBsn.Rows(0).Item(67)
        Select Case tbBsn.Rows(0).Item(47)
            Case 0
                cboIRTE.SelectedIndex = 0
            Case 1
                cboIRTE.SelectedIndex = 1
        End Select
        txtMSK_CO1.Text = tbBsn.Rows(0).Item(48)
        txtMSK_CO2.Text = tbBsn.Rows(0).Item(49)
        txtMSK_X.Text = tbBsn.Rows(0).Item(50)
        Select Case tbBsn.Rows(0).Item(51)
            Case 0
                cboIDEG.SelectedIndex = 0
            Case 1
                cboIDEG.SelectedIndex = 1
        End Select
        Select Case tbBsn.Rows(0).Item(52)
            Case 0
                cboIWQ.SelectedIndex = 0
            Case 1
                cboIWQ.SelectedIndex = 1
        End Select
        txtTRNSRCH.Text = tbBsn.Rows(0).Item(53)
        txtEVRCH.Text = tbBsn.Rows(0).Item(54)
        'TILE DRAINAGE
        txtDDRAIN_BSN.Text = tbBsn.Rows(0).Item(70)
        txtTDRAIN_BSN.Text = tbBsn.Rows(0).Item(71)
        txtGDRAIN_BSN.Text = tbBsn.Rows(0).Item(72)
        'URBAN
        txtDORM_HR.Text = tbBsn.Rows(0).Item(76)
        'ADDITIONAL PARAMETERS
        txtSMXCO.Text = tbBsn.Rows(0).Item(77)
        txtFIXCO.Text = tbBsn.Rows(0).Item(78)
        txtNFIXMX.Text = tbBsn.Rows(0).Item(79)
        txtANION_EXCL_BSN.Text = tbBsn.Rows(0).Item(80)
        txtCH_ONCO_BSN.Text = tbBsn.Rows(0).Item(81)
        txtCH_OPCO_BSN.Text = tbBsn.Rows(0).Item(82)
        txtHLIFE_NGW_BSN.Text = tbBsn.Rows(0).Item(83)
        txtRCN_SUB_BSN.Text = tbBsn.Rows(0).Item(84)
        txtBC1_BSN.Text = tbBsn.Rows(0).Item(85)
        txtBC2_BSN.Text = tbBsn.Rows(0).Item(86)
        txtBC3_BSN.Text = tbBsn.Rows(0).Item(87)
        txtBC4_BSN.Text = tbBsn.Rows(0).Item(88)
        txtDECR_MIN.Text = tbBsn.Rows(0).Item(89)
        txtICFAC.Text = tbBsn.Rows(0).Item(90)
        txtRSD_COVCO.Text = tbBsn.Rows(0).Item(91)
        txtVCRIT.Text = tbBsn.Rows(0).Item(92)
        txtCSWAT.Text = tbBsn.Rows(0).Item(93)
        txtRES_STLR_CO.Text = tbBsn.Rows(0).Item(94)
        txtBFLO_DIST.Text = tbBsn.Rows(0).Item(95)
        txtIUH.Text = tbBsn.Rows(0).Item(96)
        txtUHALPHA.Text = tbBsn.Rows(0).Item(97)
        'SUB-DAILY EROSION
        txtEROS_SPL.Text = tbBsn.Rows(0).Item(99)
        txtRILL_MULT.Text = tbBsn.Rows(0).Item(100)
        txtEROS_EXPO.Text = tbBsn.Rows(0).Item(101)
        txtSUBD_CHSED.Text = tbBsn.Rows(0).Item(102)
        txtC_FACTOR.Text = tbBsn.Rows(0).Item(103)
        txtCH_D50.Text = tbBsn.Rows(0).Item(104)
        txtSIG_G.Text = tbBsn.Rows(0).Item(105)

        ' These columns are looked up by name, so they don't depend on their position in the
        ' table.
        txtRE_BSN.Text = tbBsn.Rows(0)("RE_BSN")
        txtSDRAIN_BSN.Text = tbBsn.Rows(0)("SDRAIN_BSN")
        txtDRAIN_CO_BSN.Text = tbBsn.Rows(0)("DRAIN_CO_BSN")
        txtPC_BSN.Text = tbBsn.Rows(0)("PC_BSN")
        txtLATKSATF_BSN.Text = tbBsn.Rows(0)("LATKSATF_BSN")
        txtITDRN.Text = tbBsn.Rows(0)("ITDRN")
        txtIWTDN.Text = tbBsn.Rows(0)("IWTDN")
        txtSOL_P_MODEL.Text = tbBsn.Rows(0)("SOL_P_MODEL")
        txtIABSTR.Text = tbBsn.Rows(0)("IABSTR")
        txtIATMODEP.Text = tbBsn.Rows(0)("IATMODEP")
        ' The deposition file name comes from row 0 of tbCio, not tbBsn.
        txtDEPFile.Text = tbCio.Rows(0)("DEPFILE")
        txtRAMMO_SUB.Text = tbBsn.Rows(0)("RAMMO_SUB")
        txtRCN_SUB.Text = tbBsn.Rows(0)("RCN_SUB")
        txtDRYDEP_NH4.Text = tbBsn.Rows(0)("DRYDEP_NH4")
        txtDRYDEP_NO3.Text = tbBsn.Rows(0)("DRYDEP_NO3")
        txtR2ADJ_BSN.Text = tbBsn.Rows(0)("R2ADJ_BSN")
        txtSSTMAXD_BSN.Text = tbBsn.Rows(0)("SSTMAXD_BSN")
        txtISMAX.Text = tbBsn.Rows(0)("ISMAX")
        txtIROUTUNIT.Text = tbBsn.Rows(0)("IROUTUNIT")
        txtCO2_X2.Text = tbBsn.Rows(0)("CO2_X2")
        txtCO2_X.Text = tbBsn.Rows(0)("CO2_X")
        txtSFSEDMEAN.Text = tbBsn.Rows(0)("SFSEDMEAN")
        txtSFSEDSTDEV.Text = tbBsn.Rows(0)("SFSEDSTDEV")
        'IRTPEST
        '   fill in irrigation pesticide dropdown list
        Dim pestFill As DataRow()
        ' The list is cleared first so that repeated Cancel clicks don't append the names again.
        cboIRTPEST.Items.Clear()
        For i As Integer = 0 To tbMgt.Rows.Count - 1
            ' Only positive pesticide numbers in the first tbMgt column are listed. Each must have
            ' a matching IPNUM row in tbPest, because the first match is read without a check. A
            ' number that appears in two tbMgt rows adds its name twice.
            If tbMgt.Rows(i).Item(0) > 0 Then
                pestFill = tbPest.Select("IPNUM = " & tbMgt.Rows(i).Item(0))
                cboIRTPEST.Items.Add(pestFill(0).Item("PESTNAME"))
            End If
        Next i
        ' Column 55 holds the selected irrigation pesticide number. A value of 0 or less leaves
        ' nothing selected.
        If tbBsn.Rows(0).Item(55) > 0 Then
            pestFill = tbPest.Select("IPNUM = " & tbBsn.Rows(0).Item(55))
            ' Selection matches by pesticide name rather than by position in the list.
            cboIRTPEST.SelectedItem = pestFill(0).Item("PESTNAME")
        End If
        'Keep a copy of the stored values
        Dim txtTemp As System.Windows.Forms.TextBox
        ' A scratch TextBox gives each value the same text form that the controls above receive.
        txtTemp = New System.Windows.Forms.TextBox
        ' Column 0 is skipped, so table column i lands in ArrayParam row i - 1; for example,
        ' column 1 goes to row 0. A DBNull value becomes an empty string instead of being assigned
        ' to Text.
        For i As Integer = 1 To tbBsn.Columns.Count - 1
            If tbBsn.Rows(0).Item(i) Is System.DBNull.Value Then
                txtTemp.Text = ""
            Else
                txtTemp.Text = tbBsn.Rows(0).Item(i)
            End If
            ' Both slots of the row get the same text, so any earlier difference between them is
            ' reset to match the stored table row.
            ArrayParam(i - 1, 0) = txtTemp.Text
            ArrayParam(i - 1, 1) = txtTemp.Text
        Next i

    End Sub

#End Region

End Class
