' Saves edits from the basin parameter form to the bsn table and checks field values when the user
' leaves a field. ArrayParam is shared state: column 0 holds each value as it was last loaded, and
' column 1 holds the current control value. cmdSave_Click fills column 1 from the controls and
' compares the two columns. It builds one UPDATE from the values that differ, reloads tbBsn, and
' resets both columns to the stored values, so the next save starts from a clean baseline. Most
' Leave handlers pass the text box, the htMax/htMin limit tables and tbBsn to shared validation
' routines. MSK_CO1 and MSK_CO2 are checked inline and roll back to the column-0 value. Option
' Strict Off allows the implicit conversions used throughout, such as Object-to-TextBox casts and
' mixed string and number assignments into ArrayParam.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Partial Public Class frmBsnEdit
	Inherits System.Windows.Forms.Form

#Region "Subroutines"

	''' <summary>
	''' Row k of ArrayParam matches tbBsn column k+1 and ArrayColumnName(k), because column 0 of the
	''' table is skipped. Rows are filled in control order rather than index order; for example, 68
	''' sits between 11 and 12. Row 97 is not assigned here, so it only counts as changed if other
	''' code alters its column 1.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Dim sqlstr As String 'This string contains the sql command
		Dim SQLstr2 As String
		Dim i As Integer
		Dim tempstring As String
		Dim row As DataRow()

		Dim cmdSwatInput As OleDbCommand


		' SQLstr2 has no value yet, so the command starts with no text and gets its text just
		' before execution. OleDb binds ? placeholders by position, so parameters must be added in
		' the same order as the ? marks appear in the final statement.
		cmdSwatInput = New OleDbCommand(SQLstr2, cnSwatInput)

		ArrayParam(0, 1) = txtSFTMP.Text
		ArrayParam(1, 1) = txtSMTMP.Text
		ArrayParam(2, 1) = txtSMFMX.Text
		ArrayParam(3, 1) = txtSMFMN.Text
		ArrayParam(4, 1) = txtTIMP.Text
		ArrayParam(5, 1) = txtSNOCOVMX.Text
		ArrayParam(6, 1) = txtSNO50COV.Text
		' Combo boxes store their SelectedIndex, an integer position in the list, while text boxes
		' store raw text; both end up in the same Object array.
		ArrayParam(7, 1) = cboIPET.SelectedIndex
		ArrayParam(8, 1) = txtESCO.Text
		ArrayParam(9, 1) = txtEPCO.Text
		ArrayParam(10, 1) = txtEVLAI.Text
		ArrayParam(11, 1) = txtFFCB.Text
		ArrayParam(68, 1) = txtDEPIMP_BSN.Text
		ArrayParam(12, 1) = cboIEVENT.SelectedIndex
		ArrayParam(74, 1) = txtETFile.Text
		ArrayParam(55, 1) = cboICN.SelectedIndex
		ArrayParam(13, 1) = cboICRK.SelectedIndex
		ArrayParam(56, 1) = txtCNCOEF.Text
		ArrayParam(72, 1) = txtCN_FROZ.Text
		ArrayParam(14, 1) = txtSURLAG.Text
		ArrayParam(73, 1) = cboISED_DET.SelectedIndex
		ArrayParam(15, 1) = txtADJ_PKR.Text
		ArrayParam(67, 1) = txtTB_ADJ.Text
		ArrayParam(16, 1) = txtPRF.Text
		ArrayParam(17, 1) = txtSPCON.Text
		ArrayParam(18, 1) = txtSPEXP.Text
		ArrayParam(19, 1) = txtRCN.Text
		ArrayParam(20, 1) = txtCMN.Text
		ArrayParam(57, 1) = txtCDN.Text
		ArrayParam(58, 1) = txtSDNCO.Text
		ArrayParam(21, 1) = txtN_UPDIS.Text
		ArrayParam(22, 1) = txtP_UPDIS.Text
		ArrayParam(23, 1) = txtNPERCO.Text
		ArrayParam(24, 1) = txtPPERCO.Text
		ArrayParam(25, 1) = txtPHOSKD.Text
		ArrayParam(26, 1) = txtPSP.Text
		ArrayParam(27, 1) = txtRSDCO.Text
		ArrayParam(28, 1) = txtPERCOP.Text
		ArrayParam(29, 1) = cboISUBWQ.SelectedIndex
		ArrayParam(30, 1) = txtWDPQ.Text
		ArrayParam(31, 1) = txtWGPQ.Text
		ArrayParam(32, 1) = txtWDLPQ.Text
		ArrayParam(33, 1) = txtWGLPQ.Text
		ArrayParam(34, 1) = txtWDPS.Text
		ArrayParam(35, 1) = txtWGPS.Text
		ArrayParam(36, 1) = txtWDLPS.Text
		ArrayParam(37, 1) = txtWGLPS.Text
		ArrayParam(38, 1) = txtBACTKDQ.Text
		ArrayParam(39, 1) = txtTHBACT.Text
		ArrayParam(40, 1) = txtWOF_P.Text
		ArrayParam(41, 1) = txtWOF_LP.Text
		ArrayParam(42, 1) = txtWDPF.Text
		ArrayParam(43, 1) = txtWGPF.Text
		ArrayParam(44, 1) = txtWDLPF.Text
		ArrayParam(45, 1) = txtWGLPF.Text
		ArrayParam(59, 1) = txtBACT_SWF.Text
		ArrayParam(60, 1) = txtBACTMX.Text
		ArrayParam(61, 1) = txtBACTMINLP.Text
		ArrayParam(62, 1) = txtBACTMINP.Text
		ArrayParam(63, 1) = txtWDLPRCH.Text
		ArrayParam(64, 1) = txtWDPRCH.Text
		ArrayParam(65, 1) = txtWDLPRES.Text
		ArrayParam(66, 1) = txtWDPRES.Text
		ArrayParam(46, 1) = cboIRTE.SelectedIndex
		ArrayParam(47, 1) = txtMSK_CO1.Text
		ArrayParam(48, 1) = txtMSK_CO2.Text
		ArrayParam(49, 1) = txtMSK_X.Text
		ArrayParam(50, 1) = cboIDEG.SelectedIndex
		ArrayParam(51, 1) = cboIWQ.SelectedIndex
		ArrayParam(52, 1) = txtTRNSRCH.Text
		ArrayParam(53, 1) = txtEVRCH.Text
		' A selected pesticide name is looked up in tbPest and its IPNUM is stored; an empty
		' selection stores 0. Row(0) requires the name to match at least one tbPest row.
		If cboIRTPEST.SelectedItem <> "" Then
			row = tbPest.Select("PESTNAME = '" & cboIRTPEST.SelectedItem & "'")
			ArrayParam(54, 1) = row(0).Item("IPNUM")
		Else
			ArrayParam(54, 1) = 0
		End If
		ArrayParam(69, 1) = txtDDRAIN_BSN.Text
		ArrayParam(70, 1) = txtTDRAIN_BSN.Text
		ArrayParam(71, 1) = txtGDRAIN_BSN.Text
		ArrayParam(75, 1) = txtDORM_HR.Text
		ArrayParam(76, 1) = txtSMXCO.Text
		ArrayParam(77, 1) = txtFIXCO.Text
		ArrayParam(78, 1) = txtNFIXMX.Text
		ArrayParam(79, 1) = txtANION_EXCL_BSN.Text
		ArrayParam(80, 1) = txtCH_ONCO_BSN.Text
		ArrayParam(81, 1) = txtCH_OPCO_BSN.Text
		ArrayParam(82, 1) = txtHLIFE_NGW_BSN.Text
		ArrayParam(83, 1) = txtRCN_SUB_BSN.Text
		ArrayParam(84, 1) = txtBC1_BSN.Text
		ArrayParam(85, 1) = txtBC2_BSN.Text
		ArrayParam(86, 1) = txtBC3_BSN.Text
		ArrayParam(87, 1) = txtBC4_BSN.Text
		ArrayParam(88, 1) = txtDECR_MIN.Text
		ArrayParam(89, 1) = txtICFAC.Text
		ArrayParam(90, 1) = txtRSD_COVCO.Text
		ArrayParam(91, 1) = txtVCRIT.Text
		ArrayParam(92, 1) = txtCSWAT.Text
		ArrayParam(93, 1) = txtRES_STLR_CO.Text
		ArrayParam(94, 1) = txtBFLO_DIST.Text
		ArrayParam(95, 1) = txtIUH.Text
		ArrayParam(96, 1) = txtUHALPHA.Text
		ArrayParam(98, 1) = txtEROS_SPL.Text
		ArrayParam(99, 1) = txtRILL_MULT.Text
		ArrayParam(100, 1) = txtEROS_EXPO.Text
		ArrayParam(101, 1) = txtSUBD_CHSED.Text
		ArrayParam(102, 1) = txtC_FACTOR.Text
		ArrayParam(103, 1) = txtCH_D50.Text
		ArrayParam(104, 1) = txtSIG_G.Text
		ArrayParam(105, 1) = txtRE_BSN.Text
		ArrayParam(106, 1) = txtSDRAIN_BSN.Text
		ArrayParam(107, 1) = txtDRAIN_CO_BSN.Text
		ArrayParam(108, 1) = txtPC_BSN.Text
		ArrayParam(109, 1) = txtLATKSATF_BSN.Text
		ArrayParam(110, 1) = txtITDRN.Text
		ArrayParam(111, 1) = txtIWTDN.Text
		ArrayParam(112, 1) = txtSOL_P_MODEL.Text
		ArrayParam(113, 1) = txtIABSTR.Text
		ArrayParam(114, 1) = txtIATMODEP.Text
		ArrayParam(115, 1) = txtRAMMO_SUB.Text
		ArrayParam(116, 1) = txtRCN_SUB.Text
		ArrayParam(117, 1) = txtDRYDEP_NH4.Text
		ArrayParam(118, 1) = txtDRYDEP_NO3.Text
		ArrayParam(119, 1) = txtR2ADJ_BSN.Text
		ArrayParam(120, 1) = txtSSTMAXD_BSN.Text
		ArrayParam(121, 1) = txtISMAX.Text
		ArrayParam(122, 1) = txtIROUTUNIT.Text
		ArrayParam(123, 1) = txtCO2_X2.Text
		ArrayParam(124, 1) = txtCO2_X.Text
		ArrayParam(125, 1) = txtSFSEDMEAN.Text
		ArrayParam(126, 1) = txtSFSEDSTDEV.Text

		'Land use not draining
		'Building a string "LU_NODRAIN" that will be put into watershed table in SWAT.MDB
		tempstring = ""
		' Joins the selected urban land uses with single spaces. Selections A, B and C give "A B
		' C"; no selection leaves tempstring as "".
		For i = 0 To lstUrbLus.SelectedItems.Count - 1
			If Len(tempstring) >= 1 Then
				tempstring = tempstring & " " & lstUrbLus.SelectedItems.Item(i)
			Else
				tempstring = lstUrbLus.SelectedItems.Item(i)
			End If
		Next i

		'Now the save starts
		Dim edited As Integer = 0


		' Walks the table columns from 1 to Count-1 and adds a SET entry only for rows whose
		' current value differs from the loaded value. The edited counter only decides whether a
		' ", " separator is needed.
		For i = 1 To tbBsn.Columns.Count - 1
			' Both columns are Objects, so with Option Strict Off this is a late-bound comparison
			' of the loaded value against the control value.
			If ArrayParam(i - 1, 0) <> ArrayParam(i - 1, 1) Then
				If edited = 0 Then
					' String columns get a ? placeholder and a matching parameter, added in the
					' same loop order so the positions line up. Appending "" turns a Nothing value
					' into an empty string. Other column types have the value pasted directly into
					' the SQL text.
					If tbBsn.Columns(i).DataType.ToString = "System.String" Then
						sqlstr = ArrayColumnName(i - 1) & " = ?"
						cmdSwatInput.Parameters.AddWithValue(ArrayColumnName(i - 1), ArrayParam(i - 1, 1) & "")
					Else
						' For example, if a numeric column's loaded value is "0.95" and the box
						' now reads "0.8", this produces "<column> = 0.8" with no quoting.
						sqlstr = ArrayColumnName(i - 1) & " = " & ArrayParam(i - 1, 1)
					End If
					edited += 1
				Else
					If tbBsn.Columns(i).DataType.ToString = "System.String" Then
						sqlstr = sqlstr & ", " & ArrayColumnName(i - 1) & " = ?"
						cmdSwatInput.Parameters.AddWithValue(ArrayColumnName(i - 1), ArrayParam(i - 1, 1) & "")
					Else
						sqlstr = sqlstr & ", " & ArrayColumnName(i - 1) & " = " & ArrayParam(i - 1, 1)
					End If
					edited += 1
				End If
			End If
		Next i


		' When nothing changed, sqlstr was never assigned, and VB's = treats Nothing as equal to
		' "". In that case only LU_NODRAIN is written. Neither statement has a WHERE clause, so
		' every row in bsn receives the values.
		If sqlstr = "" Then
			SQLstr2 = "UPDATE bsn " & _
				"SET LU_NODRAIN = ?;"
		Else
			SQLstr2 = "UPDATE bsn " & _
				"SET " & sqlstr & ", LU_NODRAIN = ?;"

		End If
		' LU_NODRAIN is added last because its ? is the last placeholder in both forms of the
		' statement. It is written on every save, changed or not.
		cmdSwatInput.Parameters.AddWithValue("LU_NODRAIN", tempstring)
		If SQLstr2 <> "" Then
			cmdSwatInput.CommandText = SQLstr2
			cmdSwatInput.ExecuteNonQuery()
		End If

		' Refills tbBsn from the database through adpBsnInput so the form's baseline matches what
		' was actually stored.
		dsBsnInput.Tables("tblBsn").Clear()
		adpBsnInput.Fill(dsBsnInput, "tblBsn")
		tbBsn = dsBsnInput.Tables("tblBsn")

		' A scratch TextBox converts each cell to text through its Text property, and DBNull
		' becomes "". Rows(0) requires the table to hold at least one row.
		Dim tb1 As New TextBox
		For i = 1 To tbBsn.Columns.Count - 1
			If tbBsn.Rows(0).Item(i) Is DBNull.Value Then
				tb1.Text = ""
			Else
				tb1.Text = tbBsn.Rows(0).Item(i)
			End If
			' Both columns get the same stored text, so nothing counts as edited until the user
			' changes a control again.
			ArrayParam(i - 1, 0) = tb1.Text
			ArrayParam(i - 1, 1) = tb1.Text
		Next i

		' DEPFILE in CIO is written on every save, with no change check and no WHERE clause.
		SQLstr2 = "UPDATE CIO " & _
			"SET DEPFILE = ?;"
		cmdSwatInput.CommandText = SQLstr2
		' Clears the bsn parameters first; otherwise they would stay in front of DEPFILE and shift
		' the positional binding.
		cmdSwatInput.Parameters.Clear()
		cmdSwatInput.Parameters.AddWithValue("DEPFILE", txtDEPFile.Text)
		cmdSwatInput.ExecuteNonQuery()

		MsgBox("Edits Saved!", MsgBoxStyle.Information, "ArcSWAT")
	End Sub
	''' <summary>
	''' Casts the sender to a TextBox and hands it, with the limit tables and tbBsn, to the shared
	''' validation routine. The other handlers that call InpuValidation_Leave follow the same
	''' pattern.
	''' </summary>
	Private Sub txtSFTMP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSFTMP.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtSMTMP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMTMP.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtSMFMX_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMFMX.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtSMFMN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMFMN.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtTIMP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTIMP.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtSNOCOVMX_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSNOCOVMX.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtSNO50COV_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSNO50COV.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtESCO_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtESCO.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtEPCO_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEPCO.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtEVLAI_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEVLAI.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtFFCB_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFFCB.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	''' <summary>
	''' One handler serves both txtCNCOEF and txtCN_FROZ, since both are listed in its Handles
	''' clause.
	''' </summary>
	Private Sub txtCNCOEF_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCNCOEF.Leave, txtCN_FROZ.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtSURLAG_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSURLAG.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtPRF_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPRF.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		' PRF goes through InpuValidation_DatabaseLeave, which receives the stored PRF_BSN value
		' from row 0 of tbBsn instead of the whole table.
		Call InpuValidation_DatabaseLeave(txt, htMax, htMin, tbBsn.Rows(0)("PRF_BSN"))
		eventSender = txt
	End Sub
	Private Sub txtSPCON_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSPCON.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtSPEXP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSPEXP.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtRCN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRCN.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtCMN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCMN.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtCDN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCDN.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtNPERCO_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNPERCO.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtPHOSKD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPHOSKD.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtPSP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPSP.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtRSDCO_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRSDCO.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtPERCOP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPERCOP.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtWDPQ_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWDPQ.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtWGPQ_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWGPQ.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtWDLPQ_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWDLPQ.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtWGLPQ_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWGLPQ.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtWDPS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWDPS.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtWGPS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWGPS.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtWDLPS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWDLPS.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtWGLPS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWGLPS.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtBACTKDQ_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBACTKDQ.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtTHBACT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTHBACT.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtBACTMX_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBACTMX.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	''' <summary>
	''' MSK_CO1 is checked inline. Its limits are read from htMin and htMax under the key "MSK_CO1"
	''' into the shared parMin and parMax. An empty box is accepted without a check. With limits of
	''' 0 and 10, "12" shows the message and the box reverts to ArrayParam(47, 0), while "10" is
	''' accepted.
	''' </summary>
	Private Sub txtMSK_CO1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMSK_CO1.Leave
		On Error GoTo errhand

		parMin = htMin("MSK_CO1")
		parMax = htMax("MSK_CO1")

		If txtMSK_CO1.Text <> "" Then
			' Text that CSng cannot convert raises an error, which On Error sends to errhand.
			If CSng(txtMSK_CO1.Text) < parMin Or CSng(txtMSK_CO1.Text) > parMax Then
				MsgBox("MSK_CO1 should be >= " & parMin & " and < " & parMax, MsgBoxStyle.Exclamation, "ArcSWAT")
				txtMSK_CO1.Text = ArrayParam(47, 0)
			End If
		End If
		' Returning here keeps the errhand code from running on the normal path.
		Return
