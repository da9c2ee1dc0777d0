Imports System.Data.OleDb
''' <summary>
''' Start of the standalone editor: the project database is the first argument, or is picked in a
''' file dialog. The project is opened and brought up to date, then the main window is shown.
''' </summary>
Module mStart

    Public Sub Main(ByVal args() As String)
        Dim strProject As String
        Application.EnableVisualStyles()
        If args.Length > 0 Then
            strProject = args(0)
        Else
            Dim dlgOpen As New OpenFileDialog
            dlgOpen.Filter = "Project database (*.mdb)|*.mdb"
            If dlgOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
            strProject = dlgOpen.FileName
        End If
        If OpenProject(strProject) Then Application.Run(New frmMain)
    End Sub

    ''' <summary>
    ''' Sets the paths the GIS host would set (SetTxtInOutPath), opens both databases and runs
    ''' CheckUpdate. A project that can't be opened is reported and False is returned.
    ''' </summary>
    Public Function OpenProject(ByVal strProject As String) As Boolean
        Try
            strSWATAppPath = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location).Replace("/", "\")
            If Not strSWATAppPath.EndsWith("\") Then strSWATAppPath = strSWATAppPath & "\"
            m_wsnOutGDB = IO.Path.GetFullPath(strProject).Replace("/", "\")
            m_wsnProject = FileDir(m_wsnOutGDB)
            m_wsnTextInOut = m_wsnProject & "\Scenarios\Default\TxtInOut"

            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            Dim dtProgress As New DataTable
            Dim adpProgress As New OleDbDataAdapter(New OleDbCommand("SELECT * FROM MasterProgress;", cnSwatInput))
            adpProgress.Fill(dtProgress)
            m_wsnSwatGDB = dtProgress.Rows(0)("SwatGDB")
            ' CheckUpdate opens both databases on connections of its own and closes them when done.
            cnSwatInput.Close()

            If Not CheckUpdate() Then Return False
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()
            Return True
        Catch ex As Exception
            MsgBox("The project " & strProject & " could not be opened: " & ex.Message, MsgBoxStyle.Critical, "Project editor")
            Return False
        End Try
    End Function
End Module
