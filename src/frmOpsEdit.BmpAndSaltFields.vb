' Shows range tooltips and runs leave-time checks for the RO_BMP_* and SALT_* text boxes on
' frmOpsEdit. Every handler gets a key by dropping the first three characters of the control's
' name. That key indexes htDescription, htMin and htMax, and it also names the column read from
' the row current in bsOps. Leave handlers pass the control, both limit tables and that column's
' value to mSwatFunctions.InpuValidation_DatabaseLeave. They do nothing while bolUpdatingTabs is
' set.
Partial Public Class frmOpsEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the range of the box under the mouse. Every MouseEnter handler below has this same
    ''' body.
    ''' </summary>
    Private Sub txtSO_RES_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSO_RES.MouseEnter
        ' The key is the control name minus its first three characters, so "txtSO_RES" gives
        ' "SO_RES". Each box must therefore be named with a three-character prefix followed
        ' exactly by its key in the three tables. sender is used late-bound as Object, so a sender
        ' with no Name member fails only at run time.
        Dim strKey As String = sender.Name.Substring(3)
        ' This builds text such as "<description>: Min <min> Max <max>." and sets it on the same
        ' control that raised the event, so the tip always matches the box under the mouse.
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    ''' <summary>
    ''' The Leave handlers below all share this body and differ only in which control's Leave event
    ''' they handle.
    ''' </summary>
    Private Sub txtRO_BMP_FLAG_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_FLAG.Leave
        ' bolUpdatingTabs is raised while code fills the boxes. Without this exit, focus changes
        ' during that fill would check values the user never typed.
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' This reads the column with the same name-derived key as the tooltip, so "txtRO_BMP_FLAG"
        ' reads column "RO_BMP_FLAG" and passes its value as a String. bsOps.Current must be a
        ' DataRowView, so a current row is needed.
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtRO_BMP_FLAG_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_FLAG.MouseEnter
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtRO_BMP_SED_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_SED.Leave
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For this box the key and column are "RO_BMP_SED".
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtRO_BMP_SED_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_SED.MouseEnter
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtRO_BMP_PP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_PP.Leave
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' Renaming this box changes both the limit keys and the column it reads, since all of them
        ' come from the name.
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtRO_BMP_PP_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_PP.MouseEnter
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtRO_BMP_SP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_SP.Leave
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For this box the key and column are "RO_BMP_SP". The name must keep exactly three
        ' leading characters before the key.
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtRO_BMP_SP_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_SP.MouseEnter
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtRO_BMP_PN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_PN.Leave
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For this box the key and column are "RO_BMP_PN".
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtRO_BMP_PN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_PN.MouseEnter
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtRO_BMP_SN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_SN.Leave
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For this box the key and column are "RO_BMP_SN".
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtRO_BMP_SN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRO_BMP_SN.MouseEnter
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    ''' <summary>
    ''' The SALT handlers have no Handles clause, so declaring them does not by itself subscribe
    ''' them to any control's event.
    ''' </summary>
    Private Sub txtSALT_NUM_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For "txtSALT_NUM" the key and column are "SALT_NUM". The same bolUpdatingTabs rule and
        ' DataRowView requirement apply here.
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtSALT_NUM_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strKey As String = sender.Name.Substring(3)
        ' This looks up the tooltip text under "SALT_NUM" in all three tables.
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtSALT_SURQ_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For this box the key and column are "SALT_SURQ".
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtSALT_SURQ_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtSALT_LATQ_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For this box the key and column are "SALT_LATQ".
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtSALT_LATQ_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtSALT_GWQ_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For this box the key and column are "SALT_GWQ".
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtSALT_GWQ_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
    Private Sub txtSALT_TILEQ_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If bolUpdatingTabs = True Then Exit Sub 'We are setting a value.
        ' For this box the key and column are "SALT_TILEQ", taken from the name just as in every
        ' handler above.
        mSwatFunctions.InpuValidation_DatabaseLeave(sender, htMax, htMin, CType((CType(bsOps.Current, DataRowView)).Item(sender.Name.Substring(3)), String))
    End Sub
    Private Sub txtSALT_TILEQ_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This strips "txt" from "txtSALT_TILEQ", which yields "SALT_TILEQ" for the three lookups
        ' on the next line.
        Dim strKey As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strKey) & ": Min " & htMin(strKey) & " Max " & htMax(strKey) & ".")
    End Sub
End Class