' The conversion-error path shows the same message and restores the last loaded value, so bad text
' never stays in the box.
errhand:
		MsgBox("MSK_CO1 should be >= " & parMin & " and < " & parMax, MsgBoxStyle.Exclamation, "ArcSWAT")
		txtMSK_CO1.Text = ArrayParam(47, 0)

	End Sub
	''' <summary>
	''' Same inline check as MSK_CO1, using the "MSK_CO2" limits and falling back to ArrayParam(48,
	''' 0).
	''' </summary>
	Private Sub txtMSK_CO2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMSK_CO2.Leave
		On Error GoTo errhand
		parMin = htMin("MSK_CO2")
		parMax = htMax("MSK_CO2")

		If txtMSK_CO2.Text <> "" Then
			If CSng(txtMSK_CO2.Text) < parMin Or CSng(txtMSK_CO2.Text) > parMax Then
				MsgBox("MSK_CO2 should be >= " & parMin & " and < " & parMax, MsgBoxStyle.Exclamation, "ArcSWAT")
				txtMSK_CO2.Text = ArrayParam(48, 0)
			End If
		End If
		Return
errhand:
		MsgBox("MSK_CO2 should be >= " & parMin & " and < " & parMax, MsgBoxStyle.Exclamation, "ArcSWAT")
		txtMSK_CO2.Text = ArrayParam(48, 0)

	End Sub
	Private Sub txtMSK_X_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMSK_X.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtTRNSRCH_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTRNSRCH.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtEVRCH_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEVRCH.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtDDRAIN_BSN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDDRAIN_BSN.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtTDRAIN_BSN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTDRAIN_BSN.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub
	Private Sub txtGDRAIN_BSN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGDRAIN_BSN.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub

	''' <summary>
	''' Builds a new help window when none exists or when its noclose flag is False; otherwise it
	''' reuses the open window. It then brings the window forward and shows page 1.
	''' </summary>
	Private Sub m_HelpItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		'Shows the help file page with the relavent information

		If helpwin Is Nothing Then
			helpwin = New frmHelpMain
		ElseIf helpwin.noclose = False Then
			helpwin = New frmHelpMain
		End If
		helpwin.BringToFront()
		helpwin.Show()

		'Navigates to the correct section of the help file
		helpwin.ASPDF_WD.setCurrentPage(1)

	End Sub

	''' <summary>
	''' Rebuilds the context menu each time the mouse enters the form. Clearing it first keeps the
	''' single help item from being added again on every entry.
	''' </summary>
	Private Sub frmBsnEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
		'Creates a popup menu if the Help button is clicked

		ContextMenu1.MenuItems.Clear()
		m_strHelpItem = "Get Help: General Watershed Parameters"
		m_HelpItem.Text = m_strHelpItem
		m_HelpItemLoc = "SECTION_13_01"
		ContextMenu1.MenuItems.Add(m_HelpItem)

	End Sub

	''' <summary>
	''' Closes cnSwatParam only if it is open. The help window's noclose flag is set False before
	''' Close, the same flag m_HelpItem_Click checks when deciding whether to create a new window.
	''' </summary>
	Private Sub frmBsnEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		'When form is closed, closes the database connection
		'Close connection to database
		If cnSwatParam.State = ConnectionState.Open Then cnSwatParam.Close()

		'Dispose of Help win if still open
		If Not helpwin Is Nothing Then
			helpwin.noclose = False
			helpwin.Close()
		End If
	End Sub


	''' <summary>
	''' DEP_IMP, like PRF, is validated against its stored value in row 0 of tbBsn through
	''' InpuValidation_DatabaseLeave.
	''' </summary>
	Private Sub txtDEPIMP_BSN_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDEPIMP_BSN.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_DatabaseLeave(txt, htMax, htMin, tbBsn.Rows(0)("DEP_IMP"))
		eventSender = txt
	End Sub

	''' <summary>
	''' ADJ_PKR uses the shared InpuValidation_Leave check with the same limit tables as most other
	''' fields.
	''' </summary>
	Private Sub txtADJ_PKR_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtADJ_PKR.Leave
		Dim txt As Windows.Forms.TextBox = eventSender
		Call InpuValidation_Leave(txt, htMax, htMin, tbBsn, "")
		eventSender = txt
	End Sub

#End Region

End Class
