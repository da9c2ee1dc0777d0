' Edits a list of operations bound through bsOps: it deletes the current operation, shows only the
' tab page that matches the selected operation's MGT_OP code, picks which HRUs an edit applies to,
' and checks typed values when a text box loses focus. UpdateOpTabs and cmdDelOp_Click both empty
' tbOp while bolUpdatingTabs is True, and every txt..._Leave handler tests that flag and skips
' validation while it is set. The three HRU check boxes act as a mutually exclusive group. The
' subbasin, land use, soil and slope lists form a cascade in which each selection refills the next
' list through mSwatFunctions. Each Leave handler finds its data column from its own control name
' and passes the bound row's value, htMax and htMin to one shared validation routine.
Partial Public Class frmOpsEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True while tab pages are removed or inserted, so focus changes caused by rebuilding tbOp
    ''' are not validated as user edits; UpdateOpTabs clears it in a Finally block.
    ''' </summary>
    Private bolUpdatingTabs As Boolean
    ''' <summary>
    ''' MGT_OP code of the operation being shown, chosen in UpdateOpTabs; codes 1 through 11 each
    ''' map to one page, tp1 to tp11.
    ''' </summary>
    Private valCurrOp As Integer
    ''' <summary>
    ''' Every Leave handler passes this table and htMin to InpuValidation_DatabaseLeave, so all text
    ''' boxes share the same two tables.
    ''' </summary>
    Private htMax As New Hashtable
    Private htMin As New Hashtable

    ''' <summary>
    ''' The CheckStateChanged handlers keep these three boxes mutually exclusive; grpSelected is
    ''' enabled when chkSelHrus becomes checked and disabled when either other box becomes checked.
    ''' </summary>
    Friend WithEvents chkSelHrus As System.Windows.Forms.CheckBox
    Friend WithEvents chkCurrentHru As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllHrus As System.Windows.Forms.CheckBox
    Friend WithEvents grpSelected As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Inserted by UpdateOpTabs for codes 9, 10 and 11; like tp1 to tp8, each is shown only as the
    ''' single page in tbOp.
    ''' </summary>
    Friend WithEvents tp9 As System.Windows.Forms.TabPage
    Friend WithEvents tp10 As System.Windows.Forms.TabPage
    Friend WithEvents tp11 As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Removes the current row only when there is at least one, commits with EndEdit, then leaves
    ''' tbOp empty rather than rebuilding it for the row that becomes current.
    ''' </summary>
    Private Sub cmdDelOp_Click(sender As Object, e As EventArgs) Handles cmdDelOp.Click
        Try
            If bsOps.Count >= 1 Then
                bsOps.RemoveCurrent()
                bsOps.EndEdit()
                ' Raised before clearing so Leave handlers on the pages being removed skip
                ' validation.
                bolUpdatingTabs = True
                ' Count is read once when the loop starts, and each RemoveAt(0) shifts the
                ' remaining pages down, so removing index 0 that many times empties the control;
                ' with 3 pages it runs three times, with 0 not at all.
                For i As Integer = 0 To tbOp.TabPages.Count - 1
                    tbOp.TabPages.RemoveAt(0)
                Next
                bolUpdatingTabs = False
            End If
        Catch ex As Exception
            ' A failure is reported in a message box and not passed to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds tbOp so it holds only the page for the current operation; nothing changes unless
    ''' bsOps has rows and bolCanViewOps is True.
    ''' </summary>
    Private Sub UpdateOpTabs()
        bolUpdatingTabs = True
        Try
            If bsOps.Count > 0 Then
                If bolCanViewOps = True Then
                    ' Priority of sources: a positive valNewOp first, then a single selected grid
                    ' row, then the grid's current row; both grid cases read the MGT_OP cell.
                    If valNewOp > 0 Then
                        'happens when add button was clicked 
                        valCurrOp = valNewOp
                    ElseIf dgOps.SelectedRows.Count = 1 Then
                        'user selected row
                        valCurrOp = CType(dgOps.SelectedRows(0).Cells("MGT_OP").Value, Integer)
                    Else
                        'happens when binding source refreshes and the datagridview is unchanged
                        valCurrOp = CType(dgOps.CurrentRow.Cells("MGT_OP").Value, Integer)
                    End If

                    'clear the tabs
                    For i As Integer = 0 To tbOp.TabPages.Count - 1
                        ' The same countdown clearing as in cmdDelOp_Click, done first so that
                        ' exactly one page is left after the insert.
                        tbOp.TabPages.RemoveAt(0)
                    Next

                    ' Example: a row whose MGT_OP is 5 ends with tp5 as the only page; a code
                    ' outside 1 to 11 matches no case and leaves tbOp empty.
                    Select Case valCurrOp
                        Case 1
                            tbOp.TabPages.Insert(0, tp1)
                        Case 2
                            tbOp.TabPages.Insert(0, tp2)
                        Case 3
                            tbOp.TabPages.Insert(0, tp3)
                        Case 4
                            tbOp.TabPages.Insert(0, tp4)
                        Case 5
                            tbOp.TabPages.Insert(0, tp5)
                        Case 6
                            tbOp.TabPages.Insert(0, tp6)
                        Case 7
                            tbOp.TabPages.Insert(0, tp7)
                        Case 8
                            tbOp.TabPages.Insert(0, tp8)
                        Case 9
                            tbOp.TabPages.Insert(0, tp9)
                        Case 10
                            tbOp.TabPages.Insert(0, tp10)
                        Case 11
                            tbOp.TabPages.Insert(0, tp11)
                    End Select
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        Finally
            ' Runs even after an exception has been caught and shown, so the Leave handlers are
            ' not left muted.
            bolUpdatingTabs = False
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the box becomes checked; unchecking the other two boxes fires their handlers
    ''' again, but those do nothing because Checked is then False.
    ''' </summary>
    Private Sub chkSelHrus_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelHrus.CheckStateChanged
        If chkSelHrus.Checked = True Then
            chkAllHrus.Checked = False
            chkCurrentHru.Checked = False
            grpSelected.Enabled = True
            mSwatFunctions.chkSelHrus_Pop(lstSubbasins)
        End If
    End Sub

    ''' <summary>
    ''' Clears all four HRU lists and disables grpSelected, so no earlier subbasin, land use, soil
    ''' or slope choice remains.
    ''' </summary>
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
    ''' Same steps as chkCurrentHru_CheckStateChanged, with chkAllHrus as the box that stays
    ''' checked.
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

    ''' <summary>
    ''' First link of the cascade: a subbasin selection refills lstLandUse and lstSoils, using the
    ''' file named in cboFile on the subbasin input form.
    ''' </summary>
    Private Sub lstSubbasins_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubbasins.SelectedValueChanged
        mSwatFunctions.lstSubbasins_Pop(lstSubbasins, lstLandUse, lstSoils, EditorGlobals.frmEditSubInputForm.cboFile.Text)
    End Sub

    ''' <summary>
    ''' Middle link: a land use selection refills lstSoils, which in turn drives lstSlope.
    ''' </summary>
    Private Sub lstLandUse_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLandUse.SelectedValueChanged
        mSwatFunctions.lstLandUse_Pop(lstLandUse, lstSoils)
    End Sub

    Private Sub lstSoils_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSoils.SelectedValueChanged
        mSwatFunctions.lstSoils_Pop(lstSoils, lstSlope)
    End Sub

    ''' <summary>
    ''' End of the cascade: only the slope list itself is passed on.
    ''' </summary>
    Private Sub lstSlope_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSlope.SelectedValueChanged
        mSwatFunctions.lstSlope_Pop(lstSlope)
    End Sub
    
    ''' <summary>
    ''' The pattern shared by every Leave handler below: skip while tabs are rebuilding, take the
    ''' row bsOps points at, read the column named by the control name minus its first three
    ''' characters, and hand the box, htMax, htMin and that stored value to
    ''' InpuValidation_DatabaseLeave. Renaming a box changes which column is read.
    ''' </summary>
    Private Sub txtCONT_CN_Leave(sender As Object, e As EventArgs) Handles txtCONT_CN.Leave
        If bolUpdatingTabs = False Then
            ' Relies on bsOps.Current being a DataRowView, since it is cast directly.
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            ' sender is typed Object, so Name is resolved late bound at run time; "txtCONT_CN"
            ' gives column "CONT_CN".
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    ''' <summary>
    ''' "txtCONT_P" gives column "CONT_P".
    ''' </summary>
    Private Sub txtCONT_P_Leave(sender As Object, e As EventArgs) Handles txtCONT_P.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub
    ''' <summary>
    ''' "txtCROPNO_UPD" gives column "CROPNO_UPD".
    ''' </summary>
    Private Sub txtCROPNO_UPD_Leave(sender As Object, e As EventArgs) Handles txtCROPNO_UPD.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub
    Private Sub txtDAY_Leave(sender As Object, e As EventArgs) Handles txtDAY.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    ''' <summary>
    ''' "txtDRAIN_D" gives column "DRAIN_D"; the other DRAIN boxes follow the same rule.
    ''' </summary>
    Private Sub txtDRAIN_D_Leave(sender As Object, e As EventArgs) Handles txtDRAIN_D.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtDRAIN_G_Leave(sender As Object, e As EventArgs) Handles txtDRAIN_G.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtDRAIN_IDEP_Leave(sender As Object, e As EventArgs) Handles txtDRAIN_IDEP.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtDRAIN_T_Leave(sender As Object, e As EventArgs) Handles txtDRAIN_T.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtFIRE_CN_Leave(sender As Object, e As EventArgs) Handles txtFIRE_CN.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    ''' <summary>
    ''' "txtGWATD" gives column "GWATD"; each GWAT box maps to the column with its own suffix.
    ''' </summary>
    Private Sub txtGWATD_Leave(sender As Object, e As EventArgs) Handles txtGWATD.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtGWATI_Leave(sender As Object, e As EventArgs) Handles txtGWATI.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtGWATL_Leave(sender As Object, e As EventArgs) Handles txtGWATL.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtGWATN_Leave(sender As Object, e As EventArgs) Handles txtGWATN.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtGWATS_Leave(sender As Object, e As EventArgs) Handles txtGWATS.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    ''' <summary>
    ''' "txtGWATSPCON" gives column "GWATSPCON", since only the three-letter prefix is dropped.
    ''' </summary>
    Private Sub txtGWATSPCON_Leave(sender As Object, e As EventArgs) Handles txtGWATSPCON.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

    Private Sub txtGWATW_Leave(sender As Object, e As EventArgs) Handles txtGWATW.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub
    ''' <summary>
    ''' "txtHI_UPD" gives column "HI_UPD".
    ''' </summary>
    Private Sub txtHI_UPD_Leave(sender As Object, e As EventArgs) Handles txtHI_UPD.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub
    
    ''' <summary>
    ''' "txtIYEAR" gives column "IYEAR"; this handler follows the same skip, look up and validate
    ''' steps as all the others.
    ''' </summary>
    Private Sub txtIYEAR_Leave(sender As Object, e As EventArgs) Handles txtIYEAR.Leave
        If bolUpdatingTabs = False Then
            Dim drvSelect As DataRowView = CType(bsOps.Current, DataRowView)
            Dim strItem As String = drvSelect.Item(sender.Name.Substring(3))
            mSwatFunctions.InpuValidation_DatabaseLeave(CType(sender, TextBox), htMax, htMin, strItem)
        End If
    End Sub

End Class
