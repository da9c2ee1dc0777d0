Partial Class frmSnowEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSnowEdit))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkSelSubs = New System.Windows.Forms.CheckBox
        Me.chkCurrentSub = New System.Windows.Forms.CheckBox
        Me.chkAllSubs = New System.Windows.Forms.CheckBox
        Me.chkExtendAll = New System.Windows.Forms.CheckBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.grpSelected = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstSubbasins = New System.Windows.Forms.ListBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.grpElevBand = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtSFTMP10 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtSFTMP5 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtSFTMP9 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtSFTMP4 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtSFTMP8 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtSFTMP3 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtSFTMP7 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtSFTMP2 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtSFTMP6 = New System.Windows.Forms.TextBox
        Me.lbl42 = New System.Windows.Forms.Label
        Me.txtSFTMP1 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSMTMP10 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSMTMP5 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSMTMP9 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSMTMP4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSMTMP8 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSMTMP3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSMTMP7 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSMTMP2 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSMTMP6 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSMTMP1 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtSMFMX10 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSMFMX5 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtSMFMX9 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSMFMX4 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtSMFMX8 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSMFMX3 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSMFMX7 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtSMFMX2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtSMFMX6 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtSMFMX1 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtSMFMN10 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtSMFMN5 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtSMFMN9 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtSMFMN4 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtSMFMN8 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtSMFMN3 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtSMFMN7 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtSMFMN2 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtSMFMN6 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtSMFMN1 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtTIMP10 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtTIMP5 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtTIMP9 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtTIMP4 = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtTIMP8 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtTIMP3 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtTIMP7 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtTIMP2 = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtTIMP6 = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtTIMP1 = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.grpSelected.SuspendLayout()
        Me.grpElevBand.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.chkSelSubs)
        Me.GroupBox1.Controls.Add(Me.chkCurrentSub)
        Me.GroupBox1.Controls.Add(Me.chkAllSubs)
        Me.GroupBox1.Controls.Add(Me.chkExtendAll)
        Me.GroupBox1.Location = New System.Drawing.Point(112, 404)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 152)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Extend Parameter Edits"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 16)
        Me.GroupBox2.TabIndex = 52
        Me.GroupBox2.TabStop = False
        '
        'chkSelSubs
        '
        Me.chkSelSubs.Location = New System.Drawing.Point(16, 120)
        Me.chkSelSubs.Name = "chkSelSubs"
        Me.chkSelSubs.Size = New System.Drawing.Size(208, 24)
        Me.chkSelSubs.TabIndex = 14
        Me.chkSelSubs.Text = "Extend Edits to Selected Subbasins"
        '
        'chkCurrentSub
        '
        Me.chkCurrentSub.Checked = True
        Me.chkCurrentSub.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCurrentSub.Location = New System.Drawing.Point(16, 72)
        Me.chkCurrentSub.Name = "chkCurrentSub"
        Me.chkCurrentSub.Size = New System.Drawing.Size(192, 24)
        Me.chkCurrentSub.TabIndex = 13
        Me.chkCurrentSub.Text = "Extend Edits to Current Subbasin"
        '
        'chkAllSubs
        '
        Me.chkAllSubs.Location = New System.Drawing.Point(16, 96)
        Me.chkAllSubs.Name = "chkAllSubs"
        Me.chkAllSubs.Size = New System.Drawing.Size(192, 24)
        Me.chkAllSubs.TabIndex = 21
        Me.chkAllSubs.Text = "Extend Edits to All Subbasins"
        '
        'chkExtendAll
        '
        Me.chkExtendAll.Location = New System.Drawing.Point(16, 24)
        Me.chkExtendAll.Name = "chkExtendAll"
        Me.chkExtendAll.Size = New System.Drawing.Size(176, 24)
        Me.chkExtendAll.TabIndex = 51
        Me.chkExtendAll.Text = "Extend ALL SUB Parameters"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(8, 524)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(88, 32)
        Me.cmdExit.TabIndex = 57
        Me.cmdExit.Text = "Exit"
        '
        'grpSelected
        '
        Me.grpSelected.Controls.Add(Me.Label2)
        Me.grpSelected.Controls.Add(Me.lstSubbasins)
        Me.grpSelected.Enabled = False
        Me.grpSelected.Location = New System.Drawing.Point(352, 404)
        Me.grpSelected.Name = "grpSelected"
        Me.grpSelected.Size = New System.Drawing.Size(144, 152)
        Me.grpSelected.TabIndex = 56
        Me.grpSelected.TabStop = False
        Me.grpSelected.Text = "Selected Subbasins"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Subbasins"
        '
        'lstSubbasins
        '
        Me.lstSubbasins.Location = New System.Drawing.Point(16, 40)
        Me.lstSubbasins.Name = "lstSubbasins"
        Me.lstSubbasins.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSubbasins.Size = New System.Drawing.Size(112, 95)
        Me.lstSubbasins.TabIndex = 16
        '
        'cmdCancel
        '
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.Location = New System.Drawing.Point(8, 444)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 32)
        Me.cmdCancel.TabIndex = 55
        Me.cmdCancel.Text = "Cancel Edits"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(8, 484)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 32)
        Me.cmdSave.TabIndex = 54
        Me.cmdSave.Text = "Save Edits"
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(8, 404)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(88, 32)
        Me.cmdEdit.TabIndex = 53
        Me.cmdEdit.Text = "Edit Values"
        '
        'grpElevBand
        '
        Me.grpElevBand.Controls.Add(Me.Label32)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP10)
        Me.grpElevBand.Controls.Add(Me.Label33)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP5)
        Me.grpElevBand.Controls.Add(Me.Label34)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP9)
        Me.grpElevBand.Controls.Add(Me.Label35)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP4)
        Me.grpElevBand.Controls.Add(Me.Label36)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP8)
        Me.grpElevBand.Controls.Add(Me.Label37)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP3)
        Me.grpElevBand.Controls.Add(Me.Label38)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP7)
        Me.grpElevBand.Controls.Add(Me.Label39)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP2)
        Me.grpElevBand.Controls.Add(Me.Label41)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP6)
        Me.grpElevBand.Controls.Add(Me.lbl42)
        Me.grpElevBand.Controls.Add(Me.txtSFTMP1)
        Me.grpElevBand.Location = New System.Drawing.Point(8, 12)
        Me.grpElevBand.Name = "grpElevBand"
        Me.grpElevBand.Size = New System.Drawing.Size(577, 72)
        Me.grpElevBand.TabIndex = 59
        Me.grpElevBand.TabStop = False
        Me.grpElevBand.Text = "SFTMP"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(514, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(50, 16)
        Me.Label32.TabIndex = 66
        Me.Label32.Text = "Band 10"
        '
        'txtSFTMP10
        '
        Me.txtSFTMP10.Location = New System.Drawing.Point(514, 32)
        Me.txtSFTMP10.Name = "txtSFTMP10"
        Me.txtSFTMP10.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP10.TabIndex = 26
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(234, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(50, 16)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Band 5"
        '
        'txtSFTMP5
        '
        Me.txtSFTMP5.Location = New System.Drawing.Point(234, 32)
        Me.txtSFTMP5.Name = "txtSFTMP5"
        Me.txtSFTMP5.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP5.TabIndex = 21
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(458, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(50, 16)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "Band 9"
        '
        'txtSFTMP9
        '
        Me.txtSFTMP9.Location = New System.Drawing.Point(458, 32)
        Me.txtSFTMP9.Name = "txtSFTMP9"
        Me.txtSFTMP9.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP9.TabIndex = 25
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(178, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(50, 16)
        Me.Label35.TabIndex = 61
        Me.Label35.Text = "Band 4"
        '
        'txtSFTMP4
        '
        Me.txtSFTMP4.Location = New System.Drawing.Point(178, 32)
        Me.txtSFTMP4.Name = "txtSFTMP4"
        Me.txtSFTMP4.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP4.TabIndex = 20
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(402, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 16)
        Me.Label36.TabIndex = 58
        Me.Label36.Text = "Band 8"
        '
        'txtSFTMP8
        '
        Me.txtSFTMP8.Location = New System.Drawing.Point(402, 32)
        Me.txtSFTMP8.Name = "txtSFTMP8"
        Me.txtSFTMP8.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP8.TabIndex = 24
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(122, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(50, 16)
        Me.Label37.TabIndex = 57
        Me.Label37.Text = "Band 3"
        '
        'txtSFTMP3
        '
        Me.txtSFTMP3.Location = New System.Drawing.Point(120, 32)
        Me.txtSFTMP3.Name = "txtSFTMP3"
        Me.txtSFTMP3.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP3.TabIndex = 19
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(346, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(50, 16)
        Me.Label38.TabIndex = 54
        Me.Label38.Text = "Band 7"
        '
        'txtSFTMP7
        '
        Me.txtSFTMP7.Location = New System.Drawing.Point(346, 32)
        Me.txtSFTMP7.Name = "txtSFTMP7"
        Me.txtSFTMP7.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP7.TabIndex = 23
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(66, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(50, 16)
        Me.Label39.TabIndex = 53
        Me.Label39.Text = "Band 2"
        '
        'txtSFTMP2
        '
        Me.txtSFTMP2.Location = New System.Drawing.Point(66, 32)
        Me.txtSFTMP2.Name = "txtSFTMP2"
        Me.txtSFTMP2.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP2.TabIndex = 18
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(290, 16)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(50, 16)
        Me.Label41.TabIndex = 28
        Me.Label41.Text = "Band 6"
        '
        'txtSFTMP6
        '
        Me.txtSFTMP6.Location = New System.Drawing.Point(290, 32)
        Me.txtSFTMP6.Name = "txtSFTMP6"
        Me.txtSFTMP6.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP6.TabIndex = 22
        '
        'lbl42
        '
        Me.lbl42.Location = New System.Drawing.Point(10, 16)
        Me.lbl42.Name = "lbl42"
        Me.lbl42.Size = New System.Drawing.Size(50, 16)
        Me.lbl42.TabIndex = 24
        Me.lbl42.Text = "Band 1"
        '
        'txtSFTMP1
        '
        Me.txtSFTMP1.Location = New System.Drawing.Point(10, 32)
        Me.txtSFTMP1.Name = "txtSFTMP1"
        Me.txtSFTMP1.Size = New System.Drawing.Size(50, 20)
        Me.txtSFTMP1.TabIndex = 17
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP10)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP9)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP4)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP3)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP7)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP2)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP6)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtSMTMP1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 90)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(577, 72)
        Me.GroupBox3.TabIndex = 60
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SMTMP"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(514, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 16)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Band 10"
        '
        'txtSMTMP10
        '
        Me.txtSMTMP10.Location = New System.Drawing.Point(514, 32)
        Me.txtSMTMP10.Name = "txtSMTMP10"
        Me.txtSMTMP10.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP10.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(234, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 16)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Band 5"
        '
        'txtSMTMP5
        '
        Me.txtSMTMP5.Location = New System.Drawing.Point(234, 32)
        Me.txtSMTMP5.Name = "txtSMTMP5"
        Me.txtSMTMP5.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP5.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(458, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 16)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "Band 9"
        '
        'txtSMTMP9
        '
        Me.txtSMTMP9.Location = New System.Drawing.Point(458, 32)
        Me.txtSMTMP9.Name = "txtSMTMP9"
        Me.txtSMTMP9.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP9.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(178, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 16)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Band 4"
        '
        'txtSMTMP4
        '
        Me.txtSMTMP4.Location = New System.Drawing.Point(178, 32)
        Me.txtSMTMP4.Name = "txtSMTMP4"
        Me.txtSMTMP4.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP4.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(402, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 16)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Band 8"
        '
        'txtSMTMP8
        '
        Me.txtSMTMP8.Location = New System.Drawing.Point(402, 32)
        Me.txtSMTMP8.Name = "txtSMTMP8"
        Me.txtSMTMP8.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP8.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(122, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 16)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Band 3"
        '
        'txtSMTMP3
        '
        Me.txtSMTMP3.Location = New System.Drawing.Point(122, 32)
        Me.txtSMTMP3.Name = "txtSMTMP3"
        Me.txtSMTMP3.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP3.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(346, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 16)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "Band 7"
        '
        'txtSMTMP7
        '
        Me.txtSMTMP7.Location = New System.Drawing.Point(346, 32)
        Me.txtSMTMP7.Name = "txtSMTMP7"
        Me.txtSMTMP7.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP7.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(66, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 16)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Band 2"
        '
        'txtSMTMP2
        '
        Me.txtSMTMP2.Location = New System.Drawing.Point(66, 32)
        Me.txtSMTMP2.Name = "txtSMTMP2"
        Me.txtSMTMP2.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP2.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(290, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 16)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Band 6"
        '
        'txtSMTMP6
        '
        Me.txtSMTMP6.Location = New System.Drawing.Point(290, 32)
        Me.txtSMTMP6.Name = "txtSMTMP6"
        Me.txtSMTMP6.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP6.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 16)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Band 1"
        '
        'txtSMTMP1
        '
        Me.txtSMTMP1.Location = New System.Drawing.Point(10, 32)
        Me.txtSMTMP1.Name = "txtSMTMP1"
        Me.txtSMTMP1.Size = New System.Drawing.Size(50, 20)
        Me.txtSMTMP1.TabIndex = 17
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX10)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX5)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX9)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX4)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX8)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX3)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX7)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX2)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX6)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.txtSMFMX1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(577, 72)
        Me.GroupBox4.TabIndex = 61
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "SMFMX"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(514, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 16)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "Band 10"
        '
        'txtSMFMX10
        '
        Me.txtSMFMX10.Location = New System.Drawing.Point(514, 32)
        Me.txtSMFMX10.Name = "txtSMFMX10"
        Me.txtSMFMX10.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX10.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(234, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 16)
        Me.Label13.TabIndex = 65
        Me.Label13.Text = "Band 5"
        '
        'txtSMFMX5
        '
        Me.txtSMFMX5.Location = New System.Drawing.Point(234, 32)
        Me.txtSMFMX5.Name = "txtSMFMX5"
        Me.txtSMFMX5.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX5.TabIndex = 21
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(458, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 16)
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "Band 9"
        '
        'txtSMFMX9
        '
        Me.txtSMFMX9.Location = New System.Drawing.Point(458, 32)
        Me.txtSMFMX9.Name = "txtSMFMX9"
        Me.txtSMFMX9.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX9.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(178, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 16)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "Band 4"
        '
        'txtSMFMX4
        '
        Me.txtSMFMX4.Location = New System.Drawing.Point(178, 32)
        Me.txtSMFMX4.Name = "txtSMFMX4"
        Me.txtSMFMX4.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX4.TabIndex = 20
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(402, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 16)
        Me.Label16.TabIndex = 58
        Me.Label16.Text = "Band 8"
        '
        'txtSMFMX8
        '
        Me.txtSMFMX8.Location = New System.Drawing.Point(402, 32)
        Me.txtSMFMX8.Name = "txtSMFMX8"
        Me.txtSMFMX8.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX8.TabIndex = 24
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(122, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 16)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Band 3"
        '
        'txtSMFMX3
        '
        Me.txtSMFMX3.Location = New System.Drawing.Point(122, 32)
        Me.txtSMFMX3.Name = "txtSMFMX3"
        Me.txtSMFMX3.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX3.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(346, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 16)
        Me.Label18.TabIndex = 54
        Me.Label18.Text = "Band 7"
        '
        'txtSMFMX7
        '
        Me.txtSMFMX7.Location = New System.Drawing.Point(346, 32)
        Me.txtSMFMX7.Name = "txtSMFMX7"
        Me.txtSMFMX7.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX7.TabIndex = 23
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(66, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 16)
        Me.Label19.TabIndex = 53
        Me.Label19.Text = "Band 2"
        '
        'txtSMFMX2
        '
        Me.txtSMFMX2.Location = New System.Drawing.Point(66, 32)
        Me.txtSMFMX2.Name = "txtSMFMX2"
        Me.txtSMFMX2.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX2.TabIndex = 18
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(290, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 16)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Band 6"
        '
        'txtSMFMX6
        '
        Me.txtSMFMX6.Location = New System.Drawing.Point(290, 32)
        Me.txtSMFMX6.Name = "txtSMFMX6"
        Me.txtSMFMX6.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX6.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 16)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Band 1"
        '
        'txtSMFMX1
        '
        Me.txtSMFMX1.Location = New System.Drawing.Point(10, 32)
        Me.txtSMFMX1.Name = "txtSMFMX1"
        Me.txtSMFMX1.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMX1.TabIndex = 17
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN10)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN5)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN9)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN4)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN8)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN3)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN7)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN2)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN6)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.txtSMFMN1)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 246)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(577, 72)
        Me.GroupBox5.TabIndex = 62
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SMFMN"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(514, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 16)
        Me.Label22.TabIndex = 66
        Me.Label22.Text = "Band 10"
        '
        'txtSMFMN10
        '
        Me.txtSMFMN10.Location = New System.Drawing.Point(514, 32)
        Me.txtSMFMN10.Name = "txtSMFMN10"
        Me.txtSMFMN10.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN10.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(234, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 16)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "Band 5"
        '
        'txtSMFMN5
        '
        Me.txtSMFMN5.Location = New System.Drawing.Point(234, 32)
        Me.txtSMFMN5.Name = "txtSMFMN5"
        Me.txtSMFMN5.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN5.TabIndex = 21
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(458, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(50, 16)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "Band 9"
        '
        'txtSMFMN9
        '
        Me.txtSMFMN9.Location = New System.Drawing.Point(458, 32)
        Me.txtSMFMN9.Name = "txtSMFMN9"
        Me.txtSMFMN9.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN9.TabIndex = 25
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(178, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 16)
        Me.Label25.TabIndex = 61
        Me.Label25.Text = "Band 4"
        '
        'txtSMFMN4
        '
        Me.txtSMFMN4.Location = New System.Drawing.Point(178, 32)
        Me.txtSMFMN4.Name = "txtSMFMN4"
        Me.txtSMFMN4.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN4.TabIndex = 20
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(402, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 16)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "Band 8"
        '
        'txtSMFMN8
        '
        Me.txtSMFMN8.Location = New System.Drawing.Point(402, 32)
        Me.txtSMFMN8.Name = "txtSMFMN8"
        Me.txtSMFMN8.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN8.TabIndex = 24
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(122, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(50, 16)
        Me.Label27.TabIndex = 57
        Me.Label27.Text = "Band 3"
        '
        'txtSMFMN3
        '
        Me.txtSMFMN3.Location = New System.Drawing.Point(122, 32)
        Me.txtSMFMN3.Name = "txtSMFMN3"
        Me.txtSMFMN3.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN3.TabIndex = 19
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(346, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 16)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "Band 7"
        '
        'txtSMFMN7
        '
        Me.txtSMFMN7.Location = New System.Drawing.Point(346, 32)
        Me.txtSMFMN7.Name = "txtSMFMN7"
        Me.txtSMFMN7.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN7.TabIndex = 23
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(66, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 16)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "Band 2"
        '
        'txtSMFMN2
        '
        Me.txtSMFMN2.Location = New System.Drawing.Point(66, 32)
        Me.txtSMFMN2.Name = "txtSMFMN2"
        Me.txtSMFMN2.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN2.TabIndex = 18
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(290, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(50, 16)
        Me.Label30.TabIndex = 28
        Me.Label30.Text = "Band 6"
        '
        'txtSMFMN6
        '
        Me.txtSMFMN6.Location = New System.Drawing.Point(290, 32)
        Me.txtSMFMN6.Name = "txtSMFMN6"
        Me.txtSMFMN6.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN6.TabIndex = 22
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(10, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(50, 16)
        Me.Label31.TabIndex = 24
        Me.Label31.Text = "Band 1"
        '
        'txtSMFMN1
        '
        Me.txtSMFMN1.Location = New System.Drawing.Point(10, 32)
        Me.txtSMFMN1.Name = "txtSMFMN1"
        Me.txtSMFMN1.Size = New System.Drawing.Size(50, 20)
        Me.txtSMFMN1.TabIndex = 17
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.txtTIMP10)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.txtTIMP5)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.txtTIMP9)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.txtTIMP4)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.txtTIMP8)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.txtTIMP3)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.txtTIMP7)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.txtTIMP2)
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.txtTIMP6)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.txtTIMP1)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 324)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(577, 72)
        Me.GroupBox6.TabIndex = 63
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "TIMP"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(514, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 16)
        Me.Label40.TabIndex = 66
        Me.Label40.Text = "Band 10"
        '
        'txtTIMP10
        '
        Me.txtTIMP10.Location = New System.Drawing.Point(514, 32)
        Me.txtTIMP10.Name = "txtTIMP10"
        Me.txtTIMP10.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP10.TabIndex = 26
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(234, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(50, 16)
        Me.Label42.TabIndex = 65
        Me.Label42.Text = "Band 5"
        '
        'txtTIMP5
        '
        Me.txtTIMP5.Location = New System.Drawing.Point(234, 32)
        Me.txtTIMP5.Name = "txtTIMP5"
        Me.txtTIMP5.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP5.TabIndex = 21
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(458, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(50, 16)
        Me.Label43.TabIndex = 62
        Me.Label43.Text = "Band 9"
        '
        'txtTIMP9
        '
        Me.txtTIMP9.Location = New System.Drawing.Point(458, 32)
        Me.txtTIMP9.Name = "txtTIMP9"
        Me.txtTIMP9.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP9.TabIndex = 25
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(178, 16)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(50, 16)
        Me.Label44.TabIndex = 61
        Me.Label44.Text = "Band 4"
        '
        'txtTIMP4
        '
        Me.txtTIMP4.Location = New System.Drawing.Point(178, 32)
        Me.txtTIMP4.Name = "txtTIMP4"
        Me.txtTIMP4.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP4.TabIndex = 20
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(402, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 16)
        Me.Label45.TabIndex = 58
        Me.Label45.Text = "Band 8"
        '
        'txtTIMP8
        '
        Me.txtTIMP8.Location = New System.Drawing.Point(402, 32)
        Me.txtTIMP8.Name = "txtTIMP8"
        Me.txtTIMP8.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP8.TabIndex = 24
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(122, 16)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(50, 16)
        Me.Label46.TabIndex = 57
        Me.Label46.Text = "Band 3"
        '
        'txtTIMP3
        '
        Me.txtTIMP3.Location = New System.Drawing.Point(122, 32)
        Me.txtTIMP3.Name = "txtTIMP3"
        Me.txtTIMP3.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP3.TabIndex = 19
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(346, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(50, 16)
        Me.Label47.TabIndex = 54
        Me.Label47.Text = "Band 7"
        '
        'txtTIMP7
        '
        Me.txtTIMP7.Location = New System.Drawing.Point(346, 32)
        Me.txtTIMP7.Name = "txtTIMP7"
        Me.txtTIMP7.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP7.TabIndex = 23
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(66, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 16)
        Me.Label48.TabIndex = 53
        Me.Label48.Text = "Band 2"
        '
        'txtTIMP2
        '
        Me.txtTIMP2.Location = New System.Drawing.Point(66, 32)
        Me.txtTIMP2.Name = "txtTIMP2"
        Me.txtTIMP2.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP2.TabIndex = 18
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(290, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 16)
        Me.Label49.TabIndex = 28
        Me.Label49.Text = "Band 6"
        '
        'txtTIMP6
        '
        Me.txtTIMP6.Location = New System.Drawing.Point(290, 32)
        Me.txtTIMP6.Name = "txtTIMP6"
        Me.txtTIMP6.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP6.TabIndex = 22
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(10, 16)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(50, 16)
        Me.Label50.TabIndex = 24
        Me.Label50.Text = "Band 1"
        '
        'txtTIMP1
        '
        Me.txtTIMP1.Location = New System.Drawing.Point(10, 32)
        Me.txtTIMP1.Name = "txtTIMP1"
        Me.txtTIMP1.Size = New System.Drawing.Size(50, 20)
        Me.txtTIMP1.TabIndex = 17
        '
        'frmSnowEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 563)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpElevBand)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.grpSelected)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSnowEdit"
        Me.Text = "Edit Subbasin Snow Parameters"
        Me.GroupBox1.ResumeLayout(False)
        Me.grpSelected.ResumeLayout(False)
        Me.grpElevBand.ResumeLayout(False)
        Me.grpElevBand.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
