''' <summary>
''' The main window: one button for each editor.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdBsn As System.Windows.Forms.Button
    Friend WithEvents cmdCrop As System.Windows.Forms.Button
    Friend WithEvents cmdSubInput As System.Windows.Forms.Button

    Public Sub New()
        ' InitializeComponent builds the title from m_wsnOutGDB, so the window shows that value as
        ' it stood when the form was created.
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.cmdBsn = New System.Windows.Forms.Button
        Me.cmdCrop = New System.Windows.Forms.Button
        Me.cmdSubInput = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.cmdBsn.Location = New System.Drawing.Point(12, 12)
        Me.cmdBsn.Size = New System.Drawing.Size(260, 28)
        Me.cmdBsn.Text = "General watershed parameters"
        Me.cmdCrop.Location = New System.Drawing.Point(12, 46)
        Me.cmdCrop.Size = New System.Drawing.Size(260, 28)
        Me.cmdCrop.Text = "Crop database"
        Me.cmdSubInput.Location = New System.Drawing.Point(12, 80)
        Me.cmdSubInput.Size = New System.Drawing.Size(260, 28)
        Me.cmdSubInput.Text = "Subbasin inputs"
        Me.ClientSize = New System.Drawing.Size(284, 120)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdBsn, Me.cmdCrop, Me.cmdSubInput})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Text = "Project editor: " & FileName(m_wsnOutGDB)
        Me.ResumeLayout(False)
    End Sub

    Private Sub cmdBsn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBsn.Click
        ' Each click makes a new editor and stores it in the shared variable, and Show does not
        ' wait, so repeat clicks open more windows.
        frmBsnEditForm = New frmBsnEdit
        frmBsnEditForm.Show()
    End Sub

    Private Sub cmdCrop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCrop.Click
        frmCropEditForm = New frmCropEdit
        frmCropEditForm.Show()
    End Sub

    Private Sub cmdSubInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSubInput.Click
        frmEditSubInputForm = New frmEditSubInput
        frmEditSubInputForm.Show()
    End Sub
End Class
