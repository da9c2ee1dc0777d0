' Loads one HRU's parameters into an editing form and labels each field with its allowed range.
' Subbasin, land use, soil and slope are read from the selection form in EditorGlobals. They
' select one hru row and the matching Sub row over EditorGlobals.cnSwatInput. Range limits come
' from the hrurng table over a new EditorGlobals.cnSwatParam connection and are keyed by HNAME in
' htMin and htMax. Those tables must be filled before the tooltips read them, and the text boxes
' must be filled before their text is copied into ArrayParam. ArrayTextBox and ArrayParam are
' parallel arrays, so each index names the same parameter in both.
Partial Public Class frmHruEdit
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Runs when the form first loads. Every later step depends on the selection form already
    ''' holding a subbasin, land use, soil and slope, and on cnSwatInput already being assigned.
    ''' </summary>
    Private Sub frmHruEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds a Help entry in ContextMenu1 and routes its clicks to m_HelpItem_Click.
        m_HelpItem.Text = "Help"
        ContextMenu1.MenuItems.Add(m_HelpItem)
        AddHandler m_HelpItem.Click, AddressOf m_HelpItem_Click




        ' CInt throws an InvalidCastException when the subbasin combo text is empty or not
        ' numeric, so Load stops here before any database work is done.
        valSub = CInt(EditorGlobals.frmEditSubInputForm.cboSub.Text)
        strLu = EditorGlobals.frmEditSubInputForm.cboLu.Text
        strSoil = EditorGlobals.frmEditSubInputForm.cboSoil.Text
        strSlope = EditorGlobals.frmEditSubInputForm.cboSlope.Text

        ' For example, subbasin 3 with land use "L1", soil "S1" and slope "0-2" gives the title
        ' "Edit HRU Parameters: Subbasin 3, Land Use L1, Soil S1, Slope 0-2".
        Me.Text = "Edit HRU Parameters: Subbasin " & valSub & ", Land Use " & strLu & ", Soil " & strSoil & ", Slope " & strSlope

        ' A new connection to the parameter database at m_wsnSwatGDB is stored in the shared
        ' global, replacing whatever connection object that field held before. It is opened here
        ' and stays open when Load returns.
        EditorGlobals.cnSwatParam = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
        EditorGlobals.cnSwatParam.Open()

        ' Reads every row of hrurng, one row per parameter name, with that parameter's MIN_ and
        ' MAX_ values.
        cmdSwatGDB = New OleDb.OleDbCommand("SELECT * FROM hrurng ;", EditorGlobals.cnSwatParam)
        ' Each command in this method uses a 30-second timeout.
        cmdSwatGDB.CommandTimeout = 30
        adpSwatGDB = New OleDb.OleDbDataAdapter
        adpSwatGDB.SelectCommand = cmdSwatGDB
        tbRange = New DataTable
        ' The connection is already open, so Fill leaves it open after it reads the rows.
        adpSwatGDB.Fill(tbRange)

        Dim i As Integer
        ' Each HNAME becomes the key in both htMax and htMin. Add throws on a key already
        ' present, so HNAME must be unique in hrurng. These tables must be filled before the
        ' tooltips below read them.
        For i = 0 To tbRange.Rows.Count - 1
            ' Hashtable compares keys with Equals, so later lookups with a String such as "ESCO"
            ' find an entry only when HNAME comes back as a String with exactly that text.
            htMax.Add(tbRange.Rows(i)("HNAME"), tbRange.Rows(i)("MAX_"))
            htMin.Add(tbRange.Rows(i)("HNAME"), tbRange.Rows(i)("MIN_"))
        Next



        ' SUBBASIN is built into the SQL text from an Integer, while land use, soil and slope go
        ' through "?" markers. OleDb binds "?" markers by position, not by name. It queries
        ' cnSwatInput, which this method neither creates nor opens; if that connection is closed,
        ' Fill opens it and then closes it again.
        cmdHruInput = New OleDb.OleDbCommand("SELECT * FROM hru WHERE SUBBASIN = " & valSub & " AND LANDUSE = ? AND " & _
                                        "SOIL = ? AND SLOPE_CD = ?;", EditorGlobals.cnSwatInput)
        ' These parameter names are ignored when binding. The order of the three AddWithValue
        ' calls must match the order LANDUSE, SOIL, SLOPE_CD in the SQL.
        cmdHruInput.Parameters.AddWithValue("@LANDUSE", strLu)
        cmdHruInput.Parameters.AddWithValue("@SOIL", strSoil)
        cmdHruInput.Parameters.AddWithValue("@SLOPE_CD", strSlope)
        cmdHruInput.CommandTimeout = 30
        adpHruInput = New OleDb.OleDbDataAdapter
        adpHruInput.SelectCommand = cmdHruInput
        dsHruInput = New DataSet
        ' Puts the matching hru rows into dsHruInput as a table named "tblHru".
        adpHruInput.Fill(dsHruInput, "tblHru")
        tbHru = dsHruInput.Tables("tblHru")

        cmdSubInput = New OleDb.OleDbCommand("SELECT * FROM Sub WHERE SUBBASIN = " & valSub & ";", EditorGlobals.cnSwatInput)
        cmdSubInput.CommandTimeout = 30
        adpSubInput = New OleDb.OleDbDataAdapter
        adpSubInput.SelectCommand = cmdSubInput
        ' Adds the subbasin's Sub rows to the same DataSet as "tblSub", next to "tblHru".
        adpSubInput.Fill(dsHruInput, "tblSub")
        tbSub = dsHruInput.Tables("tblSub")

        ' Only the first matching row is used. If no hru row matched the selection, Rows(0)
        ' throws, and if several matched, the others are ignored.
        valHRU = CInt(tbHru.Rows(0)("HRU"))
        ' IPOT is taken from the first Sub row for this subbasin and kept in valPotHru.
        valPotHru = CInt(tbSub.Rows(0)("IPOT"))

        ' Columns 6 to 37 are read by position, so they depend on the column order of the hru
        ' table. CStr throws on a DBNull cell, so a null in any of these columns stops the load.
        txtHRU_FR.Text = CStr(tbHru.Rows(0).Item(6))
        txtSLSUBBSN.Text = CStr(tbHru.Rows(0).Item(7))
        txtHRU_SLP.Text = CStr(tbHru.Rows(0).Item(8))
        txtOV_N.Text = CStr(tbHru.Rows(0).Item(9))
        txtLAT_TTIME.Text = CStr(tbHru.Rows(0).Item(10))
        txtLAT_SED.Text = CStr(tbHru.Rows(0).Item(11))
        txtSLSOIL.Text = CStr(tbHru.Rows(0).Item(12))
        txtCANMX.Text = CStr(tbHru.Rows(0).Item(13))
        txtESCO.Text = CStr(tbHru.Rows(0).Item(14))
        txtEPCO.Text = CStr(tbHru.Rows(0).Item(15))
        txtRSDIN.Text = CStr(tbHru.Rows(0).Item(16))
        txtERORGN.Text = CStr(tbHru.Rows(0).Item(17))
        txtERORGP.Text = CStr(tbHru.Rows(0).Item(18))
        txtPOT_FR.Text = CStr(tbHru.Rows(0).Item(19))
        txtFLD_FR.Text = CStr(tbHru.Rows(0).Item(20))
        txtRIP_FR.Text = CStr(tbHru.Rows(0).Item(21))
        txtPOT_TILE.Text = CStr(tbHru.Rows(0).Item(22))
        txtPOT_VOLX.Text = CStr(tbHru.Rows(0).Item(23))
        txtPOT_VOL.Text = CStr(tbHru.Rows(0).Item(24))
        txtPOT_NSED.Text = CStr(tbHru.Rows(0).Item(25))
        txtPOT_NO3L.Text = CStr(tbHru.Rows(0).Item(26))

        txtDEP_IMP.Text = CStr(tbHru.Rows(0).Item(27))
        txtDIS_STREAM.Text = CStr(tbHru.Rows(0).Item(28))
        txtEVPOT.Text = CStr(tbHru.Rows(0).Item(29))
        txtCF.Text = CStr(tbHru.Rows(0).Item(30))
        txtCFH.Text = CStr(tbHru.Rows(0).Item(31))
        txtCFDEC.Text = CStr(tbHru.Rows(0).Item(32))
        txtSED_CON.Text = CStr(tbHru.Rows(0).Item(33))
        txtORGN_CON.Text = CStr(tbHru.Rows(0).Item(34))
        txtORGP_CON.Text = CStr(tbHru.Rows(0).Item(35))
        txtSOLN_CON.Text = CStr(tbHru.Rows(0).Item(36))
        txtSOLP_CON.Text = CStr(tbHru.Rows(0).Item(37))
        ' From here on, values are read by column name, so these fields do not depend on where
        ' their columns sit in the table.
        txtRE.Text = CStr(tbHru.Rows(0)("RE"))
        txtSDRAIN.Text = CStr(tbHru.Rows(0)("SDRAIN"))
        txtDRAIN_CO.Text = CStr(tbHru.Rows(0)("DRAIN_CO"))
        txtPC.Text = CStr(tbHru.Rows(0)("PC"))
        txtLATKSATF.Text = CStr(tbHru.Rows(0)("LATKSATF"))

        txtPOT_SOLP.Text = CStr(tbHru.Rows(0)("POT_SOLP"))
        txtPOT_K.Text = CStr(tbHru.Rows(0)("POT_K"))
        txtN_REDUC.Text = CStr(tbHru.Rows(0)("N_REDUC"))
        txtN_LAG.Text = CStr(tbHru.Rows(0)("N_LAG"))
        txtN_LN.Text = CStr(tbHru.Rows(0)("N_LN"))
        txtN_LNCO.Text = CStr(tbHru.Rows(0)("N_LNCO"))
        txtSURLAG.Text = CStr(tbHru.Rows(0)("SURLAG"))
        txtR2ADJ.Text = CStr(tbHru.Rows(0)("R2ADJ"))
        txtCMN.Text = CStr(tbHru.Rows(0)("CMN"))
        txtCDN.Text = CStr(tbHru.Rows(0)("CDN"))
        txtNPERCO.Text = CStr(tbHru.Rows(0)("NPERCO"))
        txtPHOSKD.Text = CStr(tbHru.Rows(0)("PHOSKD"))
        txtPSP.Text = CStr(tbHru.Rows(0)("PSP"))
        txtSDNCO.Text = CStr(tbHru.Rows(0)("SDNCO"))
        txtIWETILE.Text = CStr(tbHru.Rows(0)("IWETILE"))
        txtIWETGW.Text = CStr(tbHru.Rows(0)("IWETGW"))


        'fill array of textboxes & parameters
        ArrayTextBox(0) = txtHRU_FR
        ' For indexes 0 to 31, the box at index i shows hru column 6 + i. For example, index 8 is
        ' txtESCO, which was filled from column 14. Indexes 32 to 52 follow the named columns in
        ' the order they were read above.
        ArrayTextBox(1) = txtSLSUBBSN
        ArrayTextBox(2) = txtHRU_SLP
        ArrayTextBox(3) = txtOV_N
        ArrayTextBox(4) = txtLAT_TTIME
        ArrayTextBox(5) = txtLAT_SED
        ArrayTextBox(6) = txtSLSOIL
        ArrayTextBox(7) = txtCANMX
        ArrayTextBox(8) = txtESCO
        ArrayTextBox(9) = txtEPCO
        ArrayTextBox(10) = txtRSDIN
        ArrayTextBox(11) = txtERORGN
        ArrayTextBox(12) = txtERORGP
        ArrayTextBox(13) = txtPOT_FR
        ArrayTextBox(14) = txtFLD_FR
        ArrayTextBox(15) = txtRIP_FR
        ArrayTextBox(16) = txtPOT_TILE
        ArrayTextBox(17) = txtPOT_VOLX
        ArrayTextBox(18) = txtPOT_VOL
        ArrayTextBox(19) = txtPOT_NSED
        ArrayTextBox(20) = txtPOT_NO3L
        ArrayTextBox(21) = txtDEP_IMP
        ArrayTextBox(22) = txtDIS_STREAM
        ArrayTextBox(23) = txtEVPOT
        ArrayTextBox(24) = txtCF
        ArrayTextBox(25) = txtCFH
        ArrayTextBox(26) = txtCFDEC
        ArrayTextBox(27) = txtSED_CON
        ArrayTextBox(28) = txtORGN_CON
        ArrayTextBox(29) = txtORGP_CON
        ArrayTextBox(30) = txtSOLN_CON
        ArrayTextBox(31) = txtSOLP_CON
        ArrayTextBox(32) = txtRE
        ArrayTextBox(33) = txtSDRAIN
        ArrayTextBox(34) = txtDRAIN_CO
        ArrayTextBox(35) = txtPC
        ArrayTextBox(36) = txtLATKSATF
        ArrayTextBox(37) = txtPOT_SOLP
        ArrayTextBox(38) = txtPOT_K
        ArrayTextBox(39) = txtN_REDUC
        ArrayTextBox(40) = txtN_LAG
        ArrayTextBox(41) = txtN_LN
        ArrayTextBox(42) = txtN_LNCO
        ArrayTextBox(43) = txtSURLAG
        ArrayTextBox(44) = txtR2ADJ
        ArrayTextBox(45) = txtCMN
        ArrayTextBox(46) = txtCDN
        ArrayTextBox(47) = txtNPERCO
        ArrayTextBox(48) = txtPHOSKD
        ArrayTextBox(49) = txtPSP
        ArrayTextBox(50) = txtSDNCO
        ArrayTextBox(51) = txtIWETILE
        ArrayTextBox(52) = txtIWETGW

        ' Copies the text of all 53 boxes, 0 to 52, into ArrayParam at the same index. This keeps
        ' each value as it was at load time, next to its text box. Both arrays must have an upper
        ' bound of at least 52.
        For i = 0 To 52
            ArrayParam(i) = ArrayTextBox(i).Text
        Next
        ' The tooltip text joins a description with the MIN_ and MAX_ values found for the
        ' parameter's HNAME in hrurng.
        ToolTip1.SetToolTip(txtHRU_FR, CStr("[NOT EDITABLE] Fraction of total watershed area contained in HRU. Min " & htMin("HRU_FR") & " Max " & htMax("HRU_FR")))
        ' If a name has no entry in hrurng, the Hashtable indexer returns Nothing, and VB's &
        ' turns Nothing into an empty string. The tooltip then shows blank limits instead of
        ' throwing.
        ToolTip1.SetToolTip(txtSLSUBBSN, CStr("Average slope length. Min " & htMin("SLSUBBSN") & " Max " & htMax("SLSUBBSN")))
        ToolTip1.SetToolTip(txtHRU_SLP, CStr("Average slope steepness. Min " & htMin("HRU_SLP") & " Max " & htMax("HRU_SLP")))
        ToolTip1.SetToolTip(txtOV_N, CStr("Manning's n value for overland flow. Min " & htMin("OV_N") & " Max " & htMax("OV_N")))
        ToolTip1.SetToolTip(txtLAT_TTIME, CStr("Lateral flow travel time. Min " & htMin("LAT_TTIME") & " Max " & htMax("LAT_TTIME")))
        ToolTip1.SetToolTip(txtLAT_SED, CStr("Sediment concentration in lateral flow and groundwater flow. Min " & htMin("LAT_SED") & " Max " & htMax("LAT_SED")))
        ToolTip1.SetToolTip(txtSLSOIL, CStr("Slope length for lateral subsurface flow. Min " & htMin("SLSOIL") & " Max " & htMax("SLSOIL")))
        ToolTip1.SetToolTip(txtCANMX, CStr("[OPTIONAL] Maximum canopy storage. Min " & htMin("CANMX") & " Max " & htMax("CANMX")))
        ToolTip1.SetToolTip(txtESCO, CStr("Soil evaporation compensation factor. Min " & htMin("ESCO") & " Max " & htMax("ESCO")))
        ToolTip1.SetToolTip(txtEPCO, CStr("Plant uptake compensation factor. Min " & htMin("EPCO") & " Max " & htMax("EPCO")))
        ToolTip1.SetToolTip(txtRSDIN, CStr("[OPTIONAL] Initial residue cover (kg/ha). Min " & htMin("RSDIN") & " Max " & htMax("RSDIN")))
        ToolTip1.SetToolTip(txtERORGN, CStr("Organic N enrichment ratio. Min " & htMin("ERORGN") & " Max " & htMax("ERORGN")))
        ToolTip1.SetToolTip(txtERORGP, CStr("Organic P enrichment ratio. Min " & htMin("ERORGP") & " Max " & htMax("ERORGP")))
        ToolTip1.SetToolTip(txtPOT_FR, CStr("Fraction of HRU area that drains into the pothole. Min " & htMin("POT_FR") & " Max " & htMax("POT_FR")))
        ToolTip1.SetToolTip(txtFLD_FR, CStr("Fraction of HRU area that drains into floodplain. Min " & htMin("FLD_FR") & " Max " & htMax("FLD_FR")))
        ToolTip1.SetToolTip(txtRIP_FR, CStr("Fraction of HRU area that drains into riparian area. Min " & htMin("RIP_FR") & " Max " & htMax("RIP_FR")))
        ToolTip1.SetToolTip(txtPOT_TILE, CStr("Average daily outflow to main channel from tile flow if drainage tiles are installed in the pothole. Min " & htMin("POT_TILE") & " Max " & htMax("POT_TILE")))
        ToolTip1.SetToolTip(txtPOT_VOLX, CStr("Maximum volume of water stored in the pothole. Min " & htMin("POT_VOLX") & " Max " & htMax("POT_VOLX")))
        ToolTip1.SetToolTip(txtPOT_VOL, CStr("Initial volume of water stored in the pothole. Min " & htMin("POT_VOL") & " Max " & htMax("POT_VOL")))
        ToolTip1.SetToolTip(txtPOT_NSED, CStr("Normal sediment concentration in pothole. Min " & htMin("POT_NSED") & " Max " & htMax("POT_NSED")))
        ToolTip1.SetToolTip(txtPOT_NO3L, CStr("Nitrate decay rate in pothole. Min " & htMin("POT_NO3L") & " Max " & htMax("POT_NO3L")))
        ToolTip1.SetToolTip(txtDEP_IMP, CStr("Depth to impervious layer in soil profile. Min" & htMin("DEP_IMP") & " Max " & htMax("DEP_IMP")))
        ToolTip1.SetToolTip(txtDIS_STREAM, CStr("Average distance to stream (m). Min" & htMin("DIS_STREAM") & " Max " & htMax("DIS_STREAM")))
        ToolTip1.SetToolTip(txtEVPOT, CStr("Pothole evaporation coefficient. Min" & htMin("EVPOT") & " Max " & htMax("EVPOT")))
        ToolTip1.SetToolTip(txtCF, CStr("Decomposition response to soil temperature and moisture. Min" & htMin("CF") & " Max " & htMax("CF")))
        ToolTip1.SetToolTip(txtCFH, CStr("Maximum humification rate. Min" & htMin("CFH") & " Max " & htMax("CFH")))
        ToolTip1.SetToolTip(txtCFDEC, CStr("Undistrurbed soil turnover rate under optimum soil water and temperature. Min" & htMin("CFDEC") & " Max " & htMax("CFDEC")))
        ToolTip1.SetToolTip(txtSED_CON, CStr("Sediment concentration in runoff, after urban BMP is applied. Min" & htMin("SED_CON") & " Max " & htMax("SED_CON")))
        ToolTip1.SetToolTip(txtORGN_CON, CStr("Organic nitrogen concentration in runoff, after urban BMP is applied. Min" & htMin("ORGN_CON") & " Max " & htMax("ORGN_CON")))
        ToolTip1.SetToolTip(txtORGP_CON, CStr("Organic phosphorus concentration in runoff, after urban BMP is applied. Min" & htMin("ORGP_CON") & " Max " & htMax("ORGP_CON")))
        ToolTip1.SetToolTip(txtSOLN_CON, CStr("Soluble nitrogen concentration un runoff, after urban BMP is applied. Min" & htMin("SOLN_CON") & " Max " & htMax("SOLN_CON")))
        ToolTip1.SetToolTip(txtSOLP_CON, CStr("Soluble phosphorus concentration in runoff, after urban BMP is applied. Min" & htMin("SOLP_CON") & " Max " & htMax("SOLP_CON")))
        ToolTip1.SetToolTip(txtRE, CStr("Effective radius of drains. Min" & htMin("RE") & " Max " & htMax("RE")))
        ToolTip1.SetToolTip(txtSDRAIN, CStr("Dist between two drain or tile tubes. Min" & htMin("SDRAIN") & " Max " & htMax("SDRAIN")))
        ToolTip1.SetToolTip(txtDRAIN_CO, CStr("Drainage coefficient. Min" & htMin("DRAIN_CO") & " Max " & htMax("DRAIN_CO")))
        ToolTip1.SetToolTip(txtPC, CStr("Pump capacity. Min" & htMin("PC") & " Max " & htMax("PC")))
        ToolTip1.SetToolTip(txtLATKSATF, CStr("Multiplication factor to determine lateral ksat from SWAT ksat input value. Min" & htMin("LATKSATF") & " Max " & htMax("LATKSATF")))
        ToolTip1.SetToolTip(txtPOT_SOLP, CStr("ASoluble P loss rate in the pothole. Min" & htMin("POT_SOLP") & " Max " & htMax("POT_SOLP")))
        ToolTip1.SetToolTip(txtPOT_K, CStr("Hydraulic conductivity of soil surface of  pothole. Min" & htMin("POT_K") & " Max " & htMax("POT_K")))
        ToolTip1.SetToolTip(txtN_REDUC, CStr("Nitrogen uptake reduction factor not currently used. Min " & htMin("N_REDUC") & " Max " & htMax("N_REDUC")))
        ToolTip1.SetToolTip(txtN_LAG, CStr("Lag coefficient for calculating nitrate concentration in subsurface drains. Min " & htMin("N_LAG") & " Max " & htMax("N_LAG")))
        ToolTip1.SetToolTip(txtN_LN, CStr("Power function exponent for calculating nitrate concentration in subsurface drains. Min " & htMin("N_LN") & " Max " & htMax("N_LN")))
        ToolTip1.SetToolTip(txtN_LNCO, CStr("Coefficient for power function for calculating nitrate concentration in subsurface drains. Min " & htMin("N_LNCO") & " Max " & htMax("N_LNCO")))
        ToolTip1.SetToolTip(txtSURLAG, CStr("Surface runoff lag time in the HRU (days). Min " & htMin("SURLAG") & " Max " & htMax("SURLAG")))
        ToolTip1.SetToolTip(txtR2ADJ, CStr("Curve number retention parameter adjustment factor to adjust surface runoff for flat slopes. Min " & htMin("R2ADJ") & " Max " & htMax("R2ADJ")))
        ToolTip1.SetToolTip(txtCMN, CStr("Rate factor for humus mineralization of active organic nitrogen. Min " & htMin("CMN") & " Max " & htMax("CMN")))
        ToolTip1.SetToolTip(txtCDN, CStr("Denitrification exponential rate coefficient. Min " & htMin("CDN") & " Max " & htMax("CDN")))
        ToolTip1.SetToolTip(txtNPERCO, CStr("Nitrogen percolation coefficient. Min " & htMin("NPERCO") & " Max " & htMax("NPERCO")))
        ToolTip1.SetToolTip(txtPHOSKD, CStr("Phosphorus soil partitioning coefficient. Min " & htMin("PHOSKD") & " Max " & htMax("PHOSKD")))
        ToolTip1.SetToolTip(txtPSP, CStr(" Phosphorus sorption coefficient. Min " & htMin("PSP") & " Max " & htMax("PSP")))
        ToolTip1.SetToolTip(txtSDNCO, CStr("Denitrification threshold water content. Min " & htMin("SDNCO") & " Max " & htMax("SDNCO")))
        ToolTip1.SetToolTip(txtIWETILE, CStr("1 = tileflow to wetland; 0 = no tileflow to wetland. Min " & htMin("IWETILE") & " Max " & htMax("IWETILE")))
        ToolTip1.SetToolTip(txtIWETGW, CStr("1 = groundwater flow to wetland; 0 = no groundwater flow to wetland. Min " & htMin("IWETGW") & " Max " & htMax("IWETGW")))
        ' The four scope checkboxes get fixed tooltips; they take no values from hrurng.
        ToolTip1.SetToolTip(chkCurrentHru, "Edited parameter values will only be applied to current HRU.")
        ToolTip1.SetToolTip(chkAllHrus, "Edited parameter values will be applied to ALL HRUs in ALL Subbasins.")
        ToolTip1.SetToolTip(chkSelHrus, "Edited parameter values will only be applied to selected HRUs.")
        ToolTip1.SetToolTip(chkExtendAll, "Both edited and unedited parameter values from current HRU will only be applied to specified HRUs.")
    End Sub


#End Region

End Class
