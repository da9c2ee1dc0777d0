Option Strict Off
Option Explicit On
Partial Public Class frmHruEdit
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Builds the controls here; the Load handler then fills their values from the databases.
	''' </summary>
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
End Class
