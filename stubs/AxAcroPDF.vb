' Stand-in for the Acrobat PDF viewer ActiveX control that the help window hosts (not to be had
' here): a plain control that shows which file and page it was asked for.
Namespace Global.AxAcroPDFLib
    Public Class AxAcroPDF
        Inherits System.Windows.Forms.Label

        Public src As String = ""
        Public CurrentPage As Integer = 1

        Public Function LoadFile(ByVal fileName As String) As Boolean
            src = fileName
            ShowPage()
            Return System.IO.File.Exists(fileName)
        End Function

        Public Sub setCurrentPage(ByVal n As Integer)
            CurrentPage = n
            ShowPage()
        End Sub

        Private Sub ShowPage()
            Me.Text = "Help document: " & src & vbCrLf & "Page " & CurrentPage
        End Sub
    End Class
End Namespace
