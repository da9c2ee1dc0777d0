Option Strict Off
Option Explicit On
Partial Public Class frmBsnEdit
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBsnEdit))
        Me.grpWaterBal = New System.Windows.Forms.GroupBox
        Me.cmdFile = New System.Windows.Forms.Button
        Me.txtETFile = New System.Windows.Forms.TextBox
        Me.lblResOut = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.txtDEPIMP_BSN = New System.Windows.Forms.TextBox
        Me.cboIPET = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtEVLAI = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtFFCB = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtEPCO = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtESCO = New System.Windows.Forms.TextBox
        Me.txtSNO50COV = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtSNOCOVMX = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSMFMN = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTIMP = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSMFMX = New System.Windows.Forms.TextBox
        Me.txtSMTMP = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSFTMP = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grpReach = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cboISUBWQ = New System.Windows.Forms.ComboBox
        Me.cboIRTE = New System.Windows.Forms.ComboBox
        Me.cboIWQ = New System.Windows.Forms.ComboBox
        Me.cboIRTPEST = New System.Windows.Forms.ComboBox
        Me.cboIDEG = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtEVRCH = New System.Windows.Forms.TextBox
        Me.txtTRNSRCH = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMSK_X = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtMSK_CO1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtMSK_CO2 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.grpSurfRo = New System.Windows.Forms.GroupBox
        Me.txtCN_FROZ = New System.Windows.Forms.TextBox
        Me.txtTB_ADJ = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.cboISED_DET = New System.Windows.Forms.ComboBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.cboICN = New System.Windows.Forms.ComboBox
        Me.cboICRK = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.txtCNCOEF = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.cboIEVENT = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSPEXP = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtSPCON = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtADJ_PKR = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtPRF = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtSURLAG = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grpBacteria = New System.Windows.Forms.GroupBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtWDPRES = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.txtWDLPRES = New System.Windows.Forms.TextBox
        Me.txtWDPRCH = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.txtWDLPRCH = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtBACTMINLP = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtBACTMINP = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtBACTMX = New System.Windows.Forms.TextBox
        Me.txtBACT_SWF = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtWGLPF = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtWGPF = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtWDLPF = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtWDPF = New System.Windows.Forms.TextBox
        Me.txtWOF_LP = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtWOF_P = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtTHBACT = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtWGLPS = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtBACTKDQ = New System.Windows.Forms.TextBox
        Me.txtWDLPS = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtWGPS = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtWGLPQ = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtWDPS = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtWDLPQ = New System.Windows.Forms.TextBox
        Me.txtWGPQ = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtWDPQ = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.grpNutrients = New System.Windows.Forms.GroupBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.txtDRYDEP_NO3 = New System.Windows.Forms.TextBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.txtDRYDEP_NH4 = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.txtRCN_SUB = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.txtRAMMO_SUB = New System.Windows.Forms.TextBox
        Me.cmdDepFile = New System.Windows.Forms.Button
        Me.txtDEPFile = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.txtIATMODEP = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.txtSDNCO = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtCDN = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtPERCOP = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtPSP = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtRSDCO = New System.Windows.Forms.TextBox
        Me.txtPHOSKD = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtPPERCO = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtP_UPDIS = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtNPERCO = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtN_UPDIS = New System.Windows.Forms.TextBox
        Me.txtCMN = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtRCN = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.grpAddParam = New System.Windows.Forms.GroupBox
        Me.Label125 = New System.Windows.Forms.Label
        Me.txtSFSEDMEAN = New System.Windows.Forms.TextBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.txtCO2_X = New System.Windows.Forms.TextBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.txtCO2_X2 = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.txtIROUTUNIT = New System.Windows.Forms.TextBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.txtISMAX = New System.Windows.Forms.TextBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.txtSSTMAXD_BSN = New System.Windows.Forms.TextBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.txtR2ADJ_BSN = New System.Windows.Forms.TextBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.txtSOL_P_MODEL = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.txtIABSTR = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.txtUHALPHA = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.txtIUH = New System.Windows.Forms.TextBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.txtBFLO_DIST = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.txtRES_STLR_CO = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.txtCSWAT = New System.Windows.Forms.TextBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.txtVCRIT = New System.Windows.Forms.TextBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.txtRSD_COVCO = New System.Windows.Forms.TextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.txtICFAC = New System.Windows.Forms.TextBox
        Me.DECR_MIN = New System.Windows.Forms.Label
        Me.txtDECR_MIN = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.txtBC4_BSN = New System.Windows.Forms.TextBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.txtBC3_BSN = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.txtBC2_BSN = New System.Windows.Forms.TextBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.txtBC1_BSN = New System.Windows.Forms.TextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.txtRCN_SUB_BSN = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.txtHLIFE_NGW_BSN = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.txtCH_OPCO_BSN = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.txtCH_ONCO_BSN = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.txtANION_EXCL_BSN = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.txtNFIXMX = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.txtFIXCO = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtSMXCO = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.txtDORM_HR = New System.Windows.Forms.TextBox
        Me.grpTile = New System.Windows.Forms.GroupBox
        Me.Label109 = New System.Windows.Forms.Label
        Me.txtSDRAIN_BSN = New System.Windows.Forms.TextBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.txtRE_BSN = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.txtLATKSATF_BSN = New System.Windows.Forms.TextBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.txtPC_BSN = New System.Windows.Forms.TextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.txtDRAIN_CO_BSN = New System.Windows.Forms.TextBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.txtIWTDN = New System.Windows.Forms.TextBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.txtITDRN = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.txtGDRAIN_BSN = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.txtTDRAIN_BSN = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.txtDDRAIN_BSN = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.grpSubDayErosion = New System.Windows.Forms.GroupBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.txtCH_D50 = New System.Windows.Forms.TextBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.txtC_FACTOR = New System.Windows.Forms.TextBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.txtSUBD_CHSED = New System.Windows.Forms.TextBox
        Me.Label106 = New System.Windows.Forms.Label
        Me.txtEROS_EXPO = New System.Windows.Forms.TextBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.txtRILL_MULT = New System.Windows.Forms.TextBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.txtEROS_SPL = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.txtSIG_G = New System.Windows.Forms.TextBox
        Me.grpUrban = New System.Windows.Forms.GroupBox
        Me.lstUrbLus = New System.Windows.Forms.ListBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label126 = New System.Windows.Forms.Label
        Me.txtSFSEDSTDEV = New System.Windows.Forms.TextBox
        Me.grpWaterBal.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpReach.SuspendLayout()
        Me.grpSurfRo.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpBacteria.SuspendLayout()
        Me.grpNutrients.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpAddParam.SuspendLayout()
        Me.grpTile.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.grpSubDayErosion.SuspendLayout()
        Me.grpUrban.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpWaterBal
        '
        Me.grpWaterBal.Controls.Add(Me.cmdFile)
        Me.grpWaterBal.Controls.Add(Me.txtETFile)
        Me.grpWaterBal.Controls.Add(Me.lblResOut)
        Me.grpWaterBal.Controls.Add(Me.Label71)
        Me.grpWaterBal.Controls.Add(Me.txtDEPIMP_BSN)
        Me.grpWaterBal.Controls.Add(Me.cboIPET)
        Me.grpWaterBal.Controls.Add(Me.Label14)
        Me.grpWaterBal.Controls.Add(Me.txtEVLAI)
        Me.grpWaterBal.Controls.Add(Me.Label15)
        Me.grpWaterBal.Controls.Add(Me.txtFFCB)
        Me.grpWaterBal.Controls.Add(Me.Label1)
        Me.grpWaterBal.Controls.Add(Me.txtEPCO)
        Me.grpWaterBal.Controls.Add(Me.Label10)
        Me.grpWaterBal.Controls.Add(Me.Label11)
        Me.grpWaterBal.Controls.Add(Me.txtESCO)
        Me.grpWaterBal.Controls.Add(Me.txtSNO50COV)
        Me.grpWaterBal.Controls.Add(Me.Label12)
        Me.grpWaterBal.Controls.Add(Me.txtSNOCOVMX)
        Me.grpWaterBal.Controls.Add(Me.Label13)
        Me.grpWaterBal.Controls.Add(Me.Label5)
        Me.grpWaterBal.Controls.Add(Me.txtSMFMN)
        Me.grpWaterBal.Controls.Add(Me.Label7)
        Me.grpWaterBal.Controls.Add(Me.txtTIMP)
        Me.grpWaterBal.Controls.Add(Me.Label4)
        Me.grpWaterBal.Controls.Add(Me.txtSMFMX)
        Me.grpWaterBal.Controls.Add(Me.txtSMTMP)
        Me.grpWaterBal.Controls.Add(Me.Label3)
        Me.grpWaterBal.Controls.Add(Me.txtSFTMP)
        Me.grpWaterBal.Controls.Add(Me.Label6)
        Me.grpWaterBal.Enabled = False
        Me.grpWaterBal.Location = New System.Drawing.Point(8, 8)
        Me.grpWaterBal.Name = "grpWaterBal"
        Me.grpWaterBal.Size = New System.Drawing.Size(728, 160)
        Me.grpWaterBal.TabIndex = 0
        Me.grpWaterBal.TabStop = False
        Me.grpWaterBal.Text = "Water Balance"
        '
        'cmdFile
        '
        Me.cmdFile.Enabled = False
        Me.cmdFile.Image = CType(resources.GetObject("cmdFile.Image"), System.Drawing.Image)
        Me.cmdFile.Location = New System.Drawing.Point(628, 77)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(24, 24)
        Me.cmdFile.TabIndex = 81
        '
        'txtETFile
        '
        Me.txtETFile.Enabled = False
        Me.txtETFile.Location = New System.Drawing.Point(502, 80)
        Me.txtETFile.Name = "txtETFile"
        Me.txtETFile.Size = New System.Drawing.Size(120, 20)
        Me.txtETFile.TabIndex = 74
        '
        'lblResOut
        '
        Me.lblResOut.Location = New System.Drawing.Point(502, 64)
        Me.lblResOut.Name = "lblResOut"
        Me.lblResOut.Size = New System.Drawing.Size(120, 16)
        Me.lblResOut.TabIndex = 75
        Me.lblResOut.Text = "PET File"
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(507, 109)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(112, 16)
        Me.Label71.TabIndex = 73
        Me.Label71.Text = "DEPIMP_BSN"
        '
        'txtDEPIMP_BSN
        '
        Me.txtDEPIMP_BSN.Location = New System.Drawing.Point(507, 125)
        Me.txtDEPIMP_BSN.Name = "txtDEPIMP_BSN"
        Me.txtDEPIMP_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtDEPIMP_BSN.TabIndex = 13
        '
        'cboIPET
        '
        Me.cboIPET.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIPET.Items.AddRange(New Object() {"Priestley-Taylor", "Penman/Monteith", "Hargreaves", "Read-In PET"})
        Me.cboIPET.Location = New System.Drawing.Point(256, 80)
        Me.cboIPET.Name = "cboIPET"
        Me.cboIPET.Size = New System.Drawing.Size(240, 21)
        Me.cboIPET.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(260, 109)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.TabIndex = 70
        Me.Label14.Text = "EVLAI"
        '
        'txtEVLAI
        '
        Me.txtEVLAI.Location = New System.Drawing.Point(260, 125)
        Me.txtEVLAI.Name = "txtEVLAI"
        Me.txtEVLAI.Size = New System.Drawing.Size(112, 20)
        Me.txtEVLAI.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(384, 109)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 16)
        Me.Label15.TabIndex = 68
        Me.Label15.Text = "FFCB"
        '
        'txtFFCB
        '
        Me.txtFFCB.Location = New System.Drawing.Point(384, 125)
        Me.txtFFCB.Name = "txtFFCB"
        Me.txtFFCB.Size = New System.Drawing.Size(112, 20)
        Me.txtFFCB.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(136, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "SNO50COV"
        '
        'txtEPCO
        '
        Me.txtEPCO.Location = New System.Drawing.Point(136, 125)
        Me.txtEPCO.Name = "txtEPCO"
        Me.txtEPCO.Size = New System.Drawing.Size(112, 20)
        Me.txtEPCO.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(256, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "PET Method"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "ESCO"
        '
        'txtESCO
        '
        Me.txtESCO.Location = New System.Drawing.Point(16, 125)
        Me.txtESCO.Name = "txtESCO"
        Me.txtESCO.Size = New System.Drawing.Size(112, 20)
        Me.txtESCO.TabIndex = 9
        '
        'txtSNO50COV
        '
        Me.txtSNO50COV.Location = New System.Drawing.Point(136, 80)
        Me.txtSNO50COV.Name = "txtSNO50COV"
        Me.txtSNO50COV.Size = New System.Drawing.Size(112, 20)
        Me.txtSNO50COV.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 60
        Me.Label12.Text = "SNOCOVMX (mm)"
        '
        'txtSNOCOVMX
        '
        Me.txtSNOCOVMX.Location = New System.Drawing.Point(16, 80)
        Me.txtSNOCOVMX.Name = "txtSNOCOVMX"
        Me.txtSNOCOVMX.Size = New System.Drawing.Size(112, 20)
        Me.txtSNOCOVMX.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(136, 109)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 16)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "EPCO"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(136, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "SMTMP (C)"
        '
        'txtSMFMN
        '
        Me.txtSMFMN.Location = New System.Drawing.Point(382, 32)
        Me.txtSMFMN.Name = "txtSMFMN"
        Me.txtSMFMN.Size = New System.Drawing.Size(112, 20)
        Me.txtSMFMN.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(504, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "TIMP"
        '
        'txtTIMP
        '
        Me.txtTIMP.Location = New System.Drawing.Point(504, 32)
        Me.txtTIMP.Name = "txtTIMP"
        Me.txtTIMP.Size = New System.Drawing.Size(112, 20)
        Me.txtTIMP.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(260, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "SMFMX (mm/C-day)"
        '
        'txtSMFMX
        '
        Me.txtSMFMX.Location = New System.Drawing.Point(260, 32)
        Me.txtSMFMX.Name = "txtSMFMX"
        Me.txtSMFMX.Size = New System.Drawing.Size(112, 20)
        Me.txtSMFMX.TabIndex = 3
        '
        'txtSMTMP
        '
        Me.txtSMTMP.Location = New System.Drawing.Point(138, 32)
        Me.txtSMTMP.Name = "txtSMTMP"
        Me.txtSMTMP.Size = New System.Drawing.Size(112, 20)
        Me.txtSMTMP.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "SFTMP (C)"
        '
        'txtSFTMP
        '
        Me.txtSFTMP.Location = New System.Drawing.Point(16, 32)
        Me.txtSFTMP.Name = "txtSFTMP"
        Me.txtSFTMP.Size = New System.Drawing.Size(112, 20)
        Me.txtSFTMP.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(384, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "SMFMN (mm/C-day)"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(752, 496)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.grpReach)
        Me.TabPage1.Controls.Add(Me.grpSurfRo)
        Me.TabPage1.Controls.Add(Me.grpWaterBal)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(744, 470)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Water Balance, Surface Runoff, and Reaches"
        '
        'grpReach
        '
        Me.grpReach.Controls.Add(Me.Label16)
        Me.grpReach.Controls.Add(Me.cboISUBWQ)
        Me.grpReach.Controls.Add(Me.cboIRTE)
        Me.grpReach.Controls.Add(Me.cboIWQ)
        Me.grpReach.Controls.Add(Me.cboIRTPEST)
        Me.grpReach.Controls.Add(Me.cboIDEG)
        Me.grpReach.Controls.Add(Me.Label30)
        Me.grpReach.Controls.Add(Me.Label2)
        Me.grpReach.Controls.Add(Me.Label8)
        Me.grpReach.Controls.Add(Me.txtEVRCH)
        Me.grpReach.Controls.Add(Me.txtTRNSRCH)
        Me.grpReach.Controls.Add(Me.Label9)
        Me.grpReach.Controls.Add(Me.txtMSK_X)
        Me.grpReach.Controls.Add(Me.Label19)
        Me.grpReach.Controls.Add(Me.txtMSK_CO1)
        Me.grpReach.Controls.Add(Me.Label21)
        Me.grpReach.Controls.Add(Me.txtMSK_CO2)
        Me.grpReach.Controls.Add(Me.Label27)
        Me.grpReach.Controls.Add(Me.Label28)
        Me.grpReach.Controls.Add(Me.Label29)
        Me.grpReach.Enabled = False
        Me.grpReach.Location = New System.Drawing.Point(8, 344)
        Me.grpReach.Name = "grpReach"
        Me.grpReach.Size = New System.Drawing.Size(728, 112)
        Me.grpReach.TabIndex = 2
        Me.grpReach.TabStop = False
        Me.grpReach.Text = "Reaches"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(494, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(222, 13)
        Me.Label16.TabIndex = 75
        Me.Label16.Text = "Algae/CBOD/Dissolved Oxygen Simulation"
        '
        'cboISUBWQ
        '
        Me.cboISUBWQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboISUBWQ.Items.AddRange(New Object() {"Inactive", "Active"})
        Me.cboISUBWQ.Location = New System.Drawing.Point(494, 80)
        Me.cboISUBWQ.Name = "cboISUBWQ"
        Me.cboISUBWQ.Size = New System.Drawing.Size(112, 21)
        Me.cboISUBWQ.TabIndex = 74
        '
        'cboIRTE
        '
        Me.cboIRTE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIRTE.Items.AddRange(New Object() {"Variable Storage", "Muskingum"})
        Me.cboIRTE.Location = New System.Drawing.Point(16, 32)
        Me.cboIRTE.Name = "cboIRTE"
        Me.cboIRTE.Size = New System.Drawing.Size(112, 21)
        Me.cboIRTE.TabIndex = 26
        '
        'cboIWQ
        '
        Me.cboIWQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIWQ.Items.AddRange(New Object() {"Inactive", "Active"})
        Me.cboIWQ.Location = New System.Drawing.Point(16, 80)
        Me.cboIWQ.Name = "cboIWQ"
        Me.cboIWQ.Size = New System.Drawing.Size(112, 21)
        Me.cboIWQ.TabIndex = 31
        '
        'cboIRTPEST
        '
        Me.cboIRTPEST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIRTPEST.Location = New System.Drawing.Point(376, 80)
        Me.cboIRTPEST.Name = "cboIRTPEST"
        Me.cboIRTPEST.Size = New System.Drawing.Size(112, 21)
        Me.cboIRTPEST.TabIndex = 34
        '
        'cboIDEG
        '
        Me.cboIDEG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIDEG.Items.AddRange(New Object() {"Inactive", "Active"})
        Me.cboIDEG.Location = New System.Drawing.Point(496, 32)
        Me.cboIDEG.Name = "cboIDEG"
        Me.cboIDEG.Size = New System.Drawing.Size(112, 21)
        Me.cboIDEG.TabIndex = 30
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(376, 64)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 16)
        Me.Label30.TabIndex = 66
        Me.Label30.Text = "Routing Pesticide"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(136, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "TRNSRCH"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(256, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 16)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "EVRCH"
        '
        'txtEVRCH
        '
        Me.txtEVRCH.Location = New System.Drawing.Point(256, 80)
        Me.txtEVRCH.Name = "txtEVRCH"
        Me.txtEVRCH.Size = New System.Drawing.Size(112, 20)
        Me.txtEVRCH.TabIndex = 33
        '
        'txtTRNSRCH
        '
        Me.txtTRNSRCH.Location = New System.Drawing.Point(136, 80)
        Me.txtTRNSRCH.Name = "txtTRNSRCH"
        Me.txtTRNSRCH.Size = New System.Drawing.Size(112, 20)
        Me.txtTRNSRCH.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "Stream Water Quality"
        '
        'txtMSK_X
        '
        Me.txtMSK_X.Location = New System.Drawing.Point(376, 32)
        Me.txtMSK_X.Name = "txtMSK_X"
        Me.txtMSK_X.Size = New System.Drawing.Size(112, 20)
        Me.txtMSK_X.TabIndex = 29
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(136, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 16)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "MSK_CO1"
        '
        'txtMSK_CO1
        '
        Me.txtMSK_CO1.Location = New System.Drawing.Point(136, 32)
        Me.txtMSK_CO1.Name = "txtMSK_CO1"
        Me.txtMSK_CO1.Size = New System.Drawing.Size(112, 20)
        Me.txtMSK_CO1.TabIndex = 27
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(496, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 16)
        Me.Label21.TabIndex = 54
        Me.Label21.Text = "Channel Degredation"
        '
        'txtMSK_CO2
        '
        Me.txtMSK_CO2.Location = New System.Drawing.Point(256, 32)
        Me.txtMSK_CO2.Name = "txtMSK_CO2"
        Me.txtMSK_CO2.Size = New System.Drawing.Size(112, 20)
        Me.txtMSK_CO2.TabIndex = 28
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(256, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(104, 16)
        Me.Label27.TabIndex = 51
        Me.Label27.Text = "MSK_CO2"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(16, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(100, 16)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Channel Routing"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(376, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 16)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "MSK_X"
        '
        'grpSurfRo
        '
        Me.grpSurfRo.Controls.Add(Me.txtCN_FROZ)
        Me.grpSurfRo.Controls.Add(Me.txtTB_ADJ)
        Me.grpSurfRo.Controls.Add(Me.Label70)
        Me.grpSurfRo.Controls.Add(Me.cboISED_DET)
        Me.grpSurfRo.Controls.Add(Me.Label69)
        Me.grpSurfRo.Controls.Add(Me.cboICN)
        Me.grpSurfRo.Controls.Add(Me.cboICRK)
        Me.grpSurfRo.Controls.Add(Me.Label65)
        Me.grpSurfRo.Controls.Add(Me.Label66)
        Me.grpSurfRo.Controls.Add(Me.txtCNCOEF)
        Me.grpSurfRo.Controls.Add(Me.Label67)
        Me.grpSurfRo.Controls.Add(Me.cboIEVENT)
        Me.grpSurfRo.Controls.Add(Me.Label17)
        Me.grpSurfRo.Controls.Add(Me.txtSPEXP)
        Me.grpSurfRo.Controls.Add(Me.Label20)
        Me.grpSurfRo.Controls.Add(Me.txtSPCON)
        Me.grpSurfRo.Controls.Add(Me.Label22)
        Me.grpSurfRo.Controls.Add(Me.txtADJ_PKR)
        Me.grpSurfRo.Controls.Add(Me.Label23)
        Me.grpSurfRo.Controls.Add(Me.txtPRF)
        Me.grpSurfRo.Controls.Add(Me.Label24)
        Me.grpSurfRo.Controls.Add(Me.txtSURLAG)
        Me.grpSurfRo.Controls.Add(Me.Label25)
        Me.grpSurfRo.Controls.Add(Me.Label26)
        Me.grpSurfRo.Enabled = False
        Me.grpSurfRo.Location = New System.Drawing.Point(8, 176)
        Me.grpSurfRo.Name = "grpSurfRo"
        Me.grpSurfRo.Size = New System.Drawing.Size(728, 160)
        Me.grpSurfRo.TabIndex = 1
        Me.grpSurfRo.TabStop = False
        Me.grpSurfRo.Text = "Surface Runoff"
        '
        'txtCN_FROZ
        '
        Me.txtCN_FROZ.Location = New System.Drawing.Point(499, 32)
        Me.txtCN_FROZ.Name = "txtCN_FROZ"
        Me.txtCN_FROZ.Size = New System.Drawing.Size(112, 20)
        Me.txtCN_FROZ.TabIndex = 87
        '
        'txtTB_ADJ
        '
        Me.txtTB_ADJ.Location = New System.Drawing.Point(496, 80)
        Me.txtTB_ADJ.Name = "txtTB_ADJ"
        Me.txtTB_ADJ.Size = New System.Drawing.Size(112, 20)
        Me.txtTB_ADJ.TabIndex = 22
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(496, 64)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(100, 16)
        Me.Label70.TabIndex = 86
        Me.Label70.Text = "TB_ADJ"
        '
        'cboISED_DET
        '
        Me.cboISED_DET.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboISED_DET.Items.AddRange(New Object() {"Triangular Dist.", "Monthly Max."})
        Me.cboISED_DET.Location = New System.Drawing.Point(256, 80)
        Me.cboISED_DET.Name = "cboISED_DET"
        Me.cboISED_DET.Size = New System.Drawing.Size(112, 21)
        Me.cboISED_DET.TabIndex = 20
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(256, 64)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(104, 16)
        Me.Label69.TabIndex = 83
        Me.Label69.Text = "ISED_DET"
        '
        'cboICN
        '
        Me.cboICN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboICN.Items.AddRange(New Object() {"Soil Moisture Method", "Plant ET Method"})
        Me.cboICN.Location = New System.Drawing.Point(256, 32)
        Me.cboICN.Name = "cboICN"
        Me.cboICN.Size = New System.Drawing.Size(112, 21)
        Me.cboICN.TabIndex = 15
        '
        'cboICRK
        '
        Me.cboICRK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboICRK.Items.AddRange(New Object() {"Inactive", "Active"})
        Me.cboICRK.Location = New System.Drawing.Point(16, 80)
        Me.cboICRK.Name = "cboICRK"
        Me.cboICRK.Size = New System.Drawing.Size(112, 21)
        Me.cboICRK.TabIndex = 18
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(496, 16)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(100, 16)
        Me.Label65.TabIndex = 78
        Me.Label65.Text = "CN_FROZ"
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(376, 16)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(100, 16)
        Me.Label66.TabIndex = 76
        Me.Label66.Text = "CNCOEF"
        '
        'txtCNCOEF
        '
        Me.txtCNCOEF.Location = New System.Drawing.Point(376, 32)
        Me.txtCNCOEF.Name = "txtCNCOEF"
        Me.txtCNCOEF.Size = New System.Drawing.Size(112, 20)
        Me.txtCNCOEF.TabIndex = 16
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(256, 16)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(100, 16)
        Me.Label67.TabIndex = 75
        Me.Label67.Text = "ICN"
        '
        'cboIEVENT
        '
        Me.cboIEVENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIEVENT.Items.AddRange(New Object() {"""Daily Rain/CN/Daily Route (0)""", """Sub-daily Rain/G&A/Hourly Route (1)"""})
        Me.cboIEVENT.Location = New System.Drawing.Point(16, 32)
        Me.cboIEVENT.Name = "cboIEVENT"
        Me.cboIEVENT.Size = New System.Drawing.Size(232, 21)
        Me.cboIEVENT.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(256, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 16)
        Me.Label17.TabIndex = 62
        Me.Label17.Text = "SPEXP"
        '
        'txtSPEXP
        '
        Me.txtSPEXP.Location = New System.Drawing.Point(256, 128)
        Me.txtSPEXP.Name = "txtSPEXP"
        Me.txtSPEXP.Size = New System.Drawing.Size(112, 20)
        Me.txtSPEXP.TabIndex = 25
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(136, 112)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 16)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "SPCON"
        '
        'txtSPCON
        '
        Me.txtSPCON.Location = New System.Drawing.Point(136, 128)
        Me.txtSPCON.Name = "txtSPCON"
        Me.txtSPCON.Size = New System.Drawing.Size(112, 20)
        Me.txtSPCON.TabIndex = 24
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(16, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 16)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "Crack Flow"
        '
        'txtADJ_PKR
        '
        Me.txtADJ_PKR.Location = New System.Drawing.Point(376, 80)
        Me.txtADJ_PKR.Name = "txtADJ_PKR"
        Me.txtADJ_PKR.Size = New System.Drawing.Size(112, 20)
        Me.txtADJ_PKR.TabIndex = 21
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(16, 112)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 16)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "PRF"
        '
        'txtPRF
        '
        Me.txtPRF.Location = New System.Drawing.Point(16, 128)
        Me.txtPRF.Name = "txtPRF"
        Me.txtPRF.Size = New System.Drawing.Size(112, 20)
        Me.txtPRF.TabIndex = 23
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(136, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 16)
        Me.Label24.TabIndex = 51
        Me.Label24.Text = "SURLAG"
        '
        'txtSURLAG
        '
        Me.txtSURLAG.Location = New System.Drawing.Point(136, 80)
        Me.txtSURLAG.Name = "txtSURLAG"
        Me.txtSURLAG.Size = New System.Drawing.Size(112, 20)
        Me.txtSURLAG.TabIndex = 19
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(16, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 16)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "Rainfall-Runoff Method"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(376, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 16)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "ADJ_PKR"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.grpBacteria)
        Me.TabPage2.Controls.Add(Me.grpNutrients)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(744, 470)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Nutrients and Water Quality"
        '
        'grpBacteria
        '
        Me.grpBacteria.Controls.Add(Me.Label55)
        Me.grpBacteria.Controls.Add(Me.txtWDPRES)
        Me.grpBacteria.Controls.Add(Me.Label62)
        Me.grpBacteria.Controls.Add(Me.txtWDLPRES)
        Me.grpBacteria.Controls.Add(Me.txtWDPRCH)
        Me.grpBacteria.Controls.Add(Me.Label63)
        Me.grpBacteria.Controls.Add(Me.Label64)
        Me.grpBacteria.Controls.Add(Me.txtWDLPRCH)
        Me.grpBacteria.Controls.Add(Me.Label18)
        Me.grpBacteria.Controls.Add(Me.txtBACTMINLP)
        Me.grpBacteria.Controls.Add(Me.Label51)
        Me.grpBacteria.Controls.Add(Me.txtBACTMINP)
        Me.grpBacteria.Controls.Add(Me.Label52)
        Me.grpBacteria.Controls.Add(Me.txtBACTMX)
        Me.grpBacteria.Controls.Add(Me.txtBACT_SWF)
        Me.grpBacteria.Controls.Add(Me.Label53)
        Me.grpBacteria.Controls.Add(Me.Label54)
        Me.grpBacteria.Controls.Add(Me.txtWGLPF)
        Me.grpBacteria.Controls.Add(Me.Label56)
        Me.grpBacteria.Controls.Add(Me.txtWGPF)
        Me.grpBacteria.Controls.Add(Me.Label57)
        Me.grpBacteria.Controls.Add(Me.txtWDLPF)
        Me.grpBacteria.Controls.Add(Me.Label58)
        Me.grpBacteria.Controls.Add(Me.txtWDPF)
        Me.grpBacteria.Controls.Add(Me.txtWOF_LP)
        Me.grpBacteria.Controls.Add(Me.Label59)
        Me.grpBacteria.Controls.Add(Me.txtWOF_P)
        Me.grpBacteria.Controls.Add(Me.Label60)
        Me.grpBacteria.Controls.Add(Me.Label31)
        Me.grpBacteria.Controls.Add(Me.txtTHBACT)
        Me.grpBacteria.Controls.Add(Me.Label32)
        Me.grpBacteria.Controls.Add(Me.txtWGLPS)
        Me.grpBacteria.Controls.Add(Me.Label33)
        Me.grpBacteria.Controls.Add(Me.txtBACTKDQ)
        Me.grpBacteria.Controls.Add(Me.txtWDLPS)
        Me.grpBacteria.Controls.Add(Me.Label44)
        Me.grpBacteria.Controls.Add(Me.txtWGPS)
        Me.grpBacteria.Controls.Add(Me.Label45)
        Me.grpBacteria.Controls.Add(Me.Label46)
        Me.grpBacteria.Controls.Add(Me.txtWGLPQ)
        Me.grpBacteria.Controls.Add(Me.Label47)
        Me.grpBacteria.Controls.Add(Me.txtWDPS)
        Me.grpBacteria.Controls.Add(Me.Label48)
        Me.grpBacteria.Controls.Add(Me.txtWDLPQ)
        Me.grpBacteria.Controls.Add(Me.txtWGPQ)
        Me.grpBacteria.Controls.Add(Me.Label49)
        Me.grpBacteria.Controls.Add(Me.txtWDPQ)
        Me.grpBacteria.Controls.Add(Me.Label50)
        Me.grpBacteria.Enabled = False
        Me.grpBacteria.Location = New System.Drawing.Point(8, 200)
        Me.grpBacteria.Name = "grpBacteria"
        Me.grpBacteria.Size = New System.Drawing.Size(728, 256)
        Me.grpBacteria.TabIndex = 2
        Me.grpBacteria.TabStop = False
        Me.grpBacteria.Text = "Bacteria"
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(136, 208)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(100, 16)
        Me.Label55.TabIndex = 96
        Me.Label55.Text = "WDPRCH"
        '
        'txtWDPRES
        '
        Me.txtWDPRES.Location = New System.Drawing.Point(376, 224)
        Me.txtWDPRES.Name = "txtWDPRES"
        Me.txtWDPRES.Size = New System.Drawing.Size(112, 20)
        Me.txtWDPRES.TabIndex = 71
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(256, 208)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(104, 16)
        Me.Label62.TabIndex = 95
        Me.Label62.Text = "WDLPRES"
        '
        'txtWDLPRES
        '
        Me.txtWDLPRES.Location = New System.Drawing.Point(256, 224)
        Me.txtWDLPRES.Name = "txtWDLPRES"
        Me.txtWDLPRES.Size = New System.Drawing.Size(112, 20)
        Me.txtWDLPRES.TabIndex = 70
        '
        'txtWDPRCH
        '
        Me.txtWDPRCH.Location = New System.Drawing.Point(136, 224)
        Me.txtWDPRCH.Name = "txtWDPRCH"
        Me.txtWDPRCH.Size = New System.Drawing.Size(112, 20)
        Me.txtWDPRCH.TabIndex = 69
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(376, 208)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(100, 16)
        Me.Label63.TabIndex = 97
        Me.Label63.Text = "WDPRES"
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(16, 208)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(100, 16)
        Me.Label64.TabIndex = 90
        Me.Label64.Text = "WDLPRCH"
        '
        'txtWDLPRCH
        '
        Me.txtWDLPRCH.Location = New System.Drawing.Point(16, 224)
        Me.txtWDLPRCH.Name = "txtWDLPRCH"
        Me.txtWDLPRCH.Size = New System.Drawing.Size(112, 20)
        Me.txtWDLPRCH.TabIndex = 68
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(136, 160)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 16)
        Me.Label18.TabIndex = 86
        Me.Label18.Text = "BACT_SWF"
        '
        'txtBACTMINLP
        '
        Me.txtBACTMINLP.Location = New System.Drawing.Point(376, 176)
        Me.txtBACTMINLP.Name = "txtBACTMINLP"
        Me.txtBACTMINLP.Size = New System.Drawing.Size(112, 20)
        Me.txtBACTMINLP.TabIndex = 66
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(496, 160)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(100, 16)
        Me.Label51.TabIndex = 88
        Me.Label51.Text = "BACTMINP"
        '
        'txtBACTMINP
        '
        Me.txtBACTMINP.Location = New System.Drawing.Point(496, 176)
        Me.txtBACTMINP.Name = "txtBACTMINP"
        Me.txtBACTMINP.Size = New System.Drawing.Size(112, 20)
        Me.txtBACTMINP.TabIndex = 67
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(256, 160)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(104, 16)
        Me.Label52.TabIndex = 85
        Me.Label52.Text = "BACTMX"
        '
        'txtBACTMX
        '
        Me.txtBACTMX.Location = New System.Drawing.Point(256, 176)
        Me.txtBACTMX.Name = "txtBACTMX"
        Me.txtBACTMX.Size = New System.Drawing.Size(112, 20)
        Me.txtBACTMX.TabIndex = 65
        '
        'txtBACT_SWF
        '
        Me.txtBACT_SWF.Location = New System.Drawing.Point(136, 176)
        Me.txtBACT_SWF.Name = "txtBACT_SWF"
        Me.txtBACT_SWF.Size = New System.Drawing.Size(112, 20)
        Me.txtBACT_SWF.TabIndex = 64
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(376, 160)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(100, 16)
        Me.Label53.TabIndex = 87
        Me.Label53.Text = "BACTMINLP"
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(16, 160)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(100, 16)
        Me.Label54.TabIndex = 80
        Me.Label54.Text = "WGLPF (1/day)"
        '
        'txtWGLPF
        '
        Me.txtWGLPF.Location = New System.Drawing.Point(16, 176)
        Me.txtWGLPF.Name = "txtWGLPF"
        Me.txtWGLPF.Size = New System.Drawing.Size(112, 20)
        Me.txtWGLPF.TabIndex = 63
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(136, 112)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(100, 16)
        Me.Label56.TabIndex = 72
        Me.Label56.Text = "WOF_LP"
        '
        'txtWGPF
        '
        Me.txtWGPF.Location = New System.Drawing.Point(376, 128)
        Me.txtWGPF.Name = "txtWGPF"
        Me.txtWGPF.Size = New System.Drawing.Size(112, 20)
        Me.txtWGPF.TabIndex = 61
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(496, 112)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(100, 16)
        Me.Label57.TabIndex = 74
        Me.Label57.Text = "WDLPF (1/day)"
        '
        'txtWDLPF
        '
        Me.txtWDLPF.Location = New System.Drawing.Point(496, 128)
        Me.txtWDLPF.Name = "txtWDLPF"
        Me.txtWDLPF.Size = New System.Drawing.Size(112, 20)
        Me.txtWDLPF.TabIndex = 62
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(256, 112)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(104, 16)
        Me.Label58.TabIndex = 71
        Me.Label58.Text = "WDPF (1/day)"
        '
        'txtWDPF
        '
        Me.txtWDPF.Location = New System.Drawing.Point(256, 128)
        Me.txtWDPF.Name = "txtWDPF"
        Me.txtWDPF.Size = New System.Drawing.Size(112, 20)
        Me.txtWDPF.TabIndex = 60
        '
        'txtWOF_LP
        '
        Me.txtWOF_LP.Location = New System.Drawing.Point(136, 128)
        Me.txtWOF_LP.Name = "txtWOF_LP"
        Me.txtWOF_LP.Size = New System.Drawing.Size(112, 20)
        Me.txtWOF_LP.TabIndex = 59
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(16, 112)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(100, 16)
        Me.Label59.TabIndex = 70
        Me.Label59.Text = "WOF_P"
        '
        'txtWOF_P
        '
        Me.txtWOF_P.Location = New System.Drawing.Point(16, 128)
        Me.txtWOF_P.Name = "txtWOF_P"
        Me.txtWOF_P.Size = New System.Drawing.Size(112, 20)
        Me.txtWOF_P.TabIndex = 58
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(376, 112)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(100, 16)
        Me.Label60.TabIndex = 73
        Me.Label60.Text = "WGPF (1/day)"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(136, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(100, 16)
        Me.Label31.TabIndex = 62
        Me.Label31.Text = "WDLPS"
        '
        'txtTHBACT
        '
        Me.txtTHBACT.Location = New System.Drawing.Point(496, 80)
        Me.txtTHBACT.Name = "txtTHBACT"
        Me.txtTHBACT.Size = New System.Drawing.Size(112, 20)
        Me.txtTHBACT.TabIndex = 57
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(256, 64)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 16)
        Me.Label32.TabIndex = 64
        Me.Label32.Text = "WGLPS"
        '
        'txtWGLPS
        '
        Me.txtWGLPS.Location = New System.Drawing.Point(256, 80)
        Me.txtWGLPS.Name = "txtWGLPS"
        Me.txtWGLPS.Size = New System.Drawing.Size(112, 20)
        Me.txtWGLPS.TabIndex = 55
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(376, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 16)
        Me.Label33.TabIndex = 61
        Me.Label33.Text = "BACTKDQ"
        '
        'txtBACTKDQ
        '
        Me.txtBACTKDQ.Location = New System.Drawing.Point(376, 80)
        Me.txtBACTKDQ.Name = "txtBACTKDQ"
        Me.txtBACTKDQ.Size = New System.Drawing.Size(112, 20)
        Me.txtBACTKDQ.TabIndex = 56
        '
        'txtWDLPS
        '
        Me.txtWDLPS.Location = New System.Drawing.Point(136, 80)
        Me.txtWDLPS.Name = "txtWDLPS"
        Me.txtWDLPS.Size = New System.Drawing.Size(112, 20)
        Me.txtWDLPS.TabIndex = 54
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(16, 64)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(100, 16)
        Me.Label44.TabIndex = 60
        Me.Label44.Text = "WGPS"
        '
        'txtWGPS
        '
        Me.txtWGPS.Location = New System.Drawing.Point(16, 80)
        Me.txtWGPS.Name = "txtWGPS"
        Me.txtWGPS.Size = New System.Drawing.Size(112, 20)
        Me.txtWGPS.TabIndex = 53
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(496, 64)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(112, 16)
        Me.Label45.TabIndex = 63
        Me.Label45.Text = "THBACT"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(136, 16)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(100, 16)
        Me.Label46.TabIndex = 52
        Me.Label46.Text = "WGPQ"
        '
        'txtWGLPQ
        '
        Me.txtWGLPQ.Location = New System.Drawing.Point(376, 32)
        Me.txtWGLPQ.Name = "txtWGLPQ"
        Me.txtWGLPQ.Size = New System.Drawing.Size(112, 20)
        Me.txtWGLPQ.TabIndex = 51
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(496, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(100, 16)
        Me.Label47.TabIndex = 54
        Me.Label47.Text = "WDPS"
        '
        'txtWDPS
        '
        Me.txtWDPS.Location = New System.Drawing.Point(496, 32)
        Me.txtWDPS.Name = "txtWDPS"
        Me.txtWDPS.Size = New System.Drawing.Size(112, 20)
        Me.txtWDPS.TabIndex = 52
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(256, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(104, 16)
        Me.Label48.TabIndex = 51
        Me.Label48.Text = "WDLPQ"
        '
        'txtWDLPQ
        '
        Me.txtWDLPQ.Location = New System.Drawing.Point(256, 32)
        Me.txtWDLPQ.Name = "txtWDLPQ"
        Me.txtWDLPQ.Size = New System.Drawing.Size(112, 20)
        Me.txtWDLPQ.TabIndex = 50
        '
        'txtWGPQ
        '
        Me.txtWGPQ.Location = New System.Drawing.Point(136, 32)
        Me.txtWGPQ.Name = "txtWGPQ"
        Me.txtWGPQ.Size = New System.Drawing.Size(112, 20)
        Me.txtWGPQ.TabIndex = 49
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(16, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(100, 16)
        Me.Label49.TabIndex = 50
        Me.Label49.Text = "WDPQ"
        '
        'txtWDPQ
        '
        Me.txtWDPQ.Location = New System.Drawing.Point(16, 32)
        Me.txtWDPQ.Name = "txtWDPQ"
        Me.txtWDPQ.Size = New System.Drawing.Size(112, 20)
        Me.txtWDPQ.TabIndex = 48
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(376, 16)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(100, 16)
        Me.Label50.TabIndex = 53
        Me.Label50.Text = "WGLPQ"
        '
        'grpNutrients
        '
        Me.grpNutrients.Controls.Add(Me.Label118)
        Me.grpNutrients.Controls.Add(Me.txtDRYDEP_NO3)
        Me.grpNutrients.Controls.Add(Me.Label117)
        Me.grpNutrients.Controls.Add(Me.txtDRYDEP_NH4)
        Me.grpNutrients.Controls.Add(Me.Label116)
        Me.grpNutrients.Controls.Add(Me.txtRCN_SUB)
        Me.grpNutrients.Controls.Add(Me.Label96)
        Me.grpNutrients.Controls.Add(Me.txtRAMMO_SUB)
        Me.grpNutrients.Controls.Add(Me.cmdDepFile)
        Me.grpNutrients.Controls.Add(Me.txtDEPFile)
        Me.grpNutrients.Controls.Add(Me.Label93)
        Me.grpNutrients.Controls.Add(Me.Label94)
        Me.grpNutrients.Controls.Add(Me.txtIATMODEP)
        Me.grpNutrients.Controls.Add(Me.Label68)
        Me.grpNutrients.Controls.Add(Me.txtSDNCO)
        Me.grpNutrients.Controls.Add(Me.Label61)
        Me.grpNutrients.Controls.Add(Me.txtCDN)
        Me.grpNutrients.Controls.Add(Me.Label34)
        Me.grpNutrients.Controls.Add(Me.txtPERCOP)
        Me.grpNutrients.Controls.Add(Me.Label35)
        Me.grpNutrients.Controls.Add(Me.txtPSP)
        Me.grpNutrients.Controls.Add(Me.Label36)
        Me.grpNutrients.Controls.Add(Me.txtRSDCO)
        Me.grpNutrients.Controls.Add(Me.txtPHOSKD)
        Me.grpNutrients.Controls.Add(Me.Label37)
        Me.grpNutrients.Controls.Add(Me.txtPPERCO)
        Me.grpNutrients.Controls.Add(Me.Label38)
        Me.grpNutrients.Controls.Add(Me.Label39)
        Me.grpNutrients.Controls.Add(Me.txtP_UPDIS)
        Me.grpNutrients.Controls.Add(Me.Label40)
        Me.grpNutrients.Controls.Add(Me.txtNPERCO)
        Me.grpNutrients.Controls.Add(Me.Label41)
        Me.grpNutrients.Controls.Add(Me.txtN_UPDIS)
        Me.grpNutrients.Controls.Add(Me.txtCMN)
        Me.grpNutrients.Controls.Add(Me.Label42)
        Me.grpNutrients.Controls.Add(Me.txtRCN)
        Me.grpNutrients.Controls.Add(Me.Label43)
        Me.grpNutrients.Enabled = False
        Me.grpNutrients.Location = New System.Drawing.Point(8, 8)
        Me.grpNutrients.Name = "grpNutrients"
        Me.grpNutrients.Size = New System.Drawing.Size(728, 186)
        Me.grpNutrients.TabIndex = 1
        Me.grpNutrients.TabStop = False
        Me.grpNutrients.Text = "Nutrients and Water Quality"
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(613, 115)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(100, 16)
        Me.Label118.TabIndex = 105
        Me.Label118.Text = "DRYDEP_NO3"
        '
        'txtDRYDEP_NO3
        '
        Me.txtDRYDEP_NO3.Location = New System.Drawing.Point(616, 131)
        Me.txtDRYDEP_NO3.Name = "txtDRYDEP_NO3"
        Me.txtDRYDEP_NO3.Size = New System.Drawing.Size(97, 20)
        Me.txtDRYDEP_NO3.TabIndex = 106
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(493, 114)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(100, 16)
        Me.Label117.TabIndex = 103
        Me.Label117.Text = "DRYDEP_NH4"
        '
        'txtDRYDEP_NH4
        '
        Me.txtDRYDEP_NH4.Location = New System.Drawing.Point(496, 130)
        Me.txtDRYDEP_NH4.Name = "txtDRYDEP_NH4"
        Me.txtDRYDEP_NH4.Size = New System.Drawing.Size(112, 20)
        Me.txtDRYDEP_NH4.TabIndex = 104
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(373, 114)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(100, 16)
        Me.Label116.TabIndex = 101
        Me.Label116.Text = "RCN_SUB"
        '
        'txtRCN_SUB
        '
        Me.txtRCN_SUB.Location = New System.Drawing.Point(376, 130)
        Me.txtRCN_SUB.Name = "txtRCN_SUB"
        Me.txtRCN_SUB.Size = New System.Drawing.Size(112, 20)
        Me.txtRCN_SUB.TabIndex = 102
        '
        'Label96
        '
        Me.Label96.Location = New System.Drawing.Point(253, 114)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(100, 16)
        Me.Label96.TabIndex = 99
        Me.Label96.Text = "RAMMO_SUB"
        '
        'txtRAMMO_SUB
        '
        Me.txtRAMMO_SUB.Location = New System.Drawing.Point(256, 130)
        Me.txtRAMMO_SUB.Name = "txtRAMMO_SUB"
        Me.txtRAMMO_SUB.Size = New System.Drawing.Size(112, 20)
        Me.txtRAMMO_SUB.TabIndex = 100
        '
        'cmdDepFile
        '
        Me.cmdDepFile.Image = CType(resources.GetObject("cmdDepFile.Image"), System.Drawing.Image)
        Me.cmdDepFile.Location = New System.Drawing.Point(104, 127)
        Me.cmdDepFile.Name = "cmdDepFile"
        Me.cmdDepFile.Size = New System.Drawing.Size(24, 24)
        Me.cmdDepFile.TabIndex = 98
        '
        'txtDEPFile
        '
        Me.txtDEPFile.Location = New System.Drawing.Point(16, 130)
        Me.txtDEPFile.Name = "txtDEPFile"
        Me.txtDEPFile.Size = New System.Drawing.Size(86, 20)
        Me.txtDEPFile.TabIndex = 96
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(16, 114)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(112, 18)
        Me.Label93.TabIndex = 97
        Me.Label93.Text = "Deposition File Name"
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(130, 114)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(100, 16)
        Me.Label94.TabIndex = 79
        Me.Label94.Text = "IATMODEP"
        '
        'txtIATMODEP
        '
        Me.txtIATMODEP.Location = New System.Drawing.Point(133, 130)
        Me.txtIATMODEP.Name = "txtIATMODEP"
        Me.txtIATMODEP.Size = New System.Drawing.Size(112, 20)
        Me.txtIATMODEP.TabIndex = 80
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(376, 16)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(100, 16)
        Me.Label68.TabIndex = 68
        Me.Label68.Text = "SDNCO"
        '
        'txtSDNCO
        '
        Me.txtSDNCO.Location = New System.Drawing.Point(376, 32)
        Me.txtSDNCO.Name = "txtSDNCO"
        Me.txtSDNCO.Size = New System.Drawing.Size(112, 20)
        Me.txtSDNCO.TabIndex = 38
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(256, 16)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(100, 16)
        Me.Label61.TabIndex = 66
        Me.Label61.Text = "CDN"
        '
        'txtCDN
        '
        Me.txtCDN.Location = New System.Drawing.Point(256, 32)
        Me.txtCDN.Name = "txtCDN"
        Me.txtCDN.Size = New System.Drawing.Size(112, 20)
        Me.txtCDN.TabIndex = 37
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(256, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 16)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "PHOSKD"
        '
        'txtPERCOP
        '
        Me.txtPERCOP.Location = New System.Drawing.Point(616, 80)
        Me.txtPERCOP.Name = "txtPERCOP"
        Me.txtPERCOP.Size = New System.Drawing.Size(96, 20)
        Me.txtPERCOP.TabIndex = 46
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(376, 64)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120, 16)
        Me.Label35.TabIndex = 64
        Me.Label35.Text = "PSP"
        '
        'txtPSP
        '
        Me.txtPSP.Location = New System.Drawing.Point(376, 80)
        Me.txtPSP.Name = "txtPSP"
        Me.txtPSP.Size = New System.Drawing.Size(112, 20)
        Me.txtPSP.TabIndex = 44
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(496, 64)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 16)
        Me.Label36.TabIndex = 61
        Me.Label36.Text = "RSDCO"
        '
        'txtRSDCO
        '
        Me.txtRSDCO.Location = New System.Drawing.Point(496, 80)
        Me.txtRSDCO.Name = "txtRSDCO"
        Me.txtRSDCO.Size = New System.Drawing.Size(112, 20)
        Me.txtRSDCO.TabIndex = 45
        '
        'txtPHOSKD
        '
        Me.txtPHOSKD.Location = New System.Drawing.Point(256, 80)
        Me.txtPHOSKD.Name = "txtPHOSKD"
        Me.txtPHOSKD.Size = New System.Drawing.Size(112, 20)
        Me.txtPHOSKD.TabIndex = 43
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(136, 64)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 16)
        Me.Label37.TabIndex = 60
        Me.Label37.Text = "PPERCO"
        '
        'txtPPERCO
        '
        Me.txtPPERCO.Location = New System.Drawing.Point(136, 80)
        Me.txtPPERCO.Name = "txtPPERCO"
        Me.txtPPERCO.Size = New System.Drawing.Size(112, 20)
        Me.txtPPERCO.TabIndex = 42
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(616, 64)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 16)
        Me.Label38.TabIndex = 63
        Me.Label38.Text = "PERCOP"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(136, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(100, 16)
        Me.Label39.TabIndex = 52
        Me.Label39.Text = "CMN"
        '
        'txtP_UPDIS
        '
        Me.txtP_UPDIS.Location = New System.Drawing.Point(616, 32)
        Me.txtP_UPDIS.Name = "txtP_UPDIS"
        Me.txtP_UPDIS.Size = New System.Drawing.Size(96, 20)
        Me.txtP_UPDIS.TabIndex = 40
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(16, 64)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(100, 16)
        Me.Label40.TabIndex = 54
        Me.Label40.Text = "NPERCO"
        '
        'txtNPERCO
        '
        Me.txtNPERCO.Location = New System.Drawing.Point(16, 80)
        Me.txtNPERCO.Name = "txtNPERCO"
        Me.txtNPERCO.Size = New System.Drawing.Size(112, 20)
        Me.txtNPERCO.TabIndex = 41
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(496, 16)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(104, 16)
        Me.Label41.TabIndex = 51
        Me.Label41.Text = "N_UPDIS"
        '
        'txtN_UPDIS
        '
        Me.txtN_UPDIS.Location = New System.Drawing.Point(496, 32)
        Me.txtN_UPDIS.Name = "txtN_UPDIS"
        Me.txtN_UPDIS.Size = New System.Drawing.Size(112, 20)
        Me.txtN_UPDIS.TabIndex = 39
        '
        'txtCMN
        '
        Me.txtCMN.Location = New System.Drawing.Point(136, 32)
        Me.txtCMN.Name = "txtCMN"
        Me.txtCMN.Size = New System.Drawing.Size(112, 20)
        Me.txtCMN.TabIndex = 36
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(16, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(100, 16)
        Me.Label42.TabIndex = 50
        Me.Label42.Text = "RCN (mg N/l)"
        '
        'txtRCN
        '
        Me.txtRCN.Location = New System.Drawing.Point(16, 32)
        Me.txtRCN.Name = "txtRCN"
        Me.txtRCN.Size = New System.Drawing.Size(112, 20)
        Me.txtRCN.TabIndex = 35
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(616, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 16)
        Me.Label43.TabIndex = 53
        Me.Label43.Text = "P_UPDIS"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.grpAddParam)
        Me.TabPage3.Controls.Add(Me.grpTile)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(744, 470)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Basin-Wide Management"
        '
        'grpAddParam
        '
        Me.grpAddParam.Controls.Add(Me.Label126)
        Me.grpAddParam.Controls.Add(Me.txtSFSEDSTDEV)
        Me.grpAddParam.Controls.Add(Me.Label125)
        Me.grpAddParam.Controls.Add(Me.txtSFSEDMEAN)
        Me.grpAddParam.Controls.Add(Me.Label124)
        Me.grpAddParam.Controls.Add(Me.txtCO2_X)
        Me.grpAddParam.Controls.Add(Me.Label123)
        Me.grpAddParam.Controls.Add(Me.txtCO2_X2)
        Me.grpAddParam.Controls.Add(Me.Label119)
        Me.grpAddParam.Controls.Add(Me.txtIROUTUNIT)
        Me.grpAddParam.Controls.Add(Me.Label120)
        Me.grpAddParam.Controls.Add(Me.txtISMAX)
        Me.grpAddParam.Controls.Add(Me.Label121)
        Me.grpAddParam.Controls.Add(Me.txtSSTMAXD_BSN)
        Me.grpAddParam.Controls.Add(Me.Label122)
        Me.grpAddParam.Controls.Add(Me.txtR2ADJ_BSN)
        Me.grpAddParam.Controls.Add(Me.Label115)
        Me.grpAddParam.Controls.Add(Me.txtSOL_P_MODEL)
        Me.grpAddParam.Controls.Add(Me.Label114)
        Me.grpAddParam.Controls.Add(Me.txtIABSTR)
        Me.grpAddParam.Controls.Add(Me.Label99)
        Me.grpAddParam.Controls.Add(Me.txtUHALPHA)
        Me.grpAddParam.Controls.Add(Me.Label98)
        Me.grpAddParam.Controls.Add(Me.txtIUH)
        Me.grpAddParam.Controls.Add(Me.Label97)
        Me.grpAddParam.Controls.Add(Me.txtBFLO_DIST)
        Me.grpAddParam.Controls.Add(Me.Label91)
        Me.grpAddParam.Controls.Add(Me.txtRES_STLR_CO)
        Me.grpAddParam.Controls.Add(Me.Label90)
        Me.grpAddParam.Controls.Add(Me.txtCSWAT)
        Me.grpAddParam.Controls.Add(Me.Label89)
        Me.grpAddParam.Controls.Add(Me.txtVCRIT)
        Me.grpAddParam.Controls.Add(Me.Label87)
        Me.grpAddParam.Controls.Add(Me.txtRSD_COVCO)
        Me.grpAddParam.Controls.Add(Me.Label88)
        Me.grpAddParam.Controls.Add(Me.txtICFAC)
        Me.grpAddParam.Controls.Add(Me.DECR_MIN)
        Me.grpAddParam.Controls.Add(Me.txtDECR_MIN)
        Me.grpAddParam.Controls.Add(Me.Label92)
        Me.grpAddParam.Controls.Add(Me.txtBC4_BSN)
        Me.grpAddParam.Controls.Add(Me.Label80)
        Me.grpAddParam.Controls.Add(Me.txtBC3_BSN)
        Me.grpAddParam.Controls.Add(Me.Label81)
        Me.grpAddParam.Controls.Add(Me.txtBC2_BSN)
        Me.grpAddParam.Controls.Add(Me.Label83)
        Me.grpAddParam.Controls.Add(Me.txtBC1_BSN)
        Me.grpAddParam.Controls.Add(Me.Label84)
        Me.grpAddParam.Controls.Add(Me.txtRCN_SUB_BSN)
        Me.grpAddParam.Controls.Add(Me.Label85)
        Me.grpAddParam.Controls.Add(Me.txtHLIFE_NGW_BSN)
        Me.grpAddParam.Controls.Add(Me.Label86)
        Me.grpAddParam.Controls.Add(Me.txtCH_OPCO_BSN)
        Me.grpAddParam.Controls.Add(Me.Label76)
        Me.grpAddParam.Controls.Add(Me.txtCH_ONCO_BSN)
        Me.grpAddParam.Controls.Add(Me.Label77)
        Me.grpAddParam.Controls.Add(Me.txtANION_EXCL_BSN)
        Me.grpAddParam.Controls.Add(Me.Label78)
        Me.grpAddParam.Controls.Add(Me.txtNFIXMX)
        Me.grpAddParam.Controls.Add(Me.Label72)
        Me.grpAddParam.Controls.Add(Me.txtFIXCO)
        Me.grpAddParam.Controls.Add(Me.Label74)
        Me.grpAddParam.Controls.Add(Me.txtSMXCO)
        Me.grpAddParam.Controls.Add(Me.Label75)
        Me.grpAddParam.Controls.Add(Me.txtDORM_HR)
        Me.grpAddParam.Enabled = False
        Me.grpAddParam.Location = New System.Drawing.Point(4, 147)
        Me.grpAddParam.Name = "grpAddParam"
        Me.grpAddParam.Size = New System.Drawing.Size(728, 310)
        Me.grpAddParam.TabIndex = 5
        Me.grpAddParam.TabStop = False
        Me.grpAddParam.Text = "Additional Parameters"
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(257, 248)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(100, 16)
        Me.Label125.TabIndex = 130
        Me.Label125.Text = "SFSEDMEAN"
        '
        'txtSFSEDMEAN
        '
        Me.txtSFSEDMEAN.Location = New System.Drawing.Point(256, 264)
        Me.txtSFSEDMEAN.Name = "txtSFSEDMEAN"
        Me.txtSFSEDMEAN.Size = New System.Drawing.Size(112, 20)
        Me.txtSFSEDMEAN.TabIndex = 131
        '
        'Label124
        '
        Me.Label124.Location = New System.Drawing.Point(139, 248)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(100, 16)
        Me.Label124.TabIndex = 128
        Me.Label124.Text = "CO2_X"
        '
        'txtCO2_X
        '
        Me.txtCO2_X.Location = New System.Drawing.Point(138, 264)
        Me.txtCO2_X.Name = "txtCO2_X"
        Me.txtCO2_X.Size = New System.Drawing.Size(112, 20)
        Me.txtCO2_X.TabIndex = 129
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(16, 248)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(100, 16)
        Me.Label123.TabIndex = 126
        Me.Label123.Text = "CO2_X2"
        '
        'txtCO2_X2
        '
        Me.txtCO2_X2.Location = New System.Drawing.Point(15, 264)
        Me.txtCO2_X2.Name = "txtCO2_X2"
        Me.txtCO2_X2.Size = New System.Drawing.Size(112, 20)
        Me.txtCO2_X2.TabIndex = 127
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(376, 200)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(100, 16)
        Me.Label119.TabIndex = 124
        Me.Label119.Text = "IROUTUNIT"
        Me.Label119.Visible = False
        '
        'txtIROUTUNIT
        '
        Me.txtIROUTUNIT.Location = New System.Drawing.Point(375, 216)
        Me.txtIROUTUNIT.Name = "txtIROUTUNIT"
        Me.txtIROUTUNIT.Size = New System.Drawing.Size(112, 20)
        Me.txtIROUTUNIT.TabIndex = 125
        Me.txtIROUTUNIT.Visible = False
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(255, 200)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(100, 16)
        Me.Label120.TabIndex = 122
        Me.Label120.Text = "ISMAX"
        '
        'txtISMAX
        '
        Me.txtISMAX.Location = New System.Drawing.Point(255, 216)
        Me.txtISMAX.Name = "txtISMAX"
        Me.txtISMAX.Size = New System.Drawing.Size(112, 20)
        Me.txtISMAX.TabIndex = 123
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(138, 200)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(100, 16)
        Me.Label121.TabIndex = 120
        Me.Label121.Text = "SSTMAXD_BSN"
        '
        'txtSSTMAXD_BSN
        '
        Me.txtSSTMAXD_BSN.Location = New System.Drawing.Point(138, 216)
        Me.txtSSTMAXD_BSN.Name = "txtSSTMAXD_BSN"
        Me.txtSSTMAXD_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtSSTMAXD_BSN.TabIndex = 121
        '
        'Label122
        '
        Me.Label122.Location = New System.Drawing.Point(15, 200)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(100, 16)
        Me.Label122.TabIndex = 118
        Me.Label122.Text = "R2ADJ_BSN"
        '
        'txtR2ADJ_BSN
        '
        Me.txtR2ADJ_BSN.Location = New System.Drawing.Point(15, 216)
        Me.txtR2ADJ_BSN.Name = "txtR2ADJ_BSN"
        Me.txtR2ADJ_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtR2ADJ_BSN.TabIndex = 119
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(614, 156)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(100, 16)
        Me.Label115.TabIndex = 116
        Me.Label115.Text = "SOL_P_MODEL"
        '
        'txtSOL_P_MODEL
        '
        Me.txtSOL_P_MODEL.Location = New System.Drawing.Point(614, 172)
        Me.txtSOL_P_MODEL.Name = "txtSOL_P_MODEL"
        Me.txtSOL_P_MODEL.Size = New System.Drawing.Size(100, 20)
        Me.txtSOL_P_MODEL.TabIndex = 117
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(495, 156)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(100, 16)
        Me.Label114.TabIndex = 114
        Me.Label114.Text = "IABSTR"
        '
        'txtIABSTR
        '
        Me.txtIABSTR.Location = New System.Drawing.Point(494, 172)
        Me.txtIABSTR.Name = "txtIABSTR"
        Me.txtIABSTR.Size = New System.Drawing.Size(112, 20)
        Me.txtIABSTR.TabIndex = 115
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(377, 156)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(100, 16)
        Me.Label99.TabIndex = 112
        Me.Label99.Text = "UHALPHA"
        '
        'txtUHALPHA
        '
        Me.txtUHALPHA.Location = New System.Drawing.Point(376, 172)
        Me.txtUHALPHA.Name = "txtUHALPHA"
        Me.txtUHALPHA.Size = New System.Drawing.Size(112, 20)
        Me.txtUHALPHA.TabIndex = 113
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(256, 156)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(100, 16)
        Me.Label98.TabIndex = 110
        Me.Label98.Text = "IUH"
        '
        'txtIUH
        '
        Me.txtIUH.Location = New System.Drawing.Point(256, 172)
        Me.txtIUH.Name = "txtIUH"
        Me.txtIUH.Size = New System.Drawing.Size(112, 20)
        Me.txtIUH.TabIndex = 111
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(139, 156)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(100, 16)
        Me.Label97.TabIndex = 108
        Me.Label97.Text = "BFLO_DIST"
        '
        'txtBFLO_DIST
        '
        Me.txtBFLO_DIST.Location = New System.Drawing.Point(139, 172)
        Me.txtBFLO_DIST.Name = "txtBFLO_DIST"
        Me.txtBFLO_DIST.Size = New System.Drawing.Size(112, 20)
        Me.txtBFLO_DIST.TabIndex = 109
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(16, 156)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(100, 16)
        Me.Label91.TabIndex = 106
        Me.Label91.Text = "RES_STLR_CO"
        '
        'txtRES_STLR_CO
        '
        Me.txtRES_STLR_CO.Location = New System.Drawing.Point(16, 172)
        Me.txtRES_STLR_CO.Name = "txtRES_STLR_CO"
        Me.txtRES_STLR_CO.Size = New System.Drawing.Size(112, 20)
        Me.txtRES_STLR_CO.TabIndex = 107
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(614, 110)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(100, 16)
        Me.Label90.TabIndex = 104
        Me.Label90.Text = "CSWAT"
        '
        'txtCSWAT
        '
        Me.txtCSWAT.Location = New System.Drawing.Point(614, 126)
        Me.txtCSWAT.Name = "txtCSWAT"
        Me.txtCSWAT.Size = New System.Drawing.Size(100, 20)
        Me.txtCSWAT.TabIndex = 105
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(494, 110)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(100, 16)
        Me.Label89.TabIndex = 102
        Me.Label89.Text = "VCRIT"
        '
        'txtVCRIT
        '
        Me.txtVCRIT.Location = New System.Drawing.Point(494, 126)
        Me.txtVCRIT.Name = "txtVCRIT"
        Me.txtVCRIT.Size = New System.Drawing.Size(112, 20)
        Me.txtVCRIT.TabIndex = 103
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(376, 110)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(100, 16)
        Me.Label87.TabIndex = 99
        Me.Label87.Text = "RSD_COVCO"
        '
        'txtRSD_COVCO
        '
        Me.txtRSD_COVCO.Location = New System.Drawing.Point(376, 126)
        Me.txtRSD_COVCO.Name = "txtRSD_COVCO"
        Me.txtRSD_COVCO.Size = New System.Drawing.Size(112, 20)
        Me.txtRSD_COVCO.TabIndex = 101
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(256, 110)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(100, 16)
        Me.Label88.TabIndex = 98
        Me.Label88.Text = "ICFAC"
        '
        'txtICFAC
        '
        Me.txtICFAC.Location = New System.Drawing.Point(256, 126)
        Me.txtICFAC.Name = "txtICFAC"
        Me.txtICFAC.Size = New System.Drawing.Size(112, 20)
        Me.txtICFAC.TabIndex = 100
        '
        'DECR_MIN
        '
        Me.DECR_MIN.Location = New System.Drawing.Point(136, 110)
        Me.DECR_MIN.Name = "DECR_MIN"
        Me.DECR_MIN.Size = New System.Drawing.Size(100, 16)
        Me.DECR_MIN.TabIndex = 94
        Me.DECR_MIN.Text = "DECR_MIN"
        '
        'txtDECR_MIN
        '
        Me.txtDECR_MIN.Location = New System.Drawing.Point(136, 126)
        Me.txtDECR_MIN.Name = "txtDECR_MIN"
        Me.txtDECR_MIN.Size = New System.Drawing.Size(112, 20)
        Me.txtDECR_MIN.TabIndex = 97
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(16, 110)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(100, 16)
        Me.Label92.TabIndex = 93
        Me.Label92.Text = "BC4_BSN"
        '
        'txtBC4_BSN
        '
        Me.txtBC4_BSN.Location = New System.Drawing.Point(16, 126)
        Me.txtBC4_BSN.Name = "txtBC4_BSN"
        Me.txtBC4_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtBC4_BSN.TabIndex = 96
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(614, 64)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(100, 16)
        Me.Label80.TabIndex = 89
        Me.Label80.Text = "BC3_BSN"
        '
        'txtBC3_BSN
        '
        Me.txtBC3_BSN.Location = New System.Drawing.Point(614, 80)
        Me.txtBC3_BSN.Name = "txtBC3_BSN"
        Me.txtBC3_BSN.Size = New System.Drawing.Size(100, 20)
        Me.txtBC3_BSN.TabIndex = 92
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(494, 64)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(100, 16)
        Me.Label81.TabIndex = 88
        Me.Label81.Text = "BC2_BSN"
        '
        'txtBC2_BSN
        '
        Me.txtBC2_BSN.Location = New System.Drawing.Point(494, 80)
        Me.txtBC2_BSN.Name = "txtBC2_BSN"
        Me.txtBC2_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtBC2_BSN.TabIndex = 91
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(374, 64)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(100, 16)
        Me.Label83.TabIndex = 87
        Me.Label83.Text = "BC1_BSN"
        '
        'txtBC1_BSN
        '
        Me.txtBC1_BSN.Location = New System.Drawing.Point(374, 80)
        Me.txtBC1_BSN.Name = "txtBC1_BSN"
        Me.txtBC1_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtBC1_BSN.TabIndex = 90
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(256, 64)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(100, 16)
        Me.Label84.TabIndex = 83
        Me.Label84.Text = "RCN_SUB_BSN"
        '
        'txtRCN_SUB_BSN
        '
        Me.txtRCN_SUB_BSN.Location = New System.Drawing.Point(256, 80)
        Me.txtRCN_SUB_BSN.Name = "txtRCN_SUB_BSN"
        Me.txtRCN_SUB_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtRCN_SUB_BSN.TabIndex = 86
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(136, 64)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(100, 16)
        Me.Label85.TabIndex = 82
        Me.Label85.Text = "HLIFE_NGW_BSN"
        '
        'txtHLIFE_NGW_BSN
        '
        Me.txtHLIFE_NGW_BSN.Location = New System.Drawing.Point(136, 80)
        Me.txtHLIFE_NGW_BSN.Name = "txtHLIFE_NGW_BSN"
        Me.txtHLIFE_NGW_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtHLIFE_NGW_BSN.TabIndex = 85
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(16, 64)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(100, 16)
        Me.Label86.TabIndex = 81
        Me.Label86.Text = "CH_OPCO_BSN"
        '
        'txtCH_OPCO_BSN
        '
        Me.txtCH_OPCO_BSN.Location = New System.Drawing.Point(16, 80)
        Me.txtCH_OPCO_BSN.Name = "txtCH_OPCO_BSN"
        Me.txtCH_OPCO_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtCH_OPCO_BSN.TabIndex = 84
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(614, 16)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(100, 16)
        Me.Label76.TabIndex = 77
        Me.Label76.Text = "CH_ONCO_BSN"
        '
        'txtCH_ONCO_BSN
        '
        Me.txtCH_ONCO_BSN.Location = New System.Drawing.Point(614, 32)
        Me.txtCH_ONCO_BSN.Name = "txtCH_ONCO_BSN"
        Me.txtCH_ONCO_BSN.Size = New System.Drawing.Size(100, 20)
        Me.txtCH_ONCO_BSN.TabIndex = 80
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(494, 16)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(111, 16)
        Me.Label77.TabIndex = 76
        Me.Label77.Text = "ANION_EXCL_BSN"
        '
        'txtANION_EXCL_BSN
        '
        Me.txtANION_EXCL_BSN.Location = New System.Drawing.Point(494, 32)
        Me.txtANION_EXCL_BSN.Name = "txtANION_EXCL_BSN"
        Me.txtANION_EXCL_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtANION_EXCL_BSN.TabIndex = 79
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(374, 16)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(100, 16)
        Me.Label78.TabIndex = 75
        Me.Label78.Text = "NFIXMX"
        '
        'txtNFIXMX
        '
        Me.txtNFIXMX.Location = New System.Drawing.Point(374, 32)
        Me.txtNFIXMX.Name = "txtNFIXMX"
        Me.txtNFIXMX.Size = New System.Drawing.Size(112, 20)
        Me.txtNFIXMX.TabIndex = 78
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(256, 16)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(100, 16)
        Me.Label72.TabIndex = 66
        Me.Label72.Text = "FIXCO"
        '
        'txtFIXCO
        '
        Me.txtFIXCO.Location = New System.Drawing.Point(256, 32)
        Me.txtFIXCO.Name = "txtFIXCO"
        Me.txtFIXCO.Size = New System.Drawing.Size(112, 20)
        Me.txtFIXCO.TabIndex = 74
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(136, 16)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(100, 16)
        Me.Label74.TabIndex = 52
        Me.Label74.Text = "SMXCO"
        '
        'txtSMXCO
        '
        Me.txtSMXCO.Location = New System.Drawing.Point(136, 32)
        Me.txtSMXCO.Name = "txtSMXCO"
        Me.txtSMXCO.Size = New System.Drawing.Size(112, 20)
        Me.txtSMXCO.TabIndex = 73
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(16, 16)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(100, 16)
        Me.Label75.TabIndex = 50
        Me.Label75.Text = "DORM_HR"
        '
        'txtDORM_HR
        '
        Me.txtDORM_HR.Location = New System.Drawing.Point(16, 32)
        Me.txtDORM_HR.Name = "txtDORM_HR"
        Me.txtDORM_HR.Size = New System.Drawing.Size(112, 20)
        Me.txtDORM_HR.TabIndex = 72
        '
        'grpTile
        '
        Me.grpTile.Controls.Add(Me.Label109)
        Me.grpTile.Controls.Add(Me.txtSDRAIN_BSN)
        Me.grpTile.Controls.Add(Me.Label110)
        Me.grpTile.Controls.Add(Me.txtRE_BSN)
        Me.grpTile.Controls.Add(Me.Label111)
        Me.grpTile.Controls.Add(Me.txtLATKSATF_BSN)
        Me.grpTile.Controls.Add(Me.Label112)
        Me.grpTile.Controls.Add(Me.txtPC_BSN)
        Me.grpTile.Controls.Add(Me.Label113)
        Me.grpTile.Controls.Add(Me.txtDRAIN_CO_BSN)
        Me.grpTile.Controls.Add(Me.Label101)
        Me.grpTile.Controls.Add(Me.txtIWTDN)
        Me.grpTile.Controls.Add(Me.Label100)
        Me.grpTile.Controls.Add(Me.txtITDRN)
        Me.grpTile.Controls.Add(Me.Label73)
        Me.grpTile.Controls.Add(Me.txtGDRAIN_BSN)
        Me.grpTile.Controls.Add(Me.Label79)
        Me.grpTile.Controls.Add(Me.txtTDRAIN_BSN)
        Me.grpTile.Controls.Add(Me.Label82)
        Me.grpTile.Controls.Add(Me.txtDDRAIN_BSN)
        Me.grpTile.Enabled = False
        Me.grpTile.Location = New System.Drawing.Point(3, 3)
        Me.grpTile.Name = "grpTile"
        Me.grpTile.Size = New System.Drawing.Size(728, 110)
        Me.grpTile.TabIndex = 4
        Me.grpTile.TabStop = False
        Me.grpTile.Text = "Tile Drains"
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(143, 61)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(100, 16)
        Me.Label109.TabIndex = 87
        Me.Label109.Text = "SDRAIN_BSN"
        '
        'txtSDRAIN_BSN
        '
        Me.txtSDRAIN_BSN.Location = New System.Drawing.Point(143, 77)
        Me.txtSDRAIN_BSN.Name = "txtSDRAIN_BSN"
        Me.txtSDRAIN_BSN.Size = New System.Drawing.Size(106, 20)
        Me.txtSDRAIN_BSN.TabIndex = 88
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(16, 61)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(100, 16)
        Me.Label110.TabIndex = 85
        Me.Label110.Text = "RE_BSN"
        '
        'txtRE_BSN
        '
        Me.txtRE_BSN.Location = New System.Drawing.Point(16, 77)
        Me.txtRE_BSN.Name = "txtRE_BSN"
        Me.txtRE_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtRE_BSN.TabIndex = 86
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(499, 61)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(100, 16)
        Me.Label111.TabIndex = 81
        Me.Label111.Text = "LATKSATF_BSN"
        '
        'txtLATKSATF_BSN
        '
        Me.txtLATKSATF_BSN.Location = New System.Drawing.Point(499, 77)
        Me.txtLATKSATF_BSN.Name = "txtLATKSATF_BSN"
        Me.txtLATKSATF_BSN.Size = New System.Drawing.Size(100, 20)
        Me.txtLATKSATF_BSN.TabIndex = 84
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(379, 61)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(100, 16)
        Me.Label112.TabIndex = 80
        Me.Label112.Text = "PC_BSN"
        '
        'txtPC_BSN
        '
        Me.txtPC_BSN.Location = New System.Drawing.Point(378, 77)
        Me.txtPC_BSN.Name = "txtPC_BSN"
        Me.txtPC_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtPC_BSN.TabIndex = 83
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(259, 61)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(100, 16)
        Me.Label113.TabIndex = 79
        Me.Label113.Text = "DRAIN_CO_BSN"
        '
        'txtDRAIN_CO_BSN
        '
        Me.txtDRAIN_CO_BSN.Location = New System.Drawing.Point(259, 77)
        Me.txtDRAIN_CO_BSN.Name = "txtDRAIN_CO_BSN"
        Me.txtDRAIN_CO_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtDRAIN_CO_BSN.TabIndex = 82
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(143, 18)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(100, 16)
        Me.Label101.TabIndex = 77
        Me.Label101.Text = "IWTDN"
        '
        'txtIWTDN
        '
        Me.txtIWTDN.Location = New System.Drawing.Point(143, 34)
        Me.txtIWTDN.Name = "txtIWTDN"
        Me.txtIWTDN.Size = New System.Drawing.Size(106, 20)
        Me.txtIWTDN.TabIndex = 78
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(16, 18)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(100, 16)
        Me.Label100.TabIndex = 75
        Me.Label100.Text = "ITDRN"
        '
        'txtITDRN
        '
        Me.txtITDRN.Location = New System.Drawing.Point(16, 34)
        Me.txtITDRN.Name = "txtITDRN"
        Me.txtITDRN.Size = New System.Drawing.Size(112, 20)
        Me.txtITDRN.TabIndex = 76
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(499, 18)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(100, 16)
        Me.Label73.TabIndex = 66
        Me.Label73.Text = "GDRAIN_BSN"
        '
        'txtGDRAIN_BSN
        '
        Me.txtGDRAIN_BSN.Location = New System.Drawing.Point(499, 34)
        Me.txtGDRAIN_BSN.Name = "txtGDRAIN_BSN"
        Me.txtGDRAIN_BSN.Size = New System.Drawing.Size(100, 20)
        Me.txtGDRAIN_BSN.TabIndex = 74
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(379, 18)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(100, 16)
        Me.Label79.TabIndex = 52
        Me.Label79.Text = "TDRAIN_BSN"
        '
        'txtTDRAIN_BSN
        '
        Me.txtTDRAIN_BSN.Location = New System.Drawing.Point(378, 34)
        Me.txtTDRAIN_BSN.Name = "txtTDRAIN_BSN"
        Me.txtTDRAIN_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtTDRAIN_BSN.TabIndex = 73
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(259, 18)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(100, 16)
        Me.Label82.TabIndex = 50
        Me.Label82.Text = "DDRAIN_BSN"
        '
        'txtDDRAIN_BSN
        '
        Me.txtDDRAIN_BSN.Location = New System.Drawing.Point(259, 34)
        Me.txtDDRAIN_BSN.Name = "txtDDRAIN_BSN"
        Me.txtDDRAIN_BSN.Size = New System.Drawing.Size(112, 20)
        Me.txtDDRAIN_BSN.TabIndex = 72
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.grpSubDayErosion)
        Me.TabPage4.Controls.Add(Me.grpUrban)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(744, 470)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Urban Management/Sub-Daily Erosion"
        '
        'grpSubDayErosion
        '
        Me.grpSubDayErosion.Controls.Add(Me.Label103)
        Me.grpSubDayErosion.Controls.Add(Me.txtCH_D50)
        Me.grpSubDayErosion.Controls.Add(Me.Label104)
        Me.grpSubDayErosion.Controls.Add(Me.txtC_FACTOR)
        Me.grpSubDayErosion.Controls.Add(Me.Label105)
        Me.grpSubDayErosion.Controls.Add(Me.txtSUBD_CHSED)
        Me.grpSubDayErosion.Controls.Add(Me.Label106)
        Me.grpSubDayErosion.Controls.Add(Me.txtEROS_EXPO)
        Me.grpSubDayErosion.Controls.Add(Me.Label107)
        Me.grpSubDayErosion.Controls.Add(Me.txtRILL_MULT)
        Me.grpSubDayErosion.Controls.Add(Me.Label108)
        Me.grpSubDayErosion.Controls.Add(Me.txtEROS_SPL)
        Me.grpSubDayErosion.Controls.Add(Me.Label102)
        Me.grpSubDayErosion.Controls.Add(Me.txtSIG_G)
        Me.grpSubDayErosion.Enabled = False
        Me.grpSubDayErosion.Location = New System.Drawing.Point(3, 272)
        Me.grpSubDayErosion.Name = "grpSubDayErosion"
        Me.grpSubDayErosion.Size = New System.Drawing.Size(721, 107)
        Me.grpSubDayErosion.TabIndex = 7
        Me.grpSubDayErosion.TabStop = False
        Me.grpSubDayErosion.Text = "Sub-Daily Erosion"
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(613, 17)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(100, 16)
        Me.Label103.TabIndex = 116
        Me.Label103.Text = "CH_D50"
        '
        'txtCH_D50
        '
        Me.txtCH_D50.Location = New System.Drawing.Point(613, 33)
        Me.txtCH_D50.Name = "txtCH_D50"
        Me.txtCH_D50.Size = New System.Drawing.Size(100, 20)
        Me.txtCH_D50.TabIndex = 117
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(493, 17)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(100, 16)
        Me.Label104.TabIndex = 114
        Me.Label104.Text = "C_FACTOR"
        '
        'txtC_FACTOR
        '
        Me.txtC_FACTOR.Location = New System.Drawing.Point(493, 33)
        Me.txtC_FACTOR.Name = "txtC_FACTOR"
        Me.txtC_FACTOR.Size = New System.Drawing.Size(112, 20)
        Me.txtC_FACTOR.TabIndex = 115
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(375, 17)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(100, 16)
        Me.Label105.TabIndex = 111
        Me.Label105.Text = "SUBD_CHSED"
        '
        'txtSUBD_CHSED
        '
        Me.txtSUBD_CHSED.Location = New System.Drawing.Point(375, 33)
        Me.txtSUBD_CHSED.Name = "txtSUBD_CHSED"
        Me.txtSUBD_CHSED.Size = New System.Drawing.Size(112, 20)
        Me.txtSUBD_CHSED.TabIndex = 113
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(255, 17)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(100, 16)
        Me.Label106.TabIndex = 110
        Me.Label106.Text = "EROS_EXPO"
        '
        'txtEROS_EXPO
        '
        Me.txtEROS_EXPO.Location = New System.Drawing.Point(255, 33)
        Me.txtEROS_EXPO.Name = "txtEROS_EXPO"
        Me.txtEROS_EXPO.Size = New System.Drawing.Size(112, 20)
        Me.txtEROS_EXPO.TabIndex = 112
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(135, 17)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(100, 16)
        Me.Label107.TabIndex = 107
        Me.Label107.Text = "RILL_MULT"
        '
        'txtRILL_MULT
        '
        Me.txtRILL_MULT.Location = New System.Drawing.Point(135, 33)
        Me.txtRILL_MULT.Name = "txtRILL_MULT"
        Me.txtRILL_MULT.Size = New System.Drawing.Size(112, 20)
        Me.txtRILL_MULT.TabIndex = 109
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(15, 17)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(100, 16)
        Me.Label108.TabIndex = 106
        Me.Label108.Text = "EROS_SPL"
        '
        'txtEROS_SPL
        '
        Me.txtEROS_SPL.Location = New System.Drawing.Point(15, 33)
        Me.txtEROS_SPL.Name = "txtEROS_SPL"
        Me.txtEROS_SPL.Size = New System.Drawing.Size(112, 20)
        Me.txtEROS_SPL.TabIndex = 108
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(16, 59)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(100, 16)
        Me.Label102.TabIndex = 50
        Me.Label102.Text = "SIG_G"
        '
        'txtSIG_G
        '
        Me.txtSIG_G.Location = New System.Drawing.Point(16, 75)
        Me.txtSIG_G.Name = "txtSIG_G"
        Me.txtSIG_G.Size = New System.Drawing.Size(112, 20)
        Me.txtSIG_G.TabIndex = 72
        '
        'grpUrban
        '
        Me.grpUrban.Controls.Add(Me.lstUrbLus)
        Me.grpUrban.Controls.Add(Me.Label95)
        Me.grpUrban.Enabled = False
        Me.grpUrban.Location = New System.Drawing.Point(3, 3)
        Me.grpUrban.Name = "grpUrban"
        Me.grpUrban.Size = New System.Drawing.Size(721, 262)
        Me.grpUrban.TabIndex = 0
        Me.grpUrban.TabStop = False
        Me.grpUrban.Text = "Urban BMPs"
        '
        'lstUrbLus
        '
        Me.lstUrbLus.FormattingEnabled = True
        Me.lstUrbLus.Location = New System.Drawing.Point(10, 68)
        Me.lstUrbLus.Name = "lstUrbLus"
        Me.lstUrbLus.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstUrbLus.Size = New System.Drawing.Size(140, 186)
        Me.lstUrbLus.TabIndex = 1
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(7, 20)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(143, 45)
        Me.Label95.TabIndex = 0
        Me.Label95.Text = "Select Urban Land Classes that DO NOT Contribute Runoff to BMPs"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(296, 504)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(88, 32)
        Me.cmdExit.TabIndex = 24
        Me.cmdExit.Text = "Exit"
        '
        'cmdCancel
        '
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.Location = New System.Drawing.Point(104, 504)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 32)
        Me.cmdCancel.TabIndex = 23
        Me.cmdCancel.Text = "Cancel Edits"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(200, 504)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 32)
        Me.cmdSave.TabIndex = 22
        Me.cmdSave.Text = "Save Edits"
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(8, 504)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(88, 32)
        Me.cmdEdit.TabIndex = 21
        Me.cmdEdit.Text = "Edit Values"
        '
        'ToolTip1
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(375, 248)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(100, 16)
        Me.Label126.TabIndex = 132
        Me.Label126.Text = "SFSEDSTDEV"
        '
        'txtSFSEDSTDEV
        '
        Me.txtSFSEDSTDEV.Location = New System.Drawing.Point(374, 264)
        Me.txtSFSEDSTDEV.Name = "txtSFSEDSTDEV"
        Me.txtSFSEDSTDEV.Size = New System.Drawing.Size(112, 20)
        Me.txtSFSEDSTDEV.TabIndex = 133
        '
        'frmBsnEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(752, 546)
        Me.ContextMenu = Me.ContextMenu1
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBsnEdit"
        Me.Text = "Edit General Watershed Parameters"
        Me.grpWaterBal.ResumeLayout(False)
        Me.grpWaterBal.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpReach.ResumeLayout(False)
        Me.grpReach.PerformLayout()
        Me.grpSurfRo.ResumeLayout(False)
        Me.grpSurfRo.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.grpBacteria.ResumeLayout(False)
        Me.grpBacteria.PerformLayout()
        Me.grpNutrients.ResumeLayout(False)
        Me.grpNutrients.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.grpAddParam.ResumeLayout(False)
        Me.grpAddParam.PerformLayout()
        Me.grpTile.ResumeLayout(False)
        Me.grpTile.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.grpSubDayErosion.ResumeLayout(False)
        Me.grpSubDayErosion.PerformLayout()
        Me.grpUrban.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
