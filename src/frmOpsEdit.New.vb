Partial Public Class frmOpsEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MyBase.New must run first so the Form is set up before InitializeComponent creates and lays
    ''' out the controls. Until InitializeComponent assigns each WithEvents field below, that field
    ''' is Nothing and any handler bound to it by a Handles clause is not attached.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' m_HelpItem_Click has no Handles clause for this item, so a click reaches that handler only
    ''' if a handler is added for it at run time.
    ''' </summary>
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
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
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label

    ''' <summary>
    ''' These data fields are Private and not declared WithEvents, so no Handles clause can bind to
    ''' their events. The constructor itself assigns none of them, so each holds Nothing until other
    ''' code in the class sets it.
    ''' </summary>
    Private cmdSwat As System.Data.OleDb.OleDbCommand
    Private adpSwatGDB As System.Data.OleDb.OleDbDataAdapter
    Private cmdSwatGDB As System.Data.OleDb.OleDbCommand
    Private dsSwat As DataSet
    Private tbHru As DataTable
    Private tbRange As DataTable
End Class
