Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class frmCropEdit
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds the table filled from the crop query under the name "crop". tbCrop is taken from this
	''' set, so both refer to the same table.
	''' </summary>
	Public dsCropInput As DataSet
	Public adpCropInput As OleDb.OleDbDataAdapter
	Public cmdCropInput As OleDb.OleDbCommand
	''' <summary>
	''' Rows stay in CROPNAME order, and row i backs lstCrop item i. Reordering or removing rows
	''' without rebuilding the list box would break that pairing.
	''' </summary>
	Public tbCrop As DataTable

    ''' <summary>
    ''' Reads the cropdefault table over the same connection as the crop table. The command and
    ''' adapter stay as fields after Load.
    ''' </summary>
    Public adpCropDefInput As OleDb.OleDbDataAdapter
    Public cmdCropDefInput As OleDb.OleDbCommand
    ''' <summary>
    ''' Source of the defaults that cmdDefault_Click copies into the form by column position,
    ''' matched on CPNM. It is filled once in Load and not refreshed while the form is open.
    ''' </summary>
    Public tbCropDef As DataTable

	''' <summary>
	''' Created with the form, so it exists before Load or frmCropEdit_MouseEnter touch it. Both add
	''' this same instance to ContextMenu1, and its Click handler is attached only in Load.
	''' </summary>
	Private m_HelpItem As New MenuItem

	''' <summary>
	''' Used to load croprng during Load. The rows of tbRange then feed htMin and htMax and are not
	''' read again.
	''' </summary>
	Public adpSwatGDB As OleDb.OleDbDataAdapter
	Public cmdSwatGDB As OleDb.OleDbCommand
	Public tbRange As DataTable

	''' <summary>
	''' Keyed by the CRNAME value of each croprng row, with its MAX_ value. Tooltips look it up by a
	''' field code such as "BIO_E".
	''' </summary>
	Private htMax As New Hashtable
	''' <summary>
	''' Uses the same keys as htMax but holds MIN_, so each code has a paired lower and upper bound.
	''' </summary>
	Private htMin As New Hashtable

    Friend WithEvents cmdLookUpSCS As System.Windows.Forms.Button
	Friend WithEvents cmdLookUpOVN As System.Windows.Forms.Button
	Friend WithEvents txtCN2C As System.Windows.Forms.TextBox
	Friend WithEvents txtCN2D As System.Windows.Forms.TextBox
	Friend WithEvents txtCN2A As System.Windows.Forms.TextBox
	Friend WithEvents txtCN2B As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddNew As System.Windows.Forms.Button
	Friend WithEvents cmdExit As System.Windows.Forms.Button
	Friend WithEvents cmdSave As System.Windows.Forms.Button
	Friend WithEvents cmdCancelEdits As System.Windows.Forms.Button
	Friend WithEvents txtFRGRW1 As System.Windows.Forms.TextBox
	Friend WithEvents txtBLAI As System.Windows.Forms.TextBox
	Friend WithEvents txtHVSTI As System.Windows.Forms.TextBox
	Friend WithEvents txtCPNM As System.Windows.Forms.TextBox
	Friend WithEvents txtCROPNAME As System.Windows.Forms.TextBox
	Friend WithEvents txtFRGRW2 As System.Windows.Forms.TextBox
	Friend WithEvents lstCrop As System.Windows.Forms.ListBox
	Friend WithEvents cboIDC As System.Windows.Forms.ComboBox
	Friend WithEvents txtLAIMX1 As System.Windows.Forms.TextBox
	Friend WithEvents txtLAIMX2 As System.Windows.Forms.TextBox
	Friend WithEvents txtDLAI As System.Windows.Forms.TextBox
	Friend WithEvents txtCHTMX As System.Windows.Forms.TextBox
	Friend WithEvents txtCNYLD As System.Windows.Forms.TextBox
	Friend WithEvents txtCPYLD As System.Windows.Forms.TextBox
	Friend WithEvents txtBN3 As System.Windows.Forms.TextBox
	Friend WithEvents txtBN2 As System.Windows.Forms.TextBox
	Friend WithEvents txtBN1 As System.Windows.Forms.TextBox
	Friend WithEvents txtBP3 As System.Windows.Forms.TextBox
	Friend WithEvents txtBP2 As System.Windows.Forms.TextBox
	Friend WithEvents txtBP1 As System.Windows.Forms.TextBox
	Friend WithEvents txtGSI As System.Windows.Forms.TextBox
	Friend WithEvents txtWSYF As System.Windows.Forms.TextBox
	Friend WithEvents txtWAVP As System.Windows.Forms.TextBox
	Friend WithEvents txtFRGMAX As System.Windows.Forms.TextBox
	Friend WithEvents txtVPDFR As System.Windows.Forms.TextBox
	Friend WithEvents txtCO2HI As System.Windows.Forms.TextBox
	Friend WithEvents chkFert As System.Windows.Forms.CheckBox
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents txtRDMX As System.Windows.Forms.TextBox
	Friend WithEvents txtBIOEHI As System.Windows.Forms.TextBox
	Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
	Friend WithEvents txtT_BASE As System.Windows.Forms.TextBox
    Friend WithEvents txtT_OPT As System.Windows.Forms.TextBox
    Friend WithEvents txtBIO_E As System.Windows.Forms.TextBox
    Friend WithEvents txtUSLE_C As System.Windows.Forms.TextBox
    Friend WithEvents txtALAI_MIN As System.Windows.Forms.TextBox
    Friend WithEvents txtRSDCO_PL As System.Windows.Forms.TextBox
    Friend WithEvents txtEXT_COEF As System.Windows.Forms.TextBox
    Friend WithEvents txtBMX_TREES As System.Windows.Forms.TextBox
    Friend WithEvents txtMAT_YRS As System.Windows.Forms.TextBox
    Friend WithEvents txtBIO_LEAF As System.Windows.Forms.TextBox
    Friend WithEvents txtBM_DIEOFF As System.Windows.Forms.TextBox
    Friend WithEvents txtOV_N As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Runs on every close, after frmCropEdit_Closing has written the plant data, and closes the
    ''' database connection.
    ''' </summary>
    Private Sub frmCropEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' At this point cnSwatParam is the second connection that Load opened. The first one was
        ' already closed in Load before the field was replaced.
        cnSwatParam.Close()
    End Sub

	''' <summary>
	''' Order matters: the range table must fill htMin and htMax before the tooltips below read from
	''' them, and tbCrop must be filled before the list box is built from it.
	''' </summary>
	Private Sub frmCropEdit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Serves as the row index, first for the range rows and then for the crop rows.
		Dim i As Integer
		' Holds the last row index of tbCrop, not the row count.
		Dim nCrop As Integer

		'Open the connection to the database
		cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + m_wsnSwatGDB)
		' Open throws if the database at m_wsnSwatGDB cannot be opened. The load then stops before
		' any table, list item or tooltip is set up.
		cnSwatParam.Open()

		'Connect to SWAT Param data file
		cmdSwatGDB = New OleDbCommand("SELECT * FROM croprng ;", cnSwatParam)
		' The query may run this many seconds before it fails.
		cmdSwatGDB.CommandTimeout = 30
		adpSwatGDB = New OleDbDataAdapter
		adpSwatGDB.SelectCommand = cmdSwatGDB
		tbRange = New DataTable
		' The connection is already open, so Fill runs the query on it and leaves it open for the
		' next steps.
		adpSwatGDB.Fill(tbRange)

		'Fill hash table
		For i = 0 To tbRange.Rows.Count - 1
			' Hashtable.Add throws on a duplicate key, so a repeated CRNAME in croprng stops the
			' form from loading.
			htMax.Add(tbRange.Rows(i).Item("CRNAME"), tbRange.Rows(i).Item("MAX_"))
			' Both tables are filled from the same row in one pass. So when a row is added, its
			' name gets a minimum and a maximum together.
			htMin.Add(tbRange.Rows(i).Item("CRNAME"), tbRange.Rows(i).Item("MIN_"))
		Next i
		i = 0

		'Add the help menu
		m_HelpItem.Text = "Help"
        ' The item starts as "Help". frmCropEdit_MouseEnter later clears the menu, renames the
        ' item and adds it back.
        Me.ContextMenu1.MenuItems.Add(m_HelpItem)
		' The handler is attached only here. Re-adding the item in frmCropEdit_MouseEnter attaches
		' nothing new, so each click runs m_HelpItem_Click once.
		AddHandler m_HelpItem.Click, New EventHandler(AddressOf m_HelpItem_Click)

        ' The range query is finished, so this connection is closed before the field points at a
        ' new one. Replacing it without closing would leave the first connection open with no
        ' reference to it.
        cnSwatParam.Close()
        cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + m_wsnSwatGDB)
        cnSwatParam.Open()
        ' Rows come back sorted by CROPNAME and are added to the list box in row order, so list
        ' position i matches tbCrop.Rows(i).
        cmdCropInput = New OleDbCommand("SELECT * FROM crop ORDER BY CROPNAME", cnSwatParam)
        cmdCropInput.CommandTimeout = 30
        adpCropInput = New OleDbDataAdapter
        adpCropInput.SelectCommand = cmdCropInput
        dsCropInput = New DataSet
        ' The table is registered under the name "crop" so it can be fetched by that name on the
        ' next line.
        adpCropInput.Fill(dsCropInput, "crop")
        ' tbCrop is the table held inside dsCropInput, so changes made through tbCrop are seen in
        ' the data set.
        tbCrop = dsCropInput.Tables("crop")

        'Connect to default crop db
        cmdCropDefInput = New OleDbCommand("SELECT * FROM cropdefault ORDER BY CROPNAME", cnSwatParam)
        cmdCropInput.CommandTimeout = 30
        adpCropDefInput = New OleDbDataAdapter()
        adpCropDefInput.SelectCommand = cmdCropDefInput
        tbCropDef = New DataTable
        ' Fills tbCropDef with every cropdefault row, in CROPNAME order, for cmdDefault_Click to
        ' search.
        adpCropDefInput.Fill(tbCropDef)

		'Add crops to the list box
		nCrop = tbCrop.Rows.Count - 1
		' When the crop table is empty, nCrop is -1 and the loop body never runs, so the list box
		' stays empty.
		For i = 0 To nCrop
			' The column is taken by position, not by name, so this depends on the column order
			' SELECT * returns from the crop table.
			lstCrop.Items.Add(tbCrop.Rows(i).Item(4))
		Next i

		'Set read only properties
		txtCROPNAME.ReadOnly = True
		' ReadOnly blocks only typing. cmdDefault_Click still sets both boxes from code when a
		' default row matches.
		txtCPNM.ReadOnly = True

		'Add mouse over tips
		ToolTip1.SetToolTip(lstCrop, "Select land cover/ plant to edit the parameters")
		' These first tooltips are plain descriptions. Only the parameter boxes further down add a
		' Min and Max range.
		ToolTip1.SetToolTip(cboIDC, "Land Cover/Plant Classification")
		ToolTip1.SetToolTip(chkFert, "If checked this crop is going to be fertilized")
        ToolTip1.SetToolTip(cmdLookUpOVN, "Lookup table for Manning's vales")
        ToolTip1.SetToolTip(cmdLookUpSCS, "Lookup table for SCS runoff curve numbers")
        ToolTip1.SetToolTip(cmdAddNew, "Add a new crop type")
		ToolTip1.SetToolTip(cmdCancelEdits, "Reset variables to default values")
		ToolTip1.SetToolTip(cmdSave, "Save Edits")
		ToolTip1.SetToolTip(cmdExit, "Exit database editing")
		' Column 4 feeds this box's text both in the list box, from crop, and in cmdDefault_Click,
		' from cropdefault. Both tables must keep the name in that position.
		ToolTip1.SetToolTip(txtCROPNAME, "Crop description name")
		' This code is what cmdDefault_Click matches against the CPNM column of cropdefault.
		ToolTip1.SetToolTip(txtCPNM, "4-character code to represent the land cover/plant name")
		' A key missing from croprng gives Nothing, which & treats as an empty string. The tooltip
		' then shows "Min  Max " with no numbers and raises no error.
		ToolTip1.SetToolTip(txtBIO_E, "Biomass/Energy Ratio. " & _
		"Min " & htMin.Item("BIO_E") & _
		" Max " & htMax.Item("BIO_E"))
		' Here the description ends with ". ", so "Min" follows without a leading space. Entries
		' whose text ends without a space put the space before "Min" instead.
		ToolTip1.SetToolTip(txtHVSTI, "Harvest index. " & _
		"Min " & htMin.Item("HVSTI") & _
		" Max " & htMax.Item("HVSTI"))
		ToolTip1.SetToolTip(txtBLAI, "Max leaf area index. " & _
		"Min " & htMin.Item("BLAI") & _
		" Max " & htMax.Item("BLAI"))
		' Each range tooltip follows the same pattern: a description, then " Min <value> Max
		' <value>" taken from croprng for that field's key.
		ToolTip1.SetToolTip(txtFRGRW1, "Fraction of the plant growing season corresponding to the 1st. " & _
		"Point on the optimal leaf area development curve." & _
		" Min " & htMin.Item("FRGRW1") & _
		" Max " & htMax.Item("FRGRW1"))
		ToolTip1.SetToolTip(txtLAIMX1, "Fraction of the max. leaf area index corresponding to the 1st. " & _
		"Point on the optimal leaf area development curve." & _
		" Min " & htMin.Item("LAIMX1") & _
		" Max " & htMax.Item("LAIMX1"))
		ToolTip1.SetToolTip(txtFRGRW2, "Fraction of the plant growing season corresponding to the 2nd. " & _
		"Point on the optimal leaf area development curve." & _
		" Min " & htMin.Item("FRGRW2") & _
		" Max " & htMax.Item("FRGRW2"))
		ToolTip1.SetToolTip(txtLAIMX2, "Fraction of the max. leaf area index corresponding to the 2nd. " & _
		"Point on the optimal leaf area development curve." & _
		" Min " & htMin.Item("LAIMX2") & _
		" Max " & htMax.Item("LAIMX2"))
		ToolTip1.SetToolTip(txtDLAI, "Fraction of growing season when leaf area starts declining." & _
		" Min " & htMin.Item("DLAI") & _
		" Max " & htMax.Item("DLAI"))
		ToolTip1.SetToolTip(txtCHTMX, "Max canopy height." & _
		" Min " & htMin.Item("CHTMX") & _
		" Max " & htMax.Item("CHTMX"))
		ToolTip1.SetToolTip(txtRDMX, "Max root depth." & _
		" Min " & htMin.Item("RDMX") & _
		" Max " & htMax.Item("RDMX"))
		ToolTip1.SetToolTip(txtT_OPT, "Optimal temp for plant growth." & _
		" Min " & htMin.Item("T_OPT") & _
		" Max " & htMax.Item("T_OPT"))
		ToolTip1.SetToolTip(txtT_BASE, "Min temp for plant growth." & _
		" Min " & htMin.Item("T_BASE") & _
		" Max " & htMax.Item("T_BASE"))
		ToolTip1.SetToolTip(txtCNYLD, "Fraction of nitrogen in harvested biomass." & _
		" Min " & htMin.Item("CNYLD") & _
		" Max " & htMax.Item("CNYLD"))
		ToolTip1.SetToolTip(txtCPYLD, "Fraction of phosphorus in harvested biomass." & _
		" Min " & htMin.Item("CPYLD") & _
		" Max " & htMax.Item("CPYLD"))
		ToolTip1.SetToolTip(txtBN1, "Fraction of N in plant at emergence." & _
		" Min " & htMin.Item("BN1") & _
		" Max " & htMax.Item("BN1"))
		ToolTip1.SetToolTip(txtBN2, "Fraction of N in plant at 0.5 maturity." & _
		" Min " & htMin.Item("BN2") & _
		" Max " & htMax.Item("BN2"))
		ToolTip1.SetToolTip(txtBN3, "Fraction of N in plant at maturity." & _
		" Min " & htMin.Item("BN3") & _
		" Max " & htMax.Item("BN3"))
		ToolTip1.SetToolTip(txtBP1, "Fraction of P in plant at emergence." & _
		" Min " & htMin.Item("BP1") & _
		" Max " & htMax.Item("BP1"))
		ToolTip1.SetToolTip(txtBP2, "Fraction of P in plant at 0.5 maturity." & _
		" Min " & htMin.Item("BP2") & _
		" Max " & htMax.Item("BP2"))
		ToolTip1.SetToolTip(txtBP3, "Fraction of P in plant at maturity." & _
		" Min " & htMin.Item("BP3") & _
		" Max " & htMax.Item("BP3"))
		ToolTip1.SetToolTip(txtWSYF, "Lower limit of harvest index." & _
		" Min " & htMin.Item("WSYF") & _
		" Max " & htMax.Item("WSYF"))
		' The description, not the range, speaks of a minimum. The Min and Max values are still
		' the croprng bounds for the USLE_C key.
		ToolTip1.SetToolTip(txtUSLE_C, "Min value of USLE C factor applicable to the land cover/plant. " & _
		"Min " & htMin.Item("USLE_C") & _
		" Max " & htMax.Item("USLE_C"))
		ToolTip1.SetToolTip(txtGSI, "Max stomatal conductance (in drough condition)." & _
		" Min " & htMin.Item("GSI") & _
		" Max " & htMax.Item("GSI"))
		' VPDFR and FRGMAX describe one pair of values, but each box looks up its own key, so each
		' shows its own bounds.
		ToolTip1.SetToolTip(txtVPDFR, "Vapor pressure deficit corresponding to the fraction" & _
		" maximum stomatal conductance defined by FRGMAX." & _
		" Min " & htMin.Item("VPDFR") & _
		" Max " & htMax.Item("VPDFR"))
		ToolTip1.SetToolTip(txtFRGMAX, "Fraction of maximum stomatal conductance that is achievable" & _
		" at a high vapor pressure deficit." & _
		" Min " & htMin.Item("FRGMAX") & _
		" Max " & htMax.Item("FRGMAX"))
		ToolTip1.SetToolTip(txtWAVP, "Rate of decline in radiation use efficiency" & _
		" per unit increase in vapor pressure deficit." & _
		" Min " & htMin.Item("WAVP") & _
		" Max " & htMax.Item("WAVP"))
		ToolTip1.SetToolTip(txtCO2HI, "Elevated CO2 atmospheric concentration." & _
		" Min " & htMin.Item("CO2HI") & _
		" Max " & htMax.Item("CO2HI"))
		ToolTip1.SetToolTip(txtBIOEHI, "Biomass-energy ratio corresponding to the 2nd. point" & _
		" on the radiation use efficiency curve." & _
		" Min " & htMin.Item("BIOEHI") & _
		" Max " & htMax.Item("BIOEHI"))
		ToolTip1.SetToolTip(txtRSDCO_PL, "Plant residue decomposition coefficient." & _
		" Min " & htMin.Item("RSDCO_PL") & _
		" Max " & htMax.Item("RSDCO_PL"))
		ToolTip1.SetToolTip(txtALAI_MIN, "Minimum leaf area index for plant during dormant period." & _
		" Min " & htMin.Item("ALAI_MIN") & _
		" Max " & htMax.Item("ALAI_MIN"))
		ToolTip1.SetToolTip(txtBIO_LEAF, "Fraction of tree biomass converted to residue during dormancy." & _
		" Min " & htMin.Item("BIO_LEAF") & _
		" Max " & htMax.Item("BIO_LEAF"))
		ToolTip1.SetToolTip(txtMAT_YRS, "Number of years required for tree species to reach full development." & _
		" Min " & htMin.Item("MAT_YRS") & _
		" Max " & htMax.Item("MAT_YRS"))
		ToolTip1.SetToolTip(txtBMX_TREES, "Maximum biomass for a forest." & _
		" Min " & htMin.Item("BMX_TREES") & _
		" Max " & htMax.Item("BMX_TREES"))
		ToolTip1.SetToolTip(txtEXT_COEF, "Light extinction coefficient." & _
		" Min " & htMin.Item("EXT_COEF") & _
		" Max " & htMax.Item("EXT_COEF"))
		' This is the last tooltip built from the plain pattern. The Manning's n and curve-number
		' boxes follow with their own text.
		ToolTip1.SetToolTip(txtBM_DIEOFF, "Biomass die-off fraction." & _
		" Min " & htMin.Item("BM_DIEOFF") & _
		" Max " & htMax.Item("BM_DIEOFF"))
        ' Chr(39) is an apostrophe, so this reads Manning's 'n' value for overland flow.
        ToolTip1.SetToolTip(txtOV_N, "Manning's " & Chr(39) & "n" & Chr(39) & " value for overland flow" & _
        " Min " & htMin.Item("OV_N") & _
        " Max " & htMax.Item("OV_N"))
        ' The four curve-number boxes share one description. Only the key, CN2A through CN2D,
        ' changes, so each box still shows its own limits.
        ToolTip1.SetToolTip(txtCN2A, "SCS runoff curve number for moisture condition II. " & _
		"Min " & htMin.Item("CN2A") & _
		" Max " & htMax.Item("CN2A"))
        ToolTip1.SetToolTip(txtCN2B, "SCS runoff curve number for moisture condition II. " & _
		"Min " & htMin.Item("CN2B") & _
		" Max " & htMax.Item("CN2B"))
        ToolTip1.SetToolTip(txtCN2C, "SCS runoff curve number for moisture condition II. " & _
		"Min " & htMin.Item("CN2C") & _
		" Max " & htMax.Item("CN2C"))
        ToolTip1.SetToolTip(txtCN2D, "SCS runoff curve number for moisture condition II. " & _
		"Min " & htMin.Item("CN2D") & _
		" Max " & htMax.Item("CN2D"))
	End Sub

End Class
