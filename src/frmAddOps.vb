''' <summary>
''' The add-operation dialog of the operations editor: lists the operation types that the
''' editor's tabs tp1 to tp11 stand for. OK hands the chosen type's code (valNewOp) and name
''' (strNewOp) to frmOpsEditForm and sets its bAddedOps; Cancel leaves bAddedOps False.
''' </summary>
Public Class frmAddOps
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstOps As System.Windows.Forms.ListBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lstOps = New System.Windows.Forms.ListBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstOps: the item at index i is operation code i + 1
        '
        Me.lstOps.Items.AddRange(New Object() {"Terracing", "Tile Drainage", "Contouring", "Filter Strip", "Strip Cropping", "Fire", "Grassed Waterway", "Plant Parameter Update", "Residue Management", "Generic Conservation Practice", "Salt"})
        Me.lstOps.Location = New System.Drawing.Point(12, 12)
        Me.lstOps.Name = "lstOps"
        Me.lstOps.Size = New System.Drawing.Size(220, 160)
        Me.lstOps.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(12, 180)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 23)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(132, 180)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'frmAddOps
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(244, 215)
        Me.Controls.Add(Me.lstOps)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmAddOps"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Operation"
        Me.ResumeLayout(False)
    End Sub

    Private Sub frmAddOps_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bAddedOps is cleared on every load, so closing the dialog in any way other than OK
        ' leaves it False.
        EditorGlobals.frmOpsEditForm.bAddedOps = False
        lstOps.SelectedIndex = 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' With no item selected, OK does nothing and the dialog stays open.
        If lstOps.SelectedIndex < 0 Then Exit Sub
        ' "Fire" at index 5 gives valNewOp 6.
        EditorGlobals.frmOpsEditForm.valNewOp = lstOps.SelectedIndex + 1
        EditorGlobals.frmOpsEditForm.strNewOp = lstOps.Text
        EditorGlobals.frmOpsEditForm.bAddedOps = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
