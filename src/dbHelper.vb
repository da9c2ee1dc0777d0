' Runs SQL against a Jet database file whose path is held in DBPath, returning either a filled
' DataTable or a single value. Each call builds its own connection from the current path, opens
' it, and disposes it when the Using block ends. DBPath must therefore be set before any query,
' and it can change between calls.
Imports System.Data.OleDb

Public Class DBHelper

    Private _DBPath As String

    Public Property DBPath() As String
        Get
            Return Me._DBPath
        End Get
        Set(ByVal value As String)
            Me._DBPath = value
        End Set
    End Property

    Private Function ConnectionString() As String
        Return String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};", DBPath)
    End Function

    Public Function GetDataTable(ByVal sql As String) As DataTable
        Dim outTbl As New DataTable
        Using connection As New OleDbConnection(ConnectionString)
            Dim command As New OleDbCommand(sql)
            Dim data As New OleDbDataAdapter(command)
            data.SelectCommand.Connection = connection
            connection.Open()
            data.Fill(outTbl)
            connection.Close()
        End Using

        Return outTbl
    End Function

    Public Function GetScalar(ByVal sql As String) As Object
        Dim retScalar As Object
        Using connection As New OleDbConnection(ConnectionString)
            Dim command As New OleDbCommand(sql)
            command.Connection = connection
            connection.Open()
            ' ExecuteScalar returns the first column of the first row, or Nothing when the query
            ' yields no rows.
            retScalar = command.ExecuteScalar()
            connection.Close()
        End Using

        Return retScalar
    End Function

End Class
