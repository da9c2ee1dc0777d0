Option Strict Off
Option Explicit On 


Imports scripting
Partial Public Class frmCropEdit
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds the crop database editing window: a crop list on the left, a crop-parameter group, a
    ''' hydrological-parameter group below it, and a column of action buttons on the right. The
    ''' constructor calls InitializeComponent, which creates every control, sets its position, size
    ''' and tab order, and adds it to its group or to the form. The crop group starts disabled, and
    ''' Save, Cancel Edits, Delete and Default start disabled, so the window opens read-only until
    ''' other code enables them. The IDC drop-down accepts only its seven fixed plant categories,
    ''' and CPNM is limited to four characters.
    ''' </summary>
    Public Sub New()
        ' The base Form must be constructed before InitializeComponent adds controls to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Holds the ToolTip created with this container in InitializeComponent, so disposing the
    ''' container also disposes the ToolTip.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Labels only show captions; most sit directly above the text box they name.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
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
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' The import button starts both disabled and hidden, so users cannot reach it until Enabled
    ''' and Visible are both set to True.
    ''' </summary>
    Friend WithEvents cmdImportCrop As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCropEdit))
        Me.grpHydro = New System.Windows.Forms.GroupBox
        Me.cmdLookUpSCS = New System.Windows.Forms.Button
        Me.cmdLookUpOVN = New System.Windows.Forms.Button
        Me.txtCN2C = New System.Windows.Forms.TextBox
        Me.txtCN2D = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtOV_N = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtCN2A = New System.Windows.Forms.TextBox
        Me.txtCN2B = New System.Windows.Forms.TextBox
        Me.cmdAddNew = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancelEdits = New System.Windows.Forms.Button
        Me.grpCrop = New System.Windows.Forms.GroupBox
        Me.txtOpSchedule = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtBM_DIEOFF = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtEXT_COEF = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtBMX_TREES = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtMAT_YRS = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtBIO_LEAF = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtALAI_MIN = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.chkFert = New System.Windows.Forms.CheckBox
        Me.txtRSDCO_PL = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtBIOEHI = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtCO2HI = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtWAVP = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtFRGMAX = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtVPDFR = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtGSI = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtUSLE_C = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtWSYF = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtBP3 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtBP2 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtBP1 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtBN3 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtBN2 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtBN1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtCPYLD = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtCNYLD = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtT_BASE = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtT_OPT = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtLAIMX2 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboIDC = New System.Windows.Forms.ComboBox
        Me.txtRDMX = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCHTMX = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtDLAI = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtFRGRW1 = New System.Windows.Forms.TextBox
        Me.txtBLAI = New System.Windows.Forms.TextBox
        Me.txtHVSTI = New System.Windows.Forms.TextBox
        Me.txtBIO_E = New System.Windows.Forms.TextBox
        Me.txtCPNM = New System.Windows.Forms.TextBox
        Me.txtCROPNAME = New System.Windows.Forms.TextBox
        Me.txtLAIMX1 = New System.Windows.Forms.TextBox
        Me.txtFRGRW2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstCrop = New System.Windows.Forms.ListBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdDefault = New System.Windows.Forms.Button
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.cmdImportCrop = New System.Windows.Forms.Button
        Me.grpHydro.SuspendLayout()
        Me.grpCrop.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpHydro
        '
        Me.grpHydro.Controls.Add(Me.cmdLookUpSCS)
        Me.grpHydro.Controls.Add(Me.cmdLookUpOVN)
        Me.grpHydro.Controls.Add(Me.txtCN2C)
        Me.grpHydro.Controls.Add(Me.txtCN2D)
        Me.grpHydro.Controls.Add(Me.Label19)
        Me.grpHydro.Controls.Add(Me.Label11)
        Me.grpHydro.Controls.Add(Me.txtOV_N)
        Me.grpHydro.Controls.Add(Me.Label12)
        Me.grpHydro.Controls.Add(Me.Label13)
        Me.grpHydro.Controls.Add(Me.Label14)
        Me.grpHydro.Controls.Add(Me.Label15)
        Me.grpHydro.Controls.Add(Me.Label16)
        Me.grpHydro.Controls.Add(Me.Label17)
        Me.grpHydro.Controls.Add(Me.txtCN2A)
        Me.grpHydro.Controls.Add(Me.txtCN2B)
        Me.grpHydro.Location = New System.Drawing.Point(200, 536)
        Me.grpHydro.Name = "grpHydro"
        Me.grpHydro.Size = New System.Drawing.Size(560, 104)
        Me.grpHydro.TabIndex = 72
        Me.grpHydro.TabStop = False
        Me.grpHydro.Text = "Hydrological Parameters"
        '
        'cmdLookUpSCS
        '
        Me.cmdLookUpSCS.Location = New System.Drawing.Point(488, 64)
        Me.cmdLookUpSCS.Name = "cmdLookUpSCS"
        Me.cmdLookUpSCS.Size = New System.Drawing.Size(32, 24)
        Me.cmdLookUpSCS.TabIndex = 46
        Me.cmdLookUpSCS.Text = "LU"
        '
        'cmdLookUpOVN
        '
        Me.cmdLookUpOVN.Location = New System.Drawing.Point(144, 64)
        Me.cmdLookUpOVN.Name = "cmdLookUpOVN"
        Me.cmdLookUpOVN.Size = New System.Drawing.Size(32, 24)
        Me.cmdLookUpOVN.TabIndex = 45
        Me.cmdLookUpOVN.Text = "LU"
        '
        'txtCN2C
        '
        Me.txtCN2C.Location = New System.Drawing.Point(376, 64)
        Me.txtCN2C.MaxLength = 20
        Me.txtCN2C.Name = "txtCN2C"
        Me.txtCN2C.Size = New System.Drawing.Size(40, 20)
        Me.txtCN2C.TabIndex = 43
        '
        'txtCN2D
        '
        Me.txtCN2D.Location = New System.Drawing.Point(432, 64)
        Me.txtCN2D.MaxLength = 20
        Me.txtCN2D.Name = "txtCN2D"
        Me.txtCN2D.Size = New System.Drawing.Size(40, 20)
        Me.txtCN2D.TabIndex = 44
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(40, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(155, 16)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "Manning's N (roughness)"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(40, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 15)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "OV_N"
        '
        'txtOV_N
        '
        Me.txtOV_N.Location = New System.Drawing.Point(40, 64)
        Me.txtOV_N.MaxLength = 20
        Me.txtOV_N.Name = "txtOV_N"
        Me.txtOV_N.Size = New System.Drawing.Size(88, 20)
        Me.txtOV_N.TabIndex = 40
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(264, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(264, 16)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "SCS Runoff Curve Numbers"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(408, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 16)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "/ Hydrologic Group"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(272, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 16)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "A"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(328, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 16)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "B"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(384, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 16)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "C"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(440, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "D"
        '
        'txtCN2A
        '
        Me.txtCN2A.Location = New System.Drawing.Point(264, 64)
        Me.txtCN2A.MaxLength = 20
        Me.txtCN2A.Name = "txtCN2A"
        Me.txtCN2A.Size = New System.Drawing.Size(40, 20)
        Me.txtCN2A.TabIndex = 41
        '
        'txtCN2B
        '
        Me.txtCN2B.Location = New System.Drawing.Point(320, 64)
        Me.txtCN2B.MaxLength = 20
        Me.txtCN2B.Name = "txtCN2B"
        Me.txtCN2B.Size = New System.Drawing.Size(40, 20)
        Me.txtCN2B.TabIndex = 42
        '
        'cmdAddNew
        '
        Me.cmdAddNew.Location = New System.Drawing.Point(784, 408)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.Size = New System.Drawing.Size(80, 32)
        Me.cmdAddNew.TabIndex = 71
        Me.cmdAddNew.Text = "Add New"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(784, 608)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 32)
        Me.cmdExit.TabIndex = 70
        Me.cmdExit.Text = "Exit"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(784, 448)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 32)
        Me.cmdSave.TabIndex = 69
        Me.cmdSave.Text = "Save Edits"
        '
        'cmdCancelEdits
        '
        Me.cmdCancelEdits.Enabled = False
        Me.cmdCancelEdits.Location = New System.Drawing.Point(784, 488)
        Me.cmdCancelEdits.Name = "cmdCancelEdits"
        Me.cmdCancelEdits.Size = New System.Drawing.Size(80, 32)
        Me.cmdCancelEdits.TabIndex = 68
        Me.cmdCancelEdits.Text = "Cancel Edits"
        '
        'grpCrop
        '
        Me.grpCrop.Controls.Add(Me.txtOpSchedule)
        Me.grpCrop.Controls.Add(Me.Label48)
        Me.grpCrop.Controls.Add(Me.txtBM_DIEOFF)
        Me.grpCrop.Controls.Add(Me.Label47)
        Me.grpCrop.Controls.Add(Me.txtEXT_COEF)
        Me.grpCrop.Controls.Add(Me.Label44)
        Me.grpCrop.Controls.Add(Me.txtBMX_TREES)
        Me.grpCrop.Controls.Add(Me.Label45)
        Me.grpCrop.Controls.Add(Me.txtMAT_YRS)
        Me.grpCrop.Controls.Add(Me.Label46)
        Me.grpCrop.Controls.Add(Me.txtBIO_LEAF)
        Me.grpCrop.Controls.Add(Me.Label42)
        Me.grpCrop.Controls.Add(Me.txtALAI_MIN)
        Me.grpCrop.Controls.Add(Me.Label43)
        Me.grpCrop.Controls.Add(Me.chkFert)
        Me.grpCrop.Controls.Add(Me.txtRSDCO_PL)
        Me.grpCrop.Controls.Add(Me.Label39)
        Me.grpCrop.Controls.Add(Me.txtBIOEHI)
        Me.grpCrop.Controls.Add(Me.Label40)
        Me.grpCrop.Controls.Add(Me.txtCO2HI)
        Me.grpCrop.Controls.Add(Me.Label41)
        Me.grpCrop.Controls.Add(Me.txtWAVP)
        Me.grpCrop.Controls.Add(Me.Label36)
        Me.grpCrop.Controls.Add(Me.txtFRGMAX)
        Me.grpCrop.Controls.Add(Me.Label37)
        Me.grpCrop.Controls.Add(Me.txtVPDFR)
        Me.grpCrop.Controls.Add(Me.Label38)
        Me.grpCrop.Controls.Add(Me.txtGSI)
        Me.grpCrop.Controls.Add(Me.Label33)
        Me.grpCrop.Controls.Add(Me.txtUSLE_C)
        Me.grpCrop.Controls.Add(Me.Label34)
        Me.grpCrop.Controls.Add(Me.txtWSYF)
        Me.grpCrop.Controls.Add(Me.Label35)
        Me.grpCrop.Controls.Add(Me.txtBP3)
        Me.grpCrop.Controls.Add(Me.Label30)
        Me.grpCrop.Controls.Add(Me.txtBP2)
        Me.grpCrop.Controls.Add(Me.Label31)
        Me.grpCrop.Controls.Add(Me.txtBP1)
        Me.grpCrop.Controls.Add(Me.Label32)
        Me.grpCrop.Controls.Add(Me.txtBN3)
        Me.grpCrop.Controls.Add(Me.Label27)
        Me.grpCrop.Controls.Add(Me.txtBN2)
        Me.grpCrop.Controls.Add(Me.Label28)
        Me.grpCrop.Controls.Add(Me.txtBN1)
        Me.grpCrop.Controls.Add(Me.Label29)
        Me.grpCrop.Controls.Add(Me.txtCPYLD)
        Me.grpCrop.Controls.Add(Me.Label26)
        Me.grpCrop.Controls.Add(Me.txtCNYLD)
        Me.grpCrop.Controls.Add(Me.Label25)
        Me.grpCrop.Controls.Add(Me.txtT_BASE)
        Me.grpCrop.Controls.Add(Me.Label24)
        Me.grpCrop.Controls.Add(Me.txtT_OPT)
        Me.grpCrop.Controls.Add(Me.Label23)
        Me.grpCrop.Controls.Add(Me.txtLAIMX2)
        Me.grpCrop.Controls.Add(Me.Label22)
        Me.grpCrop.Controls.Add(Me.Label21)
        Me.grpCrop.Controls.Add(Me.cboIDC)
        Me.grpCrop.Controls.Add(Me.txtRDMX)
        Me.grpCrop.Controls.Add(Me.Label10)
        Me.grpCrop.Controls.Add(Me.txtCHTMX)
        Me.grpCrop.Controls.Add(Me.Label20)
        Me.grpCrop.Controls.Add(Me.txtDLAI)
        Me.grpCrop.Controls.Add(Me.Label18)
        Me.grpCrop.Controls.Add(Me.txtFRGRW1)
        Me.grpCrop.Controls.Add(Me.txtBLAI)
        Me.grpCrop.Controls.Add(Me.txtHVSTI)
        Me.grpCrop.Controls.Add(Me.txtBIO_E)
        Me.grpCrop.Controls.Add(Me.txtCPNM)
        Me.grpCrop.Controls.Add(Me.txtCROPNAME)
        Me.grpCrop.Controls.Add(Me.txtLAIMX1)
        Me.grpCrop.Controls.Add(Me.txtFRGRW2)
        Me.grpCrop.Controls.Add(Me.Label2)
        Me.grpCrop.Controls.Add(Me.Label3)
        Me.grpCrop.Controls.Add(Me.Label4)
        Me.grpCrop.Controls.Add(Me.Label5)
        Me.grpCrop.Controls.Add(Me.Label6)
        Me.grpCrop.Controls.Add(Me.Label7)
        Me.grpCrop.Controls.Add(Me.Label8)
        Me.grpCrop.Controls.Add(Me.Label9)
        Me.grpCrop.Enabled = False
        Me.grpCrop.Location = New System.Drawing.Point(200, 8)
        Me.grpCrop.Name = "grpCrop"
        Me.grpCrop.Size = New System.Drawing.Size(560, 520)
        Me.grpCrop.TabIndex = 67
        Me.grpCrop.TabStop = False
        Me.grpCrop.Text = "Crop type Parameters"
        '
        'txtOpSchedule
        '
        Me.txtOpSchedule.Location = New System.Drawing.Point(448, 80)
        Me.txtOpSchedule.MaxLength = 20
        Me.txtOpSchedule.Name = "txtOpSchedule"
        Me.txtOpSchedule.Size = New System.Drawing.Size(64, 20)
        Me.txtOpSchedule.TabIndex = 87
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(448, 64)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(104, 16)
        Me.Label48.TabIndex = 88
        Me.Label48.Text = "Op Schedule"
        '
        'txtBM_DIEOFF
        '
        Me.txtBM_DIEOFF.Location = New System.Drawing.Point(440, 488)
        Me.txtBM_DIEOFF.MaxLength = 20
        Me.txtBM_DIEOFF.Name = "txtBM_DIEOFF"
        Me.txtBM_DIEOFF.Size = New System.Drawing.Size(72, 20)
        Me.txtBM_DIEOFF.TabIndex = 85
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(440, 472)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(72, 13)
        Me.Label47.TabIndex = 86
        Me.Label47.Text = "BM_DIEOFF"
        '
        'txtEXT_COEF
        '
        Me.txtEXT_COEF.Location = New System.Drawing.Point(296, 488)
        Me.txtEXT_COEF.MaxLength = 20
        Me.txtEXT_COEF.Name = "txtEXT_COEF"
        Me.txtEXT_COEF.Size = New System.Drawing.Size(72, 20)
        Me.txtEXT_COEF.TabIndex = 39
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(296, 472)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(72, 13)
        Me.Label44.TabIndex = 84
        Me.Label44.Text = "EXT_COEF"
        '
        'txtBMX_TREES
        '
        Me.txtBMX_TREES.Location = New System.Drawing.Point(152, 488)
        Me.txtBMX_TREES.MaxLength = 20
        Me.txtBMX_TREES.Name = "txtBMX_TREES"
        Me.txtBMX_TREES.Size = New System.Drawing.Size(72, 20)
        Me.txtBMX_TREES.TabIndex = 38
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(152, 472)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120, 16)
        Me.Label45.TabIndex = 82
        Me.Label45.Text = "BMX_TREES (tons/ha)"
        '
        'txtMAT_YRS
        '
        Me.txtMAT_YRS.Location = New System.Drawing.Point(8, 488)
        Me.txtMAT_YRS.MaxLength = 20
        Me.txtMAT_YRS.Name = "txtMAT_YRS"
        Me.txtMAT_YRS.Size = New System.Drawing.Size(72, 20)
        Me.txtMAT_YRS.TabIndex = 37
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(8, 472)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(128, 16)
        Me.Label46.TabIndex = 80
        Me.Label46.Text = "MAT_YRS (years)"
        '
        'txtBIO_LEAF
        '
        Me.txtBIO_LEAF.Location = New System.Drawing.Point(296, 448)
        Me.txtBIO_LEAF.MaxLength = 20
        Me.txtBIO_LEAF.Name = "txtBIO_LEAF"
        Me.txtBIO_LEAF.Size = New System.Drawing.Size(72, 20)
        Me.txtBIO_LEAF.TabIndex = 36
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(296, 432)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(128, 16)
        Me.Label42.TabIndex = 78
        Me.Label42.Text = "BIO_LEAF (fraction)"
        '
        'txtALAI_MIN
        '
        Me.txtALAI_MIN.Location = New System.Drawing.Point(152, 448)
        Me.txtALAI_MIN.MaxLength = 20
        Me.txtALAI_MIN.Name = "txtALAI_MIN"
        Me.txtALAI_MIN.Size = New System.Drawing.Size(72, 20)
        Me.txtALAI_MIN.TabIndex = 35
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(152, 432)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120, 16)
        Me.Label43.TabIndex = 76
        Me.Label43.Text = "ALAI_MIN (m2/m2)"
        '
        'chkFert
        '
        Me.chkFert.Location = New System.Drawing.Point(312, 80)
        Me.chkFert.Name = "chkFert"
        Me.chkFert.Size = New System.Drawing.Size(104, 24)
        Me.chkFert.TabIndex = 5
        Me.chkFert.Text = "Crop is fertilized"
        '
        'txtRSDCO_PL
        '
        Me.txtRSDCO_PL.Location = New System.Drawing.Point(8, 448)
        Me.txtRSDCO_PL.MaxLength = 20
        Me.txtRSDCO_PL.Name = "txtRSDCO_PL"
        Me.txtRSDCO_PL.Size = New System.Drawing.Size(72, 20)
        Me.txtRSDCO_PL.TabIndex = 34
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 432)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(128, 16)
        Me.Label39.TabIndex = 73
        Me.Label39.Text = "RSDCO_PL (fraction)"
        '
        'txtBIOEHI
        '
        Me.txtBIOEHI.Location = New System.Drawing.Point(440, 408)
        Me.txtBIOEHI.MaxLength = 20
        Me.txtBIOEHI.Name = "txtBIOEHI"
        Me.txtBIOEHI.Size = New System.Drawing.Size(72, 20)
        Me.txtBIOEHI.TabIndex = 33
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(440, 392)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(96, 16)
        Me.Label40.TabIndex = 71
        Me.Label40.Text = "BIOEHI (ratio)"
        '
        'txtCO2HI
        '
        Me.txtCO2HI.Location = New System.Drawing.Point(296, 408)
        Me.txtCO2HI.MaxLength = 20
        Me.txtCO2HI.Name = "txtCO2HI"
        Me.txtCO2HI.Size = New System.Drawing.Size(72, 20)
        Me.txtCO2HI.TabIndex = 32
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(296, 392)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120, 16)
        Me.Label41.TabIndex = 69
        Me.Label41.Text = "CO2HI (uL/L)"
        '
        'txtWAVP
        '
        Me.txtWAVP.Location = New System.Drawing.Point(152, 408)
        Me.txtWAVP.MaxLength = 20
        Me.txtWAVP.Name = "txtWAVP"
        Me.txtWAVP.Size = New System.Drawing.Size(72, 20)
        Me.txtWAVP.TabIndex = 31
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(152, 392)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(128, 16)
        Me.Label36.TabIndex = 67
        Me.Label36.Text = "WAVP (rate)"
        '
        'txtFRGMAX
        '
        Me.txtFRGMAX.Location = New System.Drawing.Point(8, 408)
        Me.txtFRGMAX.MaxLength = 20
        Me.txtFRGMAX.Name = "txtFRGMAX"
        Me.txtFRGMAX.Size = New System.Drawing.Size(72, 20)
        Me.txtFRGMAX.TabIndex = 30
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 392)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(128, 16)
        Me.Label37.TabIndex = 65
        Me.Label37.Text = "FRGMAX (fraction)"
        '
        'txtVPDFR
        '
        Me.txtVPDFR.Location = New System.Drawing.Point(440, 368)
        Me.txtVPDFR.MaxLength = 20
        Me.txtVPDFR.Name = "txtVPDFR"
        Me.txtVPDFR.Size = New System.Drawing.Size(72, 20)
        Me.txtVPDFR.TabIndex = 29
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(440, 352)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(80, 16)
        Me.Label38.TabIndex = 63
        Me.Label38.Text = "VPDFR (kPa)"
        '
        'txtGSI
        '
        Me.txtGSI.Location = New System.Drawing.Point(296, 368)
        Me.txtGSI.MaxLength = 20
        Me.txtGSI.Name = "txtGSI"
        Me.txtGSI.Size = New System.Drawing.Size(72, 20)
        Me.txtGSI.TabIndex = 28
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(296, 352)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(128, 16)
        Me.Label33.TabIndex = 61
        Me.Label33.Text = "GSI (m/s)"
        '
        'txtUSLE_C
        '
        Me.txtUSLE_C.Location = New System.Drawing.Point(152, 368)
        Me.txtUSLE_C.MaxLength = 20
        Me.txtUSLE_C.Name = "txtUSLE_C"
        Me.txtUSLE_C.Size = New System.Drawing.Size(72, 20)
        Me.txtUSLE_C.TabIndex = 27
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(152, 352)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(128, 16)
        Me.Label34.TabIndex = 59
        Me.Label34.Text = "USLE_C"
        '
        'txtWSYF
        '
        Me.txtWSYF.Location = New System.Drawing.Point(8, 368)
        Me.txtWSYF.MaxLength = 20
        Me.txtWSYF.Name = "txtWSYF"
        Me.txtWSYF.Size = New System.Drawing.Size(72, 20)
        Me.txtWSYF.TabIndex = 26
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 352)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120, 16)
        Me.Label35.TabIndex = 57
        Me.Label35.Text = "WSYF [(kg/ha)/(kg/ha)]"
        '
        'txtBP3
        '
        Me.txtBP3.Location = New System.Drawing.Point(296, 328)
        Me.txtBP3.MaxLength = 20
        Me.txtBP3.Name = "txtBP3"
        Me.txtBP3.Size = New System.Drawing.Size(72, 20)
        Me.txtBP3.TabIndex = 25
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(296, 312)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(128, 16)
        Me.Label30.TabIndex = 55
        Me.Label30.Text = "BP3 (kg P/kg biomass)"
        '
        'txtBP2
        '
        Me.txtBP2.Location = New System.Drawing.Point(152, 328)
        Me.txtBP2.MaxLength = 20
        Me.txtBP2.Name = "txtBP2"
        Me.txtBP2.Size = New System.Drawing.Size(72, 20)
        Me.txtBP2.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(152, 312)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(128, 16)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "BP2 (kg P/kg biomass)"
        '
        'txtBP1
        '
        Me.txtBP1.Location = New System.Drawing.Point(8, 328)
        Me.txtBP1.MaxLength = 20
        Me.txtBP1.Name = "txtBP1"
        Me.txtBP1.Size = New System.Drawing.Size(72, 20)
        Me.txtBP1.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 312)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 16)
        Me.Label32.TabIndex = 51
        Me.Label32.Text = "BP1 (kg P/kg biomass)"
        '
        'txtBN3
        '
        Me.txtBN3.Location = New System.Drawing.Point(296, 288)
        Me.txtBN3.MaxLength = 20
        Me.txtBN3.Name = "txtBN3"
        Me.txtBN3.Size = New System.Drawing.Size(72, 20)
        Me.txtBN3.TabIndex = 22
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(296, 272)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(128, 16)
        Me.Label27.TabIndex = 49
        Me.Label27.Text = "BN3 (kg N/kg biomass)"
        '
        'txtBN2
        '
        Me.txtBN2.Location = New System.Drawing.Point(152, 288)
        Me.txtBN2.MaxLength = 20
        Me.txtBN2.Name = "txtBN2"
        Me.txtBN2.Size = New System.Drawing.Size(72, 20)
        Me.txtBN2.TabIndex = 21
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(152, 272)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(128, 16)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "BN2 (kg N/kg biomass)"
        '
        'txtBN1
        '
        Me.txtBN1.Location = New System.Drawing.Point(8, 288)
        Me.txtBN1.MaxLength = 20
        Me.txtBN1.Name = "txtBN1"
        Me.txtBN1.Size = New System.Drawing.Size(72, 20)
        Me.txtBN1.TabIndex = 20
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 272)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 16)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "BN1 (kg N/kg biomass)"
        '
        'txtCPYLD
        '
        Me.txtCPYLD.Location = New System.Drawing.Point(440, 248)
        Me.txtCPYLD.MaxLength = 20
        Me.txtCPYLD.Name = "txtCPYLD"
        Me.txtCPYLD.Size = New System.Drawing.Size(72, 20)
        Me.txtCPYLD.TabIndex = 19
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(440, 232)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(114, 16)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "CPYLD(kg P/kg seed)"
        '
        'txtCNYLD
        '
        Me.txtCNYLD.Location = New System.Drawing.Point(296, 248)
        Me.txtCNYLD.MaxLength = 20
        Me.txtCNYLD.Name = "txtCNYLD"
        Me.txtCNYLD.Size = New System.Drawing.Size(72, 20)
        Me.txtCNYLD.TabIndex = 18
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(296, 232)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(128, 16)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "CNYLD(kg N/kg seed)"
        '
        'txtT_BASE
        '
        Me.txtT_BASE.Location = New System.Drawing.Point(152, 248)
        Me.txtT_BASE.MaxLength = 20
        Me.txtT_BASE.Name = "txtT_BASE"
        Me.txtT_BASE.Size = New System.Drawing.Size(72, 20)
        Me.txtT_BASE.TabIndex = 17
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(152, 232)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(112, 16)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "T_BASE (C)"
        '
        'txtT_OPT
        '
        Me.txtT_OPT.Location = New System.Drawing.Point(8, 248)
        Me.txtT_OPT.MaxLength = 20
        Me.txtT_OPT.Name = "txtT_OPT"
        Me.txtT_OPT.Size = New System.Drawing.Size(72, 20)
        Me.txtT_OPT.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 232)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 16)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "T_OPT (C)"
        '
        'txtLAIMX2
        '
        Me.txtLAIMX2.Location = New System.Drawing.Point(152, 208)
        Me.txtLAIMX2.MaxLength = 20
        Me.txtLAIMX2.Name = "txtLAIMX2"
        Me.txtLAIMX2.Size = New System.Drawing.Size(72, 20)
        Me.txtLAIMX2.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(152, 192)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 16)
        Me.Label22.TabIndex = 35
        Me.Label22.Text = "LAIMX2 (fraction)"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 16)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "IDC"
        '
        'cboIDC
        '
        Me.cboIDC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIDC.Items.AddRange(New Object() {"Cold season annual", "Warm season annual legume", "Cold season annual legume", "Perennial legume", "Warm season annual", "Perennial", "Trees"})
        Me.cboIDC.Location = New System.Drawing.Point(8, 80)
        Me.cboIDC.Name = "cboIDC"
        Me.cboIDC.Size = New System.Drawing.Size(280, 21)
        Me.cboIDC.TabIndex = 4
        '
        'txtRDMX
        '
        Me.txtRDMX.Location = New System.Drawing.Point(440, 168)
        Me.txtRDMX.MaxLength = 20
        Me.txtRDMX.Name = "txtRDMX"
        Me.txtRDMX.Size = New System.Drawing.Size(72, 20)
        Me.txtRDMX.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(440, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "RDMX (m)"
        '
        'txtCHTMX
        '
        Me.txtCHTMX.Location = New System.Drawing.Point(296, 168)
        Me.txtCHTMX.MaxLength = 20
        Me.txtCHTMX.Name = "txtCHTMX"
        Me.txtCHTMX.Size = New System.Drawing.Size(72, 20)
        Me.txtCHTMX.TabIndex = 11
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(296, 152)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(128, 16)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "CHTMX (m)"
        '
        'txtDLAI
        '
        Me.txtDLAI.Location = New System.Drawing.Point(296, 208)
        Me.txtDLAI.MaxLength = 20
        Me.txtDLAI.Name = "txtDLAI"
        Me.txtDLAI.Size = New System.Drawing.Size(72, 20)
        Me.txtDLAI.TabIndex = 15
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(296, 192)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(144, 16)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "DLAI (heat units/heat units)"
        '
        'txtFRGRW1
        '
        Me.txtFRGRW1.Location = New System.Drawing.Point(8, 168)
        Me.txtFRGRW1.MaxLength = 20
        Me.txtFRGRW1.Name = "txtFRGRW1"
        Me.txtFRGRW1.Size = New System.Drawing.Size(72, 20)
        Me.txtFRGRW1.TabIndex = 9
        '
        'txtBLAI
        '
        Me.txtBLAI.Location = New System.Drawing.Point(296, 128)
        Me.txtBLAI.MaxLength = 20
        Me.txtBLAI.Name = "txtBLAI"
        Me.txtBLAI.Size = New System.Drawing.Size(72, 20)
        Me.txtBLAI.TabIndex = 8
        '
        'txtHVSTI
        '
        Me.txtHVSTI.Location = New System.Drawing.Point(152, 128)
        Me.txtHVSTI.MaxLength = 20
        Me.txtHVSTI.Name = "txtHVSTI"
        Me.txtHVSTI.Size = New System.Drawing.Size(72, 20)
        Me.txtHVSTI.TabIndex = 7
        '
        'txtBIO_E
        '
        Me.txtBIO_E.Location = New System.Drawing.Point(8, 128)
        Me.txtBIO_E.MaxLength = 20
        Me.txtBIO_E.Name = "txtBIO_E"
        Me.txtBIO_E.Size = New System.Drawing.Size(72, 20)
        Me.txtBIO_E.TabIndex = 6
        '
        'txtCPNM
        '
        Me.txtCPNM.Location = New System.Drawing.Point(312, 40)
        Me.txtCPNM.MaxLength = 4
        Me.txtCPNM.Name = "txtCPNM"
        Me.txtCPNM.Size = New System.Drawing.Size(128, 20)
        Me.txtCPNM.TabIndex = 3
        '
        'txtCROPNAME
        '
        Me.txtCROPNAME.Location = New System.Drawing.Point(8, 40)
        Me.txtCROPNAME.Name = "txtCROPNAME"
        Me.txtCROPNAME.Size = New System.Drawing.Size(280, 20)
        Me.txtCROPNAME.TabIndex = 2
        '
        'txtLAIMX1
        '
        Me.txtLAIMX1.Location = New System.Drawing.Point(152, 168)
        Me.txtLAIMX1.MaxLength = 20
        Me.txtLAIMX1.Name = "txtLAIMX1"
        Me.txtLAIMX1.Size = New System.Drawing.Size(72, 20)
        Me.txtLAIMX1.TabIndex = 10
        '
        'txtFRGRW2
        '
        Me.txtFRGRW2.Location = New System.Drawing.Point(8, 208)
        Me.txtFRGRW2.MaxLength = 20
        Me.txtFRGRW2.Name = "txtFRGRW2"
        Me.txtFRGRW2.Size = New System.Drawing.Size(72, 20)
        Me.txtFRGRW2.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Crop Name"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(312, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 23)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "CPNM (4 character)"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "BIO_E [(kg/ha)/(MJ/m2)]"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(152, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 23)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "HVSTI [(kg/ha)/(kg/ha)]"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(296, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "BLAI (m2/m2)"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "FRGRW1 (fraction)"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(152, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "LAIMX1 (fraction)"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "FRGRW2 (fraction)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Crop types"
        '
        'lstCrop
        '
        Me.lstCrop.Location = New System.Drawing.Point(8, 24)
        Me.lstCrop.Name = "lstCrop"
        Me.lstCrop.Size = New System.Drawing.Size(176, 615)
        Me.lstCrop.TabIndex = 65
        '
        'cmdDelete
        '
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Location = New System.Drawing.Point(784, 528)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 32)
        Me.cmdDelete.TabIndex = 73
        Me.cmdDelete.Text = "Delete"
        '
        'cmdDefault
        '
        Me.cmdDefault.Enabled = False
        Me.cmdDefault.Location = New System.Drawing.Point(784, 568)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(80, 32)
        Me.cmdDefault.TabIndex = 74
        Me.cmdDefault.Text = "Default"
        '
        'cmdImportCrop
        '
        Me.cmdImportCrop.Enabled = False
        Me.cmdImportCrop.Location = New System.Drawing.Point(784, 360)
        Me.cmdImportCrop.Name = "cmdImportCrop"
        Me.cmdImportCrop.Size = New System.Drawing.Size(80, 36)
        Me.cmdImportCrop.TabIndex = 75
        Me.cmdImportCrop.Text = "ImportCrops"
        Me.cmdImportCrop.UseVisualStyleBackColor = True
        Me.cmdImportCrop.Visible = False
        '
        'frmCropEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(880, 659)
        Me.ContextMenu = Me.ContextMenu1
        Me.Controls.Add(Me.cmdImportCrop)
        Me.Controls.Add(Me.cmdDefault)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.grpHydro)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancelEdits)
        Me.Controls.Add(Me.grpCrop)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstCrop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCropEdit"
        Me.Text = "Land Cover/Plant Growth Database Edit"
        Me.grpHydro.ResumeLayout(False)
        Me.grpHydro.PerformLayout()
        Me.grpCrop.ResumeLayout(False)
        Me.grpCrop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
