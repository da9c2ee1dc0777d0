' Fills the watershed-parameter edit form when it loads: it reads allowed ranges and defaults from
' the parameter database and current values from the project database, shows them in the form's
' controls, and records a snapshot for change tracking. Control passes in a fixed order: the help
' menu item, two Jet connections, the bsnrng range rows copied into htMax, htMin and htDef keyed
' by parameter name, then the bsn, mgt2, pest, urban and cio tables. Values from the first bsn row
' go into text and combo boxes, the pesticide and urban lists are built from pest, mgt2 and urban,
' and ArrayParam and ArrayColumnName are filled side by side by index. The tooltips come last
' because they read the three range lookups. Connections and tables stay in fields of the partial
' class, and neither connection is closed here.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Public Class frmBsnEdit
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Everything the form shows is read here in one pass, and no step catches exceptions. A
	''' missing database file, table, column or row therefore stops the load at that point, with the
	''' controls filled only up to there.
	''' </summary>
	Private Sub frmBsnEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		' Adds the help item to the context menu
		Me.ContextMenu1.MenuItems.Clear()
		m_strHelpItem = "Get Help: General Watershed Parameters"
		m_HelpItem.Text = m_strHelpItem
		m_HelpItemLoc = "SECTION_13_01"
		Me.ContextMenu1.MenuItems.Add(m_HelpItem)
		' The caption and section key are both set before the handler is attached, so they are in
		' place before the item can be clicked.
		AddHandler m_HelpItem.Click, AddressOf Me.m_HelpItem_Click
		
        ' The parameter database at m_wsnSwatGDB is opened with the Jet 4.0 OLE DB provider, which
        ' reads Access .mdb files. It supplies the range table here and the pest and urban lookup
        ' tables further down.
        cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
		cnSwatParam.Open()
		
        ' bsnrng holds one row per parameter, with the name in CRNAME and the MAX_, MIN_ and DEF
        ' values read below. Each query in this method gets a 30-second command timeout.
        cmdSwatGDB = New OleDbCommand("SELECT * FROM bsnrng ;", cnSwatParam)
		cmdSwatGDB.CommandTimeout = 30
		adpSwatGDB = New OleDbDataAdapter
		adpSwatGDB.SelectCommand = cmdSwatGDB
		tbBsnRange = New DataTable
		' The connection is already open, so Fill uses it as it is and leaves it open afterwards.
		' That lets the later pest and urban queries reuse it.
		adpSwatGDB.Fill(tbBsnRange)
		
		Dim k As Integer
		' Each row adds the same CRNAME key to all three lookups, so a parameter's maximum,
		' minimum and default are all found under one name. The tooltips at the end of this method
		' depend on that.
		For k = 0 To tbBsnRange.Rows.Count - 1
			htMax.Add(tbBsnRange.Rows(k).Item("CRNAME"), tbBsnRange.Rows(k).Item("MAX_"))
			htMin.Add(tbBsnRange.Rows(k).Item("CRNAME"), tbBsnRange.Rows(k).Item("MIN_"))
			htDef.Add(tbBsnRange.Rows(k).Item("CRNAME"), tbBsnRange.Rows(k).Item("DEF"))
		Next k
		
		' The project database at m_wsnOutGDB is opened separately. bsn, mgt2 and cio come from
		' it, while bsnrng, pest and urban come from the parameter database.
		cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
		cnSwatInput.Open()
		
        cmdBsnInput = New OleDbCommand("SELECT * FROM bsn;", cnSwatInput)
		cmdBsnInput.CommandTimeout = 30
		adpBsnInput = New OleDbDataAdapter
		adpBsnInput.SelectCommand = cmdBsnInput
		dsBsnInput = New DataSet
		' bsn is loaded into a named table of dsBsnInput, and tbBsn refers to that same table
		' object rather than a copy.
		adpBsnInput.Fill(dsBsnInput, "tblBsn")
		tbBsn = dsBsnInput.Tables("tblBsn")
		
        ' GROUP BY with ORDER BY yields each PEST_ID used in mgt2 once, in ascending order, so the
        ' pesticide list below has no duplicates and follows ID order. For example, IDs 3, 0, 3, 1
        ' in mgt2 give rows 0, 1, 3.
        cmdMgtInput = New OleDbCommand("SELECT PEST_ID FROM mgt2 GROUP BY PEST_ID ORDER BY PEST_ID;", cnSwatInput)
		cmdMgtInput.CommandTimeout = 30
		adpMgtInput = New OleDbDataAdapter
		adpMgtInput.SelectCommand = cmdMgtInput
		' The second table goes into the same DataSet under a different name, so tblBsn is left
		' intact.
		adpMgtInput.Fill(dsBsnInput, "tblMgt2")
		tbMgt = dsBsnInput.Tables("tblMgt2")
		
        ' cmdSwatGDB and adpSwatGDB are reused for pest and urban. Each step replaces both with
        ' new objects before filling a new DataTable, so the earlier bsnrng command and adapter
        ' are no longer referenced.
        cmdSwatGDB = New OleDbCommand("SELECT * FROM pest;", cnSwatParam)
		cmdSwatGDB.CommandTimeout = 30
		adpSwatGDB = New OleDbDataAdapter
		adpSwatGDB.SelectCommand = cmdSwatGDB
		tbPest = New DataTable
		adpSwatGDB.Fill(tbPest)

        cmdSwatGDB = New OleDbCommand("SELECT * FROM urban;", cnSwatParam)
		cmdSwatGDB.CommandTimeout = 30
		adpSwatGDB = New OleDbDataAdapter
		adpSwatGDB.SelectCommand = cmdSwatGDB
		tbUrban = New DataTable
		adpSwatGDB.Fill(tbUrban)
		
        ' Here cio supplies only DEPFILE, which is shown in txtDEPFile further down.
        cmdCioInput = New OleDbCommand("SELECT * FROM cio ;", cnSwatInput)
		cmdCioInput.CommandTimeout = 30
		adpCioInput = New OleDbDataAdapter
		adpCioInput.SelectCommand = cmdCioInput
		tbCio = New DataTable
		adpCioInput.Fill(tbCio)
		
		'SNOW AND EVAPORATION
		txtSFTMP.Text = tbBsn.Rows(0).Item("SFTMP")
		' Each Item value is an Object that Option Strict Off converts to String implicitly.
		' Converting DBNull that way raises InvalidCastException, so bsn must have at least one
		' row and every field read here must be filled in row 0.
		txtSMTMP.Text = tbBsn.Rows(0).Item("SMTMP")
		txtSMFMX.Text = tbBsn.Rows(0).Item("SMFMX")
		txtSMFMN.Text = tbBsn.Rows(0).Item("SMFMN")
		txtTIMP.Text = tbBsn.Rows(0).Item("TIMP")
		txtSNOCOVMX.Text = tbBsn.Rows(0).Item("SNOCOVMX")
		txtSNO50COV.Text = tbBsn.Rows(0).Item("SNO50COV")
		' IPET codes 0 to 3 map one-to-one to combo positions. Any other value leaves the combo's
		' selection unchanged instead of raising an error.
		Select Case tbBsn.Rows(0).Item("IPET")
			Case 0
				cboIPET.SelectedIndex = 0
			Case 1
				cboIPET.SelectedIndex = 1
			Case 2
				cboIPET.SelectedIndex = 2
			Case 3
				cboIPET.SelectedIndex = 3
		End Select
		txtESCO.Text = tbBsn.Rows(0).Item("ESCO")
		txtEPCO.Text = tbBsn.Rows(0).Item("EPCO")
		txtEVLAI.Text = tbBsn.Rows(0).Item("EVLAI")
		txtFFCB.Text = tbBsn.Rows(0).Item("FFCB")
		txtDEPIMP_BSN.Text = tbBsn.Rows(0).Item("DEP_IMP")
        txtETFile.Text = tbBsn.Rows(0).Item("ETFile")

		' Only IEVENT codes 0 and 1 are matched; any other code leaves the combo untouched.
		Select Case tbBsn.Rows(0).Item("IEVENT")
			Case 0
				cboIEVENT.SelectedIndex = 0
			Case 1
				cboIEVENT.SelectedIndex = 1
		End Select
		' ICN and ICRK are assigned directly as indexes, unlike the Select Case fields. A stored
		' code outside the combo's item range makes the SelectedIndex setter throw
		' ArgumentOutOfRangeException.
		cboICN.SelectedIndex = tbBsn.Rows(0).Item("ICN")
		cboICRK.SelectedIndex = tbBsn.Rows(0).Item("ICRK")
		txtCNCOEF.Text = tbBsn.Rows(0).Item("CNCOEF")
		txtCN_FROZ.Text = tbBsn.Rows(0).Item("CN_FROZ")
		txtSURLAG.Text = tbBsn.Rows(0).Item("SURLAG")
		' ISED_DET uses the same direct mapping, so a stored 1 selects the second item.
		cboISED_DET.SelectedIndex = tbBsn.Rows(0).Item("ISED_DET")
		txtADJ_PKR.Text = tbBsn.Rows(0).Item("ADJ_PKR")
		txtTB_ADJ.Text = tbBsn.Rows(0).Item("TB_ADJ")
		' The control is named txtPRF, but its value comes from the PRF_BSN column.
		txtPRF.Text = tbBsn.Rows(0).Item("PRF_BSN")
		txtSPCON.Text = tbBsn.Rows(0).Item("SPCON")
		txtSPEXP.Text = tbBsn.Rows(0).Item("SPEXP")
		'NUTRIENT CYCLING
		txtRCN.Text = tbBsn.Rows(0).Item("RCN")
		txtCMN.Text = tbBsn.Rows(0).Item("CMN")
		txtCDN.Text = tbBsn.Rows(0).Item("CDN")
		txtSDNCO.Text = tbBsn.Rows(0).Item("SDNCO")
		txtN_UPDIS.Text = tbBsn.Rows(0).Item("N_UPDIS")
		txtP_UPDIS.Text = tbBsn.Rows(0).Item("P_UPDIS")
		txtNPERCO.Text = tbBsn.Rows(0).Item("NPERCO")
		txtPPERCO.Text = tbBsn.Rows(0).Item("PPERCO")
		txtPHOSKD.Text = tbBsn.Rows(0).Item("PHOSKD")
		txtPSP.Text = tbBsn.Rows(0).Item("PSP")
		txtRSDCO.Text = tbBsn.Rows(0).Item("RSDCO")
		txtPERCOP.Text = tbBsn.Rows(0).Item("PERCOP")
		'WATER QUALITY INFORMATION
		Select Case tbBsn.Rows(0).Item("ISUBWQ")
			Case 0
				cboISUBWQ.SelectedIndex = 0
			Case 1
				cboISUBWQ.SelectedIndex = 1
		End Select
		txtWDPQ.Text = tbBsn.Rows(0).Item("WDPQ")
		txtWGPQ.Text = tbBsn.Rows(0).Item("WGPQ")
		txtWDLPQ.Text = tbBsn.Rows(0).Item("WDLPQ")
		txtWGLPQ.Text = tbBsn.Rows(0).Item("WGLPQ")
		txtWDPS.Text = tbBsn.Rows(0).Item("WDPS")
		txtWGPS.Text = tbBsn.Rows(0).Item("WGPS")
		txtWDLPS.Text = tbBsn.Rows(0).Item("WDLPS")
		txtWGLPS.Text = tbBsn.Rows(0).Item("WGLPS")
		txtBACTKDQ.Text = tbBsn.Rows(0).Item("BACTKDQ")
		txtTHBACT.Text = tbBsn.Rows(0).Item("THBACT")
		txtWOF_P.Text = tbBsn.Rows(0).Item("WOF_P")
		txtWOF_LP.Text = tbBsn.Rows(0).Item("WOF_LP")
		txtWDPF.Text = tbBsn.Rows(0).Item("WDPF")
		txtWGPF.Text = tbBsn.Rows(0).Item("WGPF")
		txtWDLPF.Text = tbBsn.Rows(0).Item("WDLPF")
		txtWGLPF.Text = tbBsn.Rows(0).Item("WGLPF")
		txtBACT_SWF.Text = tbBsn.Rows(0).Item("BACT_SWF")
		txtBACTMX.Text = tbBsn.Rows(0).Item("BACTMX")
		txtBACTMINLP.Text = tbBsn.Rows(0).Item("BACTMINLP")
		txtBACTMINP.Text = tbBsn.Rows(0).Item("BACTMINP")
		txtWDLPRCH.Text = tbBsn.Rows(0).Item("WDLPRCH")
		txtWDPRCH.Text = tbBsn.Rows(0).Item("WDPRCH")
		txtWDLPRES.Text = tbBsn.Rows(0).Item("WDLPRES")
		txtWDPRES.Text = tbBsn.Rows(0).Item("WDPRES")
		'CHANNEL ROUTING
		Select Case tbBsn.Rows(0).Item("IRTE")
			Case 0
				cboIRTE.SelectedIndex = 0
			Case 1
				cboIRTE.SelectedIndex = 1
		End Select
		txtMSK_CO1.Text = tbBsn.Rows(0).Item("MSK_CO1")
		txtMSK_CO2.Text = tbBsn.Rows(0).Item("MSK_CO2")
		txtMSK_X.Text = tbBsn.Rows(0).Item("MSK_X")
		' IDEG and IWQ follow the same 0/1 pattern as IRTE above, and other codes leave their
		' selection alone.
		Select Case tbBsn.Rows(0).Item("IDEG")
			Case 0
				cboIDEG.SelectedIndex = 0
			Case 1
				cboIDEG.SelectedIndex = 1
		End Select
		Select Case tbBsn.Rows(0).Item("IWQ")
			Case 0
				cboIWQ.SelectedIndex = 0
			Case 1
				cboIWQ.SelectedIndex = 1
		End Select
		txtTRNSRCH.Text = tbBsn.Rows(0).Item("TRNSRCH")
		txtEVRCH.Text = tbBsn.Rows(0).Item("EVRCH")

		' The fields from here on have no section heading. They are copied into text boxes as
		' stored, with no range check during the load.
		txtDDRAIN_BSN.Text = tbBsn.Rows(0).Item("DDRAIN_BSN")
		txtTDRAIN_BSN.Text = tbBsn.Rows(0).Item("TDRAIN_BSN")
		txtGDRAIN_BSN.Text = tbBsn.Rows(0).Item("GDRAIN_BSN")
		txtDORM_HR.Text = tbBsn.Rows(0).Item("DORM_HR")
		txtSMXCO.Text = tbBsn.Rows(0).Item("SMXCO")
		txtFIXCO.Text = tbBsn.Rows(0).Item("FIXCO")
		txtNFIXMX.Text = tbBsn.Rows(0).Item("NFIXMX")
		txtANION_EXCL_BSN.Text = tbBsn.Rows(0).Item("ANION_EXCL_BSN")
		txtCH_ONCO_BSN.Text = tbBsn.Rows(0).Item("CH_ONCO_BSN")
		txtCH_OPCO_BSN.Text = tbBsn.Rows(0).Item("CH_OPCO_BSN")
		txtHLIFE_NGW_BSN.Text = tbBsn.Rows(0).Item("HLIFE_NGW_BSN")
		txtRCN_SUB_BSN.Text = tbBsn.Rows(0).Item("RCN_SUB_BSN")
		txtBC1_BSN.Text = tbBsn.Rows(0).Item("BC1_BSN")
		txtBC2_BSN.Text = tbBsn.Rows(0).Item("BC2_BSN")
		txtBC3_BSN.Text = tbBsn.Rows(0).Item("BC3_BSN")
		txtBC4_BSN.Text = tbBsn.Rows(0).Item("BC4_BSN")
		txtDECR_MIN.Text = tbBsn.Rows(0).Item("DECR_MIN")
		txtICFAC.Text = tbBsn.Rows(0).Item("ICFAC")
		txtRSD_COVCO.Text = tbBsn.Rows(0).Item("RSD_COVCO")
		txtVCRIT.Text = tbBsn.Rows(0).Item("VCRIT")
		txtCSWAT.Text = tbBsn.Rows(0).Item("CSWAT")
		txtRES_STLR_CO.Text = tbBsn.Rows(0).Item("RES_STLR_CO")
		txtBFLO_DIST.Text = tbBsn.Rows(0).Item("BFLO_DIST")
		' IUH and the other code-like values in this block, such as ITDRN, IWTDN, SOL_P_MODEL,
		' IABSTR, IATMODEP, ISMAX and IROUTUNIT, are shown as plain text rather than through combo
		' boxes.
		txtIUH.Text = tbBsn.Rows(0).Item("IUH")
		txtUHALPHA.Text = tbBsn.Rows(0).Item("UHALPHA")
		txtEROS_SPL.Text = tbBsn.Rows(0).Item("EROS_SPL")
		txtRILL_MULT.Text = tbBsn.Rows(0).Item("RILL_MULT")
		txtEROS_EXPO.Text = tbBsn.Rows(0).Item("EROS_EXPO")
		txtSUBD_CHSED.Text = tbBsn.Rows(0).Item("SUBD_CHSED")
		txtC_FACTOR.Text = tbBsn.Rows(0).Item("C_FACTOR")
		txtCH_D50.Text = tbBsn.Rows(0).Item("CH_D50")
		txtSIG_G.Text = tbBsn.Rows(0).Item("SIG_G")
		txtRE_BSN.Text = tbBsn.Rows(0).Item("RE_BSN")
		txtSDRAIN_BSN.Text = tbBsn.Rows(0).Item("SDRAIN_BSN")
		txtDRAIN_CO_BSN.Text = tbBsn.Rows(0).Item("DRAIN_CO_BSN")
		txtPC_BSN.Text = tbBsn.Rows(0).Item("PC_BSN")
		txtLATKSATF_BSN.Text = tbBsn.Rows(0).Item("LATKSATF_BSN")
		txtITDRN.Text = tbBsn.Rows(0).Item("ITDRN")
		txtIWTDN.Text = tbBsn.Rows(0).Item("IWTDN")
		txtSOL_P_MODEL.Text = tbBsn.Rows(0).Item("SOL_P_MODEL")
		txtIABSTR.Text = tbBsn.Rows(0).Item("IABSTR")
		txtIATMODEP.Text = tbBsn.Rows(0).Item("IATMODEP")
        ' DEPFile comes from the first cio row, not from bsn. It is therefore outside the
        ' ArrayParam snapshot below, which covers bsn columns only.
        txtDEPFile.Text = tbCio.Rows(0).Item("DEPFILE")
		txtRAMMO_SUB.Text = tbBsn.Rows(0).Item("RAMMO_SUB")
		txtRCN_SUB.Text = tbBsn.Rows(0).Item("RCN_SUB")
		txtDRYDEP_NH4.Text = tbBsn.Rows(0).Item("DRYDEP_NH4")
		txtDRYDEP_NO3.Text = tbBsn.Rows(0).Item("DRYDEP_NO3")
		txtR2ADJ_BSN.Text = tbBsn.Rows(0).Item("R2ADJ_BSN")
		txtSSTMAXD_BSN.Text = tbBsn.Rows(0).Item("SSTMAXD_BSN")
		txtISMAX.Text = tbBsn.Rows(0).Item("ISMAX")
		txtIROUTUNIT.Text = tbBsn.Rows(0).Item("IROUTUNIT")
		txtCO2_X2.Text = tbBsn.Rows(0).Item("CO2_X2")
        txtCO2_X.Text = tbBsn.Rows(0).Item("CO2_X")
		txtSFSEDMEAN.Text = tbBsn.Rows(0).Item("SFSEDMEAN")
		txtSFSEDSTDEV.Text = tbBsn.Rows(0).Item("SFSEDSTDEV")
		
		'sets the list of pesticides
		Dim varPest() As DataRow
		' Only positive IDs are listed, so ID 0 never adds a pesticide entry. Each ID is looked up
		' in pest by IPNUM with a filter built by concatenation; for example, ID 7 gives "IPNUM =
		' 7". Only the first match is used, and an ID with no pest row leaves an empty array, so
		' varPest(0) throws IndexOutOfRangeException.
		For k = 0 To tbMgt.Rows.Count - 1
			If tbMgt.Rows(k).Item(0) > 0 Then
                varPest = tbPest.Select("IPNUM = " & tbMgt.Rows(k).Item(0))
				cboIRTPEST.Items.Add(varPest(0).Item("PESTNAME"))
			End If
		Next k
		' Column ordinal 55 is read by position. Under the one-column shift used by the snapshot
		' loop below, it lines up with ArrayColumnName(54), IRTPEST. When it is positive, the
		' matching pest name is looked up by the IRTPEST column and matched against the names
		' added above.
		If tbBsn.Rows(0).Item(55) > 0 Then
            varPest = tbPest.Select("IPNUM = " & tbBsn.Rows(0).Item("IRTPEST"))
			cboIRTPEST.SelectedItem = varPest(0).Item("PESTNAME")
		End If
		
		'set the lus in the urban class
		Dim test As String
		' LU_NODRAIN holds the urban land-use names as one string. It is assigned to a String, so
		' it must not be null.
		test = tbBsn.Rows(0).Item("LU_NODRAIN")
		' Items are added in urban row order, so list index k and row k name the same land use
		' when SetSelected(k) runs. InStr returns the 1-based position of URBNAME in the string,
		' or 0, and any nonzero result counts as True. With text "AAA BBB" and name "BBB" it
		' returns 5, so that entry is selected. Matching is by substring, so the separator between
		' names does not matter.
		For k = 0 To tbUrban.Rows.Count - 1
			lstUrbLus.Items.Add(tbUrban.Rows(k).Item("URBNAME"))
			If InStr(test, tbUrban.Rows(k).Item("URBNAME")) Then
				lstUrbLus.SetSelected(k, True)
			End If
		Next k
		
		'fill the array used to keep track of changes in the data
		Dim readValue As TextBox
		' The TextBox only converts each field to text: assigning the Object to Text converts it
		' under Option Strict Off. DBNull is turned into an empty string first because that
		' conversion would fail for it. The box is not added to the form's controls.
		readValue = New TextBox
		' Column 0 is skipped, and column k is stored at row k - 1. For a bsn table with 128
		' columns, rows 0 to 126 are filled, matching ArrayColumnName(0) to ArrayColumnName(126).
		' ArrayParam must have at least Columns.Count - 1 rows.
		For k = 1 To tbBsn.Columns.Count - 1
			If tbBsn.Rows(0).Item(k) Is System.DBNull.Value Then
				readValue.Text = ""
			Else
				readValue.Text = tbBsn.Rows(0).Item(k)
			End If
			' Both entries of a row start with the same text. Until one of them is changed,
			' comparing the two for a parameter shows no change.
			ArrayParam(k - 1, 0) = readValue.Text
			ArrayParam(k - 1, 1) = readValue.Text
		Next k

		'populate the ArrayColumnName() with the column names of the bsn table in the input database
		ArrayColumnName(0) = "SFTMP"
		ArrayColumnName(1) = "SMTMP"
		ArrayColumnName(2) = "SMFMX"
		ArrayColumnName(3) = "SMFMN"
		ArrayColumnName(4) = "TIMP"
		ArrayColumnName(5) = "SNOCOVMX"
		ArrayColumnName(6) = "SNO50COV"
		ArrayColumnName(7) = "IPET"
		ArrayColumnName(8) = "ESCO"
		ArrayColumnName(9) = "EPCO"
		ArrayColumnName(10) = "EVLAI"
		ArrayColumnName(11) = "FFCB"
		ArrayColumnName(12) = "IEVENT"
		ArrayColumnName(13) = "ICRK"
		ArrayColumnName(14) = "SURLAG"
		ArrayColumnName(15) = "ADJ_PKR"
		ArrayColumnName(16) = "PRF_BSN"
		ArrayColumnName(17) = "SPCON"
		ArrayColumnName(18) = "SPEXP"
		ArrayColumnName(19) = "RCN"
		ArrayColumnName(20) = "CMN"
		ArrayColumnName(21) = "N_UPDIS"
		ArrayColumnName(22) = "P_UPDIS"
		ArrayColumnName(23) = "NPERCO"
		ArrayColumnName(24) = "PPERCO"
		ArrayColumnName(25) = "PHOSKD"
		ArrayColumnName(26) = "PSP"
		ArrayColumnName(27) = "RSDCO"
		ArrayColumnName(28) = "PERCOP"
		ArrayColumnName(29) = "ISUBWQ"
		ArrayColumnName(30) = "WDPQ"
		ArrayColumnName(31) = "WGPQ"
		ArrayColumnName(32) = "WDLPQ"
		ArrayColumnName(33) = "WGLPQ"
		ArrayColumnName(34) = "WDPS"
		ArrayColumnName(35) = "WGPS"
		ArrayColumnName(36) = "WDLPS"
		ArrayColumnName(37) = "WGLPS"
		ArrayColumnName(38) = "BACTKDQ"
		ArrayColumnName(39) = "THBACT"
		ArrayColumnName(40) = "WOF_P"
		ArrayColumnName(41) = "WOF_LP"
		ArrayColumnName(42) = "WDPF"
		ArrayColumnName(43) = "WGPF"
		ArrayColumnName(44) = "WDLPF"
		ArrayColumnName(45) = "WGLPF"
		ArrayColumnName(46) = "IRTE"
		ArrayColumnName(47) = "MSK_CO1"
		ArrayColumnName(48) = "MSK_CO2"
		ArrayColumnName(49) = "MSK_X"
		ArrayColumnName(50) = "IDEG"
		ArrayColumnName(51) = "IWQ"
		ArrayColumnName(52) = "TRNSRCH"
		ArrayColumnName(53) = "EVRCH"
		' Index 54 is the IRTPEST entry, whose column the pesticide code above reads by ordinal
		' 55.
		ArrayColumnName(54) = "IRTPEST"
		ArrayColumnName(55) = "ICN"
		ArrayColumnName(56) = "CNCOEF"
		ArrayColumnName(57) = "CDN"
		ArrayColumnName(58) = "SDNCO"
		ArrayColumnName(59) = "BACT_SWF"
		ArrayColumnName(60) = "BACTMX"
		ArrayColumnName(61) = "BACTMINLP"
		ArrayColumnName(62) = "BACTMINP"
		ArrayColumnName(63) = "WDLPRCH"
		ArrayColumnName(64) = "WDPRCH"
		ArrayColumnName(65) = "WDLPRES"
		ArrayColumnName(66) = "WDPRES"
		ArrayColumnName(67) = "TB_ADJ"
		ArrayColumnName(68) = "DEP_IMP"
		ArrayColumnName(69) = "DDRAIN_BSN"
		ArrayColumnName(70) = "TDRAIN_BSN"
		ArrayColumnName(71) = "GDRAIN_BSN"
		ArrayColumnName(72) = "CN_FROZ"
		ArrayColumnName(73) = "ISED_DET"
		' "ETFILE" differs only in case from the "ETFile" name used when filling the text box.
		' DataRow name lookup falls back to a case-insensitive match, so both resolve to the same
		' column.
		ArrayColumnName(74) = "ETFILE"
		ArrayColumnName(75) = "DORM_HR"
		ArrayColumnName(76) = "SMXCO"
		ArrayColumnName(77) = "FIXCO"
		ArrayColumnName(78) = "NFIXMX"
		ArrayColumnName(79) = "ANION_EXCL_BSN"
		ArrayColumnName(80) = "CH_ONCO_BSN"
		ArrayColumnName(81) = "CH_OPCO_BSN"
		ArrayColumnName(82) = "HLIFE_NGW_BSN"
		ArrayColumnName(83) = "RCN_SUB_BSN"
		ArrayColumnName(84) = "BC1_BSN"
		ArrayColumnName(85) = "BC2_BSN"
		ArrayColumnName(86) = "BC3_BSN"
		ArrayColumnName(87) = "BC4_BSN"
		ArrayColumnName(88) = "DECR_MIN"
		ArrayColumnName(89) = "ICFAC"
		ArrayColumnName(90) = "RSD_COVCO"
		ArrayColumnName(91) = "VCRIT"
		ArrayColumnName(92) = "CSWAT"
		ArrayColumnName(93) = "RES_STLR_CO"
		ArrayColumnName(94) = "BFLO_DIST"
		ArrayColumnName(95) = "IUH"
		ArrayColumnName(96) = "UHALPHA"
		' LU_NODRAIN has no text box of its own; its value is the string matched against the urban
		' list above.
		ArrayColumnName(97) = "LU_NODRAIN"
		ArrayColumnName(98) = "EROS_SPL"
		ArrayColumnName(99) = "RILL_MULT"
		ArrayColumnName(100) = "EROS_EXPO"
		ArrayColumnName(101) = "SUBD_CHSED"
		ArrayColumnName(102) = "C_FACTOR"
		ArrayColumnName(103) = "CH_D50"
		ArrayColumnName(104) = "SIG_G"
		ArrayColumnName(105) = "RE_BSN"
		ArrayColumnName(106) = "SDRAIN_BSN"
		ArrayColumnName(107) = "DRAIN_CO_BSN"
		ArrayColumnName(108) = "PC_BSN"
		ArrayColumnName(109) = "LATKSATF_BSN"
		ArrayColumnName(110) = "ITDRN"
		ArrayColumnName(111) = "IWTDN"
		ArrayColumnName(112) = "SOL_P_MODEL"
		ArrayColumnName(113) = "IABSTR"
		ArrayColumnName(114) = "IATMODEP"
		ArrayColumnName(115) = "RAMMO_SUB"
		ArrayColumnName(116) = "RCN_SUB"
		ArrayColumnName(117) = "DRYDEP_NH4"
		ArrayColumnName(118) = "DRYDEP_NO3"
		ArrayColumnName(119) = "R2ADJ_BSN"
		ArrayColumnName(120) = "SSTMAXD_BSN"
		ArrayColumnName(121) = "ISMAX"
		ArrayColumnName(122) = "IROUTUNIT"
		ArrayColumnName(123) = "CO2_X2"
        ArrayColumnName(124) = "CO2_X"
		ArrayColumnName(125) = "SFSEDMEAN"
		ArrayColumnName(126) = "SFSEDSTDEV"
		
		' Each tooltip appends the range for its parameter, looked up by name in htMin and htMax.
		' For example, MIN_ -5 and MAX_ 5 for SFTMP would end the text with "Min -5 Max 5". The
		' lookup keys must match CRNAME values in bsnrng.
		ToolTip1.SetToolTip(txtSFTMP, "[OPTIONAL] Snowfall temperature. Min " & htMin("SFTMP") & " Max " & htMax("SFTMP"))
		ToolTip1.SetToolTip(txtSMTMP, "[OPTIONAL] Snow melt base temperature. Min " & htMin("SMTMP") & " Max " & htMax("SMTMP"))
		ToolTip1.SetToolTip(txtSMFMX, "[OPTIONAL] Maximum melt rate for snow during year (occurs on summer solstice). Min " & htMin("SMFMX") & " Max " & htMax("SMFMX"))
		ToolTip1.SetToolTip(txtSMFMN, "[OPTIONAL] Minimum melt rate for snow during the year (occurs on winter solstice). Min " & htMin("SMFMN") & " Max " & htMax("SMFMN"))
		ToolTip1.SetToolTip(txtTIMP, "[OPTIONAL] Snow pack temperature lag factor. Min " & htMin("TIMP") & " Max " & htMax("TIMP"))
		ToolTip1.SetToolTip(txtSNOCOVMX, "[OPTIONAL] Minimum snow water content that corresponds to 100% snow cover. Min " & htMin("SNOCOVMX") & " Max " & htMax("SNOCOVMX"))
		ToolTip1.SetToolTip(txtSNO50COV, "[OPTIONAL] Snow water equivalent that corresponds to 50% snow cover. Min " & htMin("SNO50COV") & " Max " & htMax("SNO50COV"))
		ToolTip1.SetToolTip(txtEVLAI, "[OPTIONAL] Leaf area index at which no evaporation occurs from water surface. Min " & htMin("EVLAI") & " Max " & htMax("EVLAI"))
		ToolTip1.SetToolTip(txtFFCB, "[OPTIONAL] Initial soil water storage expressed as a fraction of field capacity water content. Min " & htMin("FFCB") & " Max " & htMax("FFCB"))
		ToolTip1.SetToolTip(txtSURLAG, "[OPTIONAL] Surface runoff lag time. Min " & htMin("SURLAG") & " Max " & htMax("SURLAG"))
		ToolTip1.SetToolTip(txtPRF, "[OPTIONAL] Peak rate adjustment factor for sediment routing in the main channel. Min " & htMin("PRF") & " Max " & htMax("PRF"))
		ToolTip1.SetToolTip(txtSPCON, "[OPTIONAL] Linear parameter for calculating the maximum amount of sediment that can be reentrained during channel sediment routing. Min " & htMin("SPCON") & " Max " & htMax("SPCON"))
		ToolTip1.SetToolTip(txtSPEXP, "[OPTIONAL] Exponent parameter for calculating sediment reentrained in channel sediment routing. Min " & htMin("SPEXP") & " Max " & htMax("SPEXP"))
		' The routing coefficients carry no [OPTIONAL] tag, unlike the snow, evaporation and
		' nutrient parameters above.
		ToolTip1.SetToolTip(txtMSK_CO1, "Calibration coefficient used to control impact of the storage time constant for normal flow. Min " & htMin("MSK_CO1") & " Max " & htMax("MSK_CO1"))
		ToolTip1.SetToolTip(txtMSK_CO2, "Calibration coefficient used to control impact of the storage time constant fro low flow. Min " & htMin("MSK_CO2") & " Max " & htMax("MSK_CO2"))
		ToolTip1.SetToolTip(txtMSK_X, "Weighting factor controlling relative importance of inflow rate and outflow rate in determining water storage in reach segment. Min " & htMin("MSK_X") & " Max " & htMax("MSK_X"))
		ToolTip1.SetToolTip(txtEVRCH, "[OPTIONAL] Reach evaporation adjustment factor. Min " & htMin("EVRCH") & " Max " & htMax("EVRCH"))
		ToolTip1.SetToolTip(txtRCN, "[OPTIONAL] Concentration of nitrogen in rainfall. Min " & htMin("RCN") & " Max " & htMax("RCN"))
		ToolTip1.SetToolTip(txtCMN, "[OPTIONAL] Rate factor for humus mineralization of active organic nitrogen. Min " & htMin("CMN") & " Max " & htMax("CMN"))
		ToolTip1.SetToolTip(txtNPERCO, "[OPTIONAL] Nitrogen percolation coefficient. Min " & htMin("NPERCO") & " Max " & htMax("NPERCO"))
		ToolTip1.SetToolTip(txtPPERCO, "[OPTIONAL] Phosphorus percolation coefficient. Min " & htMin("PPERCO") & " Max " & htMax("PPERCO"))
		ToolTip1.SetToolTip(txtPHOSKD, "[OPTIONAL] Phosphorus soil partitioning coefficient. Min " & htMin("PHOSKD") & " Max " & htMax("PHOSKD"))
		ToolTip1.SetToolTip(txtPSP, "[OPTIONAL] Phosphorus sorption coefficient. Min " & htMin("PSP") & " Max " & htMax("PSP"))
		ToolTip1.SetToolTip(txtRSDCO, "[OPTIONAL] Residue decomposition coefficient. Min " & htMin("RSDCO") & " Max " & htMax("RSDCO"))
		ToolTip1.SetToolTip(txtPERCOP, "[OPTIONAL] Pesticide percolation coefficient. Min " & htMin("PERCOP") & " Max " & htMax("PERCOP"))
		ToolTip1.SetToolTip(txtWDPQ, "[OPTIONAL] Die-off factor for persistent bacteria in soil solution. Min " & htMin("WDPQ") & " Max " & htMax("WDPQ"))
		ToolTip1.SetToolTip(txtWGPQ, "[OPTIONAL] Growth factor for persistent bacteria in soil solution. Min " & htMin("WGPQ") & " Max " & htMax("WGPQ"))
		ToolTip1.SetToolTip(txtWDLPQ, "[OPTIONAL] Die-off factor for less persistent bacteria in soil solution. Min " & htMin("WDLPQ") & " Max " & htMax("WDLPQ"))
		ToolTip1.SetToolTip(txtWGLPQ, "[OPTIONAL] Growth factor for less persistent bacteria in soil solution. Min " & htMin("WGLPQ") & " Max " & htMax("WGLPQ"))
		ToolTip1.SetToolTip(txtWDPS, "[OPTIONAL] Die-off factor for persistent bacteria adsorbed to soil particles. Min " & htMin("WDPS") & " Max " & htMax("WDPS"))
		ToolTip1.SetToolTip(txtWGPS, "[OPTIONAL] Growth factor for persistent bacteria adsorbed to soil particles. Min " & htMin("WGPS") & " Max " & htMax("WGPS"))
		ToolTip1.SetToolTip(txtWDLPS, "[OPTIONAL] Die-off factor for less persistent bacteria adsorbed to soil particles. Min " & htMin("WDLPS") & " Max " & htMax("WDLPS"))
		ToolTip1.SetToolTip(txtWGLPS, "[OPTIONAL] Growth factor for less persistent bacteria adsorbed to soil particles. Min " & htMin("WGLPS") & " Max " & htMax("WGLPS"))
		ToolTip1.SetToolTip(txtBACTKDQ, "[OPTIONAL] Growth factor for less persistent bacteria adsorbed to soil particles. Min " & htMin("BACTKDQ") & " Max " & htMax("BACTKDQ"))
		ToolTip1.SetToolTip(txtTHBACT, "[OPTIONAL] Temperature adjustment factor for bacteria die-off/growth. Min " & htMin("THBACT") & " Max " & htMax("THBACT"))
		
		' ESCO and EPCO also carry no [OPTIONAL] tag, while the drain parameters that follow do.
		ToolTip1.SetToolTip(txtESCO, "Soil evaporation compensation factor. Min " & htMin("ESCO") & " Max " & htMax("ESCO"))
		ToolTip1.SetToolTip(txtEPCO, "Plant uptake compensation factor. Min " & htMin("EPCO") & " Max " & htMax("EPCO"))
		ToolTip1.SetToolTip(txtDDRAIN_BSN, "[OPTIONAL] Depth to subsurface drain. Min " & htMin("DDRAIN_BSN") & " Max " & htMax("DDRAIN_BSN"))
		ToolTip1.SetToolTip(txtTDRAIN_BSN, "[OPTIONAL] Time to drain soil to field capacity. Min " & htMin("TDRAIN_BSN") & " Max " & htMax("TDRAIN_BSN"))
		ToolTip1.SetToolTip(txtGDRAIN_BSN, "[OPTIONAL] Drain tile lag time. Min " & htMin("GDRAIN_BSN") & " Max " & htMax("GDRAIN_BSN"))
		
		' Combo boxes get a description only, with no Min or Max, because their values are picked
		' from fixed lists rather than typed.
		ToolTip1.SetToolTip(cboIPET, "Potential evapotranspiration (PET) method")
        ToolTip1.SetToolTip(txtDEPIMP_BSN, "[OPTIONAL] Depth to impervious layer for modeling perched water tables " & htMin("DEP_IMP") & " Max " & htMax("DEP_IMP"))
		ToolTip1.SetToolTip(cboIEVENT, "Rainfall/runoff/routing option")
		ToolTip1.SetToolTip(cboICN, "Daily curve number calculation method")
		ToolTip1.SetToolTip(txtCNCOEF, "[OPTIONAL] Plant ET curve number coefficient. Min " & htMin("CNCOEF") & " Max " & htMax("CNCOEF"))
		ToolTip1.SetToolTip(cboICRK, "Crack flow code.")
		ToolTip1.SetToolTip(cboISED_DET, "Code governing calculation of daily maximum half-hour rainfall value.")
		ToolTip1.SetToolTip(txtADJ_PKR, "Peak rate adjustment factor for sediment routing in the subbasin (tributary channels). " & " Min " & htMin("ADJ_PKR") & " Max " & htMax("ADJ_PKR"))
		ToolTip1.SetToolTip(txtTB_ADJ, "Adjustment factor for subdaily unit hydrograph basetime. Min " & htMin("TB_ADJ") & " Max " & htMax("TB_ADJ"))
		ToolTip1.SetToolTip(txtCDN, "Denitrification exponential rate coefficient. Min " & htMin("CDN") & " Max " & htMax("CDN"))
		' Tooltips built with htDef open with the DEF value stored for the parameter in bsnrng,
		' followed by its range. For example, DEF 0.5, MIN_ 0 and MAX_ 1 would read "0.5 Min 0 Max
		' 1".
		ToolTip1.SetToolTip(txtSDNCO, htDef("SDNCO") & " Min " & htMin("SDNCO") & " Max " & htMax("SDNCO"))
		ToolTip1.SetToolTip(txtN_UPDIS, htDef("N_UPDIS") & " Min " & htMin("N_UPDIS") & " Max " & htMax("N_UPDIS"))
		ToolTip1.SetToolTip(txtP_UPDIS, htDef("P_UPDIS") & " Min " & htMin("P_UPDIS") & " Max " & htMax("P_UPDIS"))
		ToolTip1.SetToolTip(cboISUBWQ, "Subbasin water quality code.")
		ToolTip1.SetToolTip(txtWDPF, htDef("WDPF") & " Min " & htMin("WDPF") & " Max " & htMax("WDPF"))
		ToolTip1.SetToolTip(txtWGPF, htDef("WGPF") & " Min " & htMin("WGPF") & " Max " & htMax("WGPF"))
		ToolTip1.SetToolTip(txtWDLPF, htDef("WDLPF") & " Min " & htMin("WDLPF") & " Max " & htMax("WDLPF"))
		ToolTip1.SetToolTip(txtWGLPF, htDef("WGLPF") & " Min " & htMin("WGLPF") & " Max " & htMax("WGLPF"))
		ToolTip1.SetToolTip(txtBACT_SWF, htDef("BACT_SWF") & " Min " & htMin("BACT_SWF") & " Max " & htMax("BACT_SWF"))
		ToolTip1.SetToolTip(txtWOF_P, htDef("WOF_P") & " Min " & htMin("WOF_P") & " Max " & htMax("WOF_P"))
		ToolTip1.SetToolTip(txtWOF_LP, htDef("WOF_LP") & " Min " & htMin("WOF_LP") & " Max " & htMax("WOF_LP"))
		' BACTMX keeps a fixed description, unlike the htDef text used by the neighbouring
		' bacteria parameters.
		ToolTip1.SetToolTip(txtBACTMX, "Bacteria percolation coefficient. Min " & htMin("BACTMX") & " Max " & htMax("BACTMX"))
		ToolTip1.SetToolTip(txtBACTMINLP, htDef("BACTMINLP") & " Min " & htMin("BACTMINLP") & " Max " & htMax("BACTMINLP"))
		ToolTip1.SetToolTip(txtBACTMINP, htDef("BACTMINP") & " Min " & htMin("BACTMINP") & " Max " & htMax("BACTMINP"))
		ToolTip1.SetToolTip(txtWDLPRCH, htDef("WDLPRCH") & " Min " & htMin("WDLPRCH") & " Max " & htMax("WDLPRCH"))
		ToolTip1.SetToolTip(txtWDPRCH, htDef("WDPRCH") & " Min " & htMin("WDPRCH") & " Max " & htMax("WDPRCH"))
		ToolTip1.SetToolTip(txtWDLPRES, htDef("WDLPRES") & " Min " & htMin("WDLPRES") & " Max " & htMax("WDLPRES"))
		ToolTip1.SetToolTip(txtWDPRES, htDef("WDPRES") & " Min " & htMin("WDPRES") & " Max " & htMax("WDPRES"))
		ToolTip1.SetToolTip(cboIRTE, "Channel water routing method.")
		ToolTip1.SetToolTip(txtTRNSRCH, "Fraction of transmission losses from main channel that enter deep aquifer. The remainder if the transmission losses enter bank storage. Min " & htMin("TRNSRCH") & " Max " & htMax("TRNSRCH"))
		ToolTip1.SetToolTip(cboIDEG, "Channel degradation code.")
		ToolTip1.SetToolTip(cboIWQ, "In-stream water quality code.")
		' The pesticide combo shows no range because its items are names taken from pest.
		ToolTip1.SetToolTip(cboIRTPEST, "Identification number of pesticide to be routed through the watershed channel network.")
		ToolTip1.SetToolTip(txtDORM_HR, htDef("DORM_HR") & " Min " & htMin("DORM_HR") & " Max " & htMax("DORM_HR"))
		ToolTip1.SetToolTip(txtSMXCO, htDef("SMXCO") & " Min " & htMin("SMXCO") & " Max " & htMax("SMXCO"))
		ToolTip1.SetToolTip(txtFIXCO, htDef("FIXCO") & " Min " & htMin("FIXCO") & " Max " & htMax("FIXCO"))
		ToolTip1.SetToolTip(txtNFIXMX, htDef("NFIXMX") & " Min " & htMin("NFIXMX") & " Max " & htMax("NFIXMX"))
		ToolTip1.SetToolTip(txtANION_EXCL_BSN, htDef("ANION_EXCL_BSN") & " Min " & htMin("ANION_EXCL_BSN") & " Max " & htMax("ANION_EXCL_BSN"))
		ToolTip1.SetToolTip(txtCH_ONCO_BSN, htDef("CH_ONCO_BSN") & " Min " & htMin("CH_ONCO_BSN") & " Max " & htMax("CH_ONCO_BSN"))
		ToolTip1.SetToolTip(txtCH_OPCO_BSN, htDef("CH_OPCO_BSN") & " Min " & htMin("CH_OPCO_BSN") & " Max " & htMax("CH_OPCO_BSN"))
		ToolTip1.SetToolTip(txtHLIFE_NGW_BSN, htDef("HLIFE_NGW_BSN") & " Min " & htMin("HLIFE_NGW_BSN") & " Max " & htMax("HLIFE_NGW_BSN"))
		ToolTip1.SetToolTip(txtRCN_SUB_BSN, htDef("RCN_SUB_BSN") & " Min " & htMin("RCN_SUB_BSN") & " Max " & htMax("RCN_SUB_BSN"))
		ToolTip1.SetToolTip(txtBC1_BSN, htDef("BC1_BSN") & " Min " & htMin("BC1_BSN") & " Max " & htMax("BC1_BSN"))
		ToolTip1.SetToolTip(txtBC2_BSN, htDef("BC2_BSN") & " Min " & htMin("BC2_BSN") & " Max " & htMax("BC2_BSN"))
		ToolTip1.SetToolTip(txtBC3_BSN, htDef("BC3_BSN") & " Min " & htMin("BC3_BSN") & " Max " & htMax("BC3_BSN"))
		ToolTip1.SetToolTip(txtBC4_BSN, htDef("BC4_BSN") & " Min " & htMin("BC4_BSN") & " Max " & htMax("BC4_BSN"))
		ToolTip1.SetToolTip(txtDECR_MIN, htDef("DECR_MIN") & " Min " & htMin("DECR_MIN") & " Max " & htMax("DECR_MIN"))
		ToolTip1.SetToolTip(txtICFAC, htDef("ICFAC") & " Min " & htMin("ICFAC") & " Max " & htMax("ICFAC"))
		ToolTip1.SetToolTip(txtRSD_COVCO, htDef("RSD_COVCO") & " Min " & htMin("RSD_COVCO") & " Max " & htMax("RSD_COVCO"))
		ToolTip1.SetToolTip(txtVCRIT, htDef("VCRIT") & " Min " & htMin("VCRIT") & " Max " & htMax("VCRIT"))
		ToolTip1.SetToolTip(txtCSWAT, htDef("CSWAT") & " Min " & htMin("CSWAT") & " Max " & htMax("CSWAT"))
		ToolTip1.SetToolTip(txtRES_STLR_CO, htDef("RES_STLR_CO") & " Min " & htMin("RES_STLR_CO") & " Max " & htMax("RES_STLR_CO"))
		ToolTip1.SetToolTip(txtBFLO_DIST, htDef("BFLO_DIST") & " Min " & htMin("BFLO_DIST") & " Max " & htMax("BFLO_DIST"))
		' Code values shown in text boxes, such as IUH, get the same numeric range tooltip as the
		' continuous parameters.
		ToolTip1.SetToolTip(txtIUH, htDef("IUH") & " Min " & htMin("IUH") & " Max " & htMax("IUH"))
		ToolTip1.SetToolTip(txtUHALPHA, htDef("UHALPHA") & " Min " & htMin("UHALPHA") & " Max " & htMax("UHALPHA"))
		ToolTip1.SetToolTip(txtEROS_SPL, htDef("EROS_SPL") & " Min " & htMin("EROS_SPL") & " Max " & htMax("EROS_SPL"))
		ToolTip1.SetToolTip(txtRILL_MULT, htDef("RILL_MULT") & " Min " & htMin("RILL_MULT") & " Max " & htMax("RILL_MULT"))
		ToolTip1.SetToolTip(txtEROS_EXPO, htDef("EROS_EXPO") & " Min " & htMin("EROS_EXPO") & " Max " & htMax("EROS_EXPO"))
		ToolTip1.SetToolTip(txtSUBD_CHSED, htDef("SUBD_CHSED") & " Min " & htMin("SUBD_CHSED") & " Max " & htMax("SUBD_CHSED"))
		ToolTip1.SetToolTip(txtC_FACTOR, htDef("C_FACTOR") & " Min " & htMin("C_FACTOR") & " Max " & htMax("C_FACTOR"))
		ToolTip1.SetToolTip(txtCH_D50, htDef("CH_D50") & " Min " & htMin("CH_D50") & " Max " & htMax("CH_D50"))
		ToolTip1.SetToolTip(txtSIG_G, htDef("SIG_G") & " Min " & htMin("SIG_G") & " Max " & htMax("SIG_G"))
		ToolTip1.SetToolTip(txtRE_BSN, htDef("RE_BSN") & " Min " & htMin("RE_BSN") & " Max " & htMax("RE_BSN"))
		ToolTip1.SetToolTip(txtSDRAIN_BSN, htDef("SDRAIN_BSN") & " Min " & htMin("SDRAIN_BSN") & " Max " & htMax("SDRAIN_BSN"))
		ToolTip1.SetToolTip(txtDRAIN_CO_BSN, htDef("DRAIN_CO_BSN") & " Min " & htMin("DRAIN_CO_BSN") & " Max " & htMax("DRAIN_CO_BSN"))
		ToolTip1.SetToolTip(txtPC_BSN, htDef("PC_BSN") & " Min " & htMin("PC_BSN") & " Max " & htMax("PC_BSN"))
		ToolTip1.SetToolTip(txtLATKSATF_BSN, htDef("LATKSATF_BSN") & " Min " & htMin("LATKSATF_BSN") & " Max " & htMax("LATKSATF_BSN"))
		ToolTip1.SetToolTip(txtITDRN, htDef("ITDRN") & " Min " & htMin("ITDRN") & " Max " & htMax("ITDRN"))
		ToolTip1.SetToolTip(txtIWTDN, htDef("IWTDN") & " Min " & htMin("IWTDN") & " Max " & htMax("IWTDN"))
		ToolTip1.SetToolTip(txtSOL_P_MODEL, htDef("SOL_P_MODEL") & " Min " & htMin("SOL_P_MODEL") & " Max " & htMax("SOL_P_MODEL"))
		ToolTip1.SetToolTip(txtIABSTR, htDef("IABSTR") & " Min " & htMin("IABSTR") & " Max " & htMax("IABSTR"))
		ToolTip1.SetToolTip(txtIATMODEP, htDef("IATMODEP") & " Min " & htMin("IATMODEP") & " Max " & htMax("IATMODEP"))
		ToolTip1.SetToolTip(txtRAMMO_SUB, htDef("RAMMO_SUB") & " Min " & htMin("RAMMO_SUB") & " Max " & htMax("RAMMO_SUB"))
		ToolTip1.SetToolTip(txtRCN_SUB, htDef("RCN_SUB") & " Min " & htMin("RCN_SUB") & " Max " & htMax("RCN_SUB"))
		ToolTip1.SetToolTip(txtDRYDEP_NH4, htDef("DRYDEP_NH4") & " Min " & htMin("DRYDEP_NH4") & " Max " & htMax("DRYDEP_NH4"))
		ToolTip1.SetToolTip(txtDRYDEP_NO3, htDef("DRYDEP_NO3") & " Min " & htMin("DRYDEP_NO3") & " Max " & htMax("DRYDEP_NO3"))
		ToolTip1.SetToolTip(txtR2ADJ_BSN, htDef("R2ADJ_BSN") & " Min " & htMin("R2ADJ_BSN") & " Max " & htMax("R2ADJ_BSN"))
		ToolTip1.SetToolTip(txtSSTMAXD_BSN, htDef("SSTMAXD_BSN") & " Min " & htMin("SSTMAXD_BSN") & " Max " & htMax("SSTMAXD_BSN"))
		ToolTip1.SetToolTip(txtISMAX, htDef("ISMAX") & " Min " & htMin("ISMAX") & " Max " & htMax("ISMAX"))
		ToolTip1.SetToolTip(txtIROUTUNIT, htDef("IROUTUNIT") & " Min " & htMin("IROUTUNIT") & " Max " & htMax("IROUTUNIT"))
		ToolTip1.SetToolTip(txtCO2_X2, htDef("CO2_X2") & " Min " & htMin("CO2_X2") & " Max " & htMax("CO2_X2"))
        ToolTip1.SetToolTip(txtCO2_X, htDef("CO2_X") & " Min " & htMin("CO2_X") & " Max " & htMax("CO2_X"))
		ToolTip1.SetToolTip(txtSFSEDMEAN, htDef("SFSEDMEAN") & " Min " & htMin("SFSEDMEAN") & " Max " & htMax("SFSEDMEAN"))
		' These last entries cover the parameters at the end of the ArrayColumnName list. Controls
		' without a SetToolTip call in this method, such as txtETFile, txtDEPFile, txtCN_FROZ and
		' lstUrbLus, get no tooltip from it.
		ToolTip1.SetToolTip(txtSFSEDSTDEV, htDef("SFSEDSTDEV") & " Min " & htMin("SFSEDSTDEV") & " Max " & htMax("SFSEDSTDEV"))
		
	End Sub
End Class
