Partial Class frmResEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtRES_NO3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRES_ORGN As System.Windows.Forms.TextBox
    Friend WithEvents txtRES_SOLP As System.Windows.Forms.TextBox
    Friend WithEvents txtSECCIR As System.Windows.Forms.TextBox
    Friend WithEvents txtRES_ORGP As System.Windows.Forms.TextBox
    Friend WithEvents txtNSETLR2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPSETLR2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNSETLR1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPSETLR1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNDTARGR As System.Windows.Forms.TextBox
    Friend WithEvents txtRESDAYO As System.Windows.Forms.TextBox
    Friend WithEvents cboIRES1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIRES2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtIYRES As System.Windows.Forms.TextBox
    Friend WithEvents lblResOut As System.Windows.Forms.Label
    Friend WithEvents grpMonth As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents txtCHLAR As System.Windows.Forms.TextBox
    Friend WithEvents txtLKSPSTCONC As System.Windows.Forms.TextBox

End Class
