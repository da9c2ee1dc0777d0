Partial Class frmSnowEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the base Form constructor and then InitializeComponent. Every WithEvents control field
    ''' below stays Nothing until that call assigns it, so any code that reads a control has to run
    ''' after it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each control field is declared WithEvents, so assigning a different control to the field
    ''' moves any Handles-clause handlers from the old control to the new one. Adding a control
    ''' another way, without assigning the field, gives it no handlers.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents grpElevBand As System.Windows.Forms.GroupBox
    Friend WithEvents grpSelected As System.Windows.Forms.GroupBox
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
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' lbl42 and Label42, declared further down, are two separate fields, so the number in a
    ''' label's name does not tell you which group or band the label belongs to.
    ''' </summary>
    Friend WithEvents lbl42 As System.Windows.Forms.Label
    Friend WithEvents chkAllSubs As System.Windows.Forms.CheckBox
    Friend WithEvents chkCurrentSub As System.Windows.Forms.CheckBox
    Friend WithEvents chkExtendAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelSubs As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lstSubbasins As System.Windows.Forms.ListBox
    ''' <summary>
    ''' The SFTMP boxes, and the SMTMP boxes after them, are declared in band order 1 to 10, one
    ''' field for each band, so a name made from the prefix and a band number from 1 to 10 always
    ''' matches one of these fields.
    ''' </summary>
    Friend WithEvents txtSFTMP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP6 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP7 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP8 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP9 As System.Windows.Forms.TextBox
    Friend WithEvents txtSFTMP10 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP6 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP7 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP8 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP9 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTMP10 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Only bands 5, 9 and 10 of the SMFMX set are declared here. Bands 1 to 4 and 6 to 8 come
    ''' later, each after a label, so a search for the full set of ten has to cover both places.
    ''' </summary>
    Friend WithEvents txtSMFMX5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMFMX9 As System.Windows.Forms.TextBox
    Friend WithEvents txtSMFMX10 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Both adapters start as Nothing. The close handler calls adpSwat.Update whenever the submit
    ''' flag is True, so adpSwat must be assigned before that flag is set. It must also have
    ''' commands for whatever rows were added, changed or deleted, or Update throws
    ''' InvalidOperationException for those rows.
    ''' </summary>
    Private adpSwat, adpSwatGDB As OleDb.OleDbDataAdapter
    Private cmdSwat, cmdSwatGDB As OleDb.OleDbCommand
    ''' <summary>
    ''' When the form closes with the flag set, dsSwat must hold a table named tblSno, because
    ''' Update with a table name that is not in the dataset throws rather than writing nothing. Only
    ''' rows whose RowState is not Unchanged are sent, so an AcceptChanges call on that table before
    ''' closing leaves nothing to save.
    ''' </summary>
    Private dsSwat As DataSet
    Private tbRange As DataTable
    Private lstParams As List(Of String)
    Private strUpdate As String
    Private pcUpdate As OleDb.OleDbParameterCollection
    ''' <summary>
    ''' A Boolean field starts as False, so closing the form before anything sets this flag skips
    ''' the write completely. A save therefore needs the flag set first and the form closed after.
    ''' </summary>
    Private bolSubmitChanges As Boolean
    Private valSub As String

    ''' <summary>
    ''' The numeric suffix on each text box is its elevation band, 1 to 10. Declaration order does
    ''' not follow band order, so find controls by suffix rather than by position.
    ''' </summary>
    Friend WithEvents txtSMFMX4 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMX8 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMX3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMX7 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMX2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMX6 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMX1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This group holds the ten txtSMFMN boxes, one for each band.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' The SMFMN boxes are declared in the band order 10, 5, 9, 4, 8, 3, 7, 2, 6, 1, each after its
    ''' own label, so a box's place in the list does not give its band. The SMFMX boxes above follow
    ''' the same order, split across two blocks.
    ''' </summary>
    Friend WithEvents txtSMFMN10 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN5 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN9 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN4 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN8 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN3 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN7 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN2 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN6 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtSMFMN1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This group holds the ten txtTIMP boxes, one for each band.
    ''' </summary>
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' The TIMP boxes follow the same 10, 5, 9, 4, 8, 3, 7, 2, 6, 1 sequence, all within this one
    ''' block. All five parameter sets therefore share the suffixes 1 to 10, so a band's values can
    ''' be read across the sets by suffix alone.
    ''' </summary>
    Friend WithEvents txtTIMP10 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP5 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP9 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP4 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP8 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP3 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP7 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP6 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtTIMP1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ToolTip is a component, not a control, so it does not appear in the form's Controls
    ''' collection. Its text is attached to each control through the tooltip itself, not through a
    ''' property on the control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Writing on close means every way of closing the form reaches the gate below, so the save
    ''' depends on the flag and not on which button closed the form.
    ''' </summary>
    Private Sub frmSnowEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a confirmed edit writes back to tblSno; any other close leaves the stored table
        ' untouched by this handler.
        If bolSubmitChanges = True Then
            'update the dataset and tables
            adpSwat.Update(dsSwat, "tblSno")
        End If
    End Sub

End Class
