' Holds the view/edit switching and the add-operation step for a form that edits
' management-operation rows. The rows are bound through bsOps to the dgOps grid and to the
' parameter text boxes. SetOpEditMode locks or unlocks the parameter boxes for one row, and
' SetEditMode switches the form-level buttons. The two grid handlers keep the tabs on the grid's
' current row unless bolSavingOps is set. cmdAddOp_Click shows a dialog, reads the public
' valNewOp, strNewOp and bAddedOps fields, then appends a row filled from the HRU fields and
' htDefault. Option Strict Off permits the late-bound casts and Object comparisons used below.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class frmOpsEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binding source shared by the grid and the text boxes; moving its Position is what changes
    ''' which row the boxes show.
    ''' </summary>
    Dim bsOps As BindingSource
    ''' <summary>
    ''' Subbasin and HRU numbers copied into every row added by cmdAddOp_Click.
    ''' </summary>
    Dim valSub, valHru As Integer
    ''' <summary>
    ''' Land use, soil and slope codes written into each new row alongside valSub and valHru.
    ''' </summary>
    Dim strLu, strSoil, strSlope As String
    ''' <summary>
    ''' Year given to each new row and then used to find that row again in the grid.
    ''' </summary>
    Dim valIYR As Integer
    ''' <summary>
    ''' While bolSavingOps is True, both grid handlers skip UpdateOpTabs; bolCanViewOps is set True
    ''' once a row has been added.
    ''' </summary>
    Dim bolSavingOps, bolCanViewOps As Boolean

    ''' <summary>
    ''' Operation type chosen for the new row; it selects the default group in cmdAddOp_Click and is
    ''' reset to 0 when that method finishes.
    ''' </summary>
    Public valNewOp As Integer
    Public strNewOp As String
    ''' <summary>
    ''' cmdAddOp_Click adds nothing unless this is True after the dialog closes; nothing here sets
    ''' it back to False.
    ''' </summary>
    Public bAddedOps As Boolean

    ''' <summary>
    ''' Default parameter values keyed by column name. A key absent from the Hashtable yields
    ''' Nothing, which is then written into the row.
    ''' </summary>
    Dim htDefault As New Hashtable

    Friend WithEvents txtLAIMX_UPD As System.Windows.Forms.TextBox
    Friend WithEvents txtHI_UPD As System.Windows.Forms.TextBox
    Friend WithEvents txtCROPNO_UPD As System.Windows.Forms.TextBox
    Friend WithEvents txtIYEAR As System.Windows.Forms.TextBox
    Friend WithEvents txtMONTH As System.Windows.Forms.TextBox
    Friend WithEvents txtDAY As System.Windows.Forms.TextBox
    Friend WithEvents cmdOpOK As System.Windows.Forms.Button
    Friend WithEvents cmdOpCancel As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lstSlope As System.Windows.Forms.ListBox
    Friend WithEvents lstLandUse As System.Windows.Forms.ListBox
    Friend WithEvents lstSoils As System.Windows.Forms.ListBox
    Friend WithEvents lstSubbasins As System.Windows.Forms.ListBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents txtSO_RES As System.Windows.Forms.TextBox
    Friend WithEvents txtSO_RES_FLAG As System.Windows.Forms.TextBox
    Friend WithEvents txtRO_BMP_SN As System.Windows.Forms.TextBox
    Friend WithEvents txtRO_BMP_PN As System.Windows.Forms.TextBox
    Friend WithEvents txtRO_BMP_SP As System.Windows.Forms.TextBox
    Friend WithEvents txtRO_BMP_PP As System.Windows.Forms.TextBox
    Friend WithEvents txtRO_BMP_SED As System.Windows.Forms.TextBox
    Friend WithEvents txtRO_BMP_FLAG As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT1_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT1_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT1_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT1_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT10_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT10_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT10_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT10_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT9_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT9_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT9_LATQ As System.Windows.Forms.TextBox

    ''' <summary>
    ''' For one operation row, IsEdit True unlocks every parameter box at once whatever the
    ''' operation type, enables OK/Cancel, and disables add/edit/delete and the grid so the bound
    ''' row cannot change mid-edit; False does the reverse.
    ''' </summary>
    Private Sub SetOpEditMode(ByVal IsEdit As Boolean)
        txtIYEAR.ReadOnly = Not IsEdit
        txtMONTH.ReadOnly = Not IsEdit
        txtDAY.ReadOnly = Not IsEdit
        txtTERR_P.ReadOnly = Not IsEdit
        txtTERR_CN.ReadOnly = Not IsEdit
        txtTERR_SL.ReadOnly = Not IsEdit
        txtDRAIN_D.ReadOnly = Not IsEdit
        txtDRAIN_T.ReadOnly = Not IsEdit
        txtDRAIN_G.ReadOnly = Not IsEdit
        txtDRAIN_IDEP.ReadOnly = Not IsEdit
        txtCONT_CN.ReadOnly = Not IsEdit
        txtCONT_P.ReadOnly = Not IsEdit
        txtVFSI.ReadOnly = Not IsEdit
        txtVFSRATIO.ReadOnly = Not IsEdit
        txtVFSCON.ReadOnly = Not IsEdit
        txtVFSCH.ReadOnly = Not IsEdit
        txtSTRIP_N.ReadOnly = Not IsEdit
        txtSTRIP_CN.ReadOnly = Not IsEdit
        txtSTRIP_C.ReadOnly = Not IsEdit
        txtSTRIP_P.ReadOnly = Not IsEdit
        txtFIRE_CN.ReadOnly = Not IsEdit
        txtGWATI.ReadOnly = Not IsEdit
        txtGWATN.ReadOnly = Not IsEdit
        txtGWATL.ReadOnly = Not IsEdit
        txtGWATW.ReadOnly = Not IsEdit
        txtGWATD.ReadOnly = Not IsEdit
        txtGWATS.ReadOnly = Not IsEdit
        txtGWATSPCON.ReadOnly = Not IsEdit
        txtCROPNO_UPD.ReadOnly = Not IsEdit
        txtHI_UPD.ReadOnly = Not IsEdit
        txtLAIMX_UPD.ReadOnly = Not IsEdit
        txtSO_RES_FLAG.ReadOnly = Not IsEdit
        txtSO_RES.ReadOnly = Not IsEdit
        txtRO_BMP_FLAG.ReadOnly = Not IsEdit
        txtRO_BMP_SED.ReadOnly = Not IsEdit
        txtRO_BMP_PP.ReadOnly = Not IsEdit
        txtRO_BMP_SP.ReadOnly = Not IsEdit
        txtRO_BMP_PN.ReadOnly = Not IsEdit
        txtRO_BMP_SN.ReadOnly = Not IsEdit


        ' The salt boxes come in four groups of ten, by the SURQ, LATQ, GWQ and TILEQ suffixes,
        ' matching case 11 in cmdAddOp_Click.
        txtSALT1_SURQ.ReadOnly = Not IsEdit
        txtSALT2_SURQ.ReadOnly = Not IsEdit
        txtSALT3_SURQ.ReadOnly = Not IsEdit
        txtSALT4_SURQ.ReadOnly = Not IsEdit
        txtSALT5_SURQ.ReadOnly = Not IsEdit
        txtSALT6_SURQ.ReadOnly = Not IsEdit
        txtSALT7_SURQ.ReadOnly = Not IsEdit
        txtSALT8_SURQ.ReadOnly = Not IsEdit
        txtSALT9_SURQ.ReadOnly = Not IsEdit
        txtSALT10_SURQ.ReadOnly = Not IsEdit

        txtSALT1_LATQ.ReadOnly = Not IsEdit
        txtSALT2_LATQ.ReadOnly = Not IsEdit
        txtSALT3_LATQ.ReadOnly = Not IsEdit
        txtSALT4_LATQ.ReadOnly = Not IsEdit
        txtSALT5_LATQ.ReadOnly = Not IsEdit
        txtSALT6_LATQ.ReadOnly = Not IsEdit
        txtSALT7_LATQ.ReadOnly = Not IsEdit
        txtSALT8_LATQ.ReadOnly = Not IsEdit
        txtSALT9_LATQ.ReadOnly = Not IsEdit
        txtSALT10_LATQ.ReadOnly = Not IsEdit

        txtSALT1_GWQ.ReadOnly = Not IsEdit
        txtSALT2_GWQ.ReadOnly = Not IsEdit
        txtSALT3_GWQ.ReadOnly = Not IsEdit
        txtSALT4_GWQ.ReadOnly = Not IsEdit
        txtSALT5_GWQ.ReadOnly = Not IsEdit
        txtSALT6_GWQ.ReadOnly = Not IsEdit
        txtSALT7_GWQ.ReadOnly = Not IsEdit
        txtSALT8_GWQ.ReadOnly = Not IsEdit
        txtSALT9_GWQ.ReadOnly = Not IsEdit
        txtSALT10_GWQ.ReadOnly = Not IsEdit

        txtSALT1_TILEQ.ReadOnly = Not IsEdit
        txtSALT2_TILEQ.ReadOnly = Not IsEdit
        txtSALT3_TILEQ.ReadOnly = Not IsEdit
        txtSALT4_TILEQ.ReadOnly = Not IsEdit
        txtSALT5_TILEQ.ReadOnly = Not IsEdit
        txtSALT6_TILEQ.ReadOnly = Not IsEdit
        txtSALT7_TILEQ.ReadOnly = Not IsEdit
        txtSALT8_TILEQ.ReadOnly = Not IsEdit
        txtSALT9_TILEQ.ReadOnly = Not IsEdit
        txtSALT10_TILEQ.ReadOnly = Not IsEdit


        ' These three buttons also appear in SetEditMode with the opposite sense, so whichever of
        ' the two methods runs last decides their state.
        cmdAddOp.Enabled = Not IsEdit
        cmdEditOp.Enabled = Not IsEdit
        cmdDelOp.Enabled = Not IsEdit
        cmdOpOK.Enabled = IsEdit
        cmdOpCancel.Enabled = IsEdit
        ' Disabling the grid keeps the selection handlers from moving bsOps while a row is being
        ' edited.
        dgOps.Enabled = Not IsEdit
    End Sub
    ''' <summary>
    ''' Switches the whole form between browsing and editing: save/cancel and the add/edit/delete
    ''' operation buttons follow IsEdit, while edit and exit take the opposite.
    ''' </summary>
    Private Sub SetEditMode(ByVal IsEdit As Boolean)
        cmdCancel.Enabled = IsEdit
        cmdSave.Enabled = IsEdit
        cmdEdit.Enabled = Not IsEdit
        cmdExit.Enabled = Not IsEdit
        cmdAddOp.Enabled = IsEdit
        cmdDelOp.Enabled = IsEdit
        cmdEditOp.Enabled = IsEdit
        ' The four list boxes are emptied on both entering and leaving edit mode, so whatever
        ' fills them must run again afterwards.
        lstSubbasins.Items.Clear()
        lstLandUse.Items.Clear()
        lstSoils.Items.Clear()
        lstSlope.Items.Clear()
    End Sub
    ''' <summary>
    ''' Keeps the detail tabs in step when the user selects a grid row.
    ''' </summary>
    Private Sub dgOps_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOps.SelectionChanged
        Try
            ' Skips the update when nothing is selected, during a save, or when the selected row
            ' has no MGT_OP value. The inner And evaluates both operands, so the cell is read even
            ' while saving.
            If dgOps.SelectedRows.Count > 0 AndAlso (Not bolSavingOps And Not dgOps.SelectedRows(0).Cells("MGT_OP").Value Is DBNull.Value) Then
                ' Mono's row-header click selects the row without making it current, so the row
                ' the boxes are bound to is moved to it here.
                bsOps.Position = dgOps.SelectedRows(0).Index
                UpdateOpTabs()
            End If
        Catch ex As Exception
            ' Errors are only shown in a message box; the handler does not rethrow them.
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' A cell click, or the table read again after Save or Cancel, moves the current row without
    ''' selecting it, so the tabs follow the current row here.
    ''' </summary>
    Private Sub dgOps_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOps.CurrentCellChanged
        ' Uses the same three guards as the selection handler, here applied to CurrentRow rather
        ' than the first selected row.
        If dgOps.CurrentRow IsNot Nothing AndAlso Not bolSavingOps AndAlso Not dgOps.CurrentRow.Cells("MGT_OP").Value Is DBNull.Value Then UpdateOpTabs()
    End Sub

    ''' <summary>
    ''' Adds one operation row after the add dialog closes, fills it and enters row edit mode so the
    ''' user can change the defaults.
    ''' </summary>
    Private Sub cmdAddOp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddOp.Click
        ' A fresh dialog is created on every click and kept in EditorGlobals; the method waits
        ' here until it closes.
        EditorGlobals.frmAddOpsForm = New frmAddOps
        EditorGlobals.frmAddOpsForm.ShowDialog()
        ' If the dialog leaves bAddedOps False, no row is added and nothing changes.
        If Not bAddedOps Then Return
        Try
            Dim counter As Integer
            ' AddNew makes the new row current, which is why bsOps.Current is read next.
            ' Mono's AddNew leaves the position where it was, so it is moved to the new row here.
            bsOps.Position = bsOps.IndexOf(bsOps.AddNew())
            ' Under Option Strict Off the Object from Current is cast to DataRowView at run time,
            ' so a non-DataRowView item would fail here and land in the Catch.
            Dim drv As DataRowView = bsOps.Current

            ' The first column (OID) is set by position rather than by name. 4 only holds its place
            ' until Save reads back the key the database gives the row.
            drv.Item(0) = 4
            drv.Item("SUBBASIN") = valSub
            drv.Item("HRU") = valHru
            drv.Item("LANDUSE") = strLu
            drv.Item("SOIL") = strSoil
            drv.Item("SLOPE_CD") = strSlope
            drv.Item("IYEAR") = valIYR
            ' Every new operation starts on 1 January of valIYR; the grid search below relies on
            ' that date.
            drv.Item("MONTH") = 1
            drv.Item("DAY") = 1
            drv.Item("MGT_OP") = valNewOp
            drv.Item("OP_DESC") = strNewOp


            ' Clears the parameter columns by ordinal, 11 through 51 (41 columns), so the table's
            ' column order must stay fixed. The Select below then overwrites only the chosen
            ' group. For example, valNewOp = 6 leaves these columns at 0 except FIRE_CN, which
            ' takes htDefault("FIRE_CN").
            For counter = 11 To 51
                drv.Item(counter) = 0
            Next
            ' A valNewOp outside 1 to 11 matches no case, and the row keeps only the zeros set
            ' above.
            Select Case valNewOp 'use the defaults they are selecting
                Case 1
                    drv.Item("TERR_P") = htDefault("TERR_P")
                    drv.Item("TERR_CN") = htDefault("TERR_CN")
                    drv.Item("TERR_SL") = htDefault("TERR_SL")
                Case 2 'drainage
                    drv.Item("DRAIN_D") = htDefault("DRAIN_D")
                    drv.Item("DRAIN_T") = htDefault("DRAIN_T")
                    drv.Item("DRAIN_G") = htDefault("DRAIN_G")
                    drv.Item("DRAIN_IDEP") = htDefault("DRAIN_IDEP")
                Case 3
                    drv.Item("CONT_CN") = htDefault("CONT_CN")
                    drv.Item("CONT_P") = htDefault("CONT_P")
                Case 4 'vfs
                    drv.Item("VFSI") = htDefault("VFSI")
                    drv.Item("VFSRATIO") = htDefault("VFSRATIO")
                    drv.Item("VFSCON") = htDefault("VFSCON")
                    drv.Item("VFSCH") = htDefault("VFSCH")
                Case 5 'strip cropping
                    drv.Item("STRIP_N") = htDefault("STRIP_N")
                    drv.Item("STRIP_CN") = htDefault("STRIP_CN")
                    drv.Item("STRIP_C") = htDefault("STRIP_C")
                    drv.Item("STRIP_P") = htDefault("STRIP_P")
                Case 6 'fire
                    drv.Item("FIRE_CN") = htDefault("FIRE_CN")
                Case 7
                    drv.Item("GWATI") = htDefault("GWATI")
                    drv.Item("GWATN") = htDefault("GWATN")
                    drv.Item("GWATL") = htDefault("GWATL")
                    drv.Item("GWATW") = htDefault("GWATW")
                    drv.Item("GWATD") = htDefault("GWATD")
                    drv.Item("GWATS") = htDefault("GWATS")
                    drv.Item("GWATSPCON") = htDefault("GWATSPCON")
                Case 8 'update
                    drv.Item("CROPNO_UPD") = htDefault("CROPNO_UPD")
                    drv.Item("HI_UPD") = htDefault("HI_UPD")
                    drv.Item("LAIMX_UPD") = htDefault("LAIMX_UPD")
                Case 9 'res
                    drv.Item("SO_RES_FLAG") = htDefault("SO_RES_FLAG")
                    drv.Item("SO_RES") = htDefault("SO_RES")
                Case 10 'bmps
                    drv.Item("RO_BMP_FLAG") = htDefault("RO_BMP_FLAG")
                    drv.Item("RO_BMP_SED") = htDefault("RO_BMP_SED")
                    drv.Item("RO_BMP_PP") = htDefault("RO_BMP_PP")
                    drv.Item("RO_BMP_SP") = htDefault("RO_BMP_SP")
                    drv.Item("RO_BMP_PN") = htDefault("RO_BMP_PN")
                    drv.Item("RO_BMP_SN") = htDefault("RO_BMP_SN")
                ' The salt operation copies forty defaults, ten per flow-path suffix, mirroring
                ' the four box groups in SetOpEditMode.
                Case 11 'salt
                    drv.Item("SALT1_SURQ") = htDefault("SALT1_SURQ")
                    drv.Item("SALT2_SURQ") = htDefault("SALT2_SURQ")
                    drv.Item("SALT3_SURQ") = htDefault("SALT3_SURQ")
                    drv.Item("SALT4_SURQ") = htDefault("SALT4_SURQ")
                    drv.Item("SALT5_SURQ") = htDefault("SALT5_SURQ")
                    drv.Item("SALT6_SURQ") = htDefault("SALT6_SURQ")
                    drv.Item("SALT7_SURQ") = htDefault("SALT7_SURQ")
                    drv.Item("SALT8_SURQ") = htDefault("SALT8_SURQ")
                    drv.Item("SALT9_SURQ") = htDefault("SALT9_SURQ")
                    drv.Item("SALT10_SURQ") = htDefault("SALT10_SURQ")


                    drv.Item("SALT1_LATQ") = htDefault("SALT1_LATQ")
                    drv.Item("SALT2_LATQ") = htDefault("SALT2_LATQ")
                    drv.Item("SALT3_LATQ") = htDefault("SALT3_LATQ")
                    drv.Item("SALT4_LATQ") = htDefault("SALT4_LATQ")
                    drv.Item("SALT5_LATQ") = htDefault("SALT5_LATQ")
                    drv.Item("SALT6_LATQ") = htDefault("SALT6_LATQ")
                    drv.Item("SALT7_LATQ") = htDefault("SALT7_LATQ")
                    drv.Item("SALT8_LATQ") = htDefault("SALT8_LATQ")
                    drv.Item("SALT9_LATQ") = htDefault("SALT9_LATQ")
                    drv.Item("SALT10_LATQ") = htDefault("SALT10_LATQ")


                    drv.Item("SALT1_GWQ") = htDefault("SALT1_GWQ")
                    drv.Item("SALT2_GWQ") = htDefault("SALT2_GWQ")
                    drv.Item("SALT3_GWQ") = htDefault("SALT3_GWQ")
                    drv.Item("SALT4_GWQ") = htDefault("SALT4_GWQ")
                    drv.Item("SALT5_GWQ") = htDefault("SALT5_GWQ")
                    drv.Item("SALT6_GWQ") = htDefault("SALT6_GWQ")
                    drv.Item("SALT7_GWQ") = htDefault("SALT7_GWQ")
                    drv.Item("SALT8_GWQ") = htDefault("SALT8_GWQ")
                    drv.Item("SALT9_GWQ") = htDefault("SALT9_GWQ")
                    drv.Item("SALT10_GWQ") = htDefault("SALT10_GWQ")


                    drv.Item("SALT1_TILEQ") = htDefault("SALT1_TILEQ")
                    drv.Item("SALT2_TILEQ") = htDefault("SALT2_TILEQ")
                    drv.Item("SALT3_TILEQ") = htDefault("SALT3_TILEQ")
                    drv.Item("SALT4_TILEQ") = htDefault("SALT4_TILEQ")
                    drv.Item("SALT5_TILEQ") = htDefault("SALT5_TILEQ")
                    drv.Item("SALT6_TILEQ") = htDefault("SALT6_TILEQ")
                    drv.Item("SALT7_TILEQ") = htDefault("SALT7_TILEQ")
                    drv.Item("SALT8_TILEQ") = htDefault("SALT8_TILEQ")
                    drv.Item("SALT9_TILEQ") = htDefault("SALT9_TILEQ")
                    drv.Item("SALT10_TILEQ") = htDefault("SALT10_TILEQ")


            End Select
            ' ResetCurrentItem pushes the filled values to the bound boxes, then EndEdit commits
            ' the pending AddNew row into the list.
            bsOps.ResetCurrentItem()
            bsOps.EndEdit()
            ' Row edit mode disables the grid and the add/edit/delete buttons until OK or Cancel.
            Me.SetOpEditMode(True)
            bolCanViewOps = True
            Me.UpdateOpTabs()
            ' Looks for the row with year valIYR, 1 January and operation valNewOp. Each match is
            ' selected, and the current cell ends on the last one. Setting CurrentCell raises
            ' CurrentCellChanged, which calls UpdateOpTabs again unless bolSavingOps is set.
            For Each row As DataGridViewRow In dgOps.Rows
                ' These comparisons are late-bound Object comparisons under Option Strict Off, and
                ' And evaluates all four even after one fails.
                If row.Cells("IYEAR").Value = valIYR And row.Cells("MONTH").Value = 1 And row.Cells("DAY").Value = 1 And row.Cells("MGT_OP").Value = valNewOp Then
                    row.Selected = True
                    dgOps.CurrentCell = row.Cells("IYEAR")
                End If
            Next
            ' Clearing valNewOp keeps a later call from reusing this operation type.
            valNewOp = 0
        Catch ex As Exception
            ' Any failure while adding is reported in a message box; a row already added by AddNew
            ' is not removed here.
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

End Class
