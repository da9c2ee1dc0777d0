Option Strict Off
Option Explicit On
Partial Public Class frmBsnEdit
	Inherits System.Windows.Forms.Form
End Class
