''' <summary>
''' The help window: the PDF viewer control showing the help document from the program's Docs
''' folder. noclose stays True while the window is open, so the editors reuse it.
''' </summary>
Public Class frmHelpMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ASPDF_WD As AxAcroPDFLib.AxAcroPDF
    Public noclose As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        noclose = True
    End Sub

    Private Sub InitializeComponent()
        Me.ASPDF_WD = New AxAcroPDFLib.AxAcroPDF
        Me.SuspendLayout()
        Me.ASPDF_WD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(Me.ASPDF_WD)
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Text = "Help"
        Me.ResumeLayout(False)
    End Sub

    Private Sub frmHelpMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASPDF_WD.LoadFile(strSWATAppPath & "Docs\Help.pdf")
    End Sub

    Private Sub frmHelpMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        noclose = False
    End Sub
End Class
