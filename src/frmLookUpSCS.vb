''' <summary>
''' Reference table opened from the crop editor: SCS runoff curve numbers for moisture condition
''' II by cover and hydrologic soil group A to D, as the model's input documentation gives them.
''' </summary>
Public Class frmLookUpSCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row splits into seven cells: three descriptions, then numbers for groups A to D.
    ''' </summary>
    Friend WithEvents lvwSCS As System.Windows.Forms.ListView

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lvwSCS = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        Me.lvwSCS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwSCS.View = System.Windows.Forms.View.Details
        Me.lvwSCS.FullRowSelect = True
        Me.lvwSCS.Columns.Add("Land use / cover", 260)
        Me.lvwSCS.Columns.Add("Treatment or practice", 150)
        Me.lvwSCS.Columns.Add("Hydrologic condition", 120)
        For Each strGroup As String In New String() {"A", "B", "C", "D"}
            Me.lvwSCS.Columns.Add(strGroup, 40)
        Next
        For Each strRow As String In New String() { _
            "Fallow|Bare soil||77|86|91|94", _
            "Row crops|Straight row|Poor|72|81|88|91", _
            "Row crops|Straight row|Good|67|78|85|89", _
            "Row crops|Contoured|Poor|70|79|84|88", _
            "Row crops|Contoured|Good|65|75|82|86", _
            "Small grain|Straight row|Poor|65|76|84|88", _
            "Small grain|Straight row|Good|63|75|83|87", _
            "Close-seeded legumes or rotation meadow|Straight row|Poor|66|77|85|89", _
            "Close-seeded legumes or rotation meadow|Straight row|Good|58|72|81|85", _
            "Pasture or range||Poor|68|79|86|89", _
            "Pasture or range||Fair|49|69|79|84", _
            "Pasture or range||Good|39|61|74|80", _
            "Meadow (protected from grazing)||Good|30|58|71|78", _
            "Woods||Poor|45|66|77|83", _
            "Woods||Fair|36|60|73|79", _
            "Woods||Good|30|55|70|77", _
            "Farmsteads|||59|74|82|86", _
            "Open space (lawns, parks)||Good|39|61|74|80", _
            "Residential, 1/8 acre lots (65% impervious)|||77|85|90|92", _
            "Commercial and business (85% impervious)|||89|92|94|95", _
            "Industrial (72% impervious)|||81|88|91|93", _
            "Paved parking lots, roofs, driveways|||98|98|98|98", _
            "Streets and roads|Paved with curbs and storm sewers||98|98|98|98", _
            "Streets and roads|Gravel||76|85|89|91", _
            "Streets and roads|Dirt||72|82|87|89"}
            Me.lvwSCS.Items.Add(New System.Windows.Forms.ListViewItem(strRow.Split("|"c)))
        Next
        Me.ClientSize = New System.Drawing.Size(700, 460)
        Me.Controls.Add(Me.lvwSCS)
        Me.Name = "frmLookUpSCS"
        Me.Text = "SCS runoff curve numbers (moisture condition II)"
        Me.ResumeLayout(False)
    End Sub
End Class
