Partial Class frmOpsEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpsEdit))
        Me.grpOps = New System.Windows.Forms.GroupBox
        Me.cmdEditOp = New System.Windows.Forms.Button
        Me.dgOps = New System.Windows.Forms.DataGridView
        Me.cmdAddOp = New System.Windows.Forms.Button
        Me.cmdDelOp = New System.Windows.Forms.Button
        Me.tbOp = New System.Windows.Forms.TabControl
        Me.tp1 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTERR_SL = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTERR_CN = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTERR_P = New System.Windows.Forms.TextBox
        Me.tp2 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDRAIN_IDEP = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDRAIN_G = New System.Windows.Forms.TextBox
        Me.lblDRAIN_T = New System.Windows.Forms.Label
        Me.txtDRAIN_T = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDRAIN_D = New System.Windows.Forms.TextBox
        Me.tp3 = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCONT_P = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCONT_CN = New System.Windows.Forms.TextBox
        Me.tp4 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtVFSCH = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtVFSCON = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtVFSRATIO = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtVFSI = New System.Windows.Forms.TextBox
        Me.tp5 = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSTRIP_P = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtSTRIP_C = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSTRIP_CN = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtSTRIP_N = New System.Windows.Forms.TextBox
        Me.tp6 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtFIRE_CN = New System.Windows.Forms.TextBox
        Me.tp7 = New System.Windows.Forms.TabPage
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtGWATSPCON = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtGWATS = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtGWATD = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtGWATW = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtGWATL = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtGWATN = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtGWATI = New System.Windows.Forms.TextBox
        Me.tp8 = New System.Windows.Forms.TabPage
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtLAIMX_UPD = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtHI_UPD = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtCROPNO_UPD = New System.Windows.Forms.TextBox
        Me.tp9 = New System.Windows.Forms.TabPage
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtSO_RES = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtSO_RES_FLAG = New System.Windows.Forms.TextBox
        Me.tp10 = New System.Windows.Forms.TabPage
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtRO_BMP_SN = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtRO_BMP_PN = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtRO_BMP_SP = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtRO_BMP_PP = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtRO_BMP_SED = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtRO_BMP_FLAG = New System.Windows.Forms.TextBox
        Me.tp11 = New System.Windows.Forms.TabPage
        Me.txtSALT10_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT10_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT10_LATQ = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtSALT10_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT9_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT9_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT9_LATQ = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtSALT9_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT8_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT8_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT8_LATQ = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtSALT8_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT7_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT7_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT7_LATQ = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtSALT7_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT6_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT6_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT6_LATQ = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtSALT6_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT5_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT5_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT5_LATQ = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtSALT5_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT4_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT4_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT4_LATQ = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtSALT4_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT3_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT3_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT3_LATQ = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtSALT3_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT2_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT2_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT2_LATQ = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtSALT2_SURQ = New System.Windows.Forms.TextBox
        Me.txtSALT1_TILEQ = New System.Windows.Forms.TextBox
        Me.txtSALT1_GWQ = New System.Windows.Forms.TextBox
        Me.txtSALT1_LATQ = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtSALT1_SURQ = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtIYEAR = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtMONTH = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtDAY = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdOpOK = New System.Windows.Forms.Button
        Me.cmdOpCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkSelHrus = New System.Windows.Forms.CheckBox
        Me.chkCurrentHru = New System.Windows.Forms.CheckBox
        Me.chkAllHrus = New System.Windows.Forms.CheckBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.grpSelected = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.lstSlope = New System.Windows.Forms.ListBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lstLandUse = New System.Windows.Forms.ListBox
        Me.lstSoils = New System.Windows.Forms.ListBox
        Me.lstSubbasins = New System.Windows.Forms.ListBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.grpOps.SuspendLayout()
        CType(Me.dgOps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbOp.SuspendLayout()
        Me.tp1.SuspendLayout()
        Me.tp2.SuspendLayout()
        Me.tp3.SuspendLayout()
        Me.tp4.SuspendLayout()
        Me.tp5.SuspendLayout()
        Me.tp6.SuspendLayout()
        Me.tp7.SuspendLayout()
        Me.tp8.SuspendLayout()
        Me.tp9.SuspendLayout()
        Me.tp10.SuspendLayout()
        Me.tp11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpSelected.SuspendLayout()
        Me.ContextMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOps
        '
        Me.grpOps.Controls.Add(Me.cmdEditOp)
        Me.grpOps.Controls.Add(Me.dgOps)
        Me.grpOps.Controls.Add(Me.cmdAddOp)
        Me.grpOps.Controls.Add(Me.cmdDelOp)
        Me.grpOps.Location = New System.Drawing.Point(12, 12)
        Me.grpOps.Name = "grpOps"
        Me.grpOps.Size = New System.Drawing.Size(484, 218)
        Me.grpOps.TabIndex = 0
        Me.grpOps.TabStop = False
        Me.grpOps.Text = "Operations"
        '
        'cmdEditOp
        '
        Me.cmdEditOp.Enabled = False
        Me.cmdEditOp.Location = New System.Drawing.Point(6, 178)
        Me.cmdEditOp.Name = "cmdEditOp"
        Me.cmdEditOp.Size = New System.Drawing.Size(101, 23)
        Me.cmdEditOp.TabIndex = 3
        Me.cmdEditOp.Text = "Edit Operartion"
        Me.cmdEditOp.UseVisualStyleBackColor = True
        '
        'dgOps
        '
        Me.dgOps.AllowUserToAddRows = False
        Me.dgOps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgOps.Location = New System.Drawing.Point(113, 19)
        Me.dgOps.MultiSelect = False
        Me.dgOps.Name = "dgOps"
        Me.dgOps.Size = New System.Drawing.Size(364, 182)
        Me.dgOps.TabIndex = 0
        '
        'cmdAddOp
        '
        Me.cmdAddOp.Enabled = False
        Me.cmdAddOp.Location = New System.Drawing.Point(6, 119)
        Me.cmdAddOp.Name = "cmdAddOp"
        Me.cmdAddOp.Size = New System.Drawing.Size(101, 23)
        Me.cmdAddOp.TabIndex = 1
        Me.cmdAddOp.Text = "Add Operation"
        Me.cmdAddOp.UseVisualStyleBackColor = True
        '
        'cmdDelOp
        '
        Me.cmdDelOp.Enabled = False
        Me.cmdDelOp.Location = New System.Drawing.Point(6, 148)
        Me.cmdDelOp.Name = "cmdDelOp"
        Me.cmdDelOp.Size = New System.Drawing.Size(101, 23)
        Me.cmdDelOp.TabIndex = 2
        Me.cmdDelOp.Text = "Delete Operation"
        Me.cmdDelOp.UseVisualStyleBackColor = True
        '
        'tbOp
        '
        Me.tbOp.Controls.Add(Me.tp1)
        Me.tbOp.Controls.Add(Me.tp2)
        Me.tbOp.Controls.Add(Me.tp3)
        Me.tbOp.Controls.Add(Me.tp4)
        Me.tbOp.Controls.Add(Me.tp5)
        Me.tbOp.Controls.Add(Me.tp6)
        Me.tbOp.Controls.Add(Me.tp7)
        Me.tbOp.Controls.Add(Me.tp8)
        Me.tbOp.Controls.Add(Me.tp9)
        Me.tbOp.Controls.Add(Me.tp10)
        Me.tbOp.Controls.Add(Me.tp11)
        Me.tbOp.Location = New System.Drawing.Point(10, 62)
        Me.tbOp.Multiline = True
        Me.tbOp.Name = "tbOp"
        Me.tbOp.SelectedIndex = 0
        Me.tbOp.Size = New System.Drawing.Size(559, 193)
        Me.tbOp.TabIndex = 1
        '
        'tp1
        '
        Me.tp1.Controls.Add(Me.Label3)
        Me.tp1.Controls.Add(Me.txtTERR_SL)
        Me.tp1.Controls.Add(Me.Label2)
        Me.tp1.Controls.Add(Me.txtTERR_CN)
        Me.tp1.Controls.Add(Me.Label1)
        Me.tp1.Controls.Add(Me.txtTERR_P)
        Me.tp1.Location = New System.Drawing.Point(4, 40)
        Me.tp1.Name = "tp1"
        Me.tp1.Padding = New System.Windows.Forms.Padding(3)
        Me.tp1.Size = New System.Drawing.Size(551, 149)
        Me.tp1.TabIndex = 0
        Me.tp1.Text = "Terracing"
        Me.tp1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(236, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "TERR_SL"
        '
        'txtTERR_SL
        '
        Me.txtTERR_SL.Location = New System.Drawing.Point(236, 29)
        Me.txtTERR_SL.Name = "txtTERR_SL"
        Me.txtTERR_SL.ReadOnly = True
        Me.txtTERR_SL.Size = New System.Drawing.Size(100, 20)
        Me.txtTERR_SL.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(121, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "TERR_CN"
        '
        'txtTERR_CN
        '
        Me.txtTERR_CN.Location = New System.Drawing.Point(121, 29)
        Me.txtTERR_CN.Name = "txtTERR_CN"
        Me.txtTERR_CN.ReadOnly = True
        Me.txtTERR_CN.Size = New System.Drawing.Size(100, 20)
        Me.txtTERR_CN.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "TERR_P"
        '
        'txtTERR_P
        '
        Me.txtTERR_P.Location = New System.Drawing.Point(6, 29)
        Me.txtTERR_P.Name = "txtTERR_P"
        Me.txtTERR_P.ReadOnly = True
        Me.txtTERR_P.Size = New System.Drawing.Size(100, 20)
        Me.txtTERR_P.TabIndex = 0
        '
        'tp2
        '
        Me.tp2.Controls.Add(Me.Label7)
        Me.tp2.Controls.Add(Me.txtDRAIN_IDEP)
        Me.tp2.Controls.Add(Me.Label4)
        Me.tp2.Controls.Add(Me.txtDRAIN_G)
        Me.tp2.Controls.Add(Me.lblDRAIN_T)
        Me.tp2.Controls.Add(Me.txtDRAIN_T)
        Me.tp2.Controls.Add(Me.Label6)
        Me.tp2.Controls.Add(Me.txtDRAIN_D)
        Me.tp2.Location = New System.Drawing.Point(4, 22)
        Me.tp2.Name = "tp2"
        Me.tp2.Padding = New System.Windows.Forms.Padding(3)
        Me.tp2.Size = New System.Drawing.Size(551, 167)
        Me.tp2.TabIndex = 1
        Me.tp2.Text = "Tile Drains"
        Me.tp2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(349, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "DRAIN_IDEP"
        '
        'txtDRAIN_IDEP
        '
        Me.txtDRAIN_IDEP.Location = New System.Drawing.Point(349, 30)
        Me.txtDRAIN_IDEP.Name = "txtDRAIN_IDEP"
        Me.txtDRAIN_IDEP.ReadOnly = True
        Me.txtDRAIN_IDEP.Size = New System.Drawing.Size(100, 20)
        Me.txtDRAIN_IDEP.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(236, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "DRAIN_G"
        '
        'txtDRAIN_G
        '
        Me.txtDRAIN_G.Location = New System.Drawing.Point(236, 30)
        Me.txtDRAIN_G.Name = "txtDRAIN_G"
        Me.txtDRAIN_G.ReadOnly = True
        Me.txtDRAIN_G.Size = New System.Drawing.Size(100, 20)
        Me.txtDRAIN_G.TabIndex = 10
        '
        'lblDRAIN_T
        '
        Me.lblDRAIN_T.AutoSize = True
        Me.lblDRAIN_T.Location = New System.Drawing.Point(121, 13)
        Me.lblDRAIN_T.Name = "lblDRAIN_T"
        Me.lblDRAIN_T.Size = New System.Drawing.Size(54, 13)
        Me.lblDRAIN_T.TabIndex = 9
        Me.lblDRAIN_T.Text = "DRAIN_T"
        '
        'txtDRAIN_T
        '
        Me.txtDRAIN_T.Location = New System.Drawing.Point(124, 30)
        Me.txtDRAIN_T.Name = "txtDRAIN_T"
        Me.txtDRAIN_T.ReadOnly = True
        Me.txtDRAIN_T.Size = New System.Drawing.Size(100, 20)
        Me.txtDRAIN_T.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "DRAIN_D"
        '
        'txtDRAIN_D
        '
        Me.txtDRAIN_D.Location = New System.Drawing.Point(6, 30)
        Me.txtDRAIN_D.Name = "txtDRAIN_D"
        Me.txtDRAIN_D.ReadOnly = True
        Me.txtDRAIN_D.Size = New System.Drawing.Size(100, 20)
        Me.txtDRAIN_D.TabIndex = 6
        '
        'tp3
        '
        Me.tp3.Controls.Add(Me.Label9)
        Me.tp3.Controls.Add(Me.txtCONT_P)
        Me.tp3.Controls.Add(Me.Label10)
        Me.tp3.Controls.Add(Me.txtCONT_CN)
        Me.tp3.Location = New System.Drawing.Point(4, 22)
        Me.tp3.Name = "tp3"
        Me.tp3.Size = New System.Drawing.Size(551, 167)
        Me.tp3.TabIndex = 2
        Me.tp3.Text = "Contouring"
        Me.tp3.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(122, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "CONT_P"
        '
        'txtCONT_P
        '
        Me.txtCONT_P.Location = New System.Drawing.Point(122, 28)
        Me.txtCONT_P.Name = "txtCONT_P"
        Me.txtCONT_P.ReadOnly = True
        Me.txtCONT_P.Size = New System.Drawing.Size(100, 20)
        Me.txtCONT_P.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "CONT_CN"
        '
        'txtCONT_CN
        '
        Me.txtCONT_CN.Location = New System.Drawing.Point(7, 28)
        Me.txtCONT_CN.Name = "txtCONT_CN"
        Me.txtCONT_CN.ReadOnly = True
        Me.txtCONT_CN.Size = New System.Drawing.Size(100, 20)
        Me.txtCONT_CN.TabIndex = 14
        '
        'tp4
        '
        Me.tp4.Controls.Add(Me.Label5)
        Me.tp4.Controls.Add(Me.txtVFSCH)
        Me.tp4.Controls.Add(Me.Label8)
        Me.tp4.Controls.Add(Me.txtVFSCON)
        Me.tp4.Controls.Add(Me.Label11)
        Me.tp4.Controls.Add(Me.txtVFSRATIO)
        Me.tp4.Controls.Add(Me.Label12)
        Me.tp4.Controls.Add(Me.txtVFSI)
        Me.tp4.Location = New System.Drawing.Point(4, 22)
        Me.tp4.Name = "tp4"
        Me.tp4.Size = New System.Drawing.Size(551, 167)
        Me.tp4.TabIndex = 3
        Me.tp4.Text = "Filter Strip"
        Me.tp4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(350, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "VFSCH"
        '
        'txtVFSCH
        '
        Me.txtVFSCH.Location = New System.Drawing.Point(350, 29)
        Me.txtVFSCH.Name = "txtVFSCH"
        Me.txtVFSCH.ReadOnly = True
        Me.txtVFSCH.Size = New System.Drawing.Size(100, 20)
        Me.txtVFSCH.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(237, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "VFSCON"
        '
        'txtVFSCON
        '
        Me.txtVFSCON.Location = New System.Drawing.Point(237, 29)
        Me.txtVFSCON.Name = "txtVFSCON"
        Me.txtVFSCON.ReadOnly = True
        Me.txtVFSCON.Size = New System.Drawing.Size(100, 20)
        Me.txtVFSCON.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(122, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "VFSRATIO"
        '
        'txtVFSRATIO
        '
        Me.txtVFSRATIO.Location = New System.Drawing.Point(122, 29)
        Me.txtVFSRATIO.Name = "txtVFSRATIO"
        Me.txtVFSRATIO.ReadOnly = True
        Me.txtVFSRATIO.Size = New System.Drawing.Size(100, 20)
        Me.txtVFSRATIO.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "VFSI"
        '
        'txtVFSI
        '
        Me.txtVFSI.Location = New System.Drawing.Point(7, 29)
        Me.txtVFSI.Name = "txtVFSI"
        Me.txtVFSI.ReadOnly = True
        Me.txtVFSI.Size = New System.Drawing.Size(100, 20)
        Me.txtVFSI.TabIndex = 14
        '
        'tp5
        '
        Me.tp5.Controls.Add(Me.Label13)
        Me.tp5.Controls.Add(Me.txtSTRIP_P)
        Me.tp5.Controls.Add(Me.Label14)
        Me.tp5.Controls.Add(Me.txtSTRIP_C)
        Me.tp5.Controls.Add(Me.Label15)
        Me.tp5.Controls.Add(Me.txtSTRIP_CN)
        Me.tp5.Controls.Add(Me.Label16)
        Me.tp5.Controls.Add(Me.txtSTRIP_N)
        Me.tp5.Location = New System.Drawing.Point(4, 22)
        Me.tp5.Name = "tp5"
        Me.tp5.Size = New System.Drawing.Size(551, 167)
        Me.tp5.TabIndex = 4
        Me.tp5.Text = "Strip Crop"
        Me.tp5.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(350, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "STRIP_P"
        '
        'txtSTRIP_P
        '
        Me.txtSTRIP_P.Location = New System.Drawing.Point(350, 28)
        Me.txtSTRIP_P.Name = "txtSTRIP_P"
        Me.txtSTRIP_P.ReadOnly = True
        Me.txtSTRIP_P.Size = New System.Drawing.Size(100, 20)
        Me.txtSTRIP_P.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(237, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "STRIP_C"
        '
        'txtSTRIP_C
        '
        Me.txtSTRIP_C.Location = New System.Drawing.Point(237, 28)
        Me.txtSTRIP_C.Name = "txtSTRIP_C"
        Me.txtSTRIP_C.ReadOnly = True
        Me.txtSTRIP_C.Size = New System.Drawing.Size(100, 20)
        Me.txtSTRIP_C.TabIndex = 26
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(122, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "STRIP_CN"
        '
        'txtSTRIP_CN
        '
        Me.txtSTRIP_CN.Location = New System.Drawing.Point(122, 28)
        Me.txtSTRIP_CN.Name = "txtSTRIP_CN"
        Me.txtSTRIP_CN.ReadOnly = True
        Me.txtSTRIP_CN.Size = New System.Drawing.Size(100, 20)
        Me.txtSTRIP_CN.TabIndex = 24
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "STRIP_N"
        '
        'txtSTRIP_N
        '
        Me.txtSTRIP_N.Location = New System.Drawing.Point(7, 28)
        Me.txtSTRIP_N.Name = "txtSTRIP_N"
        Me.txtSTRIP_N.ReadOnly = True
        Me.txtSTRIP_N.Size = New System.Drawing.Size(100, 20)
        Me.txtSTRIP_N.TabIndex = 22
        '
        'tp6
        '
        Me.tp6.Controls.Add(Me.Label17)
        Me.tp6.Controls.Add(Me.txtFIRE_CN)
        Me.tp6.Location = New System.Drawing.Point(4, 22)
        Me.tp6.Name = "tp6"
        Me.tp6.Size = New System.Drawing.Size(551, 167)
        Me.tp6.TabIndex = 5
        Me.tp6.Text = "Fire"
        Me.tp6.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "FIRE_CN"
        '
        'txtFIRE_CN
        '
        Me.txtFIRE_CN.Location = New System.Drawing.Point(7, 27)
        Me.txtFIRE_CN.Name = "txtFIRE_CN"
        Me.txtFIRE_CN.ReadOnly = True
        Me.txtFIRE_CN.Size = New System.Drawing.Size(100, 20)
        Me.txtFIRE_CN.TabIndex = 24
        '
        'tp7
        '
        Me.tp7.Controls.Add(Me.Label22)
        Me.tp7.Controls.Add(Me.txtGWATSPCON)
        Me.tp7.Controls.Add(Me.Label23)
        Me.tp7.Controls.Add(Me.txtGWATS)
        Me.tp7.Controls.Add(Me.Label24)
        Me.tp7.Controls.Add(Me.txtGWATD)
        Me.tp7.Controls.Add(Me.Label18)
        Me.tp7.Controls.Add(Me.txtGWATW)
        Me.tp7.Controls.Add(Me.Label19)
        Me.tp7.Controls.Add(Me.txtGWATL)
        Me.tp7.Controls.Add(Me.Label20)
        Me.tp7.Controls.Add(Me.txtGWATN)
        Me.tp7.Controls.Add(Me.Label21)
        Me.tp7.Controls.Add(Me.txtGWATI)
        Me.tp7.Location = New System.Drawing.Point(4, 22)
        Me.tp7.Name = "tp7"
        Me.tp7.Size = New System.Drawing.Size(551, 167)
        Me.tp7.TabIndex = 6
        Me.tp7.Text = "Waterway"
        Me.tp7.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(239, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 13)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "GWATSPCON"
        '
        'txtGWATSPCON
        '
        Me.txtGWATSPCON.Location = New System.Drawing.Point(239, 69)
        Me.txtGWATSPCON.Name = "txtGWATSPCON"
        Me.txtGWATSPCON.ReadOnly = True
        Me.txtGWATSPCON.Size = New System.Drawing.Size(100, 20)
        Me.txtGWATSPCON.TabIndex = 42
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(124, 52)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 13)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "GWATS"
        '
        'txtGWATS
        '
        Me.txtGWATS.Location = New System.Drawing.Point(124, 69)
        Me.txtGWATS.Name = "txtGWATS"
        Me.txtGWATS.ReadOnly = True
        Me.txtGWATS.Size = New System.Drawing.Size(100, 20)
        Me.txtGWATS.TabIndex = 40
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 52)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "GWATD"
        '
        'txtGWATD
        '
        Me.txtGWATD.Location = New System.Drawing.Point(9, 69)
        Me.txtGWATD.Name = "txtGWATD"
        Me.txtGWATD.ReadOnly = True
        Me.txtGWATD.Size = New System.Drawing.Size(100, 20)
        Me.txtGWATD.TabIndex = 38
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(351, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "GWATW"
        '
        'txtGWATW
        '
        Me.txtGWATW.Location = New System.Drawing.Point(351, 25)
        Me.txtGWATW.Name = "txtGWATW"
        Me.txtGWATW.ReadOnly = True
        Me.txtGWATW.Size = New System.Drawing.Size(100, 20)
        Me.txtGWATW.TabIndex = 36
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(238, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "GWATL"
        '
        'txtGWATL
        '
        Me.txtGWATL.Location = New System.Drawing.Point(238, 25)
        Me.txtGWATL.Name = "txtGWATL"
        Me.txtGWATL.ReadOnly = True
        Me.txtGWATL.Size = New System.Drawing.Size(100, 20)
        Me.txtGWATL.TabIndex = 34
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(123, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "GWATN"
        '
        'txtGWATN
        '
        Me.txtGWATN.Location = New System.Drawing.Point(123, 25)
        Me.txtGWATN.Name = "txtGWATN"
        Me.txtGWATN.ReadOnly = True
        Me.txtGWATN.Size = New System.Drawing.Size(100, 20)
        Me.txtGWATN.TabIndex = 32
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "GWATI"
        '
        'txtGWATI
        '
        Me.txtGWATI.Location = New System.Drawing.Point(8, 25)
        Me.txtGWATI.Name = "txtGWATI"
        Me.txtGWATI.ReadOnly = True
        Me.txtGWATI.Size = New System.Drawing.Size(100, 20)
        Me.txtGWATI.TabIndex = 30
        '
        'tp8
        '
        Me.tp8.Controls.Add(Me.Label26)
        Me.tp8.Controls.Add(Me.txtLAIMX_UPD)
        Me.tp8.Controls.Add(Me.Label27)
        Me.tp8.Controls.Add(Me.txtHI_UPD)
        Me.tp8.Controls.Add(Me.Label28)
        Me.tp8.Controls.Add(Me.txtCROPNO_UPD)
        Me.tp8.Location = New System.Drawing.Point(4, 22)
        Me.tp8.Name = "tp8"
        Me.tp8.Size = New System.Drawing.Size(551, 167)
        Me.tp8.TabIndex = 7
        Me.tp8.Text = "Plant Param"
        Me.tp8.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(237, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(68, 13)
        Me.Label26.TabIndex = 35
        Me.Label26.Text = "LAIMX_UPD"
        '
        'txtLAIMX_UPD
        '
        Me.txtLAIMX_UPD.Location = New System.Drawing.Point(237, 27)
        Me.txtLAIMX_UPD.Name = "txtLAIMX_UPD"
        Me.txtLAIMX_UPD.ReadOnly = True
        Me.txtLAIMX_UPD.Size = New System.Drawing.Size(100, 20)
        Me.txtLAIMX_UPD.TabIndex = 34
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(122, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(47, 13)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "HI_UPD"
        '
        'txtHI_UPD
        '
        Me.txtHI_UPD.Location = New System.Drawing.Point(122, 27)
        Me.txtHI_UPD.Name = "txtHI_UPD"
        Me.txtHI_UPD.ReadOnly = True
        Me.txtHI_UPD.Size = New System.Drawing.Size(100, 20)
        Me.txtHI_UPD.TabIndex = 32
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(82, 13)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "CROPNO_UPD"
        '
        'txtCROPNO_UPD
        '
        Me.txtCROPNO_UPD.Location = New System.Drawing.Point(7, 27)
        Me.txtCROPNO_UPD.Name = "txtCROPNO_UPD"
        Me.txtCROPNO_UPD.ReadOnly = True
        Me.txtCROPNO_UPD.Size = New System.Drawing.Size(100, 20)
        Me.txtCROPNO_UPD.TabIndex = 30
        '
        'tp9
        '
        Me.tp9.Controls.Add(Me.Label35)
        Me.tp9.Controls.Add(Me.txtSO_RES)
        Me.tp9.Controls.Add(Me.Label36)
        Me.tp9.Controls.Add(Me.txtSO_RES_FLAG)
        Me.tp9.Location = New System.Drawing.Point(4, 40)
        Me.tp9.Name = "tp9"
        Me.tp9.Size = New System.Drawing.Size(551, 149)
        Me.tp9.TabIndex = 8
        Me.tp9.Text = "Residue Management"
        Me.tp9.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(126, 9)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(50, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "SO_RES"
        '
        'txtSO_RES
        '
        Me.txtSO_RES.Location = New System.Drawing.Point(126, 26)
        Me.txtSO_RES.Name = "txtSO_RES"
        Me.txtSO_RES.ReadOnly = True
        Me.txtSO_RES.Size = New System.Drawing.Size(100, 20)
        Me.txtSO_RES.TabIndex = 28
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(11, 9)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(83, 13)
        Me.Label36.TabIndex = 27
        Me.Label36.Text = "SO_RES_FLAG"
        '
        'txtSO_RES_FLAG
        '
        Me.txtSO_RES_FLAG.Location = New System.Drawing.Point(11, 26)
        Me.txtSO_RES_FLAG.Name = "txtSO_RES_FLAG"
        Me.txtSO_RES_FLAG.ReadOnly = True
        Me.txtSO_RES_FLAG.Size = New System.Drawing.Size(100, 20)
        Me.txtSO_RES_FLAG.TabIndex = 26
        '
        'tp10
        '
        Me.tp10.Controls.Add(Me.Label37)
        Me.tp10.Controls.Add(Me.txtRO_BMP_SN)
        Me.tp10.Controls.Add(Me.Label38)
        Me.tp10.Controls.Add(Me.txtRO_BMP_PN)
        Me.tp10.Controls.Add(Me.Label39)
        Me.tp10.Controls.Add(Me.txtRO_BMP_SP)
        Me.tp10.Controls.Add(Me.Label40)
        Me.tp10.Controls.Add(Me.txtRO_BMP_PP)
        Me.tp10.Controls.Add(Me.Label41)
        Me.tp10.Controls.Add(Me.txtRO_BMP_SED)
        Me.tp10.Controls.Add(Me.Label42)
        Me.tp10.Controls.Add(Me.txtRO_BMP_FLAG)
        Me.tp10.Location = New System.Drawing.Point(4, 40)
        Me.tp10.Name = "tp10"
        Me.tp10.Size = New System.Drawing.Size(551, 149)
        Me.tp10.TabIndex = 9
        Me.tp10.Text = "Generic Conservation Practice"
        Me.tp10.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(128, 55)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(73, 13)
        Me.Label37.TabIndex = 53
        Me.Label37.Text = "RO_BMP_SN"
        '
        'txtRO_BMP_SN
        '
        Me.txtRO_BMP_SN.Location = New System.Drawing.Point(128, 72)
        Me.txtRO_BMP_SN.Name = "txtRO_BMP_SN"
        Me.txtRO_BMP_SN.ReadOnly = True
        Me.txtRO_BMP_SN.Size = New System.Drawing.Size(100, 20)
        Me.txtRO_BMP_SN.TabIndex = 52
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(13, 55)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(73, 13)
        Me.Label38.TabIndex = 51
        Me.Label38.Text = "RO_BMP_PN"
        '
        'txtRO_BMP_PN
        '
        Me.txtRO_BMP_PN.Location = New System.Drawing.Point(13, 72)
        Me.txtRO_BMP_PN.Name = "txtRO_BMP_PN"
        Me.txtRO_BMP_PN.ReadOnly = True
        Me.txtRO_BMP_PN.Size = New System.Drawing.Size(100, 20)
        Me.txtRO_BMP_PN.TabIndex = 50
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(355, 11)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(72, 13)
        Me.Label39.TabIndex = 49
        Me.Label39.Text = "RO_BMP_SP"
        '
        'txtRO_BMP_SP
        '
        Me.txtRO_BMP_SP.Location = New System.Drawing.Point(355, 28)
        Me.txtRO_BMP_SP.Name = "txtRO_BMP_SP"
        Me.txtRO_BMP_SP.ReadOnly = True
        Me.txtRO_BMP_SP.Size = New System.Drawing.Size(100, 20)
        Me.txtRO_BMP_SP.TabIndex = 48
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(242, 11)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(72, 13)
        Me.Label40.TabIndex = 47
        Me.Label40.Text = "RO_BMP_PP"
        '
        'txtRO_BMP_PP
        '
        Me.txtRO_BMP_PP.Location = New System.Drawing.Point(242, 28)
        Me.txtRO_BMP_PP.Name = "txtRO_BMP_PP"
        Me.txtRO_BMP_PP.ReadOnly = True
        Me.txtRO_BMP_PP.Size = New System.Drawing.Size(100, 20)
        Me.txtRO_BMP_PP.TabIndex = 46
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(127, 11)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 13)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "RO_BMP_SED"
        '
        'txtRO_BMP_SED
        '
        Me.txtRO_BMP_SED.Location = New System.Drawing.Point(127, 28)
        Me.txtRO_BMP_SED.Name = "txtRO_BMP_SED"
        Me.txtRO_BMP_SED.ReadOnly = True
        Me.txtRO_BMP_SED.Size = New System.Drawing.Size(100, 20)
        Me.txtRO_BMP_SED.TabIndex = 44
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(12, 11)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(85, 13)
        Me.Label42.TabIndex = 43
        Me.Label42.Text = "RO_BMP_FLAG"
        '
        'txtRO_BMP_FLAG
        '
        Me.txtRO_BMP_FLAG.Location = New System.Drawing.Point(12, 28)
        Me.txtRO_BMP_FLAG.Name = "txtRO_BMP_FLAG"
        Me.txtRO_BMP_FLAG.ReadOnly = True
        Me.txtRO_BMP_FLAG.Size = New System.Drawing.Size(100, 20)
        Me.txtRO_BMP_FLAG.TabIndex = 42
        '
        'tp11
        '
        Me.tp11.Controls.Add(Me.txtSALT10_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT10_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT10_LATQ)
        Me.tp11.Controls.Add(Me.Label56)
        Me.tp11.Controls.Add(Me.txtSALT10_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT9_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT9_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT9_LATQ)
        Me.tp11.Controls.Add(Me.Label55)
        Me.tp11.Controls.Add(Me.txtSALT9_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT8_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT8_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT8_LATQ)
        Me.tp11.Controls.Add(Me.Label54)
        Me.tp11.Controls.Add(Me.txtSALT8_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT7_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT7_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT7_LATQ)
        Me.tp11.Controls.Add(Me.Label53)
        Me.tp11.Controls.Add(Me.txtSALT7_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT6_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT6_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT6_LATQ)
        Me.tp11.Controls.Add(Me.Label52)
        Me.tp11.Controls.Add(Me.txtSALT6_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT5_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT5_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT5_LATQ)
        Me.tp11.Controls.Add(Me.Label51)
        Me.tp11.Controls.Add(Me.txtSALT5_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT4_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT4_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT4_LATQ)
        Me.tp11.Controls.Add(Me.Label50)
        Me.tp11.Controls.Add(Me.txtSALT4_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT3_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT3_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT3_LATQ)
        Me.tp11.Controls.Add(Me.Label49)
        Me.tp11.Controls.Add(Me.txtSALT3_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT2_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT2_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT2_LATQ)
        Me.tp11.Controls.Add(Me.Label48)
        Me.tp11.Controls.Add(Me.txtSALT2_SURQ)
        Me.tp11.Controls.Add(Me.txtSALT1_TILEQ)
        Me.tp11.Controls.Add(Me.txtSALT1_GWQ)
        Me.tp11.Controls.Add(Me.txtSALT1_LATQ)
        Me.tp11.Controls.Add(Me.Label47)
        Me.tp11.Controls.Add(Me.txtSALT1_SURQ)
        Me.tp11.Controls.Add(Me.Label43)
        Me.tp11.Controls.Add(Me.Label44)
        Me.tp11.Controls.Add(Me.Label45)
        Me.tp11.Controls.Add(Me.Label46)
        Me.tp11.Location = New System.Drawing.Point(4, 40)
        Me.tp11.Name = "tp11"
        Me.tp11.Size = New System.Drawing.Size(551, 149)
        Me.tp11.TabIndex = 10
        Me.tp11.Text = "Salt (inactive)"
        Me.tp11.UseVisualStyleBackColor = True
        '
        'txtSALT10_TILEQ
        '
        Me.txtSALT10_TILEQ.Location = New System.Drawing.Point(476, 119)
        Me.txtSALT10_TILEQ.Name = "txtSALT10_TILEQ"
        Me.txtSALT10_TILEQ.ReadOnly = True
        Me.txtSALT10_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT10_TILEQ.TabIndex = 111
        '
        'txtSALT10_GWQ
        '
        Me.txtSALT10_GWQ.Location = New System.Drawing.Point(476, 88)
        Me.txtSALT10_GWQ.Name = "txtSALT10_GWQ"
        Me.txtSALT10_GWQ.ReadOnly = True
        Me.txtSALT10_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT10_GWQ.TabIndex = 110
        '
        'txtSALT10_LATQ
        '
        Me.txtSALT10_LATQ.Location = New System.Drawing.Point(476, 57)
        Me.txtSALT10_LATQ.Name = "txtSALT10_LATQ"
        Me.txtSALT10_LATQ.ReadOnly = True
        Me.txtSALT10_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT10_LATQ.TabIndex = 109
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(473, 10)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(46, 13)
        Me.Label56.TabIndex = 108
        Me.Label56.Text = "SALT10"
        '
        'txtSALT10_SURQ
        '
        Me.txtSALT10_SURQ.Location = New System.Drawing.Point(476, 26)
        Me.txtSALT10_SURQ.Name = "txtSALT10_SURQ"
        Me.txtSALT10_SURQ.ReadOnly = True
        Me.txtSALT10_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT10_SURQ.TabIndex = 107
        '
        'txtSALT9_TILEQ
        '
        Me.txtSALT9_TILEQ.Location = New System.Drawing.Point(433, 119)
        Me.txtSALT9_TILEQ.Name = "txtSALT9_TILEQ"
        Me.txtSALT9_TILEQ.ReadOnly = True
        Me.txtSALT9_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT9_TILEQ.TabIndex = 106
        '
        'txtSALT9_GWQ
        '
        Me.txtSALT9_GWQ.Location = New System.Drawing.Point(433, 88)
        Me.txtSALT9_GWQ.Name = "txtSALT9_GWQ"
        Me.txtSALT9_GWQ.ReadOnly = True
        Me.txtSALT9_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT9_GWQ.TabIndex = 105
        '
        'txtSALT9_LATQ
        '
        Me.txtSALT9_LATQ.Location = New System.Drawing.Point(433, 57)
        Me.txtSALT9_LATQ.Name = "txtSALT9_LATQ"
        Me.txtSALT9_LATQ.ReadOnly = True
        Me.txtSALT9_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT9_LATQ.TabIndex = 104
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(430, 10)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(40, 13)
        Me.Label55.TabIndex = 103
        Me.Label55.Text = "SALT9"
        '
        'txtSALT9_SURQ
        '
        Me.txtSALT9_SURQ.Location = New System.Drawing.Point(433, 26)
        Me.txtSALT9_SURQ.Name = "txtSALT9_SURQ"
        Me.txtSALT9_SURQ.ReadOnly = True
        Me.txtSALT9_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT9_SURQ.TabIndex = 102
        '
        'txtSALT8_TILEQ
        '
        Me.txtSALT8_TILEQ.Location = New System.Drawing.Point(389, 119)
        Me.txtSALT8_TILEQ.Name = "txtSALT8_TILEQ"
        Me.txtSALT8_TILEQ.ReadOnly = True
        Me.txtSALT8_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT8_TILEQ.TabIndex = 101
        '
        'txtSALT8_GWQ
        '
        Me.txtSALT8_GWQ.Location = New System.Drawing.Point(389, 88)
        Me.txtSALT8_GWQ.Name = "txtSALT8_GWQ"
        Me.txtSALT8_GWQ.ReadOnly = True
        Me.txtSALT8_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT8_GWQ.TabIndex = 100
        '
        'txtSALT8_LATQ
        '
        Me.txtSALT8_LATQ.Location = New System.Drawing.Point(389, 57)
        Me.txtSALT8_LATQ.Name = "txtSALT8_LATQ"
        Me.txtSALT8_LATQ.ReadOnly = True
        Me.txtSALT8_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT8_LATQ.TabIndex = 99
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(386, 10)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(40, 13)
        Me.Label54.TabIndex = 98
        Me.Label54.Text = "SALT8"
        '
        'txtSALT8_SURQ
        '
        Me.txtSALT8_SURQ.Location = New System.Drawing.Point(389, 26)
        Me.txtSALT8_SURQ.Name = "txtSALT8_SURQ"
        Me.txtSALT8_SURQ.ReadOnly = True
        Me.txtSALT8_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT8_SURQ.TabIndex = 97
        '
        'txtSALT7_TILEQ
        '
        Me.txtSALT7_TILEQ.Location = New System.Drawing.Point(346, 119)
        Me.txtSALT7_TILEQ.Name = "txtSALT7_TILEQ"
        Me.txtSALT7_TILEQ.ReadOnly = True
        Me.txtSALT7_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT7_TILEQ.TabIndex = 96
        '
        'txtSALT7_GWQ
        '
        Me.txtSALT7_GWQ.Location = New System.Drawing.Point(346, 88)
        Me.txtSALT7_GWQ.Name = "txtSALT7_GWQ"
        Me.txtSALT7_GWQ.ReadOnly = True
        Me.txtSALT7_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT7_GWQ.TabIndex = 95
        '
        'txtSALT7_LATQ
        '
        Me.txtSALT7_LATQ.Location = New System.Drawing.Point(346, 57)
        Me.txtSALT7_LATQ.Name = "txtSALT7_LATQ"
        Me.txtSALT7_LATQ.ReadOnly = True
        Me.txtSALT7_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT7_LATQ.TabIndex = 94
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(343, 10)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(40, 13)
        Me.Label53.TabIndex = 93
        Me.Label53.Text = "SALT7"
        '
        'txtSALT7_SURQ
        '
        Me.txtSALT7_SURQ.Location = New System.Drawing.Point(346, 26)
        Me.txtSALT7_SURQ.Name = "txtSALT7_SURQ"
        Me.txtSALT7_SURQ.ReadOnly = True
        Me.txtSALT7_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT7_SURQ.TabIndex = 92
        '
        'txtSALT6_TILEQ
        '
        Me.txtSALT6_TILEQ.Location = New System.Drawing.Point(303, 119)
        Me.txtSALT6_TILEQ.Name = "txtSALT6_TILEQ"
        Me.txtSALT6_TILEQ.ReadOnly = True
        Me.txtSALT6_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT6_TILEQ.TabIndex = 91
        '
        'txtSALT6_GWQ
        '
        Me.txtSALT6_GWQ.Location = New System.Drawing.Point(303, 88)
        Me.txtSALT6_GWQ.Name = "txtSALT6_GWQ"
        Me.txtSALT6_GWQ.ReadOnly = True
        Me.txtSALT6_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT6_GWQ.TabIndex = 90
        '
        'txtSALT6_LATQ
        '
        Me.txtSALT6_LATQ.Location = New System.Drawing.Point(303, 57)
        Me.txtSALT6_LATQ.Name = "txtSALT6_LATQ"
        Me.txtSALT6_LATQ.ReadOnly = True
        Me.txtSALT6_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT6_LATQ.TabIndex = 89
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(300, 10)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(40, 13)
        Me.Label52.TabIndex = 88
        Me.Label52.Text = "SALT6"
        '
        'txtSALT6_SURQ
        '
        Me.txtSALT6_SURQ.Location = New System.Drawing.Point(303, 26)
        Me.txtSALT6_SURQ.Name = "txtSALT6_SURQ"
        Me.txtSALT6_SURQ.ReadOnly = True
        Me.txtSALT6_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT6_SURQ.TabIndex = 87
        '
        'txtSALT5_TILEQ
        '
        Me.txtSALT5_TILEQ.Location = New System.Drawing.Point(260, 119)
        Me.txtSALT5_TILEQ.Name = "txtSALT5_TILEQ"
        Me.txtSALT5_TILEQ.ReadOnly = True
        Me.txtSALT5_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT5_TILEQ.TabIndex = 86
        '
        'txtSALT5_GWQ
        '
        Me.txtSALT5_GWQ.Location = New System.Drawing.Point(260, 88)
        Me.txtSALT5_GWQ.Name = "txtSALT5_GWQ"
        Me.txtSALT5_GWQ.ReadOnly = True
        Me.txtSALT5_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT5_GWQ.TabIndex = 85
        '
        'txtSALT5_LATQ
        '
        Me.txtSALT5_LATQ.Location = New System.Drawing.Point(260, 57)
        Me.txtSALT5_LATQ.Name = "txtSALT5_LATQ"
        Me.txtSALT5_LATQ.ReadOnly = True
        Me.txtSALT5_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT5_LATQ.TabIndex = 84
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(257, 10)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 13)
        Me.Label51.TabIndex = 83
        Me.Label51.Text = "SALT5"
        '
        'txtSALT5_SURQ
        '
        Me.txtSALT5_SURQ.Location = New System.Drawing.Point(260, 26)
        Me.txtSALT5_SURQ.Name = "txtSALT5_SURQ"
        Me.txtSALT5_SURQ.ReadOnly = True
        Me.txtSALT5_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT5_SURQ.TabIndex = 82
        '
        'txtSALT4_TILEQ
        '
        Me.txtSALT4_TILEQ.Location = New System.Drawing.Point(217, 119)
        Me.txtSALT4_TILEQ.Name = "txtSALT4_TILEQ"
        Me.txtSALT4_TILEQ.ReadOnly = True
        Me.txtSALT4_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT4_TILEQ.TabIndex = 81
        '
        'txtSALT4_GWQ
        '
        Me.txtSALT4_GWQ.Location = New System.Drawing.Point(217, 88)
        Me.txtSALT4_GWQ.Name = "txtSALT4_GWQ"
        Me.txtSALT4_GWQ.ReadOnly = True
        Me.txtSALT4_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT4_GWQ.TabIndex = 80
        '
        'txtSALT4_LATQ
        '
        Me.txtSALT4_LATQ.Location = New System.Drawing.Point(217, 57)
        Me.txtSALT4_LATQ.Name = "txtSALT4_LATQ"
        Me.txtSALT4_LATQ.ReadOnly = True
        Me.txtSALT4_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT4_LATQ.TabIndex = 79
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(214, 10)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 13)
        Me.Label50.TabIndex = 78
        Me.Label50.Text = "SALT4"
        '
        'txtSALT4_SURQ
        '
        Me.txtSALT4_SURQ.Location = New System.Drawing.Point(217, 26)
        Me.txtSALT4_SURQ.Name = "txtSALT4_SURQ"
        Me.txtSALT4_SURQ.ReadOnly = True
        Me.txtSALT4_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT4_SURQ.TabIndex = 77
        '
        'txtSALT3_TILEQ
        '
        Me.txtSALT3_TILEQ.Location = New System.Drawing.Point(174, 119)
        Me.txtSALT3_TILEQ.Name = "txtSALT3_TILEQ"
        Me.txtSALT3_TILEQ.ReadOnly = True
        Me.txtSALT3_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT3_TILEQ.TabIndex = 76
        '
        'txtSALT3_GWQ
        '
        Me.txtSALT3_GWQ.Location = New System.Drawing.Point(174, 88)
        Me.txtSALT3_GWQ.Name = "txtSALT3_GWQ"
        Me.txtSALT3_GWQ.ReadOnly = True
        Me.txtSALT3_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT3_GWQ.TabIndex = 75
        '
        'txtSALT3_LATQ
        '
        Me.txtSALT3_LATQ.Location = New System.Drawing.Point(174, 57)
        Me.txtSALT3_LATQ.Name = "txtSALT3_LATQ"
        Me.txtSALT3_LATQ.ReadOnly = True
        Me.txtSALT3_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT3_LATQ.TabIndex = 74
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(171, 10)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(40, 13)
        Me.Label49.TabIndex = 73
        Me.Label49.Text = "SALT3"
        '
        'txtSALT3_SURQ
        '
        Me.txtSALT3_SURQ.Location = New System.Drawing.Point(174, 26)
        Me.txtSALT3_SURQ.Name = "txtSALT3_SURQ"
        Me.txtSALT3_SURQ.ReadOnly = True
        Me.txtSALT3_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT3_SURQ.TabIndex = 72
        '
        'txtSALT2_TILEQ
        '
        Me.txtSALT2_TILEQ.Location = New System.Drawing.Point(130, 119)
        Me.txtSALT2_TILEQ.Name = "txtSALT2_TILEQ"
        Me.txtSALT2_TILEQ.ReadOnly = True
        Me.txtSALT2_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT2_TILEQ.TabIndex = 71
        '
        'txtSALT2_GWQ
        '
        Me.txtSALT2_GWQ.Location = New System.Drawing.Point(130, 88)
        Me.txtSALT2_GWQ.Name = "txtSALT2_GWQ"
        Me.txtSALT2_GWQ.ReadOnly = True
        Me.txtSALT2_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT2_GWQ.TabIndex = 70
        '
        'txtSALT2_LATQ
        '
        Me.txtSALT2_LATQ.Location = New System.Drawing.Point(130, 57)
        Me.txtSALT2_LATQ.Name = "txtSALT2_LATQ"
        Me.txtSALT2_LATQ.ReadOnly = True
        Me.txtSALT2_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT2_LATQ.TabIndex = 69
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(127, 10)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 13)
        Me.Label48.TabIndex = 68
        Me.Label48.Text = "SALT2"
        '
        'txtSALT2_SURQ
        '
        Me.txtSALT2_SURQ.Location = New System.Drawing.Point(130, 26)
        Me.txtSALT2_SURQ.Name = "txtSALT2_SURQ"
        Me.txtSALT2_SURQ.ReadOnly = True
        Me.txtSALT2_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT2_SURQ.TabIndex = 67
        '
        'txtSALT1_TILEQ
        '
        Me.txtSALT1_TILEQ.Location = New System.Drawing.Point(84, 119)
        Me.txtSALT1_TILEQ.Name = "txtSALT1_TILEQ"
        Me.txtSALT1_TILEQ.ReadOnly = True
        Me.txtSALT1_TILEQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT1_TILEQ.TabIndex = 66
        '
        'txtSALT1_GWQ
        '
        Me.txtSALT1_GWQ.Location = New System.Drawing.Point(84, 88)
        Me.txtSALT1_GWQ.Name = "txtSALT1_GWQ"
        Me.txtSALT1_GWQ.ReadOnly = True
        Me.txtSALT1_GWQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT1_GWQ.TabIndex = 65
        '
        'txtSALT1_LATQ
        '
        Me.txtSALT1_LATQ.Location = New System.Drawing.Point(84, 57)
        Me.txtSALT1_LATQ.Name = "txtSALT1_LATQ"
        Me.txtSALT1_LATQ.ReadOnly = True
        Me.txtSALT1_LATQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT1_LATQ.TabIndex = 64
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(81, 10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 13)
        Me.Label47.TabIndex = 63
        Me.Label47.Text = "SALT1"
        '
        'txtSALT1_SURQ
        '
        Me.txtSALT1_SURQ.Location = New System.Drawing.Point(84, 26)
        Me.txtSALT1_SURQ.Name = "txtSALT1_SURQ"
        Me.txtSALT1_SURQ.ReadOnly = True
        Me.txtSALT1_SURQ.Size = New System.Drawing.Size(37, 20)
        Me.txtSALT1_SURQ.TabIndex = 62
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(7, 123)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(71, 13)
        Me.Label43.TabIndex = 61
        Me.Label43.Text = "SALT_TILEQ"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(11, 91)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(67, 13)
        Me.Label44.TabIndex = 59
        Me.Label44.Text = "SALT_GWQ"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(10, 60)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(68, 13)
        Me.Label45.TabIndex = 57
        Me.Label45.Text = "SALT_LATQ"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(7, 29)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(71, 13)
        Me.Label46.TabIndex = 55
        Me.Label46.Text = "SALT_SURQ"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 19)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "IYEAR"
        '
        'txtIYEAR
        '
        Me.txtIYEAR.Location = New System.Drawing.Point(10, 36)
        Me.txtIYEAR.Name = "txtIYEAR"
        Me.txtIYEAR.ReadOnly = True
        Me.txtIYEAR.Size = New System.Drawing.Size(65, 20)
        Me.txtIYEAR.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(81, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 13)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "MONTH"
        '
        'txtMONTH
        '
        Me.txtMONTH.Location = New System.Drawing.Point(81, 36)
        Me.txtMONTH.Name = "txtMONTH"
        Me.txtMONTH.ReadOnly = True
        Me.txtMONTH.Size = New System.Drawing.Size(65, 20)
        Me.txtMONTH.TabIndex = 4
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(152, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "DAY"
        '
        'txtDAY
        '
        Me.txtDAY.Location = New System.Drawing.Point(152, 36)
        Me.txtDAY.Name = "txtDAY"
        Me.txtDAY.ReadOnly = True
        Me.txtDAY.Size = New System.Drawing.Size(65, 20)
        Me.txtDAY.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdOpOK)
        Me.GroupBox1.Controls.Add(Me.cmdOpCancel)
        Me.GroupBox1.Controls.Add(Me.tbOp)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtIYEAR)
        Me.GroupBox1.Controls.Add(Me.txtDAY)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtMONTH)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(579, 261)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Operation Details"
        '
        'cmdOpOK
        '
        Me.cmdOpOK.Enabled = False
        Me.cmdOpOK.Location = New System.Drawing.Point(402, 20)
        Me.cmdOpOK.Name = "cmdOpOK"
        Me.cmdOpOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpOK.TabIndex = 9
        Me.cmdOpOK.Text = "OK"
        Me.cmdOpOK.UseVisualStyleBackColor = True
        '
        'cmdOpCancel
        '
        Me.cmdOpCancel.Enabled = False
        Me.cmdOpCancel.Location = New System.Drawing.Point(321, 20)
        Me.cmdOpCancel.Name = "cmdOpCancel"
        Me.cmdOpCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpCancel.TabIndex = 8
        Me.cmdOpCancel.Text = "Cancel"
        Me.cmdOpCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkSelHrus)
        Me.GroupBox2.Controls.Add(Me.chkCurrentHru)
        Me.GroupBox2.Controls.Add(Me.chkAllHrus)
        Me.GroupBox2.Location = New System.Drawing.Point(108, 503)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(220, 160)
        Me.GroupBox2.TabIndex = 61
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Extend Parameter Edits"
        '
        'chkSelHrus
        '
        Me.chkSelHrus.Location = New System.Drawing.Point(8, 75)
        Me.chkSelHrus.Name = "chkSelHrus"
        Me.chkSelHrus.Size = New System.Drawing.Size(192, 24)
        Me.chkSelHrus.TabIndex = 14
        Me.chkSelHrus.Text = "Extend Edits to Selected HRUS"
        '
        'chkCurrentHru
        '
        Me.chkCurrentHru.Checked = True
        Me.chkCurrentHru.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCurrentHru.Location = New System.Drawing.Point(8, 27)
        Me.chkCurrentHru.Name = "chkCurrentHru"
        Me.chkCurrentHru.Size = New System.Drawing.Size(176, 24)
        Me.chkCurrentHru.TabIndex = 13
        Me.chkCurrentHru.Text = "Extend Edits to Current HRU"
        '
        'chkAllHrus
        '
        Me.chkAllHrus.Location = New System.Drawing.Point(8, 51)
        Me.chkAllHrus.Name = "chkAllHrus"
        Me.chkAllHrus.Size = New System.Drawing.Size(176, 24)
        Me.chkAllHrus.TabIndex = 21
        Me.chkAllHrus.Text = "Extend Edits to All HRUS"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(12, 623)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(88, 32)
        Me.cmdExit.TabIndex = 60
        Me.cmdExit.Text = "Exit"
        '
        'grpSelected
        '
        Me.grpSelected.Controls.Add(Me.Label31)
        Me.grpSelected.Controls.Add(Me.lstSlope)
        Me.grpSelected.Controls.Add(Me.Label32)
        Me.grpSelected.Controls.Add(Me.Label33)
        Me.grpSelected.Controls.Add(Me.Label34)
        Me.grpSelected.Controls.Add(Me.lstLandUse)
        Me.grpSelected.Controls.Add(Me.lstSoils)
        Me.grpSelected.Controls.Add(Me.lstSubbasins)
        Me.grpSelected.Enabled = False
        Me.grpSelected.Location = New System.Drawing.Point(334, 503)
        Me.grpSelected.Name = "grpSelected"
        Me.grpSelected.Size = New System.Drawing.Size(257, 160)
        Me.grpSelected.TabIndex = 59
        Me.grpSelected.TabStop = False
        Me.grpSelected.Text = "Selected HRUs"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(161, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 16)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Slope"
        '
        'lstSlope
        '
        Me.lstSlope.Location = New System.Drawing.Point(161, 104)
        Me.lstSlope.Name = "lstSlope"
        Me.lstSlope.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSlope.Size = New System.Drawing.Size(86, 43)
        Me.lstSlope.TabIndex = 24
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(161, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 16)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "Soils"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(75, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 16)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "Land Use"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(10, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(72, 16)
        Me.Label34.TabIndex = 19
        Me.Label34.Text = "Subbasins"
        '
        'lstLandUse
        '
        Me.lstLandUse.Location = New System.Drawing.Point(74, 40)
        Me.lstLandUse.Name = "lstLandUse"
        Me.lstLandUse.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstLandUse.Size = New System.Drawing.Size(82, 108)
        Me.lstLandUse.TabIndex = 17
        '
        'lstSoils
        '
        Me.lstSoils.Location = New System.Drawing.Point(161, 40)
        Me.lstSoils.Name = "lstSoils"
        Me.lstSoils.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSoils.Size = New System.Drawing.Size(86, 43)
        Me.lstSoils.TabIndex = 18
        '
        'lstSubbasins
        '
        Me.lstSubbasins.Location = New System.Drawing.Point(10, 40)
        Me.lstSubbasins.Name = "lstSubbasins"
        Me.lstSubbasins.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSubbasins.Size = New System.Drawing.Size(58, 108)
        Me.lstSubbasins.TabIndex = 16
        '
        'cmdCancel
        '
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.Location = New System.Drawing.Point(12, 543)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 32)
        Me.cmdCancel.TabIndex = 58
        Me.cmdCancel.Text = "Cancel Edits"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(12, 583)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 32)
        Me.cmdSave.TabIndex = 57
        Me.cmdSave.Text = "Save Edits"
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(12, 503)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(88, 32)
        Me.cmdEdit.TabIndex = 56
        Me.cmdEdit.Text = "Edit Values"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem})
        Me.ContextMenu1.Name = "ContextMenu1"
        Me.ContextMenu1.Size = New System.Drawing.Size(247, 26)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.HelpToolStripMenuItem.Text = "Get Help: Operations Parameters"
        '
        'frmOpsEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 672)
        Me.ContextMenuStrip = Me.ContextMenu1
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.grpSelected)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpOps)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOpsEdit"
        Me.Text = "Edit Operations Parameters"
        Me.grpOps.ResumeLayout(False)
        CType(Me.dgOps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbOp.ResumeLayout(False)
        Me.tp1.ResumeLayout(False)
        Me.tp1.PerformLayout()
        Me.tp2.ResumeLayout(False)
        Me.tp2.PerformLayout()
        Me.tp3.ResumeLayout(False)
        Me.tp3.PerformLayout()
        Me.tp4.ResumeLayout(False)
        Me.tp4.PerformLayout()
        Me.tp5.ResumeLayout(False)
        Me.tp5.PerformLayout()
        Me.tp6.ResumeLayout(False)
        Me.tp6.PerformLayout()
        Me.tp7.ResumeLayout(False)
        Me.tp7.PerformLayout()
        Me.tp8.ResumeLayout(False)
        Me.tp8.PerformLayout()
        Me.tp9.ResumeLayout(False)
        Me.tp9.PerformLayout()
        Me.tp10.ResumeLayout(False)
        Me.tp10.PerformLayout()
        Me.tp11.ResumeLayout(False)
        Me.tp11.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.grpSelected.ResumeLayout(False)
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
