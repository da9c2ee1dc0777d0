' Builds the point-source, inlet and reservoir tables in the Access input database and writes
' their text files. Each routine opens Jet OLE DB connections held in shared EditorGlobals fields,
' drops and recreates its table from a range-table template, reads the matching subbasins from
' MonitoringPoint and inserts one default row per subbasin. pp and ppi then close the connections,
' set EditorGlobals.sPointType and call PrintPpDatFileDefault once per subbasin. res reopens the
' input database, reads its whole table back and hands it to PrintResFile and PrintLwqFile. Errors
' go to a message box, and Finally closes whatever connections remain.
Imports System.Data.OleDb

Partial Public Module mWriteInputFiles


#Region "Supporting Methods"


    ''' <summary>
    ''' Handles monitoring points of type P or D and writes their files with sPointType set to "PS".
    ''' </summary>
    Public Sub pp()

        Try

            ' Both fields are shared module-wide, so each call replaces whatever connection
            ' objects they held before.
            EditorGlobals.cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
            EditorGlobals.cnSwatInput.Open()
            EditorGlobals.cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
            EditorGlobals.cnSwatParam.Open()

            Dim strSql As String = Nothing
            Dim strSql1 As String = Nothing
            Dim io As Integer
            Dim cmd As OleDbCommand
            Dim da As OleDbDataAdapter
            Dim daTable As DataTable

            'make sure table does not already exist in input database - if it does, drop it.
            If AccessTableExists2(EditorGlobals.cnSwatInput, "pp") Then
                ' Dropping first makes each run start from an empty table instead of adding to
                ' rows from an earlier run.
                strSql = "DROP TABLE pp;"
                cmd = New OleDbCommand(strSql, EditorGlobals.cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            End If

            ' The pp table takes its structure from the PPrng range table.
            CreateTableStructure("PPrng", "pp")

            ' ORDER BY makes the rows insert, and the files write, in ascending subbasin order.
            cmd = New OleDbCommand("SELECT Subbasin FROM MonitoringPoint WHERE (Type = 'P' OR Type = 'D') ORDER BY Subbasin;", EditorGlobals.cnSwatInput)
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            daTable = New DataTable
            da.Fill(daTable)

            ' The default INSERT text is fetched once and reused for every subbasin.
            strSql = GetTableDefaultsSQL("PPrng", "pp")

            For io = 0 To daTable.Rows.Count - 1
                ' Turns the literal first value into a placeholder, e.g. "VALUES (1, 0.5" becomes
                ' "VALUES(?, 0.5", so each row gets its own subbasin. If the text lacks "VALUES
                ' (1" with that exact spacing, nothing is replaced.
                strSql1 = strSql.Replace("VALUES (1", "VALUES(?")
                cmd = New OleDbCommand(strSql1, EditorGlobals.cnSwatInput)
                ' OLE DB binds ? markers by position, so this value fills the first one and its
                ' name plays no part.
                cmd.Parameters.AddWithValue("@Subbasin", daTable.Rows(io).Item(0))
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            Next

            ' The DataTable stays usable after the close because it holds a copy of the query
            ' result.
            EditorGlobals.cnSwatInput.Close()
            EditorGlobals.cnSwatParam.Close()

            ' Set once before the loop, so every PrintPpDatFileDefault call below sees "PS".
            EditorGlobals.sPointType = "PS"

            For io = 0 To daTable.Rows.Count - 1
                ' Each Subbasin value is converted with CInt, so a null or non-numeric value
                ' raises an error and jumps to the Catch.
                PrintPpDatFileDefault(CInt(daTable.Rows(io).Item(0)))
            Next


        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.pp", MsgBoxStyle.Information, "ArcSWAT")
        Finally
            ' Closing an OleDbConnection that is already closed does not raise an error, so
            ' repeating the close after the normal path is harmless.
            If EditorGlobals.cnSwatInput IsNot Nothing Then EditorGlobals.cnSwatInput.Close()
            If EditorGlobals.cnSwatParam IsNot Nothing Then EditorGlobals.cnSwatParam.Close()
        End Try

    End Sub

    Public Sub ppi()

        Try

            EditorGlobals.cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
            EditorGlobals.cnSwatInput.Open()
            EditorGlobals.cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
            EditorGlobals.cnSwatParam.Open()

            Dim strSql As String = Nothing
            Dim strSql1 As String = Nothing
            Dim io As Integer
            Dim cmd As OleDbCommand
            Dim da As OleDbDataAdapter
            Dim daTable As DataTable

            'make sure table does not already exist in input database - if it does, drop it.
            If AccessTableExists2(EditorGlobals.cnSwatInput, "ppi") Then
                strSql = "DROP TABLE ppi;"
                cmd = New OleDbCommand(strSql, EditorGlobals.cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            End If

            CreateTableStructure("PPIrng", "ppi")

            ' Only inlet-type points are selected here.
            cmd = New OleDbCommand("SELECT Subbasin FROM MonitoringPoint WHERE (Type = 'I' OR Type = 'W') ORDER BY Subbasin;", EditorGlobals.cnSwatInput)
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            daTable = New DataTable
            da.Fill(daTable)

            strSql = GetTableDefaultsSQL("PPIrng", "ppi")

            For io = 0 To daTable.Rows.Count - 1
                strSql1 = strSql.Replace("VALUES (1", "VALUES(?")
                cmd = New OleDbCommand(strSql1, EditorGlobals.cnSwatInput)
                cmd.Parameters.AddWithValue("@Subbasin", daTable.Rows(io).Item(0))
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            Next

            EditorGlobals.cnSwatInput.Close()
            EditorGlobals.cnSwatParam.Close()

            ' Set before the loop, so every PrintPpDatFileDefault call below sees "INLET".
            EditorGlobals.sPointType = "INLET"

            For io = 0 To daTable.Rows.Count - 1
                PrintPpDatFileDefault(CInt(daTable.Rows(io).Item(0)))
            Next

        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.ppi", MsgBoxStyle.Information, "ArcSWAT")
        Finally
            If EditorGlobals.cnSwatInput IsNot Nothing Then EditorGlobals.cnSwatInput.Close()
            If EditorGlobals.cnSwatParam IsNot Nothing Then EditorGlobals.cnSwatParam.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as pp for type R points, plus an update per row, then prints from the table
    ''' instead of per subbasin.
    ''' </summary>
    Public Sub res()

        Try

            EditorGlobals.cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
            EditorGlobals.cnSwatInput.Open()
            EditorGlobals.cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
            EditorGlobals.cnSwatParam.Open()

            Dim strSql As String = Nothing
            Dim strSql1 As String = Nothing
            Dim strSql2 As String = Nothing
            Dim io As Integer
            Dim cmd As OleDbCommand
            Dim da As OleDbDataAdapter
            Dim daTable As DataTable
            Dim daTblResFile As DataTable

            'make sure table does not already exist in input database - if it does, drop it.
            If AccessTableExists2(EditorGlobals.cnSwatInput, "res") Then
                strSql = "DROP TABLE res;"
                cmd = New OleDbCommand(strSql, EditorGlobals.cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            End If

            CreateTableStructure("resrng", "res")

            cmd = New OleDbCommand("SELECT Subbasin FROM MonitoringPoint WHERE (Type = 'R') ORDER BY Subbasin;", EditorGlobals.cnSwatInput)
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            daTable = New DataTable
            da.Fill(daTable)

            strSql = GetTableDefaultsSQL("resrng", "res")

            'Insert need records defaults - initialized to default db values
            For io = 0 To daTable.Rows.Count - 1
                strSql1 = strSql.Replace("VALUES (1", "VALUES(?")
                cmd = New OleDbCommand(strSql1, EditorGlobals.cnSwatInput)
                cmd.Parameters.AddWithValue("@Subbasin", daTable.Rows(io).Item(0))
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()

                ' Positional binding fills RES_SUB first, then SUBBASIN. Subbasin 7 gives RES_SUB
                ' = 7 on the row WHERE SUBBASIN = 7, the row just inserted.
                strSql2 = "UPDATE res SET RES_SUB = ? WHERE SUBBASIN = ?;"
                cmd = New OleDbCommand(strSql2, EditorGlobals.cnSwatInput)
                cmd.Parameters.AddWithValue("@ResSub", daTable.Rows(io).Item(0))
                cmd.Parameters.AddWithValue("@Subbasin", daTable.Rows(io).Item(0))
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()

            Next

            EditorGlobals.cnSwatInput.Close()
            EditorGlobals.cnSwatParam.Close()

            'open the input database again
            EditorGlobals.cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
            EditorGlobals.cnSwatInput.Open()

            ' Reads every res row, including the RES_SUB values just set, and both printers
            ' receive the same table.
            cmd = New OleDbCommand("SELECT * FROM res;", EditorGlobals.cnSwatInput)
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            daTblResFile = New DataTable
            da.Fill(daTblResFile)

            PrintResFile(daTblResFile)
            PrintLwqFile(daTblResFile)

            EditorGlobals.cnSwatInput.Close()

        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.pp", MsgBoxStyle.Information, "ArcSWAT")
        Finally
            ' Closes the reopened input connection if a printer fails. The parameter connection
            ' was already closed above.
            If EditorGlobals.cnSwatInput IsNot Nothing Then EditorGlobals.cnSwatInput.Close()
            If EditorGlobals.cnSwatParam IsNot Nothing Then EditorGlobals.cnSwatParam.Close()
        End Try

    End Sub
#End Region

End Module
