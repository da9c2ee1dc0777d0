Partial Public Class frmBsnEdit
    Inherits System.Windows.Forms.Form


End Class
