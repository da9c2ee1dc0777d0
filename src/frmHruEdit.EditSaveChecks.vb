' Lets the user unlock the HRU parameter groups, edit the parameter text boxes, check each value
' as focus leaves its box, and write the changes to the hru table with one parameterized OLE DB
' UPDATE. The UPDATE is scoped by three check boxes: the current HRU, all HRUs, or the HRUs picked
' in four linked list boxes. Saving compares each box with the ArrayParam snapshot, so only
' changed columns are sent unless chkExtendAll is checked. After a save, tbHru is reloaded from
' adpHruInput and the snapshot is reset. Cancel and the HRU_FR check both read their values back
' from row 0 of tbHru.
Imports System.Data.OleDb

Partial Public Class frmHruEdit
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    ''' <summary>
    ''' Editing is locked until this runs. It enables the five parameter groups and the Save and
    ''' Cancel buttons.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cmdEdit.Click
        grpParams.Enabled = True
        grpCarbon.Enabled = True
        grpUrbBMPs.Enabled = True
        grpDrainmod.Enabled = True
        grpPothole.Enabled = True

        cmdSave.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a "SET col = ?, ..." clause and adds one command parameter per placeholder, in the
    ''' same order. OLE DB binds ? markers by position, not by name. For that reason, the four key
    ''' parameters for the current-HRU scope are added only after all SET parameters.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim intCount As Integer
        Dim i As Integer
        Dim strEdit As String
        Dim strWhere As String
        Dim strCmd As String = ""

        ' The command starts with empty text because its parameters are added while the SQL is
        ' still being built. CommandText is set only just before execution.
        Dim myCmd As New OleDb.OleDbCommand(strCmd, cnSwatInput)
        ' With the selected-HRU scope, each of the four lists needs at least one selection.
        ' Otherwise the method returns before any SQL is built.
        If chkSelHrus.CheckState = CheckState.Checked Then
            If lstSubbasins.SelectedItems.Count = 0 _
                    Or lstSoils.SelectedItems.Count = 0 _
                    Or lstSlope.SelectedItems.Count = 0 _
                    Or lstLandUse.SelectedItems.Count = 0 Then
                MsgBox("You must select at least 1 subbasin, land use, soil, and slope to save parameter edits.", MsgBoxStyle.Information, "ArcSWAT")
                Exit Sub
            End If
        End If

        'Build SQL String
        If Not chkExtendAll.Checked Then
            intCount = 0
            ' Columns before index 6 are never written. Column i pairs with ArrayParam(i - 6) and
            ' ArrayTextBox(i - 6), so column 6 is index 0, the HRU_FR box. If only columns 8 and
            ' 10 differ from the snapshot, strEdit ends as "<name of column 8> = ?, <name of
            ' column 10> = ?" and two parameters are added.
            For i = 6 To tbHru.Columns.Count - 1
                ' ArrayParam holds each box's text as of the last save, so this is a plain string
                ' comparison. Text retyped to an equal value, such as "0.5" to "0.50", still
                ' counts as changed.
                If ArrayParam(i - 6) <> ArrayTextBox(i - 6).Text Then
                    If intCount = 0 Then
                        strEdit = tbHru.Columns(i).ColumnName & " = ?"
                        intCount = intCount + 1
                    Else
                        strEdit = strEdit & ", " & tbHru.Columns(i).ColumnName & " = ?"
                        intCount = intCount + 1
                    End If
                    ' The text is converted to the column's DataType before binding. Any text that
                    ' cannot be converted to that type raises an exception here, before anything
                    ' is executed.
                    myCmd.Parameters.AddWithValue("@" & tbHru.Columns(i).ColumnName, _
                        Convert.ChangeType(ArrayTextBox(i - 6).Text, tbHru.Columns(i).DataType))
                End If

            Next i
            ' Current HRU: the row is identified by valSub, strLu, strSoil and strSlope, which
            ' match the four ? markers in the WHERE clause in that order.
            If chkCurrentHru.Checked Then
                strCmd = "UPDATE hru SET " & strEdit & " WHERE SUBBASIN = ? AND LANDUSE = ? AND SOIL = ? AND SLOPE_CD = ?;"
                myCmd.Parameters.AddWithValue("@SUBBASIN", valSub)
                myCmd.Parameters.AddWithValue("@LANDUSE", strLu)
                myCmd.Parameters.AddWithValue("@SOIL", strSoil)
                myCmd.Parameters.AddWithValue("@SLOPE_CD", strSlope)
            ElseIf chkAllHrus.Checked Then
                ' All HRUs: there is no WHERE clause, so every row in hru gets the edited values.
                strCmd = "UPDATE hru SET " & strEdit & ";"
            ElseIf chkSelHrus.Checked Then
                ' The four WHERE fragments are joined with AND and appended straight after
                ' strEdit. The first fragment must therefore supply the leading WHERE keyword and
                ' space. They add no ? markers, so no further parameters are needed.
                strWhere = strSQLSubWhere & " AND " & strSQLLuWhere & " AND " & strSQLSoilWhere & " AND " & strSQLSlopeWhere
                strCmd = "UPDATE hru SET " & strEdit & strWhere & ";"
            End If
            ' When no box changed, strEdit is never assigned. In VB an unassigned String compares
            ' equal to "", so the method exits here without running an UPDATE or reloading the
            ' table.
            If strEdit = "" Then
                strCmd = ""
                MsgBox("No parameters were edited since last save!", MsgBoxStyle.Information, "ArcSWAT")
                Exit Sub
            End If
        Else
            ' Extended All Selected
            ' Same statements as above except combines all columns 
            intCount = 0
            ' Extend-all mode writes every column from index 6 on, whether changed or not. For
            ' that reason, no "nothing edited" check follows in this branch.
            For i = 6 To tbHru.Columns.Count - 1
                If intCount = 0 Then
                    strEdit = tbHru.Columns(i).ColumnName & " = ?"
                    intCount = intCount + 1
                Else
                    strEdit = strEdit & ", " & tbHru.Columns(i).ColumnName & " = ?"
                    intCount = intCount + 1
                End If
                myCmd.Parameters.AddWithValue("@" & tbHru.Columns(i).ColumnName, _
                    Convert.ChangeType(ArrayTextBox(i - 6).Text, tbHru.Columns(i).DataType))

            Next i
            If chkCurrentHru.Checked Then
                strCmd = "UPDATE hru SET " & strEdit & " WHERE SUBBASIN = ? AND LANDUSE = ? AND SOIL = ? AND SLOPE_CD = ?;"
                myCmd.Parameters.AddWithValue("@SUBBASIN", valSub)
                myCmd.Parameters.AddWithValue("@LANDUSE", strLu)
                myCmd.Parameters.AddWithValue("@SOIL", strSoil)
                myCmd.Parameters.AddWithValue("@SLOPE_CD", strSlope)
            ElseIf chkAllHrus.Checked Then
                strCmd = "UPDATE hru SET " & strEdit & ";"
            ElseIf chkSelHrus.Checked Then
                strWhere = strSQLSubWhere & " AND " & strSQLLuWhere & " AND " & strSQLSoilWhere & " AND " & strSQLSlopeWhere
                strCmd = "UPDATE hru SET " & strEdit & strWhere & ";"
            End If
        End If

        ' strCmd is still empty only when none of the three scope boxes is checked. Then no
        ' statement runs, but the reload and message below still happen.
        If strCmd <> "" Then
            myCmd.CommandText = strCmd
            myCmd.ExecuteNonQuery()
        End If

        'Update Form
        dsHruInput.Tables("tblHru").Clear()
        ' tbHru is pointed at the refilled table so that Cancel and the HRU_FR check restore the
        ' values just saved, not the ones loaded earlier.
        adpHruInput.Fill(dsHruInput, "tblHru")
        tbHru = dsHruInput.Tables("tblHru")

        ' Resets the snapshot for all 53 boxes (indices 0 to 52). The next save then compares
        ' against what was just written.
        For i = 0 To 52
            ArrayParam(i) = ArrayTextBox(i).Text
        Next i

        MsgBox("Edits Saved!", MsgBoxStyle.Information, "ArcSWAT")
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
   
    ''' <summary>
    ''' The three scope boxes behave as a radio group. Checking one unchecks the others, and
    ''' unchecking does nothing. The unchecks raise the other handlers, but those act only when
    ''' their box is Checked, so the calls do not loop. This handler and the current-HRU one empty
    ''' the four lists and disable the selection group.
    ''' </summary>
    Private Sub chkAllHrus_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllHrus.CheckStateChanged
        If chkAllHrus.Checked = True Then
            chkCurrentHru.Checked = False
            chkSelHrus.Checked = False

            lstSubbasins.Items.Clear()
            lstLandUse.Items.Clear()
            lstSoils.Items.Clear()
            lstSlope.Items.Clear()
            grpSelected.Enabled = False

        End If
    End Sub
    Private Sub chkCurrentHru_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCurrentHru.CheckStateChanged
        If chkCurrentHru.Checked = True Then
            chkAllHrus.Checked = False
            chkSelHrus.Checked = False

            lstSubbasins.Items.Clear()
            lstLandUse.Items.Clear()
            lstSoils.Items.Clear()
            lstSlope.Items.Clear()
            grpSelected.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Only the subbasin list is filled here. Land use, soil and slope fill in turn through the
    ''' SelectedValueChanged handlers below.
    ''' </summary>
    Private Sub chkSelHrus_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelHrus.CheckStateChanged
        If chkSelHrus.Checked = True Then
            chkAllHrus.Checked = False
            chkCurrentHru.Checked = False
            grpSelected.Enabled = True

            chkSelHrus_Pop(Me.lstSubbasins)
        End If
    End Sub
    ''' <summary>
    ''' Restores every box from row 0 of tbHru. Columns 6 to 37 feed the first 32 boxes by position,
    ''' and the remaining 21 are looked up by column name, 53 in all. ArrayParam is left alone, so a
    ''' later save still compares against the last saved values.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdCancel.Click
        txtHRU_FR.Text = tbHru.Rows(0)(6)
        txtSLSUBBSN.Text = tbHru.Rows(0)(7)
        txtHRU_SLP.Text = tbHru.Rows(0)(8)
        txtOV_N.Text = tbHru.Rows(0)(9)
        txtLAT_TTIME.Text = tbHru.Rows(0)(10)
        txtLAT_SED.Text = tbHru.Rows(0)(11)
        txtSLSOIL.Text = tbHru.Rows(0)(12)
        txtCANMX.Text = tbHru.Rows(0)(13)
        txtESCO.Text = tbHru.Rows(0)(14)
        txtEPCO.Text = tbHru.Rows(0)(15)
        txtRSDIN.Text = tbHru.Rows(0)(16)
        txtERORGN.Text = tbHru.Rows(0)(17)
        txtERORGP.Text = tbHru.Rows(0)(18)
        txtPOT_FR.Text = tbHru.Rows(0)(19)
        txtFLD_FR.Text = tbHru.Rows(0)(20)
        txtRIP_FR.Text = tbHru.Rows(0)(21)
        txtPOT_TILE.Text = tbHru.Rows(0)(22)
        txtPOT_VOLX.Text = tbHru.Rows(0)(23)
        txtPOT_VOL.Text = tbHru.Rows(0)(24)
        txtPOT_NSED.Text = tbHru.Rows(0)(25)
        txtPOT_NO3L.Text = tbHru.Rows(0)(26)
        txtDEP_IMP.Text = tbHru.Rows(0)(27)
        txtDIS_STREAM.Text = tbHru.Rows(0)(28)
        txtEVPOT.Text = tbHru.Rows(0)(29)
        txtCF.Text = tbHru.Rows(0)(30)
        txtCFH.Text = tbHru.Rows(0)(31)
        txtCFDEC.Text = tbHru.Rows(0)(32)
        txtSED_CON.Text = tbHru.Rows(0)(33)
        txtORGN_CON.Text = tbHru.Rows(0)(34)
        txtORGP_CON.Text = tbHru.Rows(0)(35)
        txtSOLN_CON.Text = tbHru.Rows(0)(36)
        txtSOLP_CON.Text = tbHru.Rows(0)(37)
        txtRE.Text = tbHru.Rows(0)("RE")
        txtSDRAIN.Text = tbHru.Rows(0)("SDRAIN")
        txtDRAIN_CO.Text = tbHru.Rows(0)("DRAIN_CO")
        txtPC.Text = tbHru.Rows(0)("PC")
        txtLATKSATF.Text = tbHru.Rows(0)("LATKSATF")
        txtPOT_SOLP.Text = tbHru.Rows(0)("POT_SOLP")
        txtPOT_K.Text = tbHru.Rows(0)("POT_K")
        txtN_REDUC.Text = tbHru.Rows(0)("N_REDUC")
        txtN_LAG.Text = tbHru.Rows(0)("N_LAG")
        txtN_LN.Text = tbHru.Rows(0)("N_LN")
        txtN_LNCO.Text = tbHru.Rows(0)("N_LNCO")
        txtSURLAG.Text = tbHru.Rows(0)("SURLAG")
        txtR2ADJ.Text = tbHru.Rows(0)("R2ADJ")
        txtCMN.Text = tbHru.Rows(0)("CMN")
        txtCDN.Text = tbHru.Rows(0)("CDN")
        txtNPERCO.Text = tbHru.Rows(0)("NPERCO")
        txtPHOSKD.Text = tbHru.Rows(0)("PHOSKD")
        txtPSP.Text = tbHru.Rows(0)("PSP")
        txtSDNCO.Text = tbHru.Rows(0)("SDNCO")
        txtIWETILE.Text = tbHru.Rows(0)("IWETILE")
        txtIWETGW.Text = tbHru.Rows(0)("IWETGW")
    End Sub


    Private Sub lstSubbasins_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubbasins.SelectedValueChanged
        ' A change of subbasin refreshes the land use and soil lists. The file name comes from the
        ' combo box on frmEditSubInputForm.
        lstSubbasins_Pop(Me.lstSubbasins, Me.lstLandUse, Me.lstSoils, frmEditSubInputForm.cboFile.Text)
    End Sub

    Private Sub lstLandUse_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLandUse.SelectedValueChanged
        ' Each lower list is refreshed from the one above it: land use drives soils, and soils
        ' drive slope.
        lstLandUse_Pop(Me.lstLandUse, Me.lstSoils)
    End Sub

    Private Sub lstSoils_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSoils.SelectedValueChanged
        lstSoils_Pop(Me.lstSoils, Me.lstSlope)
    End Sub
   
    Private Sub txtHRU_FR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHRU_FR.Leave
        ' Empty text is skipped. Any other text that is not numeric is refused like a value out of
        ' range.
        If Me.txtHRU_FR.Text <> "" Then
            ' OrElse keeps CDbl from running on non-numeric text. For example, "0.25" is kept,
            ' while "1.2" fails the > 1 test and "abc" fails IsNumeric.
            If Not IsNumeric(Me.txtHRU_FR.Text) OrElse (CDbl(Me.txtHRU_FR.Text) < 0 Or CDbl(Me.txtHRU_FR.Text) > 1) Then
                MsgBox("HRU_FR should be >=0 and <=1", MsgBoxStyle.Exclamation, "ArcSWAT")
                ' A refused value is replaced with the stored HRU_FR value, not left blank.
                Me.txtHRU_FR.Text = tbHru.Rows(0)(6)
            End If
        End If
    End Sub
    Private Sub txtSLSUBBSN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSLSUBBSN.Leave
        ' Unlike HRU_FR, whose 0 to 1 range is fixed in code, these boxes pass themselves as
        ' sender to the shared InpuValidation_Leave. The bounds come from the htMax and htMin
        ' tables, and tbHru is passed along with them.
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtHRU_SLP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHRU_SLP.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtOV_N_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOV_N.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    ''' <summary>
    ''' The Handles clause binds this handler to txtLAT_TTIME even though the method name differs.
    ''' </summary>
    Private Sub txtLAT_TIME_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLAT_TTIME.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtLAT_SED_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLAT_SED.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtSLSOIL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSLSOIL.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtCANMX_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCANMX.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtESCO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtESCO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtEPCO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEPCO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtRSDIN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRSDIN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtERORGN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtERORGN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtERORGP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtERORGP.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPOT_FR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPOT_FR.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtFLD_FR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFLD_FR.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtRIP_FR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRIP_FR.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPOT_TILE_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPOT_TILE.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPOT_VOLX_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPOT_VOLX.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPOT_VOL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPOT_VOL.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPOT_NSED_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPOT_NSED.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPOT_NO3L_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPOT_NO3L.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub lstSlope_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSlope.SelectedValueChanged
        ' Slope is the last list in the chain, so only the slope list is passed.
        lstSlope_Pop(Me.lstSlope)
    End Sub

    Private Sub m_HelpItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The existing help window is reused only while its noclose flag is True. A new
        ' frmHelpMain is created when none exists or when noclose is False. The window is brought
        ' forward, shown, and its viewer is set to page 1.
        If helpwin Is Nothing Then
            helpwin = New frmHelpMain
        ElseIf Not helpwin.noclose Then
            helpwin = New frmHelpMain
        End If
        helpwin.BringToFront()
        helpwin.Show()
        helpwin.ASPDF_WD.setCurrentPage(1)
    End Sub
