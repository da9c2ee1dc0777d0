' Loads the reservoir editing form for the subbasin in valCurrRes. It first reads parameter ranges
' from the resrng table into htMin and htMax, then reads that subbasin's row from the res table,
' adding a RESID_FIG column first if the table lacks one. The row's fields are copied into the
' form's text boxes and combo boxes by column position. Every field is also kept as text in
' ArrayParam so values can be compared before and after editing. Tooltips take their Min and Max
' text from the range lookups, and both database connections are left open in form fields.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Diagnostics.Process
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class frmResEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the range lookups must be filled before the tooltip section at the end,
    ''' and tbRes must hold its row before the controls and ArrayParam are filled from it.
    ''' </summary>
    Private Sub frmResEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'open the SWAT_Param.MDB database and fill dataset
        cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
        ' The connection is kept in cnSwatParam and is not closed in this method.
        cnSwatParam.Open()
        cmdSwatGDB = New OleDbCommand("SELECT * FROM resrng ;", cnSwatParam)
        cmdSwatGDB.CommandTimeout = 30
        adpSwatGDB = New OleDbDataAdapter()
        adpSwatGDB.SelectCommand = cmdSwatGDB
        tbRange = New DataTable
        adpSwatGDB.Fill(tbRange)

        ' Each resrng row keys its limits by CRNAME, so the tooltip code can look up a parameter
        ' name such as RES_K. An empty range table runs this loop zero times and leaves both
        ' lookups empty.
        For r As Integer = 0 To tbRange.Rows.Count - 1
            htMax.Add(tbRange.Rows(r).Item("CRNAME"), tbRange.Rows(r).Item("MAX_"))
            htMin.Add(tbRange.Rows(r).Item("CRNAME"), tbRange.Rows(r).Item("MIN_"))
        Next
        ' i is declared here and reused by the ArrayParam loop further down.
        Dim i As Integer = 0

        'Add the popup menu help item to display the pagetop in browser
        m_HelpItem.Text = "Help"
        ' The help item is added to ContextMenu1 and its click is routed to m_HelpItem_Click.
        ContextMenu1.MenuItems.Add(m_HelpItem)
        AddHandler m_HelpItem.Click, AddressOf m_HelpItem_Click

        'fill values for tabResParam of the form
        cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
        cnSwatInput.Open()
        ' OLE DB matches parameters by position, not by name, so the single ? is filled by the one
        ' value added next; the @SUBBASIN name is only a label.
        cmdResInput = New OleDbCommand("SELECT * FROM res WHERE SUBBASIN = ?;", cnSwatInput)
        cmdResInput.Parameters.AddWithValue("@SUBBASIN", valCurrRes)
        cmdResInput.CommandTimeout = 30
        adpResInput = New OleDbDataAdapter()
        adpResInput.SelectCommand = cmdResInput
        dsResInput = New DataSet()
        adpResInput.Fill(dsResInput, "tblRes")
        tbRes = dsResInput.Tables("tblRes")
        ' When the res table has no RESID_FIG column, the column is added in the database and
        ' UpdateResID runs after a one second pause. The query is then run again into a fresh
        ' table so the new column appears in tbRes. That refreshed tbRes is filled directly by the
        ' adapter and is not the tblRes table held in dsResInput.
        If tbRes.Columns.Contains("RESID_FIG") = False Then
            cmdResModify = New OleDbCommand("ALTER TABLE res ADD COLUMN RESID_FIG Long;", cnSwatInput)
            cmdResModify.CommandTimeout = 30
            cmdResModify.ExecuteNonQuery()
            Sleep(1000)
            UpdateResID()
            tbRes = New DataTable
            adpResInput.Fill(tbRes)
        End If
        Dim strRes As String
        ' Str puts a leading space before a non-negative number, so an ID of 7 shows as " 7" in
        ' the title. A null ID leaves the title ending with an empty ID.
        If tbRes.Rows(0)("RESID_FIG") IsNot DBNull.Value Then
            strRes = Str(tbRes.Rows(0)("RESID_FIG"))
        Else
            strRes = ""
        End If

        frmResEditForm.Text = "Edit Reservoir Parameters, Subbasin: " & valCurrRes & ", Resrvoir ID: " & strRes

        ' Every control below reads row 0 by column ordinal, so the query must return at least one
        ' row and the res table's column order must match these positions. Assigning a DBNull
        ' field to Text fails, so these columns are expected to hold values. The MORES value is
        ' used directly as the combo index.
        cboMORES.SelectedIndex = tbRes.Rows(0).Item(2)
        txtIYRES.Text = tbRes.Rows(0).Item(3)
        txtRES_ESA.Text = tbRes.Rows(0).Item(4)

        txtRES_EVOL.Text = tbRes.Rows(0).Item(5)
        txtRES_PSA.Text = tbRes.Rows(0).Item(6)
        txtRES_PVOL.Text = tbRes.Rows(0).Item(7)
        txtRES_VOL.Text = tbRes.Rows(0).Item(8)
        txtRES_SED.Text = tbRes.Rows(0).Item(9)
        txtRES_NSED.Text = tbRes.Rows(0).Item(10)
        txtRES_D50.Text = tbRes.Rows(0).Item(93)
        txtRES_K.Text = tbRes.Rows(0).Item(11)
        txtEVRSV.Text = tbRes.Rows(0).Item(95)

        cboIRESCO.SelectedIndex = tbRes.Rows(0).Item(12)
        txtRES_RR.Text = tbRes.Rows(0).Item(37)
        ' Month values are stored from 1 while combo indices start at 0, so a stored 4 selects
        ' index 3.
        cboIFLOD1R.SelectedIndex = tbRes.Rows(0).Item(39) - 1
        cboIFLOD2R.SelectedIndex = tbRes.Rows(0).Item(40) - 1
        txtNDTARGR.Text = tbRes.Rows(0).Item(41)
        ' Column 12 is the outflow option. For 1 the file name comes from column 38 and the label
        ' reads RESMONO; for 3 it comes from column 54 and the label reads RESDAYO. Any other
        ' value leaves txtRESDAYO, strFileName, strFolderName and strTableName as they were.
        If tbRes.Rows(0).Item(12) = 1 Then
            lblResOut.Text = "RESMONO Table"
            txtRESDAYO.Text = tbRes.Rows(0).Item(38)
            strFileName = txtRESDAYO.Text
            ' The folder keeps everything up to and including the last backslash, so a name like
            ' a\b\c.txt gives a\b\. With no backslash, InStrRev returns 0 and the folder is empty.
            strFolderName = Strings.Left(strFileName, InStrRev(strFileName, "\"))
            strTableName = FileName(strFileName, False)
        ElseIf tbRes.Rows(0).Item(12) = 3 Then
            lblResOut.Text = "RESDAYO Table"
            txtRESDAYO.Text = tbRes.Rows(0).Item(54)
            strFileName = txtRESDAYO.Text
            strFolderName = Strings.Left(strFileName, InStrRev(strFileName, "\"))
            strTableName = FileName(strFileName, False)
        End If
        txtWURTNF.Text = tbRes.Rows(0).Item(67)
        txtOFLOWMN_FPS.Text = tbRes.Rows(0).Item(96)
        txtSTARG_FPS.Text = tbRes.Rows(0).Item(97)

        ' The monthly boxes start on the first monthly parameter, and valMonthParam records that
        ' choice as 0 to match the combo index.
        cboMonthParam.SelectedIndex = 0
        valMonthParam = 0

        ' Columns 13 through 24 hold the January to December values for the parameter chosen
        ' above.
        txtJan.Text = tbRes.Rows(0).Item(13)
        txtFeb.Text = tbRes.Rows(0).Item(14)
        txtMar.Text = tbRes.Rows(0).Item(15)
        txtApr.Text = tbRes.Rows(0).Item(16)
        txtMay.Text = tbRes.Rows(0).Item(17)
        txtJun.Text = tbRes.Rows(0).Item(18)
        txtJul.Text = tbRes.Rows(0).Item(19)
        txtAug.Text = tbRes.Rows(0).Item(20)
        txtSep.Text = tbRes.Rows(0).Item(21)
        txtOct.Text = tbRes.Rows(0).Item(22)
        txtNov.Text = tbRes.Rows(0).Item(23)
        txtDec.Text = tbRes.Rows(0).Item(24)

        'Optinal Variables
        cboIRES1.SelectedIndex = tbRes.Rows(0).Item(68) - 1
        ' Like IRES1 just above, the stored month is reduced by one to get the combo index.
        cboIRES2.SelectedIndex = tbRes.Rows(0).Item(69) - 1
        txtPSETLR1.Text = tbRes.Rows(0).Item(70)
        txtPSETLR2.Text = tbRes.Rows(0).Item(71)
        txtNSETLR1.Text = tbRes.Rows(0).Item(72)
        txtNSETLR2.Text = tbRes.Rows(0).Item(73)
        txtCHLAR.Text = tbRes.Rows(0).Item(74)
        txtSECCIR.Text = tbRes.Rows(0).Item(75)
        txtRES_ORGP.Text = tbRes.Rows(0).Item(76)
        txtRES_SOLP.Text = tbRes.Rows(0).Item(77)
        txtRES_ORGN.Text = tbRes.Rows(0).Item(78)
        txtRES_NO3.Text = tbRes.Rows(0).Item(79)
        txtRES_NH3.Text = tbRes.Rows(0).Item(80)
        txtRES_NO2.Text = tbRes.Rows(0).Item(81)

        ' Columns 82 to 92 hold the lake pesticide settings, in the same order as these boxes.
        txtLKPST_CONC.Text = tbRes.Rows(0).Item(82)
        txtLKPST_REA.Text = tbRes.Rows(0).Item(83)
        txtLKPST_VOL.Text = tbRes.Rows(0).Item(84)
        txtLKPST_KOC.Text = tbRes.Rows(0).Item(85)
        txtLKPST_STL.Text = tbRes.Rows(0).Item(86)
        txtLKPST_RSP.Text = tbRes.Rows(0).Item(87)
        txtLKPST_MIX.Text = tbRes.Rows(0).Item(88)
        txtLKSPSTCONC.Text = tbRes.Rows(0).Item(89)
        txtLKSPST_REA.Text = tbRes.Rows(0).Item(90)
        txtLKSPST_BRY.Text = tbRes.Rows(0).Item(91)
        txtLKSPST_ACT.Text = tbRes.Rows(0).Item(92)

        'create array for records in parameter tables for comparing before and after changes
        Dim txtTemp As New TextBox
        ' Every column, not only those shown in controls, is copied as text into both slot 0 and
        ' slot 1 of ArrayParam, so both start equal; DBNull becomes an empty string. Going through
        ' txtTemp.Text converts each value to a string the same way the controls above do.
        ' ArrayParam must have at least as many rows as tbRes has columns.
        For i = 0 To tbRes.Columns.Count - 1
            If tbRes.Rows(0).Item(i) Is DBNull.Value Then
                txtTemp.Text = ""
            Else
                txtTemp.Text = tbRes.Rows(0).Item(i)
            End If
            ArrayParam(i, 0) = txtTemp.Text
            ArrayParam(i, 1) = txtTemp.Text
        Next

        'populate tooltips with parameter ranges
        ToolTip1.SetToolTip(txtIYRES, "Year of the simulation the reservoir became operational (eg 1980). Min " & htMin("IYRES") & " Max " & htMax("IYRES"))
        ' Each tooltip appends the Min and Max looked up by parameter name from the range rows
        ' read at the start, so the key must match a CRNAME value in resrng.
        ToolTip1.SetToolTip(txtRES_ESA, "Reservoir surface area when the reservoir is filled to the  emergency spillway. Min " & htMin("RES_ESA") & " Max " & htMax("RES_ESA"))
        ToolTip1.SetToolTip(txtRES_EVOL, "Volume of water needed to fill the reservoir to the emergency spillway. Min " & htMin("RES_EVOL") & " Max " & htMax("RES_EVOL"))
        ToolTip1.SetToolTip(txtRES_PSA, "Reservoir surface area when the reservoir is filled to the principal spillway. Min " & htMin("RES_PSA") & " Max " & htMax("RES_PSA"))
        ToolTip1.SetToolTip(txtRES_PVOL, "Volume of water needed to fill the reservoir to the principal spillway. Min " & htMin("RES_PVOL") & " Max " & htMax("RES_PVOL"))
        ToolTip1.SetToolTip(txtRES_VOL, "Volume of water needed to fill the reservoir to the principal spillway. Min " & htMin("RES_VOL") & " Max " & htMax("RES_VOL"))
        ToolTip1.SetToolTip(txtRES_SED, "Initial sediment concentration in the reservoir. Min " & htMin("RES_SED") & " Max " & htMax("RES_SED"))
        ToolTip1.SetToolTip(txtRES_NSED, "Normal sediment concentration in the reservoir. Min " & htMin("RES_NSED") & " Max " & htMax("RES_NSED"))
        ' The D50 and RR tooltips carry no range text.
        ToolTip1.SetToolTip(txtRES_D50, "Median particle diameter of sediment.")
        ToolTip1.SetToolTip(txtRES_K, "Hydraulic conductivity of the reservoir bottom. Min " & htMin("RES_K") & " Max " & htMax("RES_K"))
        ToolTip1.SetToolTip(txtRES_RR, "Average daily principal spillway release rate.")
        ToolTip1.SetToolTip(txtNDTARGR, "Number of days to reach target storage from current reservoir storage. Needed if 'Outflow simulation option'  ='Simulated - Target release'. Min " & htMin("NDTARGR") & " Max " & htMax("NDTARGR"))
        ToolTip1.SetToolTip(txtWURTNF, "Fraction of water removed from the reservoir via WURESN that is returned and becomes flow out of reservoir. Min " & htMin("WURTNF") & " Max " & htMax("WURTNF"))
        ToolTip1.SetToolTip(txtEVRSV, "Lake evaporation coefficient. Min " & htMin("EVRSV") & " Max " & htMax("EVRSV"))
        ToolTip1.SetToolTip(txtOFLOWMN_FPS, "Minimum reservoir outflow as a fraction of the principal spillway volume. Min " & htMin("OFLOWMN_FPS") & " Max " & htMax("OFLOWMN_FPS"))
        ToolTip1.SetToolTip(txtSTARG_FPS, "Target volume as a fraction of the principal spillway volume. Min " & htMin("STARG_FPS") & " Max " & htMax("STARG_FPS"))

        'populate tooltips with parameter ranges for OPTIONAL variables
        ToolTip1.SetToolTip(txtPSETLR1, "[OPTIONAL] Phosphorus settling rate in reservoir for months IRES1 through IRES2. Min " & htMin("PSETLR1") & " Max " & htMax("PSETLR1"))
        ToolTip1.SetToolTip(txtPSETLR2, "[OPTIONAL] Phosphorus settling rate in reservoir for months other than IRES1-IRES2. Min " & htMin("PSETLR2") & " Max " & htMax("PSETLR2"))
        ToolTip1.SetToolTip(txtNSETLR1, "[OPTIONAL] Nitrogen settling rate in reservoir for months IRES1 through IRES2. Min " & htMin("NSETLR1") & " Max " & htMax("NSETLR1"))
        ToolTip1.SetToolTip(txtNSETLR2, "[OPTIONAL] Nitrogen settling rate in reservoir for months other than IRES1-IRES2. Min " & htMin("NSETLR2") & " Max " & htMax("NSETLR2"))
        ToolTip1.SetToolTip(txtCHLAR, "[OPTIONAL] Chlorophyll a production coefficient for reservoir. Min " & htMin("CHLAR") & " Max " & htMax("CHLAR"))
        ToolTip1.SetToolTip(txtSECCIR, "[OPTIONAL] Water clarity coefficient for the reservoir. Min " & htMin("SECCIR") & " Max " & htMax("SECCIR"))
        ToolTip1.SetToolTip(txtRES_ORGP, "[OPTIONAL] Initial concentration of organic P in reservoir. Min " & htMin("RES_ORGP") & " Max " & htMax("RES_ORGP"))
        ToolTip1.SetToolTip(txtRES_SOLP, "[OPTIONAL] Initial concentration of soluble P in reservoir. Min " & htMin("RES_SOLP") & " Max " & htMax("RES_SOLP"))
        ToolTip1.SetToolTip(txtRES_ORGN, "[OPTIONAL] Initial concentration of organic N in reservoir. Min " & htMin("RES_ORGN") & " Max " & htMax("RES_ORGN"))
        ToolTip1.SetToolTip(txtRES_NO3, "[OPTIONAL] Initial concentration of NO3-N in reservoir. Min " & htMin("RES_NO3") & " Max " & htMax("RES_NO3"))
        ToolTip1.SetToolTip(txtRES_NH3, "[OPTIONAL] Initial concentration of NH3-N in reservoir. Min " & htMin("RES_NH3") & " Max " & htMax("RES_NH3"))
        ToolTip1.SetToolTip(txtRES_NO2, "[OPTIONAL] Initial concentration of NO2-N in reservoir. Min " & htMin("RES_NO2") & " Max " & htMax("RES_NO2"))
        ToolTip1.SetToolTip(txtLKPST_CONC, "Initial pesticide concentration in the lake water. Min " & htMin("LKPST_CONC") & " Max " & htMax("LKPST_CONC"))
        ToolTip1.SetToolTip(txtLKPST_REA, "Reaction coefficient of the pesticide in lake water. Min " & htMin("LKPST_REA") & " Max " & htMax("LKPST_REA"))
        ToolTip1.SetToolTip(txtLKPST_VOL, "Volatilization coefficient of the pesticide from the lake water. Min " & htMin("LKPST_VOL") & " Max " & htMax("LKPST_VOL"))
        ToolTip1.SetToolTip(txtLKPST_KOC, "Partition coefficient. Min " & htMin("LKPST_KOC") & " Max " & htMax("LKPST_KOC"))
        ToolTip1.SetToolTip(txtLKPST_STL, "Settling velocity of pesticide sorbed to sediment. Min " & htMin("LKPST_STL") & " Max " & htMax("LKPST_STL"))
        ToolTip1.SetToolTip(txtLKPST_RSP, "Resuspension velocity of pesticide sorbed to sediment. Min " & htMin("LKPST_RSP") & " Max " & htMax("LKPST_RSP"))
        ToolTip1.SetToolTip(txtLKPST_MIX, "Mixing velocity. Min " & htMin("LKPST_MIX") & " Max " & htMax("LKPST_MIX"))
        ToolTip1.SetToolTip(txtLKSPSTCONC, "Initial pesticide concentration in the lake bottom sediments. Min " & htMin("LKSPSTCONC") & " Max " & htMax("LKSPSTCONC"))
        ToolTip1.SetToolTip(txtLKSPST_REA, "Reaction coefficient of pesticide in lake bottom sediment. Min " & htMin("LKSPST_REA") & " Max " & htMax("LKSPST_REA"))
        ToolTip1.SetToolTip(txtLKSPST_BRY, "Burial velocity of pesticide in lake bottom sediment. Min " & htMin("LKSPST_BRY") & " Max " & htMax("LKSPST_BRY"))
        ToolTip1.SetToolTip(txtLKSPST_ACT, "Depth of active sediment layer in lake. Min " & htMin("LKSPST_ACT") & " Max " & htMax("LKSPST_ACT"))

        ' Combo box tooltips describe the choice only, with no range.
        ToolTip1.SetToolTip(cboMORES, "Month the reservoir became operational.")
        ToolTip1.SetToolTip(cboIRESCO, "Outflow simulation option.")
        ToolTip1.SetToolTip(cboIFLOD1R, "Beginning month of non-flood season. Needed if 'Outflow simulation option'  ='Simulated - Target release'.")
        ToolTip1.SetToolTip(cboIFLOD2R, "Ending month of non-flood season. Needed if 'Outflow simulation option'  ='Simulated - Target release'.")
        ToolTip1.SetToolTip(cboIRES1, "[OPTIONAL] Beginning month of mid-year nutrient settling period.")
        ToolTip1.SetToolTip(cboIRES2, "[OPTIONAL] Ending month of mid-year nutrient settling period.")
    End Sub

End Class
