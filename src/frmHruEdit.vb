Imports System.Data.OleDb

Partial Public Class frmHruEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The subbasin number, land use, soil and slope chosen by the user together select the unit
    ''' being edited. They are public, so code outside the form can read or set them.
    ''' </summary>
    Public valSub As Int32
    ''' <summary>
    ''' The single As clause gives all three names the String type. Each starts as Nothing until
    ''' code assigns it, so code reading them must allow for Nothing as well as for an empty string.
    ''' </summary>
    Public strLu, strSoil, strSlope As String
    ''' <summary>
    ''' Both are Int32 and start at 0. Being private, they can be changed only by code in this
    ''' class, unlike the public selection fields above.
    ''' </summary>
    Private valHRU, valPotHru As Int32

    ''' <summary>
    ''' Starts as Nothing and must be created before any adapter fills it or any table is read from
    ''' it.
    ''' </summary>
    Public dsHruInput As DataSet
    ''' <summary>
    ''' OleDbDataAdapter.Fill opens a closed connection and closes it again afterwards. Update sends
    ''' each added, changed or deleted row through the matching insert, update or delete command, so
    ''' only rows whose state has changed are written.
    ''' </summary>
    Public adpHruInput As OleDbDataAdapter
    ''' <summary>
    ''' The command builder derives the insert, update and delete commands from the adapter's select
    ''' command. That select must return a primary key or unique column; without one, saving edited
    ''' rows through the adapter fails instead of writing them.
    ''' </summary>
    Public cbHruInput As OleDbCommandBuilder
    ''' <summary>
    ''' An OleDbCommand carries its own SQL text and connection. OLE DB parameters are positional
    ''' and marked by question marks, so parameters must be added in the order they appear in the
    ''' text.
    ''' </summary>
    Public cmdHruInput As OleDbCommand
    ''' <summary>
    ''' A DataTable keeps each row's original and current values until AcceptChanges is called,
    ''' which is how an adapter tells edited rows from unchanged ones when saving.
    ''' </summary>
    Public tbHru As DataTable

    ''' <summary>
    ''' Fill adds rows to a table rather than clearing it first. If the table has a primary key,
    ''' rows with a matching key are refreshed; without one, filling the same table twice duplicates
    ''' its rows.
    ''' </summary>
    Public adpSubInput As OleDbDataAdapter
    Public cmdSubInput As OleDbCommand
    Public tbSub As DataTable

    ''' <summary>
    ''' A dataset separate from dsHruInput, so tables filled into one are not visible through the
    ''' other.
    ''' </summary>
    Public dsSwatInput As DataSet
    Public adpSwatInput As OleDbDataAdapter
    Public cmdSwatInput As OleDbCommand

    ''' <summary>
    ''' An adapter throws when Fill is called while its SelectCommand is Nothing, so a command such
    ''' as cmdSwatGDB must be assigned to it, with a connection, before filling.
    ''' </summary>
    Public adpSwatGDB As OleDbDataAdapter
    Public cmdSwatGDB As OleDbCommand

    Public tbRange As DataTable
    ''' <summary>
    ''' Hashtable keeps its values as Object, so a value read from it must be converted before
    ''' comparing it with parMin or parMax. Looking up a key that is absent returns Nothing rather
    ''' than raising an error, so a parameter with no stored bound is not rejected at lookup.
    ''' </summary>
    Private htMax As New Hashtable
    ''' <summary>
    ''' Same lookup rules as htMax. If a stored bound is converted with CDbl, a missing key gives
    ''' Nothing, and CDbl(Nothing) is 0, so a missing minimum reads as 0 rather than as no limit.
    ''' </summary>
    Private htMin As New Hashtable
    ''' <summary>
    ''' Both start at 0.0, and with parMin 0 and parMax 0 only an entry of exactly 0 lies within the
    ''' range, so they must be set from the stored bounds before a value is checked.
    ''' </summary>
    Private parMin, parMax As Double
    ''' <summary>
    ''' An upper bound of 52 gives 53 slots, indices 0 through 52, and every string starts as
    ''' Nothing.
    ''' </summary>
    Public ArrayParam(52) As String
    ''' <summary>
    ''' Has the same upper bound as ArrayParam, so an index valid in one is valid in the other. Its
    ''' slots hold no text box until code stores one there.
    ''' </summary>
    Public ArrayTextBox(52) As TextBox

    Private m_strHelpItem As String
    ''' <summary>
    ''' Created with the form, but shown only once added to a menu's items. A context menu appears
    ''' only when assigned to a control or shown from code.
    ''' </summary>
    Private m_HelpItem As New MenuItem

    ''' <summary>
    ''' A WithEvents field keeps the event handlers declared with Handles clauses attached to
    ''' whatever control the field holds. Renaming or removing one of these fields breaks every
    ''' Handles clause that names it.
    ''' </summary>
    Friend WithEvents txtDIS_STREAM As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtEVPOT As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls on a tab page that is not selected still exist and keep their Text, so values
    ''' entered there survive switching between tabs.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Disabling a group box disables every control inside it, so a whole set of parameter boxes
    ''' can be locked or unlocked through its Enabled property.
    ''' </summary>
    Friend WithEvents grpCarbon As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String, so a value read from these boxes must be parsed before a
    ''' range test. CDbl on an empty box raises an InvalidCastException rather than giving 0.
    ''' </summary>
    Friend WithEvents txtCFDEC As System.Windows.Forms.TextBox
    Friend WithEvents txtCFH As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtCF As System.Windows.Forms.TextBox
    Friend WithEvents grpUrbBMPs As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtSOLN_CON As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtSOLP_CON As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtORGP_CON As System.Windows.Forms.TextBox
    Friend WithEvents txtORGN_CON As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtSED_CON As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents grpDrainmod As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtPC As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtLATKSATF As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtDRAIN_CO As System.Windows.Forms.TextBox
    Friend WithEvents txtSDRAIN As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtRE As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents grpPothole As System.Windows.Forms.GroupBox
    Friend WithEvents txtN_LNCO As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtN_LN As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtN_LAG As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtN_REDUC As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtPOT_SOLP As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtPOT_K As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtPOT_NO3L As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtPOT_NSED As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtPOT_VOL As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtPOT_TILE As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPOT_VOLX As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtR2ADJ As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtSURLAG As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtIWETGW As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtIWETILE As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtSDNCO As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtPSP As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtPHOSKD As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtNPERCO As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtCDN As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtCMN As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label

    ''' <summary>
    ''' Starts as Nothing, like the other help string field, until code assigns it.
    ''' </summary>
    Private m_HelpItemLoc As String

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The designer keeps disposable non-visual components in this container, so they are released
    ''' when the form is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Same Enabled rule as the other group boxes; its child boxes follow its state.
    ''' </summary>
    Friend WithEvents grpParams As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Check boxes do not exclude each other as radio buttons do, so any combination of these four
    ''' may be checked at once unless event handlers clear the others.
    ''' </summary>
    Friend WithEvents chkSelHrus As System.Windows.Forms.CheckBox
    Friend WithEvents chkCurrentHru As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllHrus As System.Windows.Forms.CheckBox
    Friend WithEvents chkExtendAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents grpSelected As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A list box with no selection has SelectedIndex -1 and SelectedItem Nothing, so reading a
    ''' choice from these lists must allow for that case.
    ''' </summary>
    Friend WithEvents lstLandUse As System.Windows.Forms.ListBox
    Friend WithEvents lstSoils As System.Windows.Forms.ListBox
    Friend WithEvents lstSubbasins As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Buttons raise Click only while enabled, so their Enabled state decides which of these
    ''' actions the user can take at each step.
    ''' </summary>
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents txtHRU_FR As System.Windows.Forms.TextBox
    Friend WithEvents txtERORGP As System.Windows.Forms.TextBox
    Friend WithEvents txtRSDIN As System.Windows.Forms.TextBox
    Friend WithEvents txtERORGN As System.Windows.Forms.TextBox
    Friend WithEvents txtEPCO As System.Windows.Forms.TextBox
    Friend WithEvents txtCANMX As System.Windows.Forms.TextBox
    Friend WithEvents txtESCO As System.Windows.Forms.TextBox
    Friend WithEvents txtSLSOIL As System.Windows.Forms.TextBox
    Friend WithEvents txtLAT_SED As System.Windows.Forms.TextBox
    Friend WithEvents txtOV_N As System.Windows.Forms.TextBox
    Friend WithEvents txtHRU_SLP As System.Windows.Forms.TextBox
    Friend WithEvents txtPOT_FR As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtFLD_FR As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRIP_FR As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtDEP_IMP As System.Windows.Forms.TextBox
    Friend WithEvents txtSLSUBBSN As System.Windows.Forms.TextBox
    ''' <summary>
    ''' One ToolTip component holds the text for any number of controls, set per control with
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' Follows the same selection rules as the other three lists, including SelectedIndex -1 when
    ''' nothing is chosen.
    ''' </summary>
    Friend WithEvents lstSlope As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Its MenuItems collection is where a MenuItem such as the one in m_HelpItem must be added
    ''' before it can be shown.
    ''' </summary>
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Declared apart from the other parameter boxes, but like them a TextBox whose Text must be
    ''' parsed before use as a number.
    ''' </summary>
    Friend WithEvents txtLAT_TTIME As System.Windows.Forms.TextBox

#End Region

End Class
