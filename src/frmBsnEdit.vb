' Declares a Windows Forms dialog with four tab pages, titled group boxes, many labels, text boxes
' and combo boxes, a list box, four command buttons, two file buttons, a tooltip, a file dialog
' and a context menu. It also holds the data-access state the form works with: one DataSet, OleDb
' adapters, commands and command builders, and several DataTables. Three hashtables hold maximum,
' minimum and default values by key, and parMin and parMax hold a single numeric range. Two
' fixed-size string arrays sized 0 to 126 store parameter data and column names, and a few fields
' hold help-menu state.
Partial Public Class frmBsnEdit
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Setting Enabled or Visible on a GroupBox applies to every child control inside it, so each
    ''' group box here can switch a whole block of inputs at once.
    ''' </summary>
    Friend WithEvents grpWaterBal As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The controls on a TabPage that is not selected still exist and keep their values, so code
    ''' can read or write any field on any page whichever page is showing.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Each field is Friend and WithEvents: code elsewhere in the same assembly can reach it, and
    ''' methods can handle its events through Handles clauses. Assigning a new control to the field
    ''' moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The numbers in the Label field names are not in declaration order. Label 14 comes before
    ''' Label 1, and Label 16 is declared much later, so a label's number does not tell you its
    ''' place on the form.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' Exit, Cancel, Save and Edit buttons are declared together here. The field declarations alone
    ''' set no enabled state, so any rule about which button is active at which time comes from code
    ''' that assigns their properties.
    ''' </summary>
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String. A value typed into any of these boxes has to be parsed
    ''' before it can be compared with a numeric range such as parMin and parMax, and text that does
    ''' not parse has to be handled before use.
    ''' </summary>
    Friend WithEvents txtEVLAI As System.Windows.Forms.TextBox
    Friend WithEvents txtFFCB As System.Windows.Forms.TextBox
    Friend WithEvents txtEPCO As System.Windows.Forms.TextBox
    Friend WithEvents txtESCO As System.Windows.Forms.TextBox
    Friend WithEvents txtSNO50COV As System.Windows.Forms.TextBox
    Friend WithEvents txtSNOCOVMX As System.Windows.Forms.TextBox
    Friend WithEvents txtSMFMN As System.Windows.Forms.TextBox
    Friend WithEvents txtTIMP As System.Windows.Forms.TextBox
    Friend WithEvents txtSMFMX As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ComboBox reports SelectedIndex as -1 when no item is selected, so code that reads any of
    ''' the cbo fields by index has to allow for that case.
    ''' </summary>
    Friend WithEvents cboIPET As System.Windows.Forms.ComboBox
    Friend WithEvents txtSPEXP As System.Windows.Forms.TextBox
    Friend WithEvents txtSPCON As System.Windows.Forms.TextBox
    Friend WithEvents txtPRF As System.Windows.Forms.TextBox
    Friend WithEvents txtSURLAG As System.Windows.Forms.TextBox
    Friend WithEvents txtADJ_PKR As System.Windows.Forms.TextBox
    Friend WithEvents txtPERCOP As System.Windows.Forms.TextBox
    Friend WithEvents txtPSP As System.Windows.Forms.TextBox
    Friend WithEvents txtRSDCO As System.Windows.Forms.TextBox
    Friend WithEvents txtPHOSKD As System.Windows.Forms.TextBox
    Friend WithEvents txtPPERCO As System.Windows.Forms.TextBox
    Friend WithEvents txtP_UPDIS As System.Windows.Forms.TextBox
    Friend WithEvents txtNPERCO As System.Windows.Forms.TextBox
    Friend WithEvents txtN_UPDIS As System.Windows.Forms.TextBox
    Friend WithEvents txtCMN As System.Windows.Forms.TextBox
    Friend WithEvents txtRCN As System.Windows.Forms.TextBox
    Friend WithEvents cboIEVENT As System.Windows.Forms.ComboBox
    Friend WithEvents txtWGLPF As System.Windows.Forms.TextBox
    Friend WithEvents txtWGPF As System.Windows.Forms.TextBox
    Friend WithEvents txtWDLPF As System.Windows.Forms.TextBox
    Friend WithEvents txtWDPF As System.Windows.Forms.TextBox
    Friend WithEvents txtWOF_LP As System.Windows.Forms.TextBox
    Friend WithEvents txtWOF_P As System.Windows.Forms.TextBox
    Friend WithEvents txtTHBACT As System.Windows.Forms.TextBox
    Friend WithEvents txtWGLPS As System.Windows.Forms.TextBox
    Friend WithEvents txtBACTKDQ As System.Windows.Forms.TextBox
    Friend WithEvents txtWDLPS As System.Windows.Forms.TextBox
    Friend WithEvents txtWGPS As System.Windows.Forms.TextBox
    Friend WithEvents txtWGLPQ As System.Windows.Forms.TextBox
    Friend WithEvents txtWDPS As System.Windows.Forms.TextBox
    Friend WithEvents txtWDLPQ As System.Windows.Forms.TextBox
    Friend WithEvents txtWGPQ As System.Windows.Forms.TextBox
    Friend WithEvents txtWDPQ As System.Windows.Forms.TextBox
    Friend WithEvents txtEVRCH As System.Windows.Forms.TextBox
    Friend WithEvents txtTRNSRCH As System.Windows.Forms.TextBox
    Friend WithEvents txtMSK_X As System.Windows.Forms.TextBox
    Friend WithEvents txtMSK_CO1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMSK_CO2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Four combo boxes are declared one after another here, separate from the text boxes around
    ''' them. Each one holds a choice from a list rather than free text.
    ''' </summary>
    Friend WithEvents cboIDEG As System.Windows.Forms.ComboBox
    Friend WithEvents cboIRTPEST As System.Windows.Forms.ComboBox
    Friend WithEvents cboIWQ As System.Windows.Forms.ComboBox
    Friend WithEvents cboIRTE As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtBACTMX As System.Windows.Forms.TextBox
    Friend WithEvents txtBACT_SWF As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtBACTMINLP As System.Windows.Forms.TextBox
    Friend WithEvents txtBACTMINP As System.Windows.Forms.TextBox
    Friend WithEvents txtWDPRES As System.Windows.Forms.TextBox
    Friend WithEvents txtWDLPRES As System.Windows.Forms.TextBox
    Friend WithEvents txtWDPRCH As System.Windows.Forms.TextBox
    Friend WithEvents txtWDLPRCH As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtCDN As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    ''' <summary>
    ''' cboICRK and cboICN are also list-based inputs. Their SelectedIndex and SelectedItem follow
    ''' the same -1 and Nothing rules as the other combo boxes when nothing is chosen.
    ''' </summary>
    Friend WithEvents cboICRK As System.Windows.Forms.ComboBox
    Friend WithEvents cboICN As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txtSDNCO As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents cboISED_DET As System.Windows.Forms.ComboBox
    Friend WithEvents txtTB_ADJ As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    ''' <summary>
    ''' TabPage3 is declared far from TabPage1 and TabPage2, and TabPage4 further down still.
    ''' Declaration order here has no effect on tab order, which depends on the order the pages are
    ''' added to the TabControl.
    ''' </summary>
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents txtGDRAIN_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents txtTDRAIN_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtDDRAIN_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents txtDEPIMP_BSN As System.Windows.Forms.TextBox
    Friend WithEvents txtCNCOEF As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each GroupBox sets a visual and enabling scope for the controls added to it. Moving a text
    ''' box from one group to another changes which group's Enabled state governs it.
    ''' </summary>
    Friend WithEvents grpReach As System.Windows.Forms.GroupBox
    Friend WithEvents grpSurfRo As System.Windows.Forms.GroupBox
    Friend WithEvents grpBacteria As System.Windows.Forms.GroupBox
    Friend WithEvents grpNutrients As System.Windows.Forms.GroupBox
    Friend WithEvents grpTile As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' One ToolTip component can provide text for any number of controls through SetToolTip, so a
    ''' single field is enough for the whole form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtETFile As System.Windows.Forms.TextBox
    Friend WithEvents lblResOut As System.Windows.Forms.Label
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    ''' <summary>
    ''' OpenFileDialog.ShowDialog returns DialogResult.OK only when the user confirms a file. Code
    ''' should read FileName only after checking that result, because a cancelled dialog does not
    ''' set a new path.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpAddParam As System.Windows.Forms.GroupBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtFIXCO As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtSMXCO As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents txtDORM_HR As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Despite the missing lbl or Label prefix, DECR_MIN is a Label. The editable value sits in
    ''' txtDECR_MIN, so code that sets the value must use the text box field, not this one.
    ''' </summary>
    Friend WithEvents DECR_MIN As System.Windows.Forms.Label
    Friend WithEvents txtDECR_MIN As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents txtBC4_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtBC3_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents txtBC2_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents txtBC1_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents txtRCN_SUB_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents txtHLIFE_NGW_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents txtCH_OPCO_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents txtCH_ONCO_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents txtANION_EXCL_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents txtNFIXMX As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents txtVCRIT As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents txtRSD_COVCO As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents txtICFAC As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents txtCSWAT As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents txtRES_STLR_CO As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents txtUHALPHA As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txtIUH As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtBFLO_DIST As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents txtIABSTR As System.Windows.Forms.TextBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents txtSDRAIN_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents txtRE_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents txtLATKSATF_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents txtPC_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents txtDRAIN_CO_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents txtIWTDN As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents txtITDRN As System.Windows.Forms.TextBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents txtSOL_P_MODEL As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txtIATMODEP As System.Windows.Forms.TextBox
    ''' <summary>
    ''' cmdDepFile and txtDEPFile form a second button-and-text-box pair, like cmdFile and txtETFile
    ''' above. Each pair gives a file path its own entry box.
    ''' </summary>
    Friend WithEvents cmdDepFile As System.Windows.Forms.Button
    Friend WithEvents txtDEPFile As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents grpUrban As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A ListBox can hold any objects, and it displays each item's ToString text. SelectedIndex is
    ''' -1 and SelectedItem is Nothing when nothing is selected.
    ''' </summary>
    Friend WithEvents lstUrbLus As System.Windows.Forms.ListBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents txtCN_FROZ As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboISUBWQ As System.Windows.Forms.ComboBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents txtDRYDEP_NO3 As System.Windows.Forms.TextBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents txtDRYDEP_NH4 As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents txtRCN_SUB As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents txtRAMMO_SUB As System.Windows.Forms.TextBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents txtIROUTUNIT As System.Windows.Forms.TextBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents txtISMAX As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents txtSSTMAXD_BSN As System.Windows.Forms.TextBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents txtR2ADJ_BSN As System.Windows.Forms.TextBox
    Friend WithEvents grpSubDayErosion As System.Windows.Forms.GroupBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txtCH_D50 As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents txtC_FACTOR As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents txtSUBD_CHSED As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents txtEROS_EXPO As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents txtRILL_MULT As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents txtEROS_SPL As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents txtSIG_G As System.Windows.Forms.TextBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents txtCO2_X As System.Windows.Forms.TextBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents txtCO2_X2 As System.Windows.Forms.TextBox
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents txtSFSEDMEAN As System.Windows.Forms.TextBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents txtSFSEDSTDEV As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ContextMenu belongs to the older Windows Forms menu classes. The MenuItem in m_HelpItem is
    ''' from the same family, so it can be added to this menu's MenuItems collection.
    ''' </summary>
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
#End Region

    ''' <summary>
    ''' Unlike the hashtables below, this field and the OleDb and DataTable fields after it are
    ''' declared without New. They stay Nothing until assigned, so any use before assignment raises
    ''' a NullReferenceException.
    ''' </summary>
    Public dsBsnInput As DataSet
    'dataadapters for the datagrids
    Public adpBsnInput As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' An OleDbCommandBuilder attached to an adapter builds that adapter's insert, update and
    ''' delete commands from its select command. The select has to return a primary key or unique
    ''' column, or those commands cannot be generated for updates.
    ''' </summary>
    Public cbBsnInput As OleDb.OleDbCommandBuilder
    ''' <summary>
    ''' The OleDbCommand holds the SQL and connection for the basin data. An adapter fills its
    ''' DataTable through such a command, so the command has to have its connection and text set
    ''' before any Fill call.
    ''' </summary>
    Public cmdBsnInput As OleDb.OleDbCommand
    Public tbBsn As DataTable

    ''' <summary>
    ''' The Cio data is declared with a command, an adapter and a table but no command builder.
    ''' Writing changes back through adpCioInput needs an update command supplied in some other way.
    ''' </summary>
    Public cmdCioInput As OleDb.OleDbCommand
    Public adpCioInput As OleDb.OleDbDataAdapter
    Public tbCio As DataTable

    ''' <summary>
    ''' tbUrban is a bare DataTable with no adapter or command declared beside it. Its rows come
    ''' from whatever code assigns or fills it.
    ''' </summary>
    Public tbUrban As DataTable

    ''' <summary>
    ''' The Mgt fields repeat the basin pattern of adapter, command builder, command and table. The
    ''' same select-key rule for the command builder applies here.
    ''' </summary>
    Public adpMgtInput As OleDb.OleDbDataAdapter
    Public cbMgtInput As OleDb.OleDbCommandBuilder
    Public cmdMgtInput As OleDb.OleDbCommand
    Public tbMgt As DataTable

    'variables for the swat database
    Public adpSwatGDB As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' cmdSwatGDB and adpSwatGDB together with tbBsnRange form a separate query path from the basin
    ''' input tables. They can use a different connection from cmdBsnInput.
    ''' </summary>
    Public cmdSwatGDB As OleDb.OleDbCommand
    ''' <summary>
    ''' tbBsnRange has its own table field, apart from tbBsn. Range rows loaded into it do not mix
    ''' with the editable basin row.
    ''' </summary>
    Public tbBsnRange As DataTable
    ''' <summary>
    ''' htMax, htMin and htDef are created at construction, so they are never Nothing. A Hashtable
    ''' returns Nothing for a missing key and stores values as Object, so a lookup needs a null
    ''' check and a conversion before numeric use.
    ''' </summary>
    Private htMax As New Hashtable
    Private htMin As New Hashtable
    Private htDef As New Hashtable

    Public tbPest As DataTable

    ''' <summary>
    ''' parMin and parMax are Single, which starts at 0 and keeps about seven significant digits. A
    ''' bound such as 0.0000001 combined with a large number can lose precision when compared.
    ''' </summary>
    Private parMin As Single
    Private parMax As Single

    ''' <summary>
    ''' VB array bounds are inclusive, so ArrayParam(126, 1) has 127 rows (0 to 126) and 2 columns
    ''' (0 and 1), 254 strings in all. Because the field is Public, other classes can read and
    ''' change it directly.
    ''' </summary>
    Public ArrayParam(126, 1) As String
    ''' <summary>
    ''' ArrayColumnName(126) has 127 elements indexed 0 to 126, the same range as the first
    ''' dimension of ArrayParam. Index 127 in either array raises an IndexOutOfRangeException.
    ''' </summary>
    Private ArrayColumnName(126) As String

    ''' <summary>
    ''' m_strHelpItem and m_HelpItemLoc are Strings that start as Nothing, while m_HelpItem is
    ''' created with New when the form is constructed. Only the MenuItem is ready to use before any
    ''' assignment.
    ''' </summary>
    Private m_strHelpItem As String
    Private m_HelpItem As New MenuItem
    Private m_HelpItemLoc As String

End Class
