Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Partial Public Class frmResEdit
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResEdit))
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.tpRes = New System.Windows.Forms.TabPage
		Me.grpMang = New System.Windows.Forms.GroupBox
		Me.Label38 = New System.Windows.Forms.Label
		Me.txtSTARG_FPS = New System.Windows.Forms.TextBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.txtOFLOWMN_FPS = New System.Windows.Forms.TextBox
		Me.cmdFile = New System.Windows.Forms.Button
		Me.txtRESDAYO = New System.Windows.Forms.TextBox
		Me.txtNDTARGR = New System.Windows.Forms.TextBox
		Me.cboIFLOD2R = New System.Windows.Forms.ComboBox
		Me.cboIFLOD1R = New System.Windows.Forms.ComboBox
		Me.cboIRESCO = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtWURTNF = New System.Windows.Forms.TextBox
		Me.lblResOut = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.txtRES_RR = New System.Windows.Forms.TextBox
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.grpRes = New System.Windows.Forms.GroupBox
		Me.txtEVRSV = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.txtRES_SED = New System.Windows.Forms.TextBox
		Me.cboMORES = New System.Windows.Forms.ComboBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.txtRES_NSED = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtRES_K = New System.Windows.Forms.TextBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.txtRES_D50 = New System.Windows.Forms.TextBox
		Me.txtRES_VOL = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.txtRES_PVOL = New System.Windows.Forms.TextBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.txtRES_EVOL = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtRES_PSA = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.txtRES_ESA = New System.Windows.Forms.TextBox
		Me.txtIYRES = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.tpMonth = New System.Windows.Forms.TabPage
		Me.grpMonth = New System.Windows.Forms.GroupBox
		Me.Label23 = New System.Windows.Forms.Label
		Me.txtDec = New System.Windows.Forms.TextBox
		Me.Label25 = New System.Windows.Forms.Label
		Me.txtJun = New System.Windows.Forms.TextBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.txtNov = New System.Windows.Forms.TextBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.txtMay = New System.Windows.Forms.TextBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.txtOct = New System.Windows.Forms.TextBox
		Me.Label22 = New System.Windows.Forms.Label
		Me.txtApr = New System.Windows.Forms.TextBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.txtSep = New System.Windows.Forms.TextBox
		Me.Label26 = New System.Windows.Forms.Label
		Me.txtMar = New System.Windows.Forms.TextBox
		Me.Label30 = New System.Windows.Forms.Label
		Me.txtAug = New System.Windows.Forms.TextBox
		Me.Label34 = New System.Windows.Forms.Label
		Me.txtFeb = New System.Windows.Forms.TextBox
		Me.Label35 = New System.Windows.Forms.Label
		Me.txtJul = New System.Windows.Forms.TextBox
		Me.Label36 = New System.Windows.Forms.Label
		Me.txtJan = New System.Windows.Forms.TextBox
		Me.cboMonthParam = New System.Windows.Forms.ComboBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.tpLwq = New System.Windows.Forms.TabPage
		Me.grpLwq = New System.Windows.Forms.GroupBox
		Me.cboIRES2 = New System.Windows.Forms.ComboBox
		Me.cboIRES1 = New System.Windows.Forms.ComboBox
		Me.txtLKSPST_ACT = New System.Windows.Forms.TextBox
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label55 = New System.Windows.Forms.Label
		Me.txtLKSPST_BRY = New System.Windows.Forms.TextBox
		Me.Label62 = New System.Windows.Forms.Label
		Me.txtLKSPST_REA = New System.Windows.Forms.TextBox
		Me.txtLKSPSTCONC = New System.Windows.Forms.TextBox
		Me.Label63 = New System.Windows.Forms.Label
		Me.Label64 = New System.Windows.Forms.Label
		Me.txtLKPST_MIX = New System.Windows.Forms.TextBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.txtLKPST_STL = New System.Windows.Forms.TextBox
		Me.Label51 = New System.Windows.Forms.Label
		Me.txtLKPST_RSP = New System.Windows.Forms.TextBox
		Me.Label52 = New System.Windows.Forms.Label
		Me.txtLKPST_KOC = New System.Windows.Forms.TextBox
		Me.txtLKPST_VOL = New System.Windows.Forms.TextBox
		Me.Label53 = New System.Windows.Forms.Label
		Me.Label54 = New System.Windows.Forms.Label
		Me.txtLKPST_REA = New System.Windows.Forms.TextBox
		Me.Label56 = New System.Windows.Forms.Label
		Me.txtRES_NO2 = New System.Windows.Forms.TextBox
		Me.Label57 = New System.Windows.Forms.Label
		Me.txtLKPST_CONC = New System.Windows.Forms.TextBox
		Me.Label58 = New System.Windows.Forms.Label
		Me.txtRES_NH3 = New System.Windows.Forms.TextBox
		Me.txtRES_NO3 = New System.Windows.Forms.TextBox
		Me.Label59 = New System.Windows.Forms.Label
		Me.txtRES_ORGN = New System.Windows.Forms.TextBox
		Me.Label60 = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.txtRES_SOLP = New System.Windows.Forms.TextBox
		Me.Label32 = New System.Windows.Forms.Label
		Me.txtSECCIR = New System.Windows.Forms.TextBox
		Me.Label33 = New System.Windows.Forms.Label
		Me.txtRES_ORGP = New System.Windows.Forms.TextBox
		Me.txtCHLAR = New System.Windows.Forms.TextBox
		Me.Label44 = New System.Windows.Forms.Label
		Me.txtNSETLR2 = New System.Windows.Forms.TextBox
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.txtPSETLR2 = New System.Windows.Forms.TextBox
		Me.Label47 = New System.Windows.Forms.Label
		Me.txtNSETLR1 = New System.Windows.Forms.TextBox
		Me.Label48 = New System.Windows.Forms.Label
		Me.txtPSETLR1 = New System.Windows.Forms.TextBox
		Me.Label49 = New System.Windows.Forms.Label
		Me.Label50 = New System.Windows.Forms.Label
		Me.cmdExit = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdEdit = New System.Windows.Forms.Button
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
		Me.TabControl1.SuspendLayout()
		Me.tpRes.SuspendLayout()
		Me.grpMang.SuspendLayout()
		Me.grpRes.SuspendLayout()
		Me.tpMonth.SuspendLayout()
		Me.grpMonth.SuspendLayout()
		Me.tpLwq.SuspendLayout()
		Me.grpLwq.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.tpRes)
		Me.TabControl1.Controls.Add(Me.tpMonth)
		Me.TabControl1.Controls.Add(Me.tpLwq)
		Me.TabControl1.Location = New System.Drawing.Point(0, 0)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(648, 376)
		Me.TabControl1.TabIndex = 0
		'
		'tpRes
		'
		Me.tpRes.Controls.Add(Me.grpMang)
		Me.tpRes.Controls.Add(Me.grpRes)
		Me.tpRes.Location = New System.Drawing.Point(4, 22)
		Me.tpRes.Name = "tpRes"
		Me.tpRes.Size = New System.Drawing.Size(640, 350)
		Me.tpRes.TabIndex = 0
		Me.tpRes.Text = "Reservoir Data"
		'
		'grpMang
		'
		Me.grpMang.Controls.Add(Me.Label38)
		Me.grpMang.Controls.Add(Me.txtSTARG_FPS)
		Me.grpMang.Controls.Add(Me.Label16)
		Me.grpMang.Controls.Add(Me.txtOFLOWMN_FPS)
		Me.grpMang.Controls.Add(Me.cmdFile)
		Me.grpMang.Controls.Add(Me.txtRESDAYO)
		Me.grpMang.Controls.Add(Me.txtNDTARGR)
		Me.grpMang.Controls.Add(Me.cboIFLOD2R)
		Me.grpMang.Controls.Add(Me.cboIFLOD1R)
		Me.grpMang.Controls.Add(Me.cboIRESCO)
		Me.grpMang.Controls.Add(Me.Label2)
		Me.grpMang.Controls.Add(Me.txtWURTNF)
		Me.grpMang.Controls.Add(Me.lblResOut)
		Me.grpMang.Controls.Add(Me.Label19)
		Me.grpMang.Controls.Add(Me.txtRES_RR)
		Me.grpMang.Controls.Add(Me.Label21)
		Me.grpMang.Controls.Add(Me.Label27)
		Me.grpMang.Controls.Add(Me.Label28)
		Me.grpMang.Controls.Add(Me.Label29)
		Me.grpMang.Enabled = False
		Me.grpMang.Location = New System.Drawing.Point(16, 176)
		Me.grpMang.Name = "grpMang"
		Me.grpMang.Size = New System.Drawing.Size(616, 165)
		Me.grpMang.TabIndex = 3
		Me.grpMang.TabStop = False
		Me.grpMang.Text = "Reservoir Management"
		'
		'Label38
		'
		Me.Label38.Location = New System.Drawing.Point(16, 118)
		Me.Label38.Name = "Label38"
		Me.Label38.Size = New System.Drawing.Size(100, 16)
		Me.Label38.TabIndex = 84
		Me.Label38.Text = "STARG_FPS"
		'
		'txtSTARG_FPS
		'
		Me.txtSTARG_FPS.Location = New System.Drawing.Point(16, 134)
		Me.txtSTARG_FPS.Name = "txtSTARG_FPS"
		Me.txtSTARG_FPS.Size = New System.Drawing.Size(112, 20)
		Me.txtSTARG_FPS.TabIndex = 83
		'
		'Label16
		'
		Me.Label16.Location = New System.Drawing.Point(496, 72)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(100, 16)
		Me.Label16.TabIndex = 82
		Me.Label16.Text = "OFLOWMN_FPS"
		'
		'txtOFLOWMN_FPS
		'
		Me.txtOFLOWMN_FPS.Location = New System.Drawing.Point(496, 88)
		Me.txtOFLOWMN_FPS.Name = "txtOFLOWMN_FPS"
		Me.txtOFLOWMN_FPS.Size = New System.Drawing.Size(112, 20)
		Me.txtOFLOWMN_FPS.TabIndex = 81
		'
		'cmdFile
		'
		Me.cmdFile.Image = CType(resources.GetObject("cmdFile.Image"), System.Drawing.Image)
		Me.cmdFile.Location = New System.Drawing.Point(344, 88)
		Me.cmdFile.Name = "cmdFile"
		Me.cmdFile.Size = New System.Drawing.Size(24, 24)
		Me.cmdFile.TabIndex = 80
		'
		'txtRESDAYO
		'
		Me.txtRESDAYO.Location = New System.Drawing.Point(136, 88)
		Me.txtRESDAYO.Name = "txtRESDAYO"
		Me.txtRESDAYO.Size = New System.Drawing.Size(200, 20)
		Me.txtRESDAYO.TabIndex = 17
		'
		'txtNDTARGR
		'
		Me.txtNDTARGR.Location = New System.Drawing.Point(16, 88)
		Me.txtNDTARGR.Name = "txtNDTARGR"
		Me.txtNDTARGR.Size = New System.Drawing.Size(112, 20)
		Me.txtNDTARGR.TabIndex = 16
		'
		'cboIFLOD2R
		'
		Me.cboIFLOD2R.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboIFLOD2R.Items.AddRange(New Object() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"})
		Me.cboIFLOD2R.Location = New System.Drawing.Point(496, 40)
		Me.cboIFLOD2R.Name = "cboIFLOD2R"
		Me.cboIFLOD2R.Size = New System.Drawing.Size(112, 21)
		Me.cboIFLOD2R.TabIndex = 15
		'
		'cboIFLOD1R
		'
		Me.cboIFLOD1R.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboIFLOD1R.Items.AddRange(New Object() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"})
		Me.cboIFLOD1R.Location = New System.Drawing.Point(376, 40)
		Me.cboIFLOD1R.Name = "cboIFLOD1R"
		Me.cboIFLOD1R.Size = New System.Drawing.Size(112, 21)
		Me.cboIFLOD1R.TabIndex = 14
		'
		'cboIRESCO
		'
		Me.cboIRESCO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboIRESCO.Items.AddRange(New Object() {"Average Annual Release", "Meaured Monthly Outflow", "Simulated Target Release", "Measured Daily Outflow"})
		Me.cboIRESCO.Location = New System.Drawing.Point(16, 40)
		Me.cboIRESCO.Name = "cboIRESCO"
		Me.cboIRESCO.Size = New System.Drawing.Size(232, 21)
		Me.cboIRESCO.TabIndex = 12
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(376, 72)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(100, 16)
		Me.Label2.TabIndex = 62
		Me.Label2.Text = "WURTNF"
		'
		'txtWURTNF
		'
		Me.txtWURTNF.Location = New System.Drawing.Point(376, 88)
		Me.txtWURTNF.Name = "txtWURTNF"
		Me.txtWURTNF.Size = New System.Drawing.Size(112, 20)
		Me.txtWURTNF.TabIndex = 18
		'
		'lblResOut
		'
		Me.lblResOut.Location = New System.Drawing.Point(136, 72)
		Me.lblResOut.Name = "lblResOut"
		Me.lblResOut.Size = New System.Drawing.Size(120, 16)
		Me.lblResOut.TabIndex = 60
		Me.lblResOut.Text = "RESDAYO Table"
		'
		'Label19
		'
		Me.Label19.Location = New System.Drawing.Point(256, 24)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(112, 16)
		Me.Label19.TabIndex = 52
		Me.Label19.Text = "RES_RR (m3/s)"
		'
		'txtRES_RR
		'
		Me.txtRES_RR.Location = New System.Drawing.Point(256, 40)
		Me.txtRES_RR.Name = "txtRES_RR"
		Me.txtRES_RR.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_RR.TabIndex = 13
		'
		'Label21
		'
		Me.Label21.Location = New System.Drawing.Point(16, 72)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(112, 16)
		Me.Label21.TabIndex = 54
		Me.Label21.Text = "NDTARGR"
		'
		'Label27
		'
		Me.Label27.Location = New System.Drawing.Point(376, 24)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(104, 16)
		Me.Label27.TabIndex = 51
		Me.Label27.Text = "IFLOD1R"
		'
		'Label28
		'
		Me.Label28.Location = New System.Drawing.Point(16, 24)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(100, 16)
		Me.Label28.TabIndex = 50
		Me.Label28.Text = "IRESCO"
		'
		'Label29
		'
		Me.Label29.Location = New System.Drawing.Point(496, 24)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(100, 16)
		Me.Label29.TabIndex = 53
		Me.Label29.Text = "IFLOD2R"
		'
		'grpRes
		'
		Me.grpRes.Controls.Add(Me.txtEVRSV)
		Me.grpRes.Controls.Add(Me.Label9)
		Me.grpRes.Controls.Add(Me.txtRES_SED)
		Me.grpRes.Controls.Add(Me.cboMORES)
		Me.grpRes.Controls.Add(Me.Label17)
		Me.grpRes.Controls.Add(Me.txtRES_NSED)
		Me.grpRes.Controls.Add(Me.Label1)
		Me.grpRes.Controls.Add(Me.txtRES_K)
		Me.grpRes.Controls.Add(Me.Label10)
		Me.grpRes.Controls.Add(Me.Label11)
		Me.grpRes.Controls.Add(Me.txtRES_D50)
		Me.grpRes.Controls.Add(Me.txtRES_VOL)
		Me.grpRes.Controls.Add(Me.Label12)
		Me.grpRes.Controls.Add(Me.txtRES_PVOL)
		Me.grpRes.Controls.Add(Me.Label13)
		Me.grpRes.Controls.Add(Me.Label5)
		Me.grpRes.Controls.Add(Me.txtRES_EVOL)
		Me.grpRes.Controls.Add(Me.Label7)
		Me.grpRes.Controls.Add(Me.txtRES_PSA)
		Me.grpRes.Controls.Add(Me.Label4)
		Me.grpRes.Controls.Add(Me.txtRES_ESA)
		Me.grpRes.Controls.Add(Me.txtIYRES)
		Me.grpRes.Controls.Add(Me.Label3)
		Me.grpRes.Controls.Add(Me.Label6)
		Me.grpRes.Enabled = False
		Me.grpRes.Location = New System.Drawing.Point(12, 8)
		Me.grpRes.Name = "grpRes"
		Me.grpRes.Size = New System.Drawing.Size(620, 160)
		Me.grpRes.TabIndex = 1
		Me.grpRes.TabStop = False
		Me.grpRes.Text = "Reservoir Characteristics"
		'
		'txtEVRSV
		'
		Me.txtEVRSV.Location = New System.Drawing.Point(136, 128)
		Me.txtEVRSV.Name = "txtEVRSV"
		Me.txtEVRSV.Size = New System.Drawing.Size(112, 20)
		Me.txtEVRSV.TabIndex = 76
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(136, 112)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(112, 16)
		Me.Label9.TabIndex = 77
		Me.Label9.Text = "EVRSV"
		'
		'txtRES_SED
		'
		Me.txtRES_SED.Location = New System.Drawing.Point(256, 80)
		Me.txtRES_SED.Name = "txtRES_SED"
		Me.txtRES_SED.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_SED.TabIndex = 8
		'
		'cboMORES
		'
		Me.cboMORES.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMORES.Items.AddRange(New Object() {"Simulation Start", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"})
		Me.cboMORES.Location = New System.Drawing.Point(16, 32)
		Me.cboMORES.Name = "cboMORES"
		Me.cboMORES.Size = New System.Drawing.Size(112, 21)
		Me.cboMORES.TabIndex = 1
		'
		'Label17
		'
		Me.Label17.Location = New System.Drawing.Point(376, 64)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(112, 16)
		Me.Label17.TabIndex = 75
		Me.Label17.Text = "RES_NSED (mg/L)"
		'
		'txtRES_NSED
		'
		Me.txtRES_NSED.Location = New System.Drawing.Point(376, 80)
		Me.txtRES_NSED.Name = "txtRES_NSED"
		Me.txtRES_NSED.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_NSED.TabIndex = 9
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(136, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(112, 16)
		Me.Label1.TabIndex = 62
		Me.Label1.Text = "RES_VOL (10^4 m3)"
		'
		'txtRES_K
		'
		Me.txtRES_K.Location = New System.Drawing.Point(16, 128)
		Me.txtRES_K.Name = "txtRES_K"
		Me.txtRES_K.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_K.TabIndex = 11
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(256, 64)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(120, 16)
		Me.Label10.TabIndex = 64
		Me.Label10.Text = "RES_SED (mg/L)"
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(496, 64)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(100, 16)
		Me.Label11.TabIndex = 61
		Me.Label11.Text = "RES_D50 (um)"
		'
		'txtRES_D50
		'
		Me.txtRES_D50.Location = New System.Drawing.Point(496, 80)
		Me.txtRES_D50.Name = "txtRES_D50"
		Me.txtRES_D50.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_D50.TabIndex = 10
		'
		'txtRES_VOL
		'
		Me.txtRES_VOL.Location = New System.Drawing.Point(136, 80)
		Me.txtRES_VOL.Name = "txtRES_VOL"
		Me.txtRES_VOL.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_VOL.TabIndex = 7
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(16, 64)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(120, 16)
		Me.Label12.TabIndex = 60
		Me.Label12.Text = "RES_PVOL (10^4 m3)"
		'
		'txtRES_PVOL
		'
		Me.txtRES_PVOL.Location = New System.Drawing.Point(16, 80)
		Me.txtRES_PVOL.Name = "txtRES_PVOL"
		Me.txtRES_PVOL.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_PVOL.TabIndex = 6
		'
		'Label13
		'
		Me.Label13.Location = New System.Drawing.Point(16, 112)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(112, 16)
		Me.Label13.TabIndex = 63
		Me.Label13.Text = "RES_K (mm/hr)"
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(136, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(100, 16)
		Me.Label5.TabIndex = 52
		Me.Label5.Text = "IYRES"
		'
		'txtRES_EVOL
		'
		Me.txtRES_EVOL.Location = New System.Drawing.Point(376, 32)
		Me.txtRES_EVOL.Name = "txtRES_EVOL"
		Me.txtRES_EVOL.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_EVOL.TabIndex = 4
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(496, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(100, 16)
		Me.Label7.TabIndex = 54
		Me.Label7.Text = "RES_PSA (ha)"
		'
		'txtRES_PSA
		'
		Me.txtRES_PSA.Location = New System.Drawing.Point(496, 32)
		Me.txtRES_PSA.Name = "txtRES_PSA"
		Me.txtRES_PSA.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_PSA.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(256, 16)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(112, 16)
		Me.Label4.TabIndex = 51
		Me.Label4.Text = "RES_ESA (ha)"
		'
		'txtRES_ESA
		'
		Me.txtRES_ESA.Location = New System.Drawing.Point(256, 32)
		Me.txtRES_ESA.Name = "txtRES_ESA"
		Me.txtRES_ESA.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_ESA.TabIndex = 3
		'
		'txtIYRES
		'
		Me.txtIYRES.Location = New System.Drawing.Point(136, 32)
		Me.txtIYRES.Name = "txtIYRES"
		Me.txtIYRES.Size = New System.Drawing.Size(112, 20)
		Me.txtIYRES.TabIndex = 2
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(16, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(100, 16)
		Me.Label3.TabIndex = 50
		Me.Label3.Text = "MORES"
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(376, 16)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(120, 16)
		Me.Label6.TabIndex = 53
		Me.Label6.Text = "RES_EVOL (10^4 m3)"
		'
		'tpMonth
		'
		Me.tpMonth.Controls.Add(Me.grpMonth)
		Me.tpMonth.Location = New System.Drawing.Point(4, 22)
		Me.tpMonth.Name = "tpMonth"
		Me.tpMonth.Size = New System.Drawing.Size(640, 350)
		Me.tpMonth.TabIndex = 2
		Me.tpMonth.Text = "Monthly Data"
		'
		'grpMonth
		'
		Me.grpMonth.Controls.Add(Me.Label23)
		Me.grpMonth.Controls.Add(Me.txtDec)
		Me.grpMonth.Controls.Add(Me.Label25)
		Me.grpMonth.Controls.Add(Me.txtJun)
		Me.grpMonth.Controls.Add(Me.Label14)
		Me.grpMonth.Controls.Add(Me.txtNov)
		Me.grpMonth.Controls.Add(Me.Label15)
		Me.grpMonth.Controls.Add(Me.txtMay)
		Me.grpMonth.Controls.Add(Me.Label20)
		Me.grpMonth.Controls.Add(Me.txtOct)
		Me.grpMonth.Controls.Add(Me.Label22)
		Me.grpMonth.Controls.Add(Me.txtApr)
		Me.grpMonth.Controls.Add(Me.Label24)
		Me.grpMonth.Controls.Add(Me.txtSep)
		Me.grpMonth.Controls.Add(Me.Label26)
		Me.grpMonth.Controls.Add(Me.txtMar)
		Me.grpMonth.Controls.Add(Me.Label30)
		Me.grpMonth.Controls.Add(Me.txtAug)
		Me.grpMonth.Controls.Add(Me.Label34)
		Me.grpMonth.Controls.Add(Me.txtFeb)
		Me.grpMonth.Controls.Add(Me.Label35)
		Me.grpMonth.Controls.Add(Me.txtJul)
		Me.grpMonth.Controls.Add(Me.Label36)
		Me.grpMonth.Controls.Add(Me.txtJan)
		Me.grpMonth.Controls.Add(Me.cboMonthParam)
		Me.grpMonth.Controls.Add(Me.Label8)
		Me.grpMonth.Enabled = False
		Me.grpMonth.Location = New System.Drawing.Point(8, 8)
		Me.grpMonth.Name = "grpMonth"
		Me.grpMonth.Size = New System.Drawing.Size(616, 168)
		Me.grpMonth.TabIndex = 4
		Me.grpMonth.TabStop = False
		Me.grpMonth.Text = "Monthly Data"
		'
		'Label23
		'
		Me.Label23.Location = New System.Drawing.Point(424, 120)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(64, 16)
		Me.Label23.TabIndex = 101
		Me.Label23.Text = "Dec"
		'
		'txtDec
		'
		Me.txtDec.Location = New System.Drawing.Point(416, 136)
		Me.txtDec.Name = "txtDec"
		Me.txtDec.Size = New System.Drawing.Size(72, 20)
		Me.txtDec.TabIndex = 31
		'
		'Label25
		'
		Me.Label25.Location = New System.Drawing.Point(416, 72)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(64, 16)
		Me.Label25.TabIndex = 100
		Me.Label25.Text = "Jun"
		'
		'txtJun
		'
		Me.txtJun.Location = New System.Drawing.Point(416, 88)
		Me.txtJun.Name = "txtJun"
		Me.txtJun.Size = New System.Drawing.Size(72, 20)
		Me.txtJun.TabIndex = 25
		'
		'Label14
		'
		Me.Label14.Location = New System.Drawing.Point(344, 120)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(64, 16)
		Me.Label14.TabIndex = 97
		Me.Label14.Text = "Nov"
		'
		'txtNov
		'
		Me.txtNov.Location = New System.Drawing.Point(336, 136)
		Me.txtNov.Name = "txtNov"
		Me.txtNov.Size = New System.Drawing.Size(72, 20)
		Me.txtNov.TabIndex = 30
		'
		'Label15
		'
		Me.Label15.Location = New System.Drawing.Point(336, 72)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(64, 16)
		Me.Label15.TabIndex = 96
		Me.Label15.Text = "May"
		'
		'txtMay
		'
		Me.txtMay.Location = New System.Drawing.Point(336, 88)
		Me.txtMay.Name = "txtMay"
		Me.txtMay.Size = New System.Drawing.Size(72, 20)
		Me.txtMay.TabIndex = 24
		'
		'Label20
		'
		Me.Label20.Location = New System.Drawing.Point(264, 120)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(64, 16)
		Me.Label20.TabIndex = 93
		Me.Label20.Text = "Oct"
		'
		'txtOct
		'
		Me.txtOct.Location = New System.Drawing.Point(256, 136)
		Me.txtOct.Name = "txtOct"
		Me.txtOct.Size = New System.Drawing.Size(72, 20)
		Me.txtOct.TabIndex = 29
		'
		'Label22
		'
		Me.Label22.Location = New System.Drawing.Point(256, 72)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(64, 16)
		Me.Label22.TabIndex = 92
		Me.Label22.Text = "Apr"
		'
		'txtApr
		'
		Me.txtApr.Location = New System.Drawing.Point(256, 88)
		Me.txtApr.Name = "txtApr"
		Me.txtApr.Size = New System.Drawing.Size(72, 20)
		Me.txtApr.TabIndex = 23
		'
		'Label24
		'
		Me.Label24.Location = New System.Drawing.Point(176, 120)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(64, 16)
		Me.Label24.TabIndex = 89
		Me.Label24.Text = "Sep"
		'
		'txtSep
		'
		Me.txtSep.Location = New System.Drawing.Point(176, 136)
		Me.txtSep.Name = "txtSep"
		Me.txtSep.Size = New System.Drawing.Size(72, 20)
		Me.txtSep.TabIndex = 28
		'
		'Label26
		'
		Me.Label26.Location = New System.Drawing.Point(176, 72)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(64, 16)
		Me.Label26.TabIndex = 88
		Me.Label26.Text = "Mar"
		'
		'txtMar
		'
		Me.txtMar.Location = New System.Drawing.Point(176, 88)
		Me.txtMar.Name = "txtMar"
		Me.txtMar.Size = New System.Drawing.Size(72, 20)
		Me.txtMar.TabIndex = 22
		'
		'Label30
		'
		Me.Label30.Location = New System.Drawing.Point(96, 120)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(64, 16)
		Me.Label30.TabIndex = 85
		Me.Label30.Text = "Aug"
		'
		'txtAug
		'
		Me.txtAug.Location = New System.Drawing.Point(96, 136)
		Me.txtAug.Name = "txtAug"
		Me.txtAug.Size = New System.Drawing.Size(72, 20)
		Me.txtAug.TabIndex = 27
		'
		'Label34
		'
		Me.Label34.Location = New System.Drawing.Point(96, 72)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(64, 16)
		Me.Label34.TabIndex = 84
		Me.Label34.Text = "Feb"
		'
		'txtFeb
		'
		Me.txtFeb.Location = New System.Drawing.Point(96, 88)
		Me.txtFeb.Name = "txtFeb"
		Me.txtFeb.Size = New System.Drawing.Size(72, 20)
		Me.txtFeb.TabIndex = 21
		'
		'Label35
		'
		Me.Label35.Location = New System.Drawing.Point(16, 120)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(64, 16)
		Me.Label35.TabIndex = 81
		Me.Label35.Text = "Jul"
		'
		'txtJul
		'
		Me.txtJul.Location = New System.Drawing.Point(16, 136)
		Me.txtJul.Name = "txtJul"
		Me.txtJul.Size = New System.Drawing.Size(72, 20)
		Me.txtJul.TabIndex = 26
		'
		'Label36
		'
		Me.Label36.Location = New System.Drawing.Point(16, 72)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(64, 16)
		Me.Label36.TabIndex = 80
		Me.Label36.Text = "Jan"
		'
		'txtJan
		'
		Me.txtJan.Location = New System.Drawing.Point(16, 88)
		Me.txtJan.Name = "txtJan"
		Me.txtJan.Size = New System.Drawing.Size(72, 20)
		Me.txtJan.TabIndex = 20
		'
		'cboMonthParam
		'
		Me.cboMonthParam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMonthParam.Items.AddRange(New Object() {"Maximum Monthly Outflow", "Minimum Monthly Outflow", "Monthly Target Storage", "Monthly Consumptive Use"})
		Me.cboMonthParam.Location = New System.Drawing.Point(16, 40)
		Me.cboMonthParam.Name = "cboMonthParam"
		Me.cboMonthParam.Size = New System.Drawing.Size(160, 21)
		Me.cboMonthParam.TabIndex = 19
		'
		'Label8
		'
		Me.Label8.Location = New System.Drawing.Point(16, 24)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(100, 16)
		Me.Label8.TabIndex = 76
		Me.Label8.Text = "Monthly Parameter"
		'
		'tpLwq
		'
		Me.tpLwq.Controls.Add(Me.grpLwq)
		Me.tpLwq.Location = New System.Drawing.Point(4, 22)
		Me.tpLwq.Name = "tpLwq"
		Me.tpLwq.Size = New System.Drawing.Size(640, 350)
		Me.tpLwq.TabIndex = 1
		Me.tpLwq.Text = "Lake Water Quality Data"
		'
		'grpLwq
		'
		Me.grpLwq.Controls.Add(Me.cboIRES2)
		Me.grpLwq.Controls.Add(Me.cboIRES1)
		Me.grpLwq.Controls.Add(Me.txtLKSPST_ACT)
		Me.grpLwq.Controls.Add(Me.Label37)
		Me.grpLwq.Controls.Add(Me.Label55)
		Me.grpLwq.Controls.Add(Me.txtLKSPST_BRY)
		Me.grpLwq.Controls.Add(Me.Label62)
		Me.grpLwq.Controls.Add(Me.txtLKSPST_REA)
		Me.grpLwq.Controls.Add(Me.txtLKSPSTCONC)
		Me.grpLwq.Controls.Add(Me.Label63)
		Me.grpLwq.Controls.Add(Me.Label64)
		Me.grpLwq.Controls.Add(Me.txtLKPST_MIX)
		Me.grpLwq.Controls.Add(Me.Label18)
		Me.grpLwq.Controls.Add(Me.txtLKPST_STL)
		Me.grpLwq.Controls.Add(Me.Label51)
		Me.grpLwq.Controls.Add(Me.txtLKPST_RSP)
		Me.grpLwq.Controls.Add(Me.Label52)
		Me.grpLwq.Controls.Add(Me.txtLKPST_KOC)
		Me.grpLwq.Controls.Add(Me.txtLKPST_VOL)
		Me.grpLwq.Controls.Add(Me.Label53)
		Me.grpLwq.Controls.Add(Me.Label54)
		Me.grpLwq.Controls.Add(Me.txtLKPST_REA)
		Me.grpLwq.Controls.Add(Me.Label56)
		Me.grpLwq.Controls.Add(Me.txtRES_NO2)
		Me.grpLwq.Controls.Add(Me.Label57)
		Me.grpLwq.Controls.Add(Me.txtLKPST_CONC)
		Me.grpLwq.Controls.Add(Me.Label58)
		Me.grpLwq.Controls.Add(Me.txtRES_NH3)
		Me.grpLwq.Controls.Add(Me.txtRES_NO3)
		Me.grpLwq.Controls.Add(Me.Label59)
		Me.grpLwq.Controls.Add(Me.txtRES_ORGN)
		Me.grpLwq.Controls.Add(Me.Label60)
		Me.grpLwq.Controls.Add(Me.Label31)
		Me.grpLwq.Controls.Add(Me.txtRES_SOLP)
		Me.grpLwq.Controls.Add(Me.Label32)
		Me.grpLwq.Controls.Add(Me.txtSECCIR)
		Me.grpLwq.Controls.Add(Me.Label33)
		Me.grpLwq.Controls.Add(Me.txtRES_ORGP)
		Me.grpLwq.Controls.Add(Me.txtCHLAR)
		Me.grpLwq.Controls.Add(Me.Label44)
		Me.grpLwq.Controls.Add(Me.txtNSETLR2)
		Me.grpLwq.Controls.Add(Me.Label45)
		Me.grpLwq.Controls.Add(Me.Label46)
		Me.grpLwq.Controls.Add(Me.txtPSETLR2)
		Me.grpLwq.Controls.Add(Me.Label47)
		Me.grpLwq.Controls.Add(Me.txtNSETLR1)
		Me.grpLwq.Controls.Add(Me.Label48)
		Me.grpLwq.Controls.Add(Me.txtPSETLR1)
		Me.grpLwq.Controls.Add(Me.Label49)
		Me.grpLwq.Controls.Add(Me.Label50)
		Me.grpLwq.Enabled = False
		Me.grpLwq.Location = New System.Drawing.Point(16, 16)
		Me.grpLwq.Name = "grpLwq"
		Me.grpLwq.Size = New System.Drawing.Size(616, 256)
		Me.grpLwq.TabIndex = 3
		Me.grpLwq.TabStop = False
		Me.grpLwq.Text = "Lake Water Quality"
		'
		'cboIRES2
		'
		Me.cboIRES2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboIRES2.Items.AddRange(New Object() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"})
		Me.cboIRES2.Location = New System.Drawing.Point(136, 32)
		Me.cboIRES2.Name = "cboIRES2"
		Me.cboIRES2.Size = New System.Drawing.Size(112, 21)
		Me.cboIRES2.TabIndex = 33
		'
		'cboIRES1
		'
		Me.cboIRES1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboIRES1.Items.AddRange(New Object() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"})
		Me.cboIRES1.Location = New System.Drawing.Point(16, 32)
		Me.cboIRES1.Name = "cboIRES1"
		Me.cboIRES1.Size = New System.Drawing.Size(112, 21)
		Me.cboIRES1.TabIndex = 32
		'
		'txtLKSPST_ACT
		'
		Me.txtLKSPST_ACT.Location = New System.Drawing.Point(496, 224)
		Me.txtLKSPST_ACT.Name = "txtLKSPST_ACT"
		Me.txtLKSPST_ACT.Size = New System.Drawing.Size(112, 20)
		Me.txtLKSPST_ACT.TabIndex = 56
		'
		'Label37
		'
		Me.Label37.Location = New System.Drawing.Point(496, 208)
		Me.Label37.Name = "Label37"
		Me.Label37.Size = New System.Drawing.Size(100, 16)
		Me.Label37.TabIndex = 99
		Me.Label37.Text = "LKSPST_ACT"
		'
		'Label55
		'
		Me.Label55.Location = New System.Drawing.Point(136, 208)
		Me.Label55.Name = "Label55"
		Me.Label55.Size = New System.Drawing.Size(100, 16)
		Me.Label55.TabIndex = 96
		Me.Label55.Text = "LKSPST_CONC"
		'
		'txtLKSPST_BRY
		'
		Me.txtLKSPST_BRY.Location = New System.Drawing.Point(376, 224)
		Me.txtLKSPST_BRY.Name = "txtLKSPST_BRY"
		Me.txtLKSPST_BRY.Size = New System.Drawing.Size(112, 20)
		Me.txtLKSPST_BRY.TabIndex = 55
		'
		'Label62
		'
		Me.Label62.Location = New System.Drawing.Point(256, 208)
		Me.Label62.Name = "Label62"
		Me.Label62.Size = New System.Drawing.Size(104, 16)
		Me.Label62.TabIndex = 95
		Me.Label62.Text = "LKSPST_REA"
		'
		'txtLKSPST_REA
		'
		Me.txtLKSPST_REA.Location = New System.Drawing.Point(256, 224)
		Me.txtLKSPST_REA.Name = "txtLKSPST_REA"
		Me.txtLKSPST_REA.Size = New System.Drawing.Size(112, 20)
		Me.txtLKSPST_REA.TabIndex = 54
		'
		'txtLKSPSTCONC
		'
		Me.txtLKSPSTCONC.Location = New System.Drawing.Point(136, 224)
		Me.txtLKSPSTCONC.Name = "txtLKSPSTCONC"
		Me.txtLKSPSTCONC.Size = New System.Drawing.Size(112, 20)
		Me.txtLKSPSTCONC.TabIndex = 53
		'
		'Label63
		'
		Me.Label63.Location = New System.Drawing.Point(376, 208)
		Me.Label63.Name = "Label63"
		Me.Label63.Size = New System.Drawing.Size(100, 16)
		Me.Label63.TabIndex = 97
		Me.Label63.Text = "LKSPST_BRY"
		'
		'Label64
		'
		Me.Label64.Location = New System.Drawing.Point(16, 208)
		Me.Label64.Name = "Label64"
		Me.Label64.Size = New System.Drawing.Size(100, 16)
		Me.Label64.TabIndex = 90
		Me.Label64.Text = "LKPST_MIX"
		'
		'txtLKPST_MIX
		'
		Me.txtLKPST_MIX.Location = New System.Drawing.Point(16, 224)
		Me.txtLKPST_MIX.Name = "txtLKPST_MIX"
		Me.txtLKPST_MIX.Size = New System.Drawing.Size(112, 20)
		Me.txtLKPST_MIX.TabIndex = 52
		'
		'Label18
		'
		Me.Label18.Location = New System.Drawing.Point(136, 160)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(100, 16)
		Me.Label18.TabIndex = 86
		Me.Label18.Text = "LKPST_VOL"
		'
		'txtLKPST_STL
		'
		Me.txtLKPST_STL.Location = New System.Drawing.Point(376, 176)
		Me.txtLKPST_STL.Name = "txtLKPST_STL"
		Me.txtLKPST_STL.Size = New System.Drawing.Size(112, 20)
		Me.txtLKPST_STL.TabIndex = 50
		'
		'Label51
		'
		Me.Label51.Location = New System.Drawing.Point(496, 160)
		Me.Label51.Name = "Label51"
		Me.Label51.Size = New System.Drawing.Size(100, 16)
		Me.Label51.TabIndex = 88
		Me.Label51.Text = "LKPST_RSP"
		'
		'txtLKPST_RSP
		'
		Me.txtLKPST_RSP.Location = New System.Drawing.Point(496, 176)
		Me.txtLKPST_RSP.Name = "txtLKPST_RSP"
		Me.txtLKPST_RSP.Size = New System.Drawing.Size(112, 20)
		Me.txtLKPST_RSP.TabIndex = 51
		'
		'Label52
		'
		Me.Label52.Location = New System.Drawing.Point(256, 160)
		Me.Label52.Name = "Label52"
		Me.Label52.Size = New System.Drawing.Size(104, 16)
		Me.Label52.TabIndex = 85
		Me.Label52.Text = "LKPST_KOC"
		'
		'txtLKPST_KOC
		'
		Me.txtLKPST_KOC.Location = New System.Drawing.Point(256, 176)
		Me.txtLKPST_KOC.Name = "txtLKPST_KOC"
		Me.txtLKPST_KOC.Size = New System.Drawing.Size(112, 20)
		Me.txtLKPST_KOC.TabIndex = 49
		'
		'txtLKPST_VOL
		'
		Me.txtLKPST_VOL.Location = New System.Drawing.Point(136, 176)
		Me.txtLKPST_VOL.Name = "txtLKPST_VOL"
		Me.txtLKPST_VOL.Size = New System.Drawing.Size(112, 20)
		Me.txtLKPST_VOL.TabIndex = 48
		'
		'Label53
		'
		Me.Label53.Location = New System.Drawing.Point(376, 160)
		Me.Label53.Name = "Label53"
		Me.Label53.Size = New System.Drawing.Size(100, 16)
		Me.Label53.TabIndex = 87
		Me.Label53.Text = "LKPST_STL"
		'
		'Label54
		'
		Me.Label54.Location = New System.Drawing.Point(16, 160)
		Me.Label54.Name = "Label54"
		Me.Label54.Size = New System.Drawing.Size(100, 16)
		Me.Label54.TabIndex = 80
		Me.Label54.Text = "LKPST_REA"
		'
		'txtLKPST_REA
		'
		Me.txtLKPST_REA.Location = New System.Drawing.Point(16, 176)
		Me.txtLKPST_REA.Name = "txtLKPST_REA"
		Me.txtLKPST_REA.Size = New System.Drawing.Size(112, 20)
		Me.txtLKPST_REA.TabIndex = 47
		'
		'Label56
		'
		Me.Label56.Location = New System.Drawing.Point(136, 112)
		Me.Label56.Name = "Label56"
		Me.Label56.Size = New System.Drawing.Size(100, 16)
		Me.Label56.TabIndex = 72
		Me.Label56.Text = "RES_NO3"
		'
		'txtRES_NO2
		'
		Me.txtRES_NO2.Location = New System.Drawing.Point(376, 128)
		Me.txtRES_NO2.Name = "txtRES_NO2"
		Me.txtRES_NO2.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_NO2.TabIndex = 45
		'
		'Label57
		'
		Me.Label57.Location = New System.Drawing.Point(496, 112)
		Me.Label57.Name = "Label57"
		Me.Label57.Size = New System.Drawing.Size(100, 16)
		Me.Label57.TabIndex = 74
		Me.Label57.Text = "LKPST_CONC"
		'
		'txtLKPST_CONC
		'
		Me.txtLKPST_CONC.Location = New System.Drawing.Point(496, 128)
		Me.txtLKPST_CONC.Name = "txtLKPST_CONC"
		Me.txtLKPST_CONC.Size = New System.Drawing.Size(112, 20)
		Me.txtLKPST_CONC.TabIndex = 46
		'
		'Label58
		'
		Me.Label58.Location = New System.Drawing.Point(256, 112)
		Me.Label58.Name = "Label58"
		Me.Label58.Size = New System.Drawing.Size(104, 16)
		Me.Label58.TabIndex = 71
		Me.Label58.Text = "RES_NH3"
		'
		'txtRES_NH3
		'
		Me.txtRES_NH3.Location = New System.Drawing.Point(256, 128)
		Me.txtRES_NH3.Name = "txtRES_NH3"
		Me.txtRES_NH3.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_NH3.TabIndex = 44
		'
		'txtRES_NO3
		'
		Me.txtRES_NO3.Location = New System.Drawing.Point(136, 128)
		Me.txtRES_NO3.Name = "txtRES_NO3"
		Me.txtRES_NO3.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_NO3.TabIndex = 43
		'
		'Label59
		'
		Me.Label59.Location = New System.Drawing.Point(16, 112)
		Me.Label59.Name = "Label59"
		Me.Label59.Size = New System.Drawing.Size(100, 16)
		Me.Label59.TabIndex = 70
		Me.Label59.Text = "RES_ORGN"
		'
		'txtRES_ORGN
		'
		Me.txtRES_ORGN.Location = New System.Drawing.Point(16, 128)
		Me.txtRES_ORGN.Name = "txtRES_ORGN"
		Me.txtRES_ORGN.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_ORGN.TabIndex = 42
		'
		'Label60
		'
		Me.Label60.Location = New System.Drawing.Point(376, 112)
		Me.Label60.Name = "Label60"
		Me.Label60.Size = New System.Drawing.Size(100, 16)
		Me.Label60.TabIndex = 73
		Me.Label60.Text = "RES_NO2"
		'
		'Label31
		'
		Me.Label31.Location = New System.Drawing.Point(136, 64)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(100, 16)
		Me.Label31.TabIndex = 62
		Me.Label31.Text = "CHLAR"
		'
		'txtRES_SOLP
		'
		Me.txtRES_SOLP.Location = New System.Drawing.Point(496, 80)
		Me.txtRES_SOLP.Name = "txtRES_SOLP"
		Me.txtRES_SOLP.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_SOLP.TabIndex = 41
		'
		'Label32
		'
		Me.Label32.Location = New System.Drawing.Point(256, 64)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(120, 16)
		Me.Label32.TabIndex = 64
		Me.Label32.Text = "SECCIR"
		'
		'txtSECCIR
		'
		Me.txtSECCIR.Location = New System.Drawing.Point(256, 80)
		Me.txtSECCIR.Name = "txtSECCIR"
		Me.txtSECCIR.Size = New System.Drawing.Size(112, 20)
		Me.txtSECCIR.TabIndex = 39
		'
		'Label33
		'
		Me.Label33.Location = New System.Drawing.Point(376, 64)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(100, 16)
		Me.Label33.TabIndex = 61
		Me.Label33.Text = "RES_ORGP"
		'
		'txtRES_ORGP
		'
		Me.txtRES_ORGP.Location = New System.Drawing.Point(376, 80)
		Me.txtRES_ORGP.Name = "txtRES_ORGP"
		Me.txtRES_ORGP.Size = New System.Drawing.Size(112, 20)
		Me.txtRES_ORGP.TabIndex = 40
		'
		'txtCHLAR
		'
		Me.txtCHLAR.Location = New System.Drawing.Point(136, 80)
		Me.txtCHLAR.Name = "txtCHLAR"
		Me.txtCHLAR.Size = New System.Drawing.Size(112, 20)
		Me.txtCHLAR.TabIndex = 38
		'
		'Label44
		'
		Me.Label44.Location = New System.Drawing.Point(16, 64)
		Me.Label44.Name = "Label44"
		Me.Label44.Size = New System.Drawing.Size(100, 16)
		Me.Label44.TabIndex = 60
		Me.Label44.Text = "NSETLR2"
		'
		'txtNSETLR2
		'
		Me.txtNSETLR2.Location = New System.Drawing.Point(16, 80)
		Me.txtNSETLR2.Name = "txtNSETLR2"
		Me.txtNSETLR2.Size = New System.Drawing.Size(112, 20)
		Me.txtNSETLR2.TabIndex = 37
		'
		'Label45
		'
		Me.Label45.Location = New System.Drawing.Point(496, 64)
		Me.Label45.Name = "Label45"
		Me.Label45.Size = New System.Drawing.Size(112, 16)
		Me.Label45.TabIndex = 63
		Me.Label45.Text = "RES_SOLP"
		'
		'Label46
		'
		Me.Label46.Location = New System.Drawing.Point(136, 16)
		Me.Label46.Name = "Label46"
		Me.Label46.Size = New System.Drawing.Size(100, 16)
		Me.Label46.TabIndex = 52
		Me.Label46.Text = "IRES2"
		'
		'txtPSETLR2
		'
		Me.txtPSETLR2.Location = New System.Drawing.Point(376, 32)
		Me.txtPSETLR2.Name = "txtPSETLR2"
		Me.txtPSETLR2.Size = New System.Drawing.Size(112, 20)
		Me.txtPSETLR2.TabIndex = 35
		'
		'Label47
		'
		Me.Label47.Location = New System.Drawing.Point(496, 16)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(100, 16)
		Me.Label47.TabIndex = 54
		Me.Label47.Text = "NSETLR1"
		'
		'txtNSETLR1
		'
		Me.txtNSETLR1.Location = New System.Drawing.Point(496, 32)
		Me.txtNSETLR1.Name = "txtNSETLR1"
		Me.txtNSETLR1.Size = New System.Drawing.Size(112, 20)
		Me.txtNSETLR1.TabIndex = 36
		'
		'Label48
		'
		Me.Label48.Location = New System.Drawing.Point(256, 16)
		Me.Label48.Name = "Label48"
		Me.Label48.Size = New System.Drawing.Size(104, 16)
		Me.Label48.TabIndex = 51
		Me.Label48.Text = "PSETLR1"
		'
		'txtPSETLR1
		'
		Me.txtPSETLR1.Location = New System.Drawing.Point(256, 32)
		Me.txtPSETLR1.Name = "txtPSETLR1"
		Me.txtPSETLR1.Size = New System.Drawing.Size(112, 20)
		Me.txtPSETLR1.TabIndex = 34
		'
		'Label49
		'
		Me.Label49.Location = New System.Drawing.Point(16, 16)
		Me.Label49.Name = "Label49"
		Me.Label49.Size = New System.Drawing.Size(100, 16)
		Me.Label49.TabIndex = 50
		Me.Label49.Text = "IRES1"
		'
		'Label50
		'
		Me.Label50.Location = New System.Drawing.Point(376, 16)
		Me.Label50.Name = "Label50"
		Me.Label50.Size = New System.Drawing.Size(100, 16)
		Me.Label50.TabIndex = 53
		Me.Label50.Text = "PSETLR2"
		'
		'cmdExit
		'
		Me.cmdExit.Location = New System.Drawing.Point(304, 384)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.Size = New System.Drawing.Size(88, 32)
		Me.cmdExit.TabIndex = 28
		Me.cmdExit.Text = "Exit"
		'
		'cmdCancel
		'
		Me.cmdCancel.Enabled = False
		Me.cmdCancel.Location = New System.Drawing.Point(112, 384)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(88, 32)
		Me.cmdCancel.TabIndex = 27
		Me.cmdCancel.Text = "Cancel Edits"
		'
		'cmdSave
		'
		Me.cmdSave.Enabled = False
		Me.cmdSave.Location = New System.Drawing.Point(208, 384)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.Size = New System.Drawing.Size(88, 32)
		Me.cmdSave.TabIndex = 26
		Me.cmdSave.Text = "Save Edits"
		'
		'cmdEdit
		'
		Me.cmdEdit.Location = New System.Drawing.Point(16, 384)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.Size = New System.Drawing.Size(88, 32)
		Me.cmdEdit.TabIndex = 25
		Me.cmdEdit.Text = "Edit Values"
		'
		'frmResEdit
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(646, 427)
		Me.ContextMenu = Me.ContextMenu1
		Me.Controls.Add(Me.cmdExit)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdEdit)
		Me.Controls.Add(Me.TabControl1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmResEdit"
		Me.Text = "Edit Reservoir Parameters"
		Me.TabControl1.ResumeLayout(False)
		Me.tpRes.ResumeLayout(False)
		Me.grpMang.ResumeLayout(False)
		Me.grpMang.PerformLayout()
		Me.grpRes.ResumeLayout(False)
		Me.grpRes.PerformLayout()
		Me.tpMonth.ResumeLayout(False)
		Me.grpMonth.ResumeLayout(False)
		Me.grpMonth.PerformLayout()
		Me.tpLwq.ResumeLayout(False)
		Me.grpLwq.ResumeLayout(False)
		Me.grpLwq.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
