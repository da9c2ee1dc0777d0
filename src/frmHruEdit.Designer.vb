Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmHruEdit
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHruEdit))
        Me.grpParams = New System.Windows.Forms.GroupBox
        Me.txtR2ADJ = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtSURLAG = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtEVPOT = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDIS_STREAM = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtRIP_FR = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtFLD_FR = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtPOT_FR = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtERORGP = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtRSDIN = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtERORGN = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtEPCO = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCANMX = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtESCO = New System.Windows.Forms.TextBox
        Me.txtSLSOIL = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtLAT_SED = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtOV_N = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtLAT_TTIME = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtHRU_SLP = New System.Windows.Forms.TextBox
        Me.txtSLSUBBSN = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtHRU_FR = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDEP_IMP = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkSelHrus = New System.Windows.Forms.CheckBox
        Me.chkCurrentHru = New System.Windows.Forms.CheckBox
        Me.chkAllHrus = New System.Windows.Forms.CheckBox
        Me.chkExtendAll = New System.Windows.Forms.CheckBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.grpSelected = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.lstSlope = New System.Windows.Forms.ListBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstLandUse = New System.Windows.Forms.ListBox
        Me.lstSoils = New System.Windows.Forms.ListBox
        Me.lstSubbasins = New System.Windows.Forms.ListBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grpUrbBMPs = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtSOLN_CON = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtSOLP_CON = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtORGP_CON = New System.Windows.Forms.TextBox
        Me.txtORGN_CON = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtSED_CON = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.grpCarbon = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtCFDEC = New System.Windows.Forms.TextBox
        Me.txtCFH = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtCF = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.grpPothole = New System.Windows.Forms.GroupBox
        Me.txtN_LNCO = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtN_LN = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtN_LAG = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtN_REDUC = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtPOT_SOLP = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtPOT_K = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtPOT_NO3L = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtPOT_NSED = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtPOT_VOL = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtPOT_TILE = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtPOT_VOLX = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.grpDrainmod = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtPC = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtLATKSATF = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtDRAIN_CO = New System.Windows.Forms.TextBox
        Me.txtSDRAIN = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtRE = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtCMN = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtCDN = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtNPERCO = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtPHOSKD = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtPSP = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtSDNCO = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtIWETILE = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtIWETGW = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.grpParams.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpSelected.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpUrbBMPs.SuspendLayout()
        Me.grpCarbon.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpPothole.SuspendLayout()
        Me.grpDrainmod.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpParams
        '
        Me.grpParams.Controls.Add(Me.txtIWETGW)
        Me.grpParams.Controls.Add(Me.Label57)
        Me.grpParams.Controls.Add(Me.txtIWETILE)
        Me.grpParams.Controls.Add(Me.Label56)
        Me.grpParams.Controls.Add(Me.txtSDNCO)
        Me.grpParams.Controls.Add(Me.Label55)
        Me.grpParams.Controls.Add(Me.txtPSP)
        Me.grpParams.Controls.Add(Me.Label54)
        Me.grpParams.Controls.Add(Me.txtPHOSKD)
        Me.grpParams.Controls.Add(Me.Label53)
        Me.grpParams.Controls.Add(Me.txtNPERCO)
        Me.grpParams.Controls.Add(Me.Label52)
        Me.grpParams.Controls.Add(Me.txtCDN)
        Me.grpParams.Controls.Add(Me.Label51)
        Me.grpParams.Controls.Add(Me.txtCMN)
        Me.grpParams.Controls.Add(Me.Label50)
        Me.grpParams.Controls.Add(Me.txtR2ADJ)
        Me.grpParams.Controls.Add(Me.Label49)
        Me.grpParams.Controls.Add(Me.txtSURLAG)
        Me.grpParams.Controls.Add(Me.Label48)
        Me.grpParams.Controls.Add(Me.txtEVPOT)
        Me.grpParams.Controls.Add(Me.Label28)
        Me.grpParams.Controls.Add(Me.txtDIS_STREAM)
        Me.grpParams.Controls.Add(Me.Label27)
        Me.grpParams.Controls.Add(Me.txtRIP_FR)
        Me.grpParams.Controls.Add(Me.Label19)
        Me.grpParams.Controls.Add(Me.txtFLD_FR)
        Me.grpParams.Controls.Add(Me.Label18)
        Me.grpParams.Controls.Add(Me.txtPOT_FR)
        Me.grpParams.Controls.Add(Me.Label17)
        Me.grpParams.Controls.Add(Me.txtERORGP)
        Me.grpParams.Controls.Add(Me.Label14)
        Me.grpParams.Controls.Add(Me.txtRSDIN)
        Me.grpParams.Controls.Add(Me.Label15)
        Me.grpParams.Controls.Add(Me.txtERORGN)
        Me.grpParams.Controls.Add(Me.Label16)
        Me.grpParams.Controls.Add(Me.Label1)
        Me.grpParams.Controls.Add(Me.txtEPCO)
        Me.grpParams.Controls.Add(Me.Label10)
        Me.grpParams.Controls.Add(Me.txtCANMX)
        Me.grpParams.Controls.Add(Me.Label11)
        Me.grpParams.Controls.Add(Me.txtESCO)
        Me.grpParams.Controls.Add(Me.txtSLSOIL)
        Me.grpParams.Controls.Add(Me.Label12)
        Me.grpParams.Controls.Add(Me.txtLAT_SED)
        Me.grpParams.Controls.Add(Me.Label13)
        Me.grpParams.Controls.Add(Me.Label5)
        Me.grpParams.Controls.Add(Me.txtOV_N)
        Me.grpParams.Controls.Add(Me.Label7)
        Me.grpParams.Controls.Add(Me.txtLAT_TTIME)
        Me.grpParams.Controls.Add(Me.Label4)
        Me.grpParams.Controls.Add(Me.txtHRU_SLP)
        Me.grpParams.Controls.Add(Me.txtSLSUBBSN)
        Me.grpParams.Controls.Add(Me.Label3)
        Me.grpParams.Controls.Add(Me.txtHRU_FR)
        Me.grpParams.Controls.Add(Me.Label6)
        Me.grpParams.Controls.Add(Me.txtDEP_IMP)
        Me.grpParams.Controls.Add(Me.Label20)
        Me.grpParams.Enabled = False
        Me.grpParams.Location = New System.Drawing.Point(5, 5)
        Me.grpParams.Name = "grpParams"
        Me.grpParams.Size = New System.Drawing.Size(656, 299)
        Me.grpParams.TabIndex = 31
        Me.grpParams.TabStop = False
        Me.grpParams.Text = "HRU Parameters"
        '
        'txtR2ADJ
        '
        Me.txtR2ADJ.Location = New System.Drawing.Point(16, 228)
        Me.txtR2ADJ.Name = "txtR2ADJ"
        Me.txtR2ADJ.Size = New System.Drawing.Size(112, 20)
        Me.txtR2ADJ.TabIndex = 69
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(16, 213)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(112, 16)
        Me.Label49.TabIndex = 70
        Me.Label49.Text = "R2ADJ"
        '
        'txtSURLAG
        '
        Me.txtSURLAG.Location = New System.Drawing.Point(499, 183)
        Me.txtSURLAG.Name = "txtSURLAG"
        Me.txtSURLAG.Size = New System.Drawing.Size(112, 20)
        Me.txtSURLAG.TabIndex = 67
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(499, 168)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(112, 16)
        Me.Label48.TabIndex = 68
        Me.Label48.Text = "SURLAG"
        '
        'txtEVPOT
        '
        Me.txtEVPOT.Location = New System.Drawing.Point(256, 183)
        Me.txtEVPOT.Name = "txtEVPOT"
        Me.txtEVPOT.Size = New System.Drawing.Size(112, 20)
        Me.txtEVPOT.TabIndex = 65
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(256, 168)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 16)
        Me.Label28.TabIndex = 66
        Me.Label28.Text = "EVPOT"
        '
        'txtDIS_STREAM
        '
        Me.txtDIS_STREAM.Location = New System.Drawing.Point(376, 183)
        Me.txtDIS_STREAM.Name = "txtDIS_STREAM"
        Me.txtDIS_STREAM.Size = New System.Drawing.Size(112, 20)
        Me.txtDIS_STREAM.TabIndex = 63
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(376, 168)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(112, 16)
        Me.Label27.TabIndex = 64
        Me.Label27.Text = "DIS_STREAM (m)"
        '
        'txtRIP_FR
        '
        Me.txtRIP_FR.Location = New System.Drawing.Point(16, 184)
        Me.txtRIP_FR.Name = "txtRIP_FR"
        Me.txtRIP_FR.Size = New System.Drawing.Size(112, 20)
        Me.txtRIP_FR.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(16, 168)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 16)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "RIP_FR"
        '
        'txtFLD_FR
        '
        Me.txtFLD_FR.Location = New System.Drawing.Point(496, 136)
        Me.txtFLD_FR.Name = "txtFLD_FR"
        Me.txtFLD_FR.Size = New System.Drawing.Size(112, 20)
        Me.txtFLD_FR.TabIndex = 15
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(496, 120)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "FLD_FR"
        '
        'txtPOT_FR
        '
        Me.txtPOT_FR.Location = New System.Drawing.Point(376, 136)
        Me.txtPOT_FR.Name = "txtPOT_FR"
        Me.txtPOT_FR.Size = New System.Drawing.Size(112, 20)
        Me.txtPOT_FR.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(376, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 16)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "POT_FR"
        '
        'txtERORGP
        '
        Me.txtERORGP.Location = New System.Drawing.Point(256, 136)
        Me.txtERORGP.Name = "txtERORGP"
        Me.txtERORGP.Size = New System.Drawing.Size(112, 20)
        Me.txtERORGP.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 120)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "RSDIN (Kg/ha)"
        '
        'txtRSDIN
        '
        Me.txtRSDIN.Location = New System.Drawing.Point(16, 136)
        Me.txtRSDIN.Name = "txtRSDIN"
        Me.txtRSDIN.Size = New System.Drawing.Size(112, 20)
        Me.txtRSDIN.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(136, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 16)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "ERORGN"
        '
        'txtERORGN
        '
        Me.txtERORGN.Location = New System.Drawing.Point(136, 136)
        Me.txtERORGN.Name = "txtERORGN"
        Me.txtERORGN.Size = New System.Drawing.Size(112, 20)
        Me.txtERORGN.TabIndex = 12
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(256, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "ERORGP"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(136, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "SLSOIL (m)"
        '
        'txtEPCO
        '
        Me.txtEPCO.Location = New System.Drawing.Point(496, 88)
        Me.txtEPCO.Name = "txtEPCO"
        Me.txtEPCO.Size = New System.Drawing.Size(112, 20)
        Me.txtEPCO.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(256, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "CANMX (mm)"
        '
        'txtCANMX
        '
        Me.txtCANMX.Location = New System.Drawing.Point(256, 88)
        Me.txtCANMX.Name = "txtCANMX"
        Me.txtCANMX.Size = New System.Drawing.Size(112, 20)
        Me.txtCANMX.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(376, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "ESCO"
        '
        'txtESCO
        '
        Me.txtESCO.Location = New System.Drawing.Point(376, 88)
        Me.txtESCO.Name = "txtESCO"
        Me.txtESCO.Size = New System.Drawing.Size(112, 20)
        Me.txtESCO.TabIndex = 9
        '
        'txtSLSOIL
        '
        Me.txtSLSOIL.Location = New System.Drawing.Point(136, 88)
        Me.txtSLSOIL.Name = "txtSLSOIL"
        Me.txtSLSOIL.Size = New System.Drawing.Size(112, 20)
        Me.txtSLSOIL.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "LAT_SED (mg/l)"
        '
        'txtLAT_SED
        '
        Me.txtLAT_SED.Location = New System.Drawing.Point(16, 88)
        Me.txtLAT_SED.Name = "txtLAT_SED"
        Me.txtLAT_SED.Size = New System.Drawing.Size(112, 20)
        Me.txtLAT_SED.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(496, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 16)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "EPCO"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(136, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "SLSUBBSN (m)"
        '
        'txtOV_N
        '
        Me.txtOV_N.Location = New System.Drawing.Point(376, 40)
        Me.txtOV_N.Name = "txtOV_N"
        Me.txtOV_N.Size = New System.Drawing.Size(112, 20)
        Me.txtOV_N.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(496, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "LAT_TIME (days)"
        '
        'txtLAT_TTIME
        '
        Me.txtLAT_TTIME.Location = New System.Drawing.Point(496, 40)
        Me.txtLAT_TTIME.Name = "txtLAT_TTIME"
        Me.txtLAT_TTIME.Size = New System.Drawing.Size(112, 20)
        Me.txtLAT_TTIME.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(256, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "HRU_SLP (m/m)"
        '
        'txtHRU_SLP
        '
        Me.txtHRU_SLP.Location = New System.Drawing.Point(256, 40)
        Me.txtHRU_SLP.Name = "txtHRU_SLP"
        Me.txtHRU_SLP.Size = New System.Drawing.Size(112, 20)
        Me.txtHRU_SLP.TabIndex = 3
        '
        'txtSLSUBBSN
        '
        Me.txtSLSUBBSN.Location = New System.Drawing.Point(136, 40)
        Me.txtSLSUBBSN.Name = "txtSLSUBBSN"
        Me.txtSLSUBBSN.Size = New System.Drawing.Size(112, 20)
        Me.txtSLSUBBSN.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "HRU_FR (km2/km2)"
        '
        'txtHRU_FR
        '
        Me.txtHRU_FR.Enabled = False
        Me.txtHRU_FR.Location = New System.Drawing.Point(16, 40)
        Me.txtHRU_FR.Name = "txtHRU_FR"
        Me.txtHRU_FR.Size = New System.Drawing.Size(112, 20)
        Me.txtHRU_FR.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(376, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "OV_N"
        '
        'txtDEP_IMP
        '
        Me.txtDEP_IMP.Location = New System.Drawing.Point(136, 183)
        Me.txtDEP_IMP.Name = "txtDEP_IMP"
        Me.txtDEP_IMP.Size = New System.Drawing.Size(112, 20)
        Me.txtDEP_IMP.TabIndex = 22
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(136, 169)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 16)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "DEP_IMP (mm)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.chkSelHrus)
        Me.GroupBox1.Controls.Add(Me.chkCurrentHru)
        Me.GroupBox1.Controls.Add(Me.chkAllHrus)
        Me.GroupBox1.Controls.Add(Me.chkExtendAll)
        Me.GroupBox1.Location = New System.Drawing.Point(112, 343)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 160)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Extend Parameter Edits"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(184, 16)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        '
        'chkSelHrus
        '
        Me.chkSelHrus.Location = New System.Drawing.Point(16, 120)
        Me.chkSelHrus.Name = "chkSelHrus"
        Me.chkSelHrus.Size = New System.Drawing.Size(192, 24)
        Me.chkSelHrus.TabIndex = 14
        Me.chkSelHrus.Text = "Extend Edits to Selected HRUS"
        '
        'chkCurrentHru
        '
        Me.chkCurrentHru.Checked = True
        Me.chkCurrentHru.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCurrentHru.Location = New System.Drawing.Point(16, 72)
        Me.chkCurrentHru.Name = "chkCurrentHru"
        Me.chkCurrentHru.Size = New System.Drawing.Size(176, 24)
        Me.chkCurrentHru.TabIndex = 13
        Me.chkCurrentHru.Text = "Extend Edits to Current HRU"
        '
        'chkAllHrus
        '
        Me.chkAllHrus.Location = New System.Drawing.Point(16, 96)
        Me.chkAllHrus.Name = "chkAllHrus"
        Me.chkAllHrus.Size = New System.Drawing.Size(176, 24)
        Me.chkAllHrus.TabIndex = 21
        Me.chkAllHrus.Text = "Extend Edits to All HRUS"
        '
        'chkExtendAll
        '
        Me.chkExtendAll.Location = New System.Drawing.Point(16, 24)
        Me.chkExtendAll.Name = "chkExtendAll"
        Me.chkExtendAll.Size = New System.Drawing.Size(176, 24)
        Me.chkExtendAll.TabIndex = 37
        Me.chkExtendAll.Text = "Extend ALL HRU Parameters"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(8, 468)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(88, 32)
        Me.cmdExit.TabIndex = 36
        Me.cmdExit.Text = "Exit"
        '
        'grpSelected
        '
        Me.grpSelected.Controls.Add(Me.Label26)
        Me.grpSelected.Controls.Add(Me.lstSlope)
        Me.grpSelected.Controls.Add(Me.Label9)
        Me.grpSelected.Controls.Add(Me.Label8)
        Me.grpSelected.Controls.Add(Me.Label2)
        Me.grpSelected.Controls.Add(Me.lstLandUse)
        Me.grpSelected.Controls.Add(Me.lstSoils)
        Me.grpSelected.Controls.Add(Me.lstSubbasins)
        Me.grpSelected.Enabled = False
        Me.grpSelected.Location = New System.Drawing.Point(352, 343)
        Me.grpSelected.Name = "grpSelected"
        Me.grpSelected.Size = New System.Drawing.Size(313, 160)
        Me.grpSelected.TabIndex = 35
        Me.grpSelected.TabStop = False
        Me.grpSelected.Text = "Selected HRUs"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(200, 89)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 16)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "Slope"
        '
        'lstSlope
        '
        Me.lstSlope.Location = New System.Drawing.Point(200, 105)
        Me.lstSlope.Name = "lstSlope"
        Me.lstSlope.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSlope.Size = New System.Drawing.Size(96, 43)
        Me.lstSlope.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(200, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Soils"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(96, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Land Use"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Subbasins"
        '
        'lstLandUse
        '
        Me.lstLandUse.Location = New System.Drawing.Point(96, 40)
        Me.lstLandUse.Name = "lstLandUse"
        Me.lstLandUse.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstLandUse.Size = New System.Drawing.Size(96, 108)
        Me.lstLandUse.TabIndex = 17
        '
        'lstSoils
        '
        Me.lstSoils.Location = New System.Drawing.Point(200, 40)
        Me.lstSoils.Name = "lstSoils"
        Me.lstSoils.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSoils.Size = New System.Drawing.Size(96, 43)
        Me.lstSoils.TabIndex = 18
        '
        'lstSubbasins
        '
        Me.lstSubbasins.Location = New System.Drawing.Point(16, 40)
        Me.lstSubbasins.Name = "lstSubbasins"
        Me.lstSubbasins.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSubbasins.Size = New System.Drawing.Size(72, 108)
        Me.lstSubbasins.TabIndex = 16
        '
        'cmdCancel
        '
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.Location = New System.Drawing.Point(8, 385)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 31)
        Me.cmdCancel.TabIndex = 34
        Me.cmdCancel.Text = "Cancel Edits"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(8, 426)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 32)
        Me.cmdSave.TabIndex = 33
        Me.cmdSave.Text = "Save Edits"
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(8, 343)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(88, 32)
        Me.cmdEdit.TabIndex = 32
        Me.cmdEdit.Text = "Edit Values"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(674, 336)
        Me.TabControl1.TabIndex = 40
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpParams)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(666, 310)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General HRU Parameters"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpUrbBMPs)
        Me.TabPage2.Controls.Add(Me.grpCarbon)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(666, 310)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Carbon and Urban BMP Parameters"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpUrbBMPs
        '
        Me.grpUrbBMPs.Controls.Add(Me.Label29)
        Me.grpUrbBMPs.Controls.Add(Me.txtSOLN_CON)
        Me.grpUrbBMPs.Controls.Add(Me.Label30)
        Me.grpUrbBMPs.Controls.Add(Me.txtSOLP_CON)
        Me.grpUrbBMPs.Controls.Add(Me.Label31)
        Me.grpUrbBMPs.Controls.Add(Me.txtORGP_CON)
        Me.grpUrbBMPs.Controls.Add(Me.txtORGN_CON)
        Me.grpUrbBMPs.Controls.Add(Me.Label32)
        Me.grpUrbBMPs.Controls.Add(Me.txtSED_CON)
        Me.grpUrbBMPs.Controls.Add(Me.Label33)
        Me.grpUrbBMPs.Enabled = False
        Me.grpUrbBMPs.Location = New System.Drawing.Point(5, 94)
        Me.grpUrbBMPs.Name = "grpUrbBMPs"
        Me.grpUrbBMPs.Size = New System.Drawing.Size(644, 86)
        Me.grpUrbBMPs.TabIndex = 33
        Me.grpUrbBMPs.TabStop = False
        Me.grpUrbBMPs.Text = "Urban BMP Effects"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(136, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 16)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "ORGN_CON (ppm)"
        '
        'txtSOLN_CON
        '
        Me.txtSOLN_CON.Location = New System.Drawing.Point(376, 40)
        Me.txtSOLN_CON.Name = "txtSOLN_CON"
        Me.txtSOLN_CON.Size = New System.Drawing.Size(112, 20)
        Me.txtSOLN_CON.TabIndex = 4
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(496, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 16)
        Me.Label30.TabIndex = 28
        Me.Label30.Text = "SOLP_CON (ppm)"
        '
        'txtSOLP_CON
        '
        Me.txtSOLP_CON.Location = New System.Drawing.Point(496, 40)
        Me.txtSOLP_CON.Name = "txtSOLP_CON"
        Me.txtSOLP_CON.Size = New System.Drawing.Size(112, 20)
        Me.txtSOLP_CON.TabIndex = 5
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(256, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(104, 16)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "ORGN_COP (ppm)"
        '
        'txtORGP_CON
        '
        Me.txtORGP_CON.Location = New System.Drawing.Point(256, 40)
        Me.txtORGP_CON.Name = "txtORGP_CON"
        Me.txtORGP_CON.Size = New System.Drawing.Size(112, 20)
        Me.txtORGP_CON.TabIndex = 3
        '
        'txtORGN_CON
        '
        Me.txtORGN_CON.Location = New System.Drawing.Point(136, 40)
        Me.txtORGN_CON.Name = "txtORGN_CON"
        Me.txtORGN_CON.Size = New System.Drawing.Size(112, 20)
        Me.txtORGN_CON.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(16, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 16)
        Me.Label32.TabIndex = 24
        Me.Label32.Text = "SED_CON (ppm)"
        '
        'txtSED_CON
        '
        Me.txtSED_CON.Location = New System.Drawing.Point(16, 40)
        Me.txtSED_CON.Name = "txtSED_CON"
        Me.txtSED_CON.Size = New System.Drawing.Size(112, 20)
        Me.txtSED_CON.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(376, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 16)
        Me.Label33.TabIndex = 27
        Me.Label33.Text = "SOLN_CON (ppm)"
        '
        'grpCarbon
        '
        Me.grpCarbon.Controls.Add(Me.Label42)
        Me.grpCarbon.Controls.Add(Me.Label44)
        Me.grpCarbon.Controls.Add(Me.txtCFDEC)
        Me.grpCarbon.Controls.Add(Me.txtCFH)
        Me.grpCarbon.Controls.Add(Me.Label45)
        Me.grpCarbon.Controls.Add(Me.txtCF)
        Me.grpCarbon.Enabled = False
        Me.grpCarbon.Location = New System.Drawing.Point(7, 6)
        Me.grpCarbon.Name = "grpCarbon"
        Me.grpCarbon.Size = New System.Drawing.Size(642, 86)
        Me.grpCarbon.TabIndex = 32
        Me.grpCarbon.TabStop = False
        Me.grpCarbon.Text = "Carbon Cycling"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(136, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(100, 16)
        Me.Label42.TabIndex = 26
        Me.Label42.Text = "CFH"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(256, 24)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(104, 16)
        Me.Label44.TabIndex = 25
        Me.Label44.Text = "CFDEC"
        '
        'txtCFDEC
        '
        Me.txtCFDEC.Location = New System.Drawing.Point(256, 40)
        Me.txtCFDEC.Name = "txtCFDEC"
        Me.txtCFDEC.Size = New System.Drawing.Size(112, 20)
        Me.txtCFDEC.TabIndex = 3
        '
        'txtCFH
        '
        Me.txtCFH.Location = New System.Drawing.Point(136, 40)
        Me.txtCFH.Name = "txtCFH"
        Me.txtCFH.Size = New System.Drawing.Size(112, 20)
        Me.txtCFH.TabIndex = 2
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(16, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(112, 16)
        Me.Label45.TabIndex = 24
        Me.Label45.Text = "CF"
        '
        'txtCF
        '
        Me.txtCF.Location = New System.Drawing.Point(16, 40)
        Me.txtCF.Name = "txtCF"
        Me.txtCF.Size = New System.Drawing.Size(112, 20)
        Me.txtCF.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.grpPothole)
        Me.TabPage3.Controls.Add(Me.grpDrainmod)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(666, 310)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Drainage and Pothole Parameters"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'grpPothole
        '
        Me.grpPothole.Controls.Add(Me.txtN_LNCO)
        Me.grpPothole.Controls.Add(Me.Label47)
        Me.grpPothole.Controls.Add(Me.txtN_LN)
        Me.grpPothole.Controls.Add(Me.Label39)
        Me.grpPothole.Controls.Add(Me.txtN_LAG)
        Me.grpPothole.Controls.Add(Me.Label40)
        Me.grpPothole.Controls.Add(Me.txtN_REDUC)
        Me.grpPothole.Controls.Add(Me.Label41)
        Me.grpPothole.Controls.Add(Me.txtPOT_SOLP)
        Me.grpPothole.Controls.Add(Me.Label43)
        Me.grpPothole.Controls.Add(Me.txtPOT_K)
        Me.grpPothole.Controls.Add(Me.Label46)
        Me.grpPothole.Controls.Add(Me.txtPOT_NO3L)
        Me.grpPothole.Controls.Add(Me.Label21)
        Me.grpPothole.Controls.Add(Me.txtPOT_NSED)
        Me.grpPothole.Controls.Add(Me.Label22)
        Me.grpPothole.Controls.Add(Me.txtPOT_VOL)
        Me.grpPothole.Controls.Add(Me.Label23)
        Me.grpPothole.Controls.Add(Me.txtPOT_TILE)
        Me.grpPothole.Controls.Add(Me.Label24)
        Me.grpPothole.Controls.Add(Me.txtPOT_VOLX)
        Me.grpPothole.Controls.Add(Me.Label25)
        Me.grpPothole.Enabled = False
        Me.grpPothole.Location = New System.Drawing.Point(5, 97)
        Me.grpPothole.Name = "grpPothole"
        Me.grpPothole.Size = New System.Drawing.Size(644, 155)
        Me.grpPothole.TabIndex = 40
        Me.grpPothole.TabStop = False
        Me.grpPothole.Text = "HRU Pothole Parameters"
        '
        'txtN_LNCO
        '
        Me.txtN_LNCO.Location = New System.Drawing.Point(14, 124)
        Me.txtN_LNCO.Name = "txtN_LNCO"
        Me.txtN_LNCO.Size = New System.Drawing.Size(112, 20)
        Me.txtN_LNCO.TabIndex = 71
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(14, 108)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(112, 16)
        Me.Label47.TabIndex = 72
        Me.Label47.Text = "N_LNCO"
        '
        'txtN_LN
        '
        Me.txtN_LN.Location = New System.Drawing.Point(502, 81)
        Me.txtN_LN.Name = "txtN_LN"
        Me.txtN_LN.Size = New System.Drawing.Size(112, 20)
        Me.txtN_LN.TabIndex = 65
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(502, 65)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(112, 16)
        Me.Label39.TabIndex = 70
        Me.Label39.Text = "N_LN"
        '
        'txtN_LAG
        '
        Me.txtN_LAG.Location = New System.Drawing.Point(382, 81)
        Me.txtN_LAG.Name = "txtN_LAG"
        Me.txtN_LAG.Size = New System.Drawing.Size(112, 20)
        Me.txtN_LAG.TabIndex = 64
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(382, 65)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(112, 16)
        Me.Label40.TabIndex = 69
        Me.Label40.Text = "N_LAG"
        '
        'txtN_REDUC
        '
        Me.txtN_REDUC.Location = New System.Drawing.Point(254, 81)
        Me.txtN_REDUC.Name = "txtN_REDUC"
        Me.txtN_REDUC.Size = New System.Drawing.Size(112, 20)
        Me.txtN_REDUC.TabIndex = 63
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(14, 65)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(112, 16)
        Me.Label41.TabIndex = 68
        Me.Label41.Text = "POT_SOLP"
        '
        'txtPOT_SOLP
        '
        Me.txtPOT_SOLP.Location = New System.Drawing.Point(14, 81)
        Me.txtPOT_SOLP.Name = "txtPOT_SOLP"
        Me.txtPOT_SOLP.Size = New System.Drawing.Size(112, 20)
        Me.txtPOT_SOLP.TabIndex = 61
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(134, 65)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120, 16)
        Me.Label43.TabIndex = 66
        Me.Label43.Text = "POT_K"
        '
        'txtPOT_K
        '
        Me.txtPOT_K.Location = New System.Drawing.Point(134, 81)
        Me.txtPOT_K.Name = "txtPOT_K"
        Me.txtPOT_K.Size = New System.Drawing.Size(112, 20)
        Me.txtPOT_K.TabIndex = 62
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(254, 65)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(112, 16)
        Me.Label46.TabIndex = 67
        Me.Label46.Text = "N_REDUC"
        '
        'txtPOT_NO3L
        '
        Me.txtPOT_NO3L.Location = New System.Drawing.Point(504, 40)
        Me.txtPOT_NO3L.Name = "txtPOT_NO3L"
        Me.txtPOT_NO3L.Size = New System.Drawing.Size(112, 20)
        Me.txtPOT_NO3L.TabIndex = 21
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(504, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 16)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "POT_NO3L (mg/l)"
        '
        'txtPOT_NSED
        '
        Me.txtPOT_NSED.Location = New System.Drawing.Point(384, 40)
        Me.txtPOT_NSED.Name = "txtPOT_NSED"
        Me.txtPOT_NSED.Size = New System.Drawing.Size(112, 20)
        Me.txtPOT_NSED.TabIndex = 20
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(384, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 16)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "POT_NSED (mg/l)"
        '
        'txtPOT_VOL
        '
        Me.txtPOT_VOL.Location = New System.Drawing.Point(256, 40)
        Me.txtPOT_VOL.Name = "txtPOT_VOL"
        Me.txtPOT_VOL.Size = New System.Drawing.Size(112, 20)
        Me.txtPOT_VOL.TabIndex = 19
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(16, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 16)
        Me.Label23.TabIndex = 56
        Me.Label23.Text = "POT_TILE (mm)"
        '
        'txtPOT_TILE
        '
        Me.txtPOT_TILE.Location = New System.Drawing.Point(16, 40)
        Me.txtPOT_TILE.Name = "txtPOT_TILE"
        Me.txtPOT_TILE.Size = New System.Drawing.Size(112, 20)
        Me.txtPOT_TILE.TabIndex = 17
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(136, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 16)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "POT_VOLX (mm)"
        '
        'txtPOT_VOLX
        '
        Me.txtPOT_VOLX.Location = New System.Drawing.Point(136, 40)
        Me.txtPOT_VOLX.Name = "txtPOT_VOLX"
        Me.txtPOT_VOLX.Size = New System.Drawing.Size(112, 20)
        Me.txtPOT_VOLX.TabIndex = 18
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(256, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(112, 16)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "POT_VOL (mm)"
        '
        'grpDrainmod
        '
        Me.grpDrainmod.Controls.Add(Me.Label34)
        Me.grpDrainmod.Controls.Add(Me.txtPC)
        Me.grpDrainmod.Controls.Add(Me.Label35)
        Me.grpDrainmod.Controls.Add(Me.txtLATKSATF)
        Me.grpDrainmod.Controls.Add(Me.Label36)
        Me.grpDrainmod.Controls.Add(Me.txtDRAIN_CO)
        Me.grpDrainmod.Controls.Add(Me.txtSDRAIN)
        Me.grpDrainmod.Controls.Add(Me.Label37)
        Me.grpDrainmod.Controls.Add(Me.txtRE)
        Me.grpDrainmod.Controls.Add(Me.Label38)
        Me.grpDrainmod.Enabled = False
        Me.grpDrainmod.Location = New System.Drawing.Point(3, 6)
        Me.grpDrainmod.Name = "grpDrainmod"
        Me.grpDrainmod.Size = New System.Drawing.Size(646, 86)
        Me.grpDrainmod.TabIndex = 34
        Me.grpDrainmod.TabStop = False
        Me.grpDrainmod.Text = "DRAINMOD Tile Drainage"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(136, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 16)
        Me.Label34.TabIndex = 26
        Me.Label34.Text = "SDRAIN (mm)"
        '
        'txtPC
        '
        Me.txtPC.Location = New System.Drawing.Point(376, 40)
        Me.txtPC.Name = "txtPC"
        Me.txtPC.Size = New System.Drawing.Size(112, 20)
        Me.txtPC.TabIndex = 4
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(496, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 16)
        Me.Label35.TabIndex = 28
        Me.Label35.Text = "LATKSATF"
        '
        'txtLATKSATF
        '
        Me.txtLATKSATF.Location = New System.Drawing.Point(496, 40)
        Me.txtLATKSATF.Name = "txtLATKSATF"
        Me.txtLATKSATF.Size = New System.Drawing.Size(112, 20)
        Me.txtLATKSATF.TabIndex = 5
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(256, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(104, 16)
        Me.Label36.TabIndex = 25
        Me.Label36.Text = "DRAIN (mm/day)"
        '
        'txtDRAIN_CO
        '
        Me.txtDRAIN_CO.Location = New System.Drawing.Point(256, 40)
        Me.txtDRAIN_CO.Name = "txtDRAIN_CO"
        Me.txtDRAIN_CO.Size = New System.Drawing.Size(112, 20)
        Me.txtDRAIN_CO.TabIndex = 3
        '
        'txtSDRAIN
        '
        Me.txtSDRAIN.Location = New System.Drawing.Point(136, 40)
        Me.txtSDRAIN.Name = "txtSDRAIN"
        Me.txtSDRAIN.Size = New System.Drawing.Size(112, 20)
        Me.txtSDRAIN.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(16, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(112, 16)
        Me.Label37.TabIndex = 24
        Me.Label37.Text = "RE (mm)"
        '
        'txtRE
        '
        Me.txtRE.Location = New System.Drawing.Point(16, 40)
        Me.txtRE.Name = "txtRE"
        Me.txtRE.Size = New System.Drawing.Size(112, 20)
        Me.txtRE.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(376, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(100, 16)
        Me.Label38.TabIndex = 27
        Me.Label38.Text = "PC (mm/hr)"
        '
        'txtCMN
        '
        Me.txtCMN.Location = New System.Drawing.Point(139, 228)
        Me.txtCMN.Name = "txtCMN"
        Me.txtCMN.Size = New System.Drawing.Size(112, 20)
        Me.txtCMN.TabIndex = 71
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(139, 213)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(112, 16)
        Me.Label50.TabIndex = 72
        Me.Label50.Text = "CMN"
        '
        'txtCDN
        '
        Me.txtCDN.Location = New System.Drawing.Point(256, 228)
        Me.txtCDN.Name = "txtCDN"
        Me.txtCDN.Size = New System.Drawing.Size(112, 20)
        Me.txtCDN.TabIndex = 73
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(256, 213)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(112, 16)
        Me.Label51.TabIndex = 74
        Me.Label51.Text = "CDN"
        '
        'txtNPERCO
        '
        Me.txtNPERCO.Location = New System.Drawing.Point(376, 228)
        Me.txtNPERCO.Name = "txtNPERCO"
        Me.txtNPERCO.Size = New System.Drawing.Size(112, 20)
        Me.txtNPERCO.TabIndex = 75
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(376, 213)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(112, 16)
        Me.Label52.TabIndex = 76
        Me.Label52.Text = "NPERCO"
        '
        'txtPHOSKD
        '
        Me.txtPHOSKD.Location = New System.Drawing.Point(496, 228)
        Me.txtPHOSKD.Name = "txtPHOSKD"
        Me.txtPHOSKD.Size = New System.Drawing.Size(112, 20)
        Me.txtPHOSKD.TabIndex = 77
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(496, 213)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(112, 16)
        Me.Label53.TabIndex = 78
        Me.Label53.Text = "PHOSKD"
        '
        'txtPSP
        '
        Me.txtPSP.Location = New System.Drawing.Point(16, 273)
        Me.txtPSP.Name = "txtPSP"
        Me.txtPSP.Size = New System.Drawing.Size(112, 20)
        Me.txtPSP.TabIndex = 79
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(16, 258)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(112, 16)
        Me.Label54.TabIndex = 80
        Me.Label54.Text = "PSP"
        '
        'txtSDNCO
        '
        Me.txtSDNCO.Location = New System.Drawing.Point(139, 273)
        Me.txtSDNCO.Name = "txtSDNCO"
        Me.txtSDNCO.Size = New System.Drawing.Size(112, 20)
        Me.txtSDNCO.TabIndex = 81
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(139, 258)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(112, 16)
        Me.Label55.TabIndex = 82
        Me.Label55.Text = "SDNCO"
        '
        'txtIWETILE
        '
        Me.txtIWETILE.Location = New System.Drawing.Point(256, 273)
        Me.txtIWETILE.Name = "txtIWETILE"
        Me.txtIWETILE.Size = New System.Drawing.Size(112, 20)
        Me.txtIWETILE.TabIndex = 83
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(256, 258)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(112, 16)
        Me.Label56.TabIndex = 84
        Me.Label56.Text = "IWETILE"
        '
        'txtIWETGW
        '
        Me.txtIWETGW.Location = New System.Drawing.Point(376, 273)
        Me.txtIWETGW.Name = "txtIWETGW"
        Me.txtIWETGW.Size = New System.Drawing.Size(112, 20)
        Me.txtIWETGW.TabIndex = 85
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(376, 258)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(112, 16)
        Me.Label57.TabIndex = 86
        Me.Label57.Text = "IWETGW"
        '
        'frmHruEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(672, 508)
        Me.ContextMenu = Me.ContextMenu1
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.grpSelected)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHruEdit"
        Me.Text = "Edit HRU Parameters"
        Me.grpParams.ResumeLayout(False)
        Me.grpParams.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpSelected.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.grpUrbBMPs.ResumeLayout(False)
        Me.grpUrbBMPs.PerformLayout()
        Me.grpCarbon.ResumeLayout(False)
        Me.grpCarbon.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.grpPothole.ResumeLayout(False)
        Me.grpPothole.PerformLayout()
        Me.grpDrainmod.ResumeLayout(False)
        Me.grpDrainmod.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