#End Region

    Private Sub frmHruEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        'Adding a context menu to launch help on this item
        Me.ContextMenu1.MenuItems.Clear()
        m_strHelpItem = "Get Help: HRU Parameters"
        m_HelpItem.Text = m_strHelpItem
        m_HelpItemLoc = "SECTION_12_04"
        Me.ContextMenu1.MenuItems.Add(m_HelpItem)
    End Sub

    Private Sub frmHruEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If helpwin IsNot Nothing Then
            ' noclose is cleared before Close. When help is next requested, the check in
            ' m_HelpItem_Click then creates a new window instead of reusing this one.
            helpwin.noclose = False
            helpwin.Close()
        End If
    End Sub
    Private Sub txtDEP_IMP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDEP_IMP.Leave
        ' The remaining Leave handlers all defer to InpuValidation_Leave in the same way, each
        ' passing its own text box as sender.
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtDIS_STREAM_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDIS_STREAM.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtEVPOT_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEVPOT.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtCF_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCF.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtCFH_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCFH.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtCFDEC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCFDEC.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtSED_CON_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSED_CON.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtORGN_CON_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtORGN_CON.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtORGP_CON_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtORGP_CON.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtSOLN_CON_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSOLN_CON.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtSOLP_CON_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSOLP_CON.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtRE_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRE.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtSDRAIN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSDRAIN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    ''' <summary>
    ''' The Handles clause binds this handler to txtDRAIN_CO, whatever the method name says.
    ''' </summary>
    Private Sub txtDRAIN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDRAIN_CO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPC.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtLATKSATF_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLATKSATF.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPOT_SOLP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPOT_SOLP.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtPOT_K_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPOT_K.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtN_REDUC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtN_REDUC.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtN_LAG_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtN_LAG.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtN_LN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtN_LN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtN_LNCO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtN_LNCO.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtSURLAG_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSURLAG.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtR2ADJ_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtR2ADJ.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
    Private Sub txtCMN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCMN.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbHru, "")
    End Sub
End Class
