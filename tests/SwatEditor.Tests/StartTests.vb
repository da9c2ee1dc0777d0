Public Class StartTests
    <Fact>
    Public Sub OpensTheSampleProjectThroughTheStart()
        Dim strProject As String = OpenSampleProject()
        Assert.Equal(IO.Path.GetFullPath(strProject).Replace("/", "\"), m_wsnOutGDB)
        Assert.EndsWith("\", strSWATAppPath)
        Assert.EndsWith("\Scenarios\Default\TxtInOut", m_wsnTextInOut)
        Assert.EndsWith("Parameters.mdb", m_wsnSwatGDB)
        Assert.Equal(ConnectionState.Open, cnSwatInput.State)
        Assert.Equal(ConnectionState.Open, cnSwatParam.State)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub AProjectThatDoesNotExistIsReported()
        OnUi(Sub() Assert.False(mStart.OpenProject("/nowhere/none.mdb")))
        Assert.Contains("could not be opened", Messages.Last())
    End Sub
End Class
