' Adds input checks and help behaviour to the reservoir editing form. Leaving any reservoir
' parameter text box passes that box, the htMax and htMin tables and the tbRes DataTable to the
' shared InpuValidation_Leave routine. Each of the twelve monthly boxes runs its own numeric
' check, which resets bad input to 0. The cboIRESCO selection decides whether the RESDAYO box and
' the file button can be used, and which table name the label shows. Hovering over the form
' rebuilds its context menu with a single help entry; closing the form clears the help window's
' noclose flag, so a later click builds a new help window.
#Region "Imports"
Imports System.ComponentModel
#End Region

Partial Public Class frmResEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, so it can be assigned from outside the form. Every InpuValidation_Leave call below
    ''' receives whatever table this holds at the moment a parameter box loses focus.
    ''' </summary>
    Public tbRes As DataTable

#Region "Help Button"

    ''' <summary>
    ''' Help menu state. The text and section key are reassigned on every MouseEnter, and the same
    ''' MenuItem instance is added back to the menu each time instead of a new one being created.
    ''' </summary>
    Private m_strHelpItem As String
    Private m_HelpItem As New MenuItem
    Private m_HelpItemLoc As String


#End Region



    ''' <summary>
    ''' The max and min tables given to InpuValidation_Leave for each parameter box. All the
    ''' handlers below share these two instances, so any change one call makes to them is seen by
    ''' later calls.
    ''' </summary>
    Private htMax As New Hashtable
    Private htMin As New Hashtable

#Region "Input Validation Handlers"
    ''' <summary>
    ''' Every parameter-box Leave handler has this same body: it forwards the box as sender, plus
    ''' the shared tables and the same final string. Any difference in how fields are treated can
    ''' therefore only come from InpuValidation_Leave looking at the sender.
    ''' </summary>
    Private Sub txtCHLAR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCHLAR.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtSECCIR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSECCIR.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_ORGP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRES_ORGP.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_SOLP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRES_SOLP.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_ORGN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRES_ORGN.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_NO3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRES_NO3.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_NH3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRES_NH3.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_NO2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRES_NO2.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKPST_CONC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPST_CONC.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKPST_REA_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPST_REA.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKPST_VOL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPST_VOL.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKPST_KOC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPST_KOC.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKPST_STL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPST_STL.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKPST_RSP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPST_RSP.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKPST_MIX_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPST_MIX.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKSPSTCONC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKSPSTCONC.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKSPST_REA_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKSPST_REA.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKSPST_BRY_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKSPST_BRY.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtLKSPST_ACT_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKSPST_ACT.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtNSETLR1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSETLR1.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtNSETLR2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSETLR2.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_RR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRES_RR.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtEVRSV_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEVRSV.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub


    ''' <summary>
    ''' The two _FPS boxes use the same call as the others. To validate a new field, add a handler
    ''' of this shape with a Handles clause for that box's Leave event.
    ''' </summary>
    Private Sub txtOFLOWMN_FPS_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOFLOWMN_FPS.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtSTARG_FPS_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTARG_FPS.Leave
        Call InpuValidation_Leave(sender, htMax, htMin, tbRes, "")
    End Sub

    ''' <summary>
    ''' Runs on every selection change, so the enabled state of txtRESDAYO and cmdFile follows the
    ''' currently selected index.
    ''' </summary>
    Private Sub cboIRESCO_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIRESCO.SelectedValueChanged
        ' Only indexes 1 and 3 enable the RESDAYO box and the file button, and the two differ only
        ' in the label text. For example, index 3 enables both and shows RESDAYO Table, while
        ' index 2 drops to the Else branch.
        If cboIRESCO.SelectedIndex = 1 Then
            txtRESDAYO.Enabled = True
            cmdFile.Enabled = True
            lblResOut.Text = "RESMONO Table"
        ElseIf cboIRESCO.SelectedIndex = 3 Then
            txtRESDAYO.Enabled = True
            cmdFile.Enabled = True
            lblResOut.Text = "RESDAYO Table"
        Else
            ' Covers every other index, including -1 when nothing is selected: it disables the box
            ' and the button and blanks the label.
            txtRESDAYO.Enabled = False
            cmdFile.Enabled = False
            lblResOut.Text = ""
        End If
    End Sub


