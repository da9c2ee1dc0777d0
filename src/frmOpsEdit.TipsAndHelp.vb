Option Strict Off
Option Explicit On 
Partial Public Class frmOpsEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each MouseEnter handler in this group builds its tooltip the same way, from three Hashtables
    ''' keyed by the column name. A field therefore shows a complete tooltip only when
    ''' htDescription, htMin and htMax all hold its column name.
    ''' </summary>
    Private Sub txtGWATI_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGWATI.MouseEnter
        ' The late-bound sender.Name needs Option Strict Off. Dropping the three-character prefix
        ' turns txtGWATI into the key GWATI. A missing key gives Nothing, which concatenates as
        ' empty text, so the tooltip shows blanks after Min and Max rather than failing.
        Dim strName As String = sender.Name.Substring(3)
        ' SetToolTip replaces any earlier text for this control, so the tooltip is rebuilt from
        ' the tables on every hover and shows their current contents. htMin and htMax use the
        ' default Hashtable comparer, so keys match case-sensitively and the name must equal the
        ' stored key exactly.
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub

    ''' <summary>
    ''' Same pattern as txtGWATI_MouseEnter, with key GWATL.
    ''' </summary>
    Private Sub txtGWATL_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGWATL.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub

    Private Sub txtGWATN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGWATN.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtGWATS_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGWATS.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtGWATSPCON_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGWATSPCON.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub

    Private Sub txtGWATW_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGWATW.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    ''' <summary>
    ''' Substring(3) drops only the first three characters, whatever they spell, so txtHI_UPD gives
    ''' the key HI_UPD with its underscore kept.
    ''' </summary>
    Private Sub txtHI_UPD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHI_UPD.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtIYEAR_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIYEAR.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtLAIMX_UPD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLAIMX_UPD.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtMONTH_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMONTH.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    ''' <summary>
    ''' Example: txtSTRIP_C gives the key STRIP_C. If htMin held 0 and htMax held 1 for it, the
    ''' tooltip would read the description followed by ": Min 0 Max 1."
    ''' </summary>
    Private Sub txtSTRIP_C_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTRIP_C.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    ''' <summary>
    ''' STRIP_CN and STRIP_C are separate keys. Exact Hashtable matching keeps them apart even
    ''' though one name begins with the other.
    ''' </summary>
    Private Sub txtSTRIP_CN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTRIP_CN.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub

    Private Sub txtSTRIP_N_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTRIP_N.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub

    Private Sub txtSTRIP_P_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTRIP_P.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtTERR_CN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTERR_CN.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtTERR_P_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTERR_P.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub

    Private Sub txtTERR_SL_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTERR_SL.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub

    Private Sub txtVFSCH_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVFSCH.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtVFSCON_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVFSCON.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    Private Sub txtVFSI_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVFSI.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub

    ''' <summary>
    ''' Last of the uniform tooltip handlers, with key VFSRATIO.
    ''' </summary>
    Private Sub txtVFSRATIO_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVFSRATIO.MouseEnter
        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")
    End Sub
    ''' <summary>
    ''' Reuses the shared help window only when one exists and its noclose flag is True. When the
    ''' reference is Nothing or noclose is False, a new frmHelpMain replaces it. No Handles clause
    ''' is attached here.
    ''' </summary>
    Private Sub m_HelpItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If EditorGlobals.helpwin Is Nothing Then
            EditorGlobals.helpwin = New frmHelpMain()
        ElseIf EditorGlobals.helpwin.noclose = False Then
            EditorGlobals.helpwin = New frmHelpMain()
        End If
        EditorGlobals.helpwin.BringToFront()
        EditorGlobals.helpwin.Show()
        ' The document is reset to page 1 on every click, including when an existing window is
        ' reused.
        EditorGlobals.helpwin.ASPDF_WD.setCurrentPage(1)

    End Sub

    ''' <summary>
    ''' Closing fires before the form goes away and is not cancelled here. Because helpwin is held
    ''' in EditorGlobals rather than by this form, closing the editor also closes whatever help
    ''' window that global refers to at the time. The global reference itself is left set.
    ''' </summary>
    Private Sub frmOpsEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not EditorGlobals.helpwin Is Nothing Then
            ' Clear noclose before Close so the next help click builds a new window instead of
            ' showing this closed one.
            EditorGlobals.helpwin.noclose = False
            EditorGlobals.helpwin.Close()
        End If

    End Sub
    ''' <summary>
    ''' Validates the SO_RES_FLAG field on Leave. The Leave handlers elsewhere in this class cast
    ''' sender to TextBox, but this one passes the Object sender straight to
    ''' InpuValidation_DatabaseLeave, which depends on Option Strict Off.
    ''' </summary>
    Private Sub txtSO_RES_FLAG_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSO_RES_FLAG.Leave
        ' strName receives the bound row's field value, not a control name. A DBNull in that
        ' column cannot convert to String, so the assignment would raise an exception before
        ' validation runs.
        Dim strName As String
        ' Skip validation while bolUpdatingTabs is set, so focus moving during a tab update does
        ' not check values.
        If bolUpdatingTabs = True Then Exit Sub

        ' Validation gets the value stored in the current bound row, looked up by the field name
        ' without "txt", not the TextBox text. DirectCast throws if Current is not a DataRowView.
        strName = DirectCast(Me.bsOps.Current, System.Data.DataRowView).Item(sender.Name.Substring(3))
        InpuValidation_DatabaseLeave(sender, htMax, htMin, strName)

    End Sub
    ''' <summary>
    ''' Tooltip for SO_RES_FLAG, built from the same three tables as the handlers above.
    ''' </summary>
    Private Sub txtSO_RES_FLAG_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSO_RES_FLAG.MouseEnter

        Dim strName As String = sender.Name.Substring(3)
        ToolTip1.SetToolTip(sender, htDescription(strName) & ": Min " & htMin(strName) & " Max " & htMax(strName) & ".")

    End Sub
    ''' <summary>
    ''' SO_RES counterpart of txtSO_RES_FLAG_Leave. Its key is SO_RES, and exact Hashtable and
    ''' column lookups keep it distinct from SO_RES_FLAG.
    ''' </summary>
    Private Sub txtSO_RES_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSO_RES.Leave
        Dim strName As String
        ' The flag is tested before bsOps.Current is read. During a tab rebuild, when the current
        ' row may just have been removed, no row is accessed.
        If bolUpdatingTabs = True Then Exit Sub

        ' Same rule as SO_RES_FLAG: the stored row value, not the typed text, is validated, and
        ' nothing is checked while tabs are updating.
        strName = DirectCast(Me.bsOps.Current, System.Data.DataRowView).Item(sender.Name.Substring(3))
        InpuValidation_DatabaseLeave(sender, htMax, htMin, strName)

    End Sub

End Class
