''' <summary>
''' Reference table opened from the crop editor: Manning's roughness coefficient "n" for overland
''' flow by surface condition (chosen value and range, as the model's input documentation gives
''' them).
''' </summary>
Public Class frmLookUpOVN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row comes from a pipe-separated string, and an empty part leaves its column blank.
    ''' </summary>
    Friend WithEvents lvwOVN As System.Windows.Forms.ListView

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lvwOVN = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        Me.lvwOVN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwOVN.View = System.Windows.Forms.View.Details
        Me.lvwOVN.FullRowSelect = True
        Me.lvwOVN.Columns.Add("Characteristics of land surface", 300)
        Me.lvwOVN.Columns.Add("Chosen value", 90)
        Me.lvwOVN.Columns.Add("Range", 90)
        For Each strRow As String In New String() { _
            "Fallow, no residue|0.010|0.008-0.012", _
            "Conventional tillage, no residue|0.090|0.060-0.120", _
            "Conventional tillage, residue|0.190|0.160-0.220", _
            "Chisel plow, no residue|0.090|0.060-0.120", _
            "Chisel plow, residue|0.130|0.100-0.160", _
            "Fall disking, residue|0.400|0.300-0.500", _
            "No till, no residue|0.070|0.040-0.100", _
            "No till, 0.5-1 t/ha residue|0.120|0.070-0.170", _
            "No till, 2-9 t/ha residue|0.300|0.170-0.470", _
            "Rangeland, 20% cover|0.600|", _
            "Short grass prairie|0.150|0.100-0.200", _
            "Dense grass|0.240|0.170-0.300", _
            "Bermudagrass|0.410|0.300-0.480"}
            Me.lvwOVN.Items.Add(New System.Windows.Forms.ListViewItem(strRow.Split("|"c)))
        Next
        Me.ClientSize = New System.Drawing.Size(500, 300)
        Me.Controls.Add(Me.lvwOVN)
        Me.Name = "frmLookUpOVN"
        Me.Text = "Manning's roughness coefficient for overland flow"
        Me.ResumeLayout(False)
    End Sub
End Class
