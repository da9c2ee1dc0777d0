' Edits the scheduled operation records of one hydrologic response unit, which is picked by
' subbasin, land use, soil and slope on the subbasin edit form. Load reads the parameter ranges,
' this unit's HRU number and the start year, then pulls the whole ops table into dsSwat. It binds
' the grid and every text box to one BindingSource, bsOps, filtered to this unit. Single
' operations are changed through a BeginEdit, EndEdit or CancelEdit cycle on the current row. Save
' can copy this unit's operations onto other units, replacing their rows, and then writes
' everything back through adpSwat and reloads. dsSwat, bsOps and adpSwat are created in Load, so
' every button handler depends on Load having finished.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class frmOpsEdit
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Setup runs in a fixed order: check the table, read the ranges, look up the HRU and the start
   ''' year, load the data, build the commands, then bind the controls. Each later step uses state
   ''' that an earlier step has set.
   ''' </summary>
   Private Sub frmOpsEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      'add handlers for ContextMenus
      AddHandler Me.ContextMenu1.Items(0).Click, AddressOf m_HelpItem_Click

      Dim i As Integer

      Try

         ' With no ops table none of the later queries can run, so the form closes at once and
         ' loads nothing.
         If mSwatFunctions.AccessTableExists2(EditorGlobals.cnSwatInput, "ops") = False Then
            MsgBox("The 'ops' table has not been created yet. Please run 'Write Operations Data' from the 'Write Input Tables' menu.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")
            Me.Close()
            Exit Sub
         End If

         ' These four values come from the other form's combo boxes. They drive the title, the HRU
         ' lookup and every row filter below.
         valSub = EditorGlobals.frmEditSubInputForm.cboSub.Text
         strLu = EditorGlobals.frmEditSubInputForm.cboLu.Text
         strSoil = EditorGlobals.frmEditSubInputForm.cboSoil.Text
         strSlope = EditorGlobals.frmEditSubInputForm.cboSlope.Text

         Me.Text = "Edit Operations Parameters: Subbasin " & valSub & ", Land Use " & strLu & ", Soil " & strSoil & ", Slope " & strSlope

         Dim strSql As String


         ' The parameter database is opened on a separate connection stored in EditorGlobals. Here
         ' it is used only to read the opsrng range table.
         EditorGlobals.cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
         EditorGlobals.cnSwatParam.Open()

         cmdSwatGDB = New OleDbCommand("SELECT * FROM opsrng ;", EditorGlobals.cnSwatParam)
         cmdSwatGDB.CommandTimeout = 30
         adpSwatGDB = New OleDbDataAdapter()
         adpSwatGDB.SelectCommand = cmdSwatGDB

         tbRange = New DataTable()
         adpSwatGDB.Fill(tbRange)

         'load into range hash tables
         Dim strColName As String
         For i = 0 To tbRange.Rows.Count - 1
            ' Square brackets are stripped from CRNAME, so "[TERR_P]" becomes "TERR_P". The keys
            ' then match the plain column names that the controls are bound to.
            strColName = Replace(Replace(tbRange.Rows(i).Item("CRNAME"), "[", ""), "]", "")
            ' Each range row fills the four tables under the same column-name key: the maximum,
            ' minimum, description and default value.
            htMax.Add(strColName, tbRange.Rows(i).Item("MAX_"))
            htMin.Add(strColName, tbRange.Rows(i).Item("MIN_"))
            htDescription.Add(strColName, tbRange.Rows(i).Item("DEF"))
            htDefault.Add(strColName, tbRange.Rows(i).Item("DEFAULT"))
         Next

         'Connect To SWAT table to get current subbasin, landuse, Soil, slope, hru
         strSql = "Select HRU from HRU WHERE SUBBASIN = ? AND LANDUSE = ? AND SOIL = ? AND SLOPE_CD = ?;"
         ' OLE DB matches "?" placeholders by position, not by name. The four AddWithValue calls
         ' must therefore stay in the same order as the WHERE clause.
         cmdSwat = New OleDbCommand(strSql, EditorGlobals.cnSwatInput)
         cmdSwat.Parameters.AddWithValue("@SUBBASIN", valSub)
         cmdSwat.Parameters.AddWithValue("@LANDUSE", strLu)
         cmdSwat.Parameters.AddWithValue("@SOIL", strSoil)
         cmdSwat.Parameters.AddWithValue("@SLOPE_CD", strSlope)

         Dim rsData As OleDbDataReader

         rsData = cmdSwat.ExecuteReader
         Try
            ' The return value of Read is not checked. If no HRU matches, reading the HRU item
            ' raises an error, and the outer Catch reports it.
            rsData.Read()
            valHru = rsData.Item("HRU")
         Finally
            rsData.Close()
         End Try

         ' Only the first CIO row is read. Its IYR becomes valIYR.
         strSql = "Select IYR from CIO;"
         cmdSwat = New OleDbCommand(strSql, EditorGlobals.cnSwatInput)
         rsData = cmdSwat.ExecuteReader
         rsData.Read()
         valIYR = rsData.Item("IYR")
         rsData.Close()

         'Load complete components table into memory

         cmdSwat = New OleDbCommand("Select SUBBASIN, HRU, LANDUSE, SOIL, SLOPE_CD from HRU;", EditorGlobals.cnSwatInput)
         adpSwat = New OleDbDataAdapter()
         adpSwat.SelectCommand = cmdSwat

         tbHru = New DataTable()
         adpSwat.Fill(tbHru)

        'load table into dataset
         cmdSwat = New OleDbCommand("Select * FROM ops;", EditorGlobals.cnSwatInput)
         adpSwat = New OleDbDataAdapter

         ' OverwriteChanges makes a refill replace both the current and the original values of a
         ' row. Refilled rows therefore start out unchanged rather than modified.
         adpSwat.FillLoadOption = LoadOption.OverwriteChanges
         adpSwat.SelectCommand = cmdSwat

        dsSwat = New DataSet
         ' The whole ops table is loaded, not just this unit. This lets cmdSave delete and add
         ' rows for other units in the same DataSet.
         adpSwat.Fill(dsSwat, "tblOps")

         ' cmdSave later calls adpSwat.Update, which needs insert, delete and update commands for
         ' the Added, Deleted and Modified rows. They are built here, after the adapter for ops
         ' exists.
         CreateInsertCommand()
         CreateDeleteCommand()
         CreateUpdateCommand()

         bsOps = New BindingSource(dsSwat, "tblOps")
         ' Subbasin is numeric and left unquoted, while the text keys are quoted. With subbasin 3
         ' the filter reads SUBBASIN = 3 AND LANDUSE = '...' and so on.
         bsOps.Filter = "SUBBASIN = " & valSub & " AND LANDUSE = '" & strLu & "' AND SOIL = '" & strSoil & "' AND SLOPE_CD = '" & strSlope & "'"

         bsOps.Sort = "IYEAR ASC, MONTH ASC, DAY ASC"
         ' The grid and all the text boxes below share bsOps. Moving the selection in the grid
         ' moves every box to the same row.
         dgOps.DataSource = bsOps

         'add yr
         Me.txtIYEAR.DataBindings.Add("Text", bsOps, "IYEAR")

         Me.txtMONTH.DataBindings.Add("Text", bsOps, "MONTH")
         Me.txtDAY.DataBindings.Add("Text", bsOps, "DAY")

         Me.txtTERR_P.DataBindings.Add("Text", bsOps, "TERR_P")
         Me.txtTERR_CN.DataBindings.Add("Text", bsOps, "TERR_CN")
         Me.txtTERR_SL.DataBindings.Add("Text", bsOps, "TERR_SL")
         Me.txtDRAIN_D.DataBindings.Add("Text", bsOps, "DRAIN_D")
         Me.txtDRAIN_T.DataBindings.Add("Text", bsOps, "DRAIN_T")
         Me.txtDRAIN_G.DataBindings.Add("Text", bsOps, "DRAIN_G")
         Me.txtDRAIN_IDEP.DataBindings.Add("Text", bsOps, "DRAIN_IDEP")

         Me.txtCONT_CN.DataBindings.Add("Text", bsOps, "CONT_CN")
         Me.txtCONT_P.DataBindings.Add("Text", bsOps, "CONT_P")

         Me.txtVFSI.DataBindings.Add("Text", bsOps, "VFSI")
         Me.txtVFSRATIO.DataBindings.Add("Text", bsOps, "VFSRATIO")
         Me.txtVFSCON.DataBindings.Add("Text", bsOps, "VFSCON")
         Me.txtVFSCH.DataBindings.Add("Text", bsOps, "VFSCH")

         Me.txtStrip_N.DataBindings.Add("Text", bsOps, "STRIP_N")
         Me.txtSTRIP_CN.DataBindings.Add("Text", bsOps, "STRIP_CN")
         Me.txtSTRIP_C.DataBindings.Add("Text", bsOps, "STRIP_C")
         Me.txtSTRIP_P.DataBindings.Add("Text", bsOps, "STRIP_P")

            Me.txtFIRE_CN.DataBindings.Add("Text", bsOps, "FIRE_CN")

            Me.txtGWATI.DataBindings.Add("Text", bsOps, "GWATI")
            Me.txtGWATN.DataBindings.Add("Text", bsOps, "GWATN")
            Me.txtGWATL.DataBindings.Add("Text", bsOps, "GWATL")
            Me.txtGWATW.DataBindings.Add("Text", bsOps, "GWATW")
            Me.txtGWATD.DataBindings.Add("Text", bsOps, "GWATD")
            Me.txtGWATS.DataBindings.Add("Text", bsOps, "GWATS")
            Me.txtGWATSPCON.DataBindings.Add("Text", bsOps, "GWATSPCON")

            Me.txtCROPNO_UPD.DataBindings.Add("Text", bsOps, "CROPNO_UPD")
            Me.txtHI_UPD.DataBindings.Add("Text", bsOps, "HI_UPD")
            Me.txtLAIMX_UPD.DataBindings.Add("Text", bsOps, "LAIMX_UPD")

            Me.txtSO_RES_FLAG.DataBindings.Add("Text", bsOps, "SO_RES_FLAG")
            Me.txtSO_RES.DataBindings.Add("Text", bsOps, "SO_RES")

            Me.txtRO_BMP_FLAG.DataBindings.Add("Text", bsOps, "RO_BMP_FLAG")
            Me.txtRO_BMP_SED.DataBindings.Add("Text", bsOps, "RO_BMP_SED")
            Me.txtRO_BMP_PP.DataBindings.Add("Text", bsOps, "RO_BMP_PP")
            Me.txtRO_BMP_SP.DataBindings.Add("Text", bsOps, "RO_BMP_SP")
            Me.txtRO_BMP_PN.DataBindings.Add("Text", bsOps, "RO_BMP_PN")
            Me.txtRO_BMP_SN.DataBindings.Add("Text", bsOps, "RO_BMP_SN")

            'new salt fields
            Me.txtSALT1_SURQ.DataBindings.Add("Text", bsOps, "SALT1_SURQ")
            Me.txtSALT2_SURQ.DataBindings.Add("Text", bsOps, "SALT2_SURQ")
            Me.txtSALT3_SURQ.DataBindings.Add("Text", bsOps, "SALT3_SURQ")
            Me.txtSALT4_SURQ.DataBindings.Add("Text", bsOps, "SALT4_SURQ")
            Me.txtSALT5_SURQ.DataBindings.Add("Text", bsOps, "SALT5_SURQ")
            Me.txtSALT6_SURQ.DataBindings.Add("Text", bsOps, "SALT6_SURQ")
            Me.txtSALT7_SURQ.DataBindings.Add("Text", bsOps, "SALT7_SURQ")
            Me.txtSALT8_SURQ.DataBindings.Add("Text", bsOps, "SALT8_SURQ")
            Me.txtSALT9_SURQ.DataBindings.Add("Text", bsOps, "SALT9_SURQ")
            Me.txtSALT10_SURQ.DataBindings.Add("Text", bsOps, "SALT10_SURQ")
            Me.txtSALT1_LATQ.DataBindings.Add("Text", bsOps, "SALT1_LATQ")
            Me.txtSALT2_LATQ.DataBindings.Add("Text", bsOps, "SALT2_LATQ")
            Me.txtSALT3_LATQ.DataBindings.Add("Text", bsOps, "SALT3_LATQ")
            Me.txtSALT4_LATQ.DataBindings.Add("Text", bsOps, "SALT4_LATQ")
            Me.txtSALT5_LATQ.DataBindings.Add("Text", bsOps, "SALT5_LATQ")
            Me.txtSALT6_LATQ.DataBindings.Add("Text", bsOps, "SALT6_LATQ")
            Me.txtSALT7_LATQ.DataBindings.Add("Text", bsOps, "SALT7_LATQ")
            Me.txtSALT8_LATQ.DataBindings.Add("Text", bsOps, "SALT8_LATQ")
            Me.txtSALT9_LATQ.DataBindings.Add("Text", bsOps, "SALT9_LATQ")
            Me.txtSALT10_LATQ.DataBindings.Add("Text", bsOps, "SALT10_LATQ")
            Me.txtSALT1_GWQ.DataBindings.Add("Text", bsOps, "SALT1_GWQ")
            Me.txtSALT2_GWQ.DataBindings.Add("Text", bsOps, "SALT2_GWQ")
            Me.txtSALT3_GWQ.DataBindings.Add("Text", bsOps, "SALT3_GWQ")
            Me.txtSALT4_GWQ.DataBindings.Add("Text", bsOps, "SALT4_GWQ")
            Me.txtSALT5_GWQ.DataBindings.Add("Text", bsOps, "SALT5_GWQ")
            Me.txtSALT6_GWQ.DataBindings.Add("Text", bsOps, "SALT6_GWQ")
            Me.txtSALT7_GWQ.DataBindings.Add("Text", bsOps, "SALT7_GWQ")
            Me.txtSALT8_GWQ.DataBindings.Add("Text", bsOps, "SALT8_GWQ")
            Me.txtSALT9_GWQ.DataBindings.Add("Text", bsOps, "SALT9_GWQ")
            Me.txtSALT10_GWQ.DataBindings.Add("Text", bsOps, "SALT10_GWQ")
            Me.txtSALT1_TILEQ.DataBindings.Add("Text", bsOps, "SALT1_TILEQ")
            Me.txtSALT2_TILEQ.DataBindings.Add("Text", bsOps, "SALT2_TILEQ")
            Me.txtSALT3_TILEQ.DataBindings.Add("Text", bsOps, "SALT3_TILEQ")
            Me.txtSALT4_TILEQ.DataBindings.Add("Text", bsOps, "SALT4_TILEQ")
            Me.txtSALT5_TILEQ.DataBindings.Add("Text", bsOps, "SALT5_TILEQ")
            Me.txtSALT6_TILEQ.DataBindings.Add("Text", bsOps, "SALT6_TILEQ")
            Me.txtSALT7_TILEQ.DataBindings.Add("Text", bsOps, "SALT7_TILEQ")
            Me.txtSALT8_TILEQ.DataBindings.Add("Text", bsOps, "SALT8_TILEQ")
            Me.txtSALT9_TILEQ.DataBindings.Add("Text", bsOps, "SALT9_TILEQ")
            Me.txtSALT10_TILEQ.DataBindings.Add("Text", bsOps, "SALT10_TILEQ")

            'hide all and fields needed
            Me.dgOps.Columns("OID").Visible = False

            Me.dgOps.Columns("SUBBASIN").Visible = False
            Me.dgOps.Columns("HRU").Visible = False
            Me.dgOps.Columns("LANDUSE").Visible = False
            Me.dgOps.Columns("SOIL").Visible = False
            Me.dgOps.Columns("SLOPE_CD").Visible = False

            Me.dgOps.Columns("IYEAR").Visible = True
            Me.dgOps.Columns("IYEAR").HeaderText = "Year"
            Me.dgOps.Columns("IYEAR").Width = 50

            Me.dgOps.Columns("MONTH").Visible = True
            Me.dgOps.Columns("MONTH").HeaderText = "Month"
            Me.dgOps.Columns("MONTH").Width = 50

            Me.dgOps.Columns("DAY").Visible = True
            Me.dgOps.Columns("DAY").HeaderText = "Day"
            Me.dgOps.Columns("DAY").Width = 50

            Me.dgOps.Columns("MGT_OP").Visible = True
            Me.dgOps.Columns("MGT_OP").HeaderText = "MGT_OP"
            Me.dgOps.Columns("MGT_OP").Width = 50

            Me.dgOps.Columns("OP_DESC").Visible = True
            Me.dgOps.Columns("OP_DESC").HeaderText = "Description"
            Me.dgOps.Columns("OP_DESC").Width = 150

            ' The parameter columns are edited through the bound text boxes, so the grid shows
            ' only the date, the operation code and its description.
            Me.dgOps.Columns("TERR_P").Visible = False
            Me.dgOps.Columns("TERR_CN").Visible = False
            Me.dgOps.Columns("TERR_SL").Visible = False

            Me.dgOps.Columns("DRAIN_D").Visible = False
            Me.dgOps.Columns("DRAIN_T").Visible = False
            Me.dgOps.Columns("DRAIN_G").Visible = False
            Me.dgOps.Columns("DRAIN_IDEP").Visible = False

            Me.dgOps.Columns("CONT_CN").Visible = False
            Me.dgOps.Columns("CONT_P").Visible = False

            Me.dgOps.Columns("VFSI").Visible = False
            Me.dgOps.Columns("VFSRATIO").Visible = False
            Me.dgOps.Columns("VFSCON").Visible = False
            Me.dgOps.Columns("VFSCH").Visible = False

            Me.dgOps.Columns("STRIP_N").Visible = False
            Me.dgOps.Columns("STRIP_CN").Visible = False
            Me.dgOps.Columns("STRIP_C").Visible = False
            Me.dgOps.Columns("STRIP_P").Visible = False

            Me.dgOps.Columns("FIRE_CN").Visible = False

            Me.dgOps.Columns("GWATI").Visible = False
            Me.dgOps.Columns("GWATN").Visible = False
            Me.dgOps.Columns("GWATL").Visible = False
            Me.dgOps.Columns("GWATW").Visible = False
            Me.dgOps.Columns("GWATD").Visible = False
            Me.dgOps.Columns("GWATS").Visible = False
            Me.dgOps.Columns("GWATSPCON").Visible = False

            Me.dgOps.Columns("CROPNO_UPD").Visible = False
            Me.dgOps.Columns("HI_UPD").Visible = False
            Me.dgOps.Columns("LAIMX_UPD").Visible = False

            Me.dgOps.Columns("SO_RES_FLAG").Visible = False
            Me.dgOps.Columns("SO_RES").Visible = False

            Me.dgOps.Columns("RO_BMP_FLAG").Visible = False
            Me.dgOps.Columns("RO_BMP_SED").Visible = False
            Me.dgOps.Columns("RO_BMP_PP").Visible = False
            Me.dgOps.Columns("RO_BMP_SP").Visible = False
            Me.dgOps.Columns("RO_BMP_PN").Visible = False
            Me.dgOps.Columns("RO_BMP_SN").Visible = False

            Me.dgOps.Columns("SALT1_SURQ").Visible = False
            Me.dgOps.Columns("SALT2_SURQ").Visible = False
            Me.dgOps.Columns("SALT3_SURQ").Visible = False
            Me.dgOps.Columns("SALT4_SURQ").Visible = False
            Me.dgOps.Columns("SALT5_SURQ").Visible = False
            Me.dgOps.Columns("SALT6_SURQ").Visible = False
            Me.dgOps.Columns("SALT7_SURQ").Visible = False
            Me.dgOps.Columns("SALT8_SURQ").Visible = False
            Me.dgOps.Columns("SALT9_SURQ").Visible = False
            Me.dgOps.Columns("SALT10_SURQ").Visible = False
            Me.dgOps.Columns("SALT1_LATQ").Visible = False
            Me.dgOps.Columns("SALT2_LATQ").Visible = False
            Me.dgOps.Columns("SALT3_LATQ").Visible = False
            Me.dgOps.Columns("SALT4_LATQ").Visible = False
            Me.dgOps.Columns("SALT5_LATQ").Visible = False
            Me.dgOps.Columns("SALT6_LATQ").Visible = False
            Me.dgOps.Columns("SALT7_LATQ").Visible = False
            Me.dgOps.Columns("SALT8_LATQ").Visible = False
            Me.dgOps.Columns("SALT9_LATQ").Visible = False
            Me.dgOps.Columns("SALT10_LATQ").Visible = False
            Me.dgOps.Columns("SALT1_GWQ").Visible = False
            Me.dgOps.Columns("SALT2_GWQ").Visible = False
            Me.dgOps.Columns("SALT3_GWQ").Visible = False
            Me.dgOps.Columns("SALT4_GWQ").Visible = False
            Me.dgOps.Columns("SALT5_GWQ").Visible = False
            Me.dgOps.Columns("SALT6_GWQ").Visible = False
            Me.dgOps.Columns("SALT7_GWQ").Visible = False
            Me.dgOps.Columns("SALT8_GWQ").Visible = False
            Me.dgOps.Columns("SALT9_GWQ").Visible = False
            Me.dgOps.Columns("SALT10_GWQ").Visible = False
            Me.dgOps.Columns("SALT1_TILEQ").Visible = False
            Me.dgOps.Columns("SALT2_TILEQ").Visible = False
            Me.dgOps.Columns("SALT3_TILEQ").Visible = False
            Me.dgOps.Columns("SALT4_TILEQ").Visible = False
            Me.dgOps.Columns("SALT5_TILEQ").Visible = False
            Me.dgOps.Columns("SALT6_TILEQ").Visible = False
            Me.dgOps.Columns("SALT7_TILEQ").Visible = False
            Me.dgOps.Columns("SALT8_TILEQ").Visible = False
            Me.dgOps.Columns("SALT9_TILEQ").Visible = False
            Me.dgOps.Columns("SALT10_TILEQ").Visible = False

            ' bolCanViewOps is set only when this unit has at least one operation.
            If bsOps.Count >= 1 Then
                bolCanViewOps = True
            End If

            ' bolUpdatingTabs stays True only while the pages are being removed.
            bolUpdatingTabs = True
            ' The upper bound is read once at the start. Removing index 0 that many times
            ' therefore clears every tab page, however the indexes shift.
            For i = 0 To tbOp.TabPages.Count - 1
                tbOp.TabPages.RemoveAt(0)
            Next
            bolUpdatingTabs = False

      Catch ex As Exception
         MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "ArcSWAT")
      End Try

    End Sub

  Private Sub cmdEditOp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditOp.Click

    ' Edit mode and the tabs are set up before BeginEdit is called on the row that is current.
    Call SetOpEditMode(True)
    Call UpdateOpTabs()
    ' Mono's bindings write into the row without beginning an edit, so one is begun here for
    ' cmdOpCancel to undo.
    CType(bsOps.Current, DataRowView).BeginEdit()

  End Sub

  Private Sub cmdOpOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpOK.Click

    ' EndEdit commits the pending edit on the current row, ending the edit begun in cmdEditOp.
    bsOps.EndEdit()
    ' The sort is set again so that a row whose year, month or day was changed moves to its place
    ' in date order.
    bsOps.Sort = "IYEAR, MONTH, DAY"
    Call SetOpEditMode(False)

  End Sub

  Private Sub cmdOpCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpCancel.Click

    ' CancelEdit returns the row to its values from BeginEdit.
    bsOps.CancelEdit()
    ' ResetBindings(False) refreshes the values shown in the bound boxes without rebuilding their
    ' schema, so the restored values appear.
    bsOps.ResetBindings(False)
    ' The date sort is applied again, as in cmdOpOK.
    bsOps.Sort = "IYEAR, MONTH, DAY"

    Call SetOpEditMode(False)


  End Sub
  ''' <summary>
  ''' Every unsaved change to the ops table is discarded by clearing dsSwat and refilling it from
  ''' the database through the same adapter.
  ''' </summary>
  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        bsOps.CancelEdit()
        ' bolCanViewOps is False only while the table is emptied and refilled, and True again
        ' afterward.
        bolCanViewOps = False
        dsSwat.Clear()

        adpSwat.Fill(dsSwat, "tblOps")
        ' The bound boxes and the grid are told to read the refilled rows.
        bsOps.ResetBindings(False)
        bolCanViewOps = True
        ' The first row is current again; the tabs did not follow it while the table was refilled.
        UpdateOpTabs()

        ' SetEditMode(False) runs only after the data has been reloaded.
        Call SetEditMode(False)

    End Sub

  Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        ' SetEditMode(True) is the only step here.
        Call SetEditMode(True)

    End Sub

  Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

    ' The form closes through the global reference in EditorGlobals.
    EditorGlobals.frmOpsEditForm.Close()

  End Sub

  Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim rowSelSubs As DataRow()
        Dim rowCurrent As DataRow()

        Dim intLoop1 As Integer
        Dim intLoop2 As Integer
        Dim intLoop3 As Integer
        Dim intNumOps As Integer
        Dim strFilter As String
        Dim drvNewRow As DataRowView

        'make sure at least 1 subbasin is selected when entering multiple land uses, soils or slopes
      If chkSelHrus.CheckState = CheckState.Checked Then
         ' In the selected-HRU mode, each of the four lists needs at least one selection.
         ' Otherwise the filter built below would be missing a clause.
         If (lstSubbasins.SelectedItems.Count = 0 Or lstSoils.SelectedItems.Count = 0 Or lstSlope.SelectedItems.Count = 0 Or lstLandUse.SelectedItems.Count = 0) Then
            MsgBox("You must select at least 1 subbasin, land use, soil, and slope to save parameter edits.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")
            Exit Sub
         End If
      End If

        'tell form we are saving ops
        bolSavingOps = True

      Try

         'update all hrus in subb.ops
         If chkAllHrus.CheckState = CheckState.Checked Or chkSelHrus.CheckState = CheckState.Checked Then

            ' The filter still limits bsOps to this unit here, so intNumOps is the number of its
            ' operations. Each of them becomes a template.
            intNumOps = bsOps.Count
            ' In all-HRUs mode the filter is every row not belonging to this unit. Each other unit
            ' in the ops table loses its operations, and tbHru supplies every other unit as a
            ' target.
            If chkAllHrus.CheckState = CheckState.Checked Then
               'destroy existing rows in hru.ops
               strFilter = "NOT (SUBBASIN = " & valSub & " AND LANDUSE = '" & strLu & "' AND SOIL = '" & strSoil & "' AND SLOPE_CD = '" & strSlope & "')"
            Else
               'need to create filter for selected lus, soils and slopes
               strFilter = Replace(EditorGlobals.strSQLSubWhere & " AND " & EditorGlobals.strSQLLuWhere & " AND " & EditorGlobals.strSQLSoilWhere & " AND " & EditorGlobals.strSQLSlopeWhere, "WHERE ", "")
               ' "WHERE " is removed from each global clause before they are joined with AND. For
               ' example, "WHERE SUBBASIN = 1" and "WHERE SOIL = 'A'" become "(SUBBASIN = 1 AND
               ' SOIL = 'A') AND NOT (SUBBASIN = 3 AND HRU = 7)", which leaves the current unit
               ' out.
               strFilter = "(" & strFilter & ") AND NOT (SUBBASIN = " & valSub & " AND HRU = " & valHru & ")"
            End If
            ' The unit filter is removed first so that the new filter applies to the whole table.
            bsOps.RemoveFilter()
            bsOps.Filter = strFilter
            ' Count is read once, and the row at index 0 is removed each pass, which empties the
            ' view. Rows loaded from the database stay in the table marked Deleted, so Update
            ' issues DELETEs for them.
            For intLoop3 = 0 To bsOps.Count - 1
                bsOps.RemoveAt(0)
            Next

            'create template rows for all appropriate current hydrologic response units in swat table
            rowSelSubs = dsSwat.Tables("tblOps").Select("SUBBASIN = " & valSub & " AND LANDUSE = '" & strLu & "' AND SOIL = '" & strSoil & "' AND SLOPE_CD = '" & strSlope & "'")
            'find rows with current hru or all hrus for subbasin in swat table and insert empty row in view
            rowCurrent = tbHru.Select(strFilter)

            ' rowSelSubs holds this unit's operations in table order. rowCurrent holds the target
            ' units from tbHru under the same filter. With 3 templates and 4 targets the loops add
            ' 12 rows.
            For intLoop1 = 0 To rowCurrent.Length - 1
               ' Each new row takes another unit's keys, so it leaves this filtered view once
               ' committed. Applying the unit filter again keeps the view on the templates and new
               ' rows added in a visible place.
               bsOps.Filter = "SUBBASIN = " & valSub & " AND LANDUSE = '" & strLu & "' AND SOIL = '" & strSoil & "' AND SLOPE_CD = '" & strSlope & "'"
                bsOps.Sort = "IYEAR ASC, MONTH ASC, DAY ASC"
                ' One new row is added per template operation, for the current target unit.
                For intLoop2 = 0 To intNumOps - 1
                    ' Mono's AddNew leaves the position where it was, so it is moved to the new row here.
                    bsOps.Position = bsOps.IndexOf(bsOps.AddNew())
                    'get current row in view, i.e. newly added row
                    drvNewRow = bsOps.Current
                    'set subbasin, hru, lu, soil and slope to vals in tblHru in swat table
                    drvNewRow.Item("SUBBASIN") = rowCurrent(intLoop1).Item("SUBBASIN")
                    ' The key columns come from the tbHru row, so the copy belongs to the target
                    ' unit rather than to this one.
                    drvNewRow.Item("HRU") = rowCurrent(intLoop1).Item("HRU")
                    drvNewRow.Item("LANDUSE") = rowCurrent(intLoop1).Item("LANDUSE")
                    drvNewRow.Item("SOIL") = rowCurrent(intLoop1).Item("SOIL")
                    drvNewRow.Item("SLOPE_CD") = rowCurrent(intLoop1).Item("SLOPE_CD")
                    'iterate through array from swat table and set values starting with field 6 in new row in view --fld 0 is OID
                    For intLoop3 = 6 To 86
                        ' Columns are copied by position, 6 through 86, from template intLoop2.
                        ' This depends on the ops table having OID and the five key columns at
                        ' positions 0 to 5.
                        drvNewRow.Item(intLoop3) = rowSelSubs(intLoop2).Item(intLoop3)
                    Next
                    'need to commit edit to force creation of key and update row in view
                    bsOps.EndEdit()
                Next
            Next
        ElseIf chkCurrentHru.CheckState = CheckState.Checked Then
                ' In current-HRU mode no rows are added or deleted. Only the edits already made to
                ' this unit's rows are saved.
                strFilter = EditorGlobals.strSQLSubWhere & " AND " & EditorGlobals.strSQLLuWhere & " AND " & EditorGlobals.strSQLSoilWhere & " AND " & EditorGlobals.strSQLSlopeWhere
        End If

            'commit edits
            bsOps.EndEdit()

            ' The rows are in place, so the tabs follow the grid again.
            bolSavingOps = False
            ' One Update call sends every Deleted, Added and Modified row in tblOps to the
            ' database, using the commands built in Load.
            adpSwat.Update(dsSwat, "tblOps")
            ' New rows get their OID from the database, so the table is read again to hold those
            ' keys for the next update or delete.
            dsSwat.Clear()
            ' With OverwriteChanges set in Load, the refill reloads every row as unchanged.
            adpSwat.Fill(dsSwat, "tblOps")
            ' Edit mode is switched off only after the save and the reload have both succeeded.
            SetEditMode(False)

            MsgBox("Edits Saved!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")

        Catch ex As Exception
            ' An error in any step is only reported. The rows already changed in dsSwat are kept
            ' as they are.
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")
        End Try

    End Sub

End Class
