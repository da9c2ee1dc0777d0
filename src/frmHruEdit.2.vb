Option Strict Off
Option Explicit On
Partial Public Class frmHruEdit
	Inherits System.Windows.Forms.Form
End Class