#End Region

    ''' <summary>
    ''' The existing help window is reused only when it exists and its noclose flag is True. A
    ''' missing window or a False flag leads to a new frmHelpMain that replaces the old reference.
    ''' For example, after frmResEdit_Closing sets noclose to False, the next click builds a fresh
    ''' window.
    ''' </summary>
    Private Sub m_HelpItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If helpwin Is Nothing Then
            helpwin = New frmHelpMain
        ElseIf helpwin.noclose = False Then
            helpwin = New frmHelpMain
        End If
        ' Whichever window is used, it is brought forward, shown and set to page 1, so each click
        ' reopens the viewer at its first page.
        helpwin.BringToFront()
        helpwin.Show()
        helpwin.ASPDF_WD.setCurrentPage(1)
    End Sub
    ''' <summary>
    ''' Clearing before adding means ContextMenu1 holds exactly one entry, however many times the
    ''' mouse enters the form, instead of collecting repeated copies of m_HelpItem.
    ''' </summary>
    Private Sub frmResEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Me.ContextMenu1.MenuItems.Clear()
        m_strHelpItem = "Get Help: Reservoir Parameters"
        m_HelpItem.Text = m_strHelpItem
        m_HelpItemLoc = "SECTION_11"
        Me.ContextMenu1.MenuItems.Add(m_HelpItem)

    End Sub
    ''' <summary>
    ''' Runs as this form closes and does nothing if there is no help window. Because the reference
    ''' is kept after Close, setting noclose to False first makes the next m_HelpItem_Click build a
    ''' new window rather than reuse this one.
    ''' </summary>
    Private Sub frmResEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If helpwin Is Nothing Then Exit Sub
        helpwin.noclose = False
        helpwin.Close()
    End Sub
#Region "Monthly Value Checks"
    ''' <summary>
    ''' Monthly checks: each handler tests only its own box. On failure it shows a message and
    ''' assigns 0, which Visual Basic converts to the text 0. For example, leaving txtJan with abc
    ''' in it shows the message and leaves 0 in the box.
    ''' </summary>
    Private Sub txtJan_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJan.Leave
        ' The L0 target repeats the same message and reset, so a runtime error during the check
        ' ends the same way as non-numeric text instead of escaping the event handler.
        On Error GoTo L0
        If Not (IsNumeric(txtJan.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtJan.Text = 0
        End If
        ' Keeps valid input from falling through into the L0 reset below.
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtJan.Text = 0
    End Sub

    ''' <summary>
    ''' Same pattern as txtJan. The month boxes share no helper, so any change to the message or the
    ''' default value must be made in all twelve handlers.
    ''' </summary>
    Private Sub txtFeb_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFeb.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtFeb.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtFeb.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtFeb.Text = 0
    End Sub
    Private Sub txtMar_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMar.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtMar.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtMar.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtMar.Text = 0
    End Sub
    Private Sub txtApr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApr.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtApr.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtApr.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtApr.Text = 0
    End Sub
    Private Sub txtMay_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMay.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtMay.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtMay.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtMay.Text = 0
    End Sub
    Private Sub txtJun_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJun.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtJun.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtJun.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtJun.Text = 0
    End Sub
    Private Sub txtJul_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJul.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtJul.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtJul.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtJul.Text = 0
    End Sub
    Private Sub txtAug_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAug.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtAug.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtAug.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtAug.Text = 0
    End Sub
    Private Sub txtSep_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSep.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtSep.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtSep.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtSep.Text = 0
    End Sub
    Private Sub txtOct_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOct.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtOct.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtOct.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtOct.Text = 0
    End Sub
    Private Sub txtNov_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNov.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtNov.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtNov.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtNov.Text = 0
    End Sub
    ''' <summary>
    ''' Last of the twelve copies. IsNumeric accepts any text Visual Basic can convert to a number,
    ''' so accepted values stay exactly as typed and are not reformatted.
    ''' </summary>
    Private Sub txtDec_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDec.Leave
        On Error GoTo L0
        If Not (IsNumeric(txtDec.Text)) Then
            MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
            txtDec.Text = 0
        End If
        Exit Sub
L0:
        MsgBox("Value must be numeric.", MsgBoxStyle.Information, "ArcSWAT")
        txtDec.Text = 0
    End Sub
#End Region
End Class
