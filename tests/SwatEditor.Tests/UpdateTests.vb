''' <summary>
''' The project update that runs when a project is opened (mStart.OpenProject runs CheckUpdate).
''' </summary>
Public Class UpdateTests
    ''' <summary>Every table of a database, its columns and rows, as one text.</summary>
    Private Shared Function Snapshot(ByVal strDB As String) As String
        Dim sb As New Text.StringBuilder
        For Each t As DataRow In Query("SELECT name FROM sqlite_master WHERE type = 'table' ORDER BY name", strDB).Rows
            Dim dt As DataTable = Query("SELECT * FROM [" & t(0) & "]", strDB)
            sb.AppendLine(t(0) & ": " & String.Join(",", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each r As DataRow In dt.Rows
                sb.AppendLine(String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))
            Next
        Next
        Return sb.ToString()
    End Function

    Private Shared Sub AssertOpenChangesNothing(ByVal strProject As String)
        Dim strParam As String = m_wsnSwatGDB.Replace("\", "/")
        Dim strBefore As String = Snapshot(strProject) & Snapshot(strParam)
        Messages.Clear()
        OnUi(Sub() Assert.True(mStart.OpenProject(strProject)))
        Assert.Empty(Messages)
        Assert.Equal(strBefore, Snapshot(strProject) & Snapshot(strParam))
    End Sub

    <Fact>
    Public Sub ACurrentProjectIsLeftAsItIs()
        Dim strProject As String = OpenSampleProject(False)
        Dim strParam As String = IO.Path.Combine(IO.Path.GetDirectoryName(strProject), "Parameters.mdb")
        Dim strBefore As String = Snapshot(strProject) & Snapshot(strParam)
        OnUi(Sub() Assert.True(mStart.OpenProject(strProject)))
        Assert.Empty(Messages)
        Assert.Equal(strBefore, Snapshot(strProject) & Snapshot(strParam))
        AssertOpenChangesNothing(strProject)
    End Sub
End Class
