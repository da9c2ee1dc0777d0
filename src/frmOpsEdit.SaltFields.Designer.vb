Partial Class frmOpsEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtSALT9_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT8_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT8_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT8_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtSALT8_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT7_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT7_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT7_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtSALT7_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT6_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT6_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT6_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtSALT6_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT5_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT5_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT5_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtSALT5_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT4_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT4_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT4_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtSALT4_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT3_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT3_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT3_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtSALT3_SURQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT2_TILEQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT2_GWQ As System.Windows.Forms.TextBox
    Friend WithEvents txtSALT2_LATQ As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtSALT2_SURQ As System.Windows.Forms.TextBox
End Class
