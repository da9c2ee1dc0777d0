Partial Public Class frmOpsEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One ToolTip serves every text box. SetToolTip keeps its text per control, so each MouseEnter
    ''' replaces only the text of the box entered, rebuilt from the range tables at that moment.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Shares its keys with htMin and htMax: the field name left after the "txt" prefix is dropped.
    ''' A field needs an entry in all three tables for its tooltip to show no blank parts.
    ''' </summary>
    Dim htDescription As New Hashtable
#Region "Update Tabs"
#Region "Plant"
    ''' <summary>
    ''' LAIMX_UPD is one of the three fields the add routine fills from htDefault for op code 8, so
    ''' a new update op reaches this check with its default already in the row.
    ''' </summary>
    Private Sub txtLAIMX_UPD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLAIMX_UPD.Leave
        ' While the tabs are being filled from the current record, focus changes raise Leave
        ' events. Exiting here keeps those events from validating values the user never typed.
        If bolUpdatingTabs Then Exit Sub
        ' Current is the row shown in the form. The value passed for validation is read from that
        ' row's column, not from the text box.
        Dim drv As DataRowView = bsOps.Current
        ' The control name minus its three-letter "txt" prefix (txtSTRIP_CN gives "STRIP_CN") must
        ' equal both the data column name and the range-table key. Renaming a text box without
        ' renaming the column breaks this lookup at run time.
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    ''' <summary>
    ''' MONTH is written as 1 for every op the add routine creates, so a new op shows January until
    ''' the user changes it here.
    ''' </summary>
    Private Sub txtMONTH_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMONTH.Leave
        If bolUpdatingTabs Then Exit Sub
        ' Current is typed Object, so this implicit cast, like the late-bound sender.Name below,
        ' compiles only with Option Strict Off, and a current item that is not a DataRowView makes
        ' it throw.
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
#End Region
#Region "Buffer"
    ''' <summary>
    ''' The four Buffer fields are those the add routine fills from htDefault for op code 5.
    ''' </summary>
    Private Sub txtSTRIP_C_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTRIP_C.Leave
        ' Leave also fires for read-only boxes, so this check runs when the user only tabs through
        ' fields in view mode, not just after editing.
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    Private Sub txtSTRIP_CN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTRIP_CN.Leave
        If bolUpdatingTabs Then Exit Sub
        ' The grid is disabled while an op's fields are open, so the current row here is still the
        ' one whose values were shown when editing began.
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    Private Sub txtSTRIP_N_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTRIP_N.Leave
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    Private Sub txtSTRIP_P_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTRIP_P.Leave
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
#End Region
#Region "Terrace"
    ''' <summary>
    ''' The three Terrace fields match the op code 1 case of the add routine, which copies their
    ''' defaults from htDefault.
    ''' </summary>
    Private Sub txtTERR_CN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTERR_CN.Leave
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    Private Sub txtTERR_P_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTERR_P.Leave
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    Private Sub txtTERR_SL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTERR_SL.Leave
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
#End Region
#Region "Filter Strip"
    ''' <summary>
    ''' The four Filter Strip fields match the op code 4 case of the add routine, which fills them
    ''' from htDefault.
    ''' </summary>
    Private Sub txtVFSCH_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVFSCH.Leave
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    Private Sub txtVFSCON_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVFSCON.Leave
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    Private Sub txtVFSI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVFSI.Leave
        If bolUpdatingTabs Then Exit Sub
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
    Private Sub txtVFSRATIO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVFSRATIO.Leave
        If bolUpdatingTabs Then Exit Sub
        ' Same body as the handlers above. Only the control named in Handles differs, and that
        ' control's name alone picks the column and the range keys.
        Dim drv As DataRowView = bsOps.Current
        InpuValidation_DatabaseLeave(sender, htMax, htMin, drv.Item(sender.Name.Substring(3)))
    End Sub
#End Region
#Region "Tooltips"
    'Planting
    Private Sub txtCONT_CN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCONT_CN.MouseEnter
        ' The same prefix strip as in the Leave handlers, so a tooltip and the range check read
        ' the same key for one text box.
        Dim strTemp As String = sender.Name.Substring(3)
        ' A key missing from a Hashtable yields Nothing, which & joins as an empty string, so an
        ' unknown parameter still shows a tooltip with blank parts. Description "D", min 0 and max
        ' 10 give "D: Min 0 Max 10.".
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub
    ''' <summary>
    ''' CONT_CN and CONT_P are the two fields filled from htDefault for op code 3.
    ''' </summary>
    Private Sub txtCONT_P_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCONT_P.MouseEnter
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub
    ''' <summary>
    ''' CROPNO_UPD is set from htDefault together with LAIMX_UPD and HI_UPD for op code 8.
    ''' </summary>
    Private Sub txtCROPNO_UPD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCROPNO_UPD.MouseEnter
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub
    ''' <summary>
    ''' Hovering has no bolUpdatingTabs guard because it only sets tooltip text and never touches
    ''' the row, so it behaves the same in view and edit mode.
    ''' </summary>
    Private Sub txtDAY_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDAY.MouseEnter
        ' DAY, like MONTH, is set to 1 for every new op, and the add routine finds the new grid
        ' row by these values.
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub

    'Drainage
    Private Sub txtDRAIN_D_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDRAIN_D.MouseEnter
        ' The four drainage fields are those set from htDefault for op code 2.
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub
    Private Sub txtDRAIN_G_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDRAIN_G.MouseEnter
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub
    Private Sub txtDRAIN_IDEP_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDRAIN_IDEP.MouseEnter
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub
    Private Sub txtDRAIN_T_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDRAIN_T.MouseEnter
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub

    'Fire
    Private Sub txtFIRE_CN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFIRE_CN.MouseEnter
        ' FIRE_CN is the only field given a default for op code 6.
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub

    'Harvest
    Private Sub txtGWATD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGWATD.MouseEnter
        ' GWATD is one of seven fields the add routine fills from htDefault for op code 7.
        Dim strTemp As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription.Item(strTemp) & ": Min " & htMin.Item(strTemp) & " Max " & htMax.Item(strTemp) & ".")
    End Sub
#End Region
#End Region

End Class
