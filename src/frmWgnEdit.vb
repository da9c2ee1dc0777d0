Option Strict Off
Option Explicit On

Partial Public Class frmWgnEdit
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Any code that touches the controls must run after InitializeComponent, because every control
    ''' field stays Nothing until that call creates it.
    ''' </summary>
    Public Sub New()
        ' The base Form has to be built before InitializeComponent adds controls to its Controls
        ' collection and sets its icon.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' ToolTip1 is created with the components container, so it is disposed along with it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWgnEdit))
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
        Me.grpWeather = New System.Windows.Forms.GroupBox
        Me.lblWeatherUnits = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtDec = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtJun = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtNov = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtMay = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtOct = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtApr = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtSep = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtMar = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAug = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtFeb = New System.Windows.Forms.TextBox
        Me.cboWeather = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtJul = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtJan = New System.Windows.Forms.TextBox
        Me.grpParams = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtWELEV = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtRAIN_YRS = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtWLONGITUDE = New System.Windows.Forms.TextBox
        Me.txtWLATITUDE = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSTATION = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.GroupBox1.SuspendLayout()
        Me.grpSelected.SuspendLayout()
        Me.grpWeather.SuspendLayout()
        Me.grpParams.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.chkSelSubs)
        Me.GroupBox1.Controls.Add(Me.chkCurrentSub)
        Me.GroupBox1.Controls.Add(Me.chkAllSubs)
        Me.GroupBox1.Controls.Add(Me.chkExtendAll)
        Me.GroupBox1.Location = New System.Drawing.Point(112, 216)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 152)
        Me.GroupBox1.TabIndex = 67
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Extend Parameter Edits"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 16)
        Me.GroupBox2.TabIndex = 49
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
        Me.chkExtendAll.TabIndex = 66
        Me.chkExtendAll.Text = "Extend ALL WGN Parameters"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(8, 336)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(88, 32)
        Me.cmdExit.TabIndex = 65
        Me.cmdExit.Text = "Exit"
        '
        'grpSelected
        '
        Me.grpSelected.Controls.Add(Me.Label2)
        Me.grpSelected.Controls.Add(Me.lstSubbasins)
        Me.grpSelected.Enabled = False
        Me.grpSelected.Location = New System.Drawing.Point(352, 216)
        Me.grpSelected.Name = "grpSelected"
        Me.grpSelected.Size = New System.Drawing.Size(144, 152)
        Me.grpSelected.TabIndex = 64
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
        Me.cmdCancel.Location = New System.Drawing.Point(8, 256)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 32)
        Me.cmdCancel.TabIndex = 63
        Me.cmdCancel.Text = "Cancel Edits"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(8, 296)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 32)
        Me.cmdSave.TabIndex = 62
        Me.cmdSave.Text = "Save Edits"
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(8, 216)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(88, 32)
        Me.cmdEdit.TabIndex = 61
        Me.cmdEdit.Text = "Edit Values"
        '
        'grpWeather
        '
        Me.grpWeather.Controls.Add(Me.lblWeatherUnits)
        Me.grpWeather.Controls.Add(Me.Label23)
        Me.grpWeather.Controls.Add(Me.txtDec)
        Me.grpWeather.Controls.Add(Me.Label25)
        Me.grpWeather.Controls.Add(Me.txtJun)
        Me.grpWeather.Controls.Add(Me.Label27)
        Me.grpWeather.Controls.Add(Me.txtNov)
        Me.grpWeather.Controls.Add(Me.Label28)
        Me.grpWeather.Controls.Add(Me.txtMay)
        Me.grpWeather.Controls.Add(Me.Label19)
        Me.grpWeather.Controls.Add(Me.txtOct)
        Me.grpWeather.Controls.Add(Me.Label20)
        Me.grpWeather.Controls.Add(Me.txtApr)
        Me.grpWeather.Controls.Add(Me.Label21)
        Me.grpWeather.Controls.Add(Me.txtSep)
        Me.grpWeather.Controls.Add(Me.Label22)
        Me.grpWeather.Controls.Add(Me.txtMar)
        Me.grpWeather.Controls.Add(Me.Label9)
        Me.grpWeather.Controls.Add(Me.txtAug)
        Me.grpWeather.Controls.Add(Me.Label18)
        Me.grpWeather.Controls.Add(Me.txtFeb)
        Me.grpWeather.Controls.Add(Me.cboWeather)
        Me.grpWeather.Controls.Add(Me.Label8)
        Me.grpWeather.Controls.Add(Me.Label24)
        Me.grpWeather.Controls.Add(Me.txtJul)
        Me.grpWeather.Controls.Add(Me.Label26)
        Me.grpWeather.Controls.Add(Me.txtJan)
        Me.grpWeather.Enabled = False
        Me.grpWeather.Location = New System.Drawing.Point(8, 88)
        Me.grpWeather.Name = "grpWeather"
        Me.grpWeather.Size = New System.Drawing.Size(656, 120)
        Me.grpWeather.TabIndex = 60
        Me.grpWeather.TabStop = False
        Me.grpWeather.Text = "Monthly Weather Parameters"
        '
        'lblWeatherUnits
        '
        Me.lblWeatherUnits.Location = New System.Drawing.Point(152, 24)
        Me.lblWeatherUnits.Name = "lblWeatherUnits"
        Me.lblWeatherUnits.Size = New System.Drawing.Size(56, 16)
        Me.lblWeatherUnits.TabIndex = 71
        Me.lblWeatherUnits.Text = "()"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(576, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 16)
        Me.Label23.TabIndex = 70
        Me.Label23.Text = "Dec"
        '
        'txtDec
        '
        Me.txtDec.Enabled = False
        Me.txtDec.Location = New System.Drawing.Point(576, 88)
        Me.txtDec.Name = "txtDec"
        Me.txtDec.Size = New System.Drawing.Size(64, 20)
        Me.txtDec.TabIndex = 23
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(576, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 16)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "Jun"
        '
        'txtJun
        '
        Me.txtJun.Enabled = False
        Me.txtJun.Location = New System.Drawing.Point(576, 40)
        Me.txtJun.Name = "txtJun"
        Me.txtJun.Size = New System.Drawing.Size(64, 20)
        Me.txtJun.TabIndex = 17
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(504, 72)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 16)
        Me.Label27.TabIndex = 66
        Me.Label27.Text = "Nov"
        '
        'txtNov
        '
        Me.txtNov.Enabled = False
        Me.txtNov.Location = New System.Drawing.Point(504, 88)
        Me.txtNov.Name = "txtNov"
        Me.txtNov.Size = New System.Drawing.Size(64, 20)
        Me.txtNov.TabIndex = 22
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(504, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 16)
        Me.Label28.TabIndex = 65
        Me.Label28.Text = "May"
        '
        'txtMay
        '
        Me.txtMay.Enabled = False
        Me.txtMay.Location = New System.Drawing.Point(504, 40)
        Me.txtMay.Name = "txtMay"
        Me.txtMay.Size = New System.Drawing.Size(64, 20)
        Me.txtMay.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(432, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 16)
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "Oct"
        '
        'txtOct
        '
        Me.txtOct.Enabled = False
        Me.txtOct.Location = New System.Drawing.Point(432, 88)
        Me.txtOct.Name = "txtOct"
        Me.txtOct.Size = New System.Drawing.Size(64, 20)
        Me.txtOct.TabIndex = 21
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(432, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 16)
        Me.Label20.TabIndex = 61
        Me.Label20.Text = "Apr"
        '
        'txtApr
        '
        Me.txtApr.Enabled = False
        Me.txtApr.Location = New System.Drawing.Point(432, 40)
        Me.txtApr.Name = "txtApr"
        Me.txtApr.Size = New System.Drawing.Size(64, 20)
        Me.txtApr.TabIndex = 15
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(360, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 16)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "Sep"
        '
        'txtSep
        '
        Me.txtSep.Enabled = False
        Me.txtSep.Location = New System.Drawing.Point(360, 88)
        Me.txtSep.Name = "txtSep"
        Me.txtSep.Size = New System.Drawing.Size(64, 20)
        Me.txtSep.TabIndex = 20
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(360, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 57
        Me.Label22.Text = "Mar"
        '
        'txtMar
        '
        Me.txtMar.Enabled = False
        Me.txtMar.Location = New System.Drawing.Point(360, 40)
        Me.txtMar.Name = "txtMar"
        Me.txtMar.Size = New System.Drawing.Size(64, 20)
        Me.txtMar.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(288, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "Aug"
        '
        'txtAug
        '
        Me.txtAug.Enabled = False
        Me.txtAug.Location = New System.Drawing.Point(288, 88)
        Me.txtAug.Name = "txtAug"
        Me.txtAug.Size = New System.Drawing.Size(64, 20)
        Me.txtAug.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(288, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 16)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "Feb"
        '
        'txtFeb
        '
        Me.txtFeb.Enabled = False
        Me.txtFeb.Location = New System.Drawing.Point(288, 40)
        Me.txtFeb.Name = "txtFeb"
        Me.txtFeb.Size = New System.Drawing.Size(64, 20)
        Me.txtFeb.TabIndex = 13
        '
        'cboWeather
        '
        Me.cboWeather.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeather.Items.AddRange(New Object() {"TMPMX", "TMPMN", "TMPSTDMX", "TMPSTDMN", "PCPMM", "PCPSTD", "PCPSKW", "PR_W1", "PR_W2", "PCPD", "RAINHHMX", "SOLARAV", "DEWPT", "WNDAV"})
        Me.cboWeather.Location = New System.Drawing.Point(72, 20)
        Me.cboWeather.Name = "cboWeather"
        Me.cboWeather.Size = New System.Drawing.Size(80, 21)
        Me.cboWeather.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Parameter:"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(216, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 16)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Jul"
        '
        'txtJul
        '
        Me.txtJul.Enabled = False
        Me.txtJul.Location = New System.Drawing.Point(216, 88)
        Me.txtJul.Name = "txtJul"
        Me.txtJul.Size = New System.Drawing.Size(64, 20)
        Me.txtJul.TabIndex = 18
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(216, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 16)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "Jan"
        '
        'txtJan
        '
        Me.txtJan.Enabled = False
        Me.txtJan.Location = New System.Drawing.Point(216, 40)
        Me.txtJan.Name = "txtJan"
        Me.txtJan.Size = New System.Drawing.Size(64, 20)
        Me.txtJan.TabIndex = 12
        '
        'grpParams
        '
        Me.grpParams.Controls.Add(Me.Label5)
        Me.grpParams.Controls.Add(Me.txtWELEV)
        Me.grpParams.Controls.Add(Me.Label7)
        Me.grpParams.Controls.Add(Me.txtRAIN_YRS)
        Me.grpParams.Controls.Add(Me.Label4)
        Me.grpParams.Controls.Add(Me.txtWLONGITUDE)
        Me.grpParams.Controls.Add(Me.txtWLATITUDE)
        Me.grpParams.Controls.Add(Me.Label3)
        Me.grpParams.Controls.Add(Me.txtSTATION)
        Me.grpParams.Controls.Add(Me.Label6)
        Me.grpParams.Enabled = False
        Me.grpParams.Location = New System.Drawing.Point(8, 8)
        Me.grpParams.Name = "grpParams"
        Me.grpParams.Size = New System.Drawing.Size(656, 72)
        Me.grpParams.TabIndex = 68
        Me.grpParams.TabStop = False
        Me.grpParams.Text = "Weather Station Parameters"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(136, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "WLATITUDE (deg)"
        '
        'txtWELEV
        '
        Me.txtWELEV.Location = New System.Drawing.Point(376, 40)
        Me.txtWELEV.Name = "txtWELEV"
        Me.txtWELEV.Size = New System.Drawing.Size(112, 20)
        Me.txtWELEV.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(496, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "RAIN_YRS (yrs)"
        '
        'txtRAIN_YRS
        '
        Me.txtRAIN_YRS.Location = New System.Drawing.Point(496, 40)
        Me.txtRAIN_YRS.Name = "txtRAIN_YRS"
        Me.txtRAIN_YRS.Size = New System.Drawing.Size(112, 20)
        Me.txtRAIN_YRS.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(256, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "WLONGITUDE (deg)"
        '
        'txtWLONGITUDE
        '
        Me.txtWLONGITUDE.Location = New System.Drawing.Point(256, 40)
        Me.txtWLONGITUDE.Name = "txtWLONGITUDE"
        Me.txtWLONGITUDE.Size = New System.Drawing.Size(112, 20)
        Me.txtWLONGITUDE.TabIndex = 8
        '
        'txtWLATITUDE
        '
        Me.txtWLATITUDE.Location = New System.Drawing.Point(136, 40)
        Me.txtWLATITUDE.Name = "txtWLATITUDE"
        Me.txtWLATITUDE.Size = New System.Drawing.Size(112, 20)
        Me.txtWLATITUDE.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Station Name"
        '
        'txtSTATION
        '
        Me.txtSTATION.Location = New System.Drawing.Point(16, 40)
        Me.txtSTATION.Name = "txtSTATION"
        Me.txtSTATION.Size = New System.Drawing.Size(112, 20)
        Me.txtSTATION.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(376, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "WELEV (m)"
        '
        'frmWgnEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(669, 376)
        Me.ContextMenu = Me.ContextMenu1
        Me.Controls.Add(Me.grpParams)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.grpSelected)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.grpWeather)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWgnEdit"
        Me.Text = "Edit Weather Generator Data"
        Me.GroupBox1.ResumeLayout(False)
        Me.grpSelected.ResumeLayout(False)
        Me.grpWeather.ResumeLayout(False)
        Me.grpWeather.PerformLayout()
        Me.grpParams.ResumeLayout(False)
        Me.grpParams.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' These fields are WithEvents so handlers can bind with Handles clauses. Renaming a field
    ''' breaks those bindings.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Checking this box does not enable grpSelected by itself. The form's setup never links the
    ''' two, so grpSelected stays disabled until other code turns it on.
    ''' </summary>
    Friend WithEvents chkSelSubs As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Only this box starts checked. Nothing here makes the extend options mutually exclusive.
    ''' </summary>
    Friend WithEvents chkCurrentSub As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Tab order does not follow the screen. Current is 13, Selected is 14 and All is 21, so Tab
    ''' skips past All Subbasins even though it sits between the other two.
    ''' </summary>
    Friend WithEvents chkAllSubs As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This box sits at the top of GroupBox1 with tab index 66. The captionless GroupBox2 below it,
    ''' at y=48, acts as a rule that separates it from the three subbasin boxes.
    ''' </summary>
    Friend WithEvents chkExtendAll As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Exit starts enabled, unlike Cancel and Save, so the form can be closed before any edit
    ''' begins.
    ''' </summary>
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents grpSelected As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' MultiExtended allows several subbasins at once. The list sits in grpSelected, which starts
    ''' disabled.
    ''' </summary>
    Friend WithEvents lstSubbasins As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Cancel and Save start disabled, as do the parameter groups.
    ''' </summary>
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    ''' <summary>
    ''' Edit is the only starting-enabled button besides Exit.
    ''' </summary>
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    ''' <summary>
    ''' The label starts as "()" and sits at x=152, just right of cboWeather.
    ''' </summary>
    Friend WithEvents lblWeatherUnits As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Every month box is disabled by itself as well as through grpWeather, so enabling the group
    ''' alone leaves them disabled.
    ''' </summary>
    Friend WithEvents txtDec As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtJun As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtNov As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtMay As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtOct As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtApr As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSep As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtMar As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAug As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFeb As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtJul As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' The month boxes form two rows 72 pixels apart. Jan to Jun run along y=40 from x=216 to 576,
    ''' and Jul to Dec run along y=88 in the same columns. Tab indexes 12 to 23 go Jan to Dec, so
    ''' Tab moves across the top row before the bottom row.
    ''' </summary>
    Friend WithEvents txtJan As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Unlike the month boxes, these text boxes are not disabled one by one. Enabling this group
    ''' alone makes the station fields editable.
    ''' </summary>
    Friend WithEvents grpParams As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' DropDownList limits the text to the fourteen listed codes. Load picks TMPMX.
    ''' </summary>
    Friend WithEvents cboWeather As System.Windows.Forms.ComboBox
    Friend WithEvents txtWELEV As System.Windows.Forms.TextBox
    Friend WithEvents txtRAIN_YRS As System.Windows.Forms.TextBox
    Friend WithEvents txtWLONGITUDE As System.Windows.Forms.TextBox
    Friend WithEvents txtWLATITUDE As System.Windows.Forms.TextBox
    Friend WithEvents txtSTATION As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The group starts disabled and sits at y=88, directly under grpParams, which spans y=8 to 80.
    ''' </summary>
    Friend WithEvents grpWeather As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' GroupBox2 has no caption and no child controls.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu

#End Region

End Class
