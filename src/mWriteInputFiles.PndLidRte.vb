' Rebuilds the pond, urban (lid) and reach input tables in the output Access database and writes
' each one out through a print routine. Each routine opens Jet OLE DB connections to the output
' and parameter databases, drops the target table if it exists, and recreates it from its range
' template with CreateTableStructure. It then takes the default INSERT text from
' GetTableDefaultsSQL and rewrites its leading key value once per source row. Finally it reopens
' the output connection, reads the finished table back and sets a completion flag. The connections
' are shared module fields, so on any exception a message box is shown and whichever ones exist
' are closed.
Imports System.Data.OleDb


Partial Public Module mWriteInputFiles
    ''' <summary>
    ''' Builds one default pond record per Watershed row, recreates the empty dpd, wpd, rib and sfb
    ''' tables, and prints the pnd table.
    ''' </summary>
    Public Sub pnd()
        'the *.pnd file holds information about ponds
        '11/23/05 added the following fields: PND_FR, PND_PSA, and PND_PVOL
        '   and removed ORG_SED and ORG_NI
        'Added DPRF 02/29/06
        Try
            'open connections
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()
            'get input data from the database

            Dim sSQL As String


            ' Dropping first lets CreateTableStructure rebuild the table from the current
            ' template, so rows from a previous run are not kept.
            If AccessTableExists2(cnSwatInput, "pnd") Then
                sSQL = "DROP TABLE pnd;"
                Dim cmd0 As New OleDbCommand(sSQL, cnSwatInput)
                cmd0.CommandTimeout = 30
                cmd0.ExecuteNonQuery()

            End If
            CreateTableStructure("pndrng", "pnd")

            ' Only the row count of Watershed is used; the Subbasin values themselves are never
            ' read.
            Dim cmd As New OleDbCommand("SELECT * FROM Watershed ORDER BY Subbasin;", cnSwatInput)
            cmd.CommandTimeout = 30
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As New DataTable
            da.Fill(dt)
            Dim i As Integer

            'Table defaults
            sSQL = GetTableDefaultsSQL("pndrng", "pnd")

            frmWriteTablesForm.PBar.Maximum = dt.Rows.Count
            ' Counting from 1 makes i the record key, so three Watershed rows give keys 1, 2 and
            ' 3.
            For i = 1 To dt.Rows.Count
                frmWriteTablesForm.PBar.Increment(1)
                ' The defaults text must begin its values with "VALUES (1" for this swap to work;
                ' if that text is absent, Replace changes nothing and every row is inserted with
                ' key 1.
                Dim sSQL2 As String = sSQL.Replace("VALUES (1", "VALUES(" & i)

                cmd = New OleDbCommand(sSQL2, cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()


            Next    'Creates an OleDb Command object for each item in the list


            ' These four tables are only rebuilt empty here, and no rows are inserted into them.
            If AccessTableExists2(cnSwatInput, "dpd") Then
                sSQL = "DROP TABLE dpd;"
                Dim cmd0 As New OleDbCommand(sSQL, cnSwatInput)
                cmd0.CommandTimeout = 30
                cmd0.ExecuteNonQuery()

            End If
            CreateTableStructure("dpdrng", "dpd")

            If AccessTableExists2(cnSwatInput, "wpd") Then
                sSQL = "DROP TABLE wpd;"
                Dim cmd0 As New OleDbCommand(sSQL, cnSwatInput)
                cmd0.CommandTimeout = 30
                cmd0.ExecuteNonQuery()
            End If
            CreateTableStructure("wpdrng", "wpd")

            If AccessTableExists2(cnSwatInput, "rib") Then
                sSQL = "DROP TABLE rib;"
                Dim cmd0 As New OleDbCommand(sSQL, cnSwatInput)
                cmd0.CommandTimeout = 30
                cmd0.ExecuteNonQuery()
            End If
            CreateTableStructure("ribrng", "rib")

            If AccessTableExists2(cnSwatInput, "sfb") Then
                sSQL = "DROP TABLE sfb;"
                Dim cmd0 As New OleDbCommand(sSQL, cnSwatInput)
                cmd0.CommandTimeout = 30
                cmd0.ExecuteNonQuery()
            End If

            CreateTableStructure("sfbrng", "sfb")

            ' The parameter connection stays open until all structure and defaults calls have
            ' finished. Only the output connection is reopened for the read-back.
            cnSwatInput.Close()
            cnSwatParam.Close()
            cnSwatInput.Open()

            Dim ds As New DataTable
            cmd = New OleDbCommand("SELECT * FROM pnd;", cnSwatInput)
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd

            da.Fill(ds)
            ' PrintPndFile receives the whole pnd table in the order it is stored.
            PrintPndFile(ds)
            cnSwatInput.Close()
            bPnd = True
        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.pnd", MsgBoxStyle.Information, "ArcSWAT")    ' 3.00.08
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            If cnSwatParam IsNot Nothing Then cnSwatParam.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one default lid record for each distinct urban subbasin and land use pair and prints
    ''' the lid table. It sets bPnd rather than a lid-specific flag.
    ''' </summary>
    Public Sub lid()
        Try
            'open connections
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()
            'get input data from the database

            Dim sSQL As String


            If AccessTableExists2(cnSwatInput, "lid") Then
                sSQL = "DROP TABLE lid;"
                Dim cmd0 As New OleDbCommand(sSQL, cnSwatInput)
                cmd0.CommandTimeout = 30
                cmd0.ExecuteNonQuery()

            End If
            CreateTableStructure("lidrng", "lid")

            ' GROUP BY collapses the many mgt1 rows that share a subbasin and land use into one
            ' pair, and IURBAN = 1 keeps only urban rows.
            Dim cmd As New OleDbCommand("SELECT SUBBASIN, LANDUSE FROM mgt1 WHERE IURBAN = 1 GROUP BY SUBBASIN, LANDUSE ORDER BY SUBBASIN, LANDUSE;", cnSwatInput)
            cmd.CommandTimeout = 30
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As New DataTable
            da.Fill(dt)
            Dim i As Integer

            'Table defaults

            sSQL = GetTableDefaultsSQL("lidrng", "lid")

            frmWriteTablesForm.PBar.Maximum = dt.Rows.Count
            For i = 0 To dt.Rows.Count - 1
                frmWriteTablesForm.PBar.Increment(1)
                ' Unlike pnd, the key here is the actual subbasin number from mgt1.
                Dim sSQL2 As String = sSQL.Replace("VALUES (1", "VALUES (" & dt.Rows(i).Item("SUBBASIN"))
                ' The template's URMD token is replaced by the land use as a quoted SQL literal,
                ' with embedded quotes doubled, so a value O'X becomes 'O''X'.
                sSQL2 = sSQL2.Replace("URMD", "'" & Replace(dt.Rows(i).Item("LANDUSE") & "", "'", "''") & "'")

                cmd = New OleDbCommand(sSQL2, cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()


            Next    'Creates an OleDb Command object for each item in the list

            cnSwatInput.Close()
            cnSwatParam.Close()
            cnSwatInput.Open()

            Dim ds As New DataTable
            cmd = New OleDbCommand("SELECT * FROM lid;", cnSwatInput)
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd

            da.Fill(ds)
            PrintLidFile(ds)
            cnSwatInput.Close()
            bPnd = True
        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.lid", MsgBoxStyle.Information, "ArcSWAT")    ' 3.00.08
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            If cnSwatParam IsNot Nothing Then cnSwatParam.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a default reach record for each Reach row and then overwrites its channel geometry
    ''' from that row before printing.
    ''' </summary>
    Public Sub rte()
        'the *.rte file holds above-ground reach information
        '12/18/05 - added NOX, BACTLP_MIN, BACTLS_MIN, and WPOLS
        'Added DPRF 02/29/06
        ' 8/14/06 changed .mdb file from research to the SwatEditor version....more parameters filled in
        ' 11/23/06 changed from all = 1 to table structure default
        Try
            'open connections
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()
            'get input data from the database

            Dim sSQL As String
            If AccessTableExists2(cnSwatInput, "rte") Then
                sSQL = "DROP TABLE rte;"
                Dim cmd0 As New OleDbCommand(sSQL, cnSwatInput)
                cmd0.CommandTimeout = 30
                cmd0.ExecuteNonQuery()

            End If
            CreateTableStructure("rterng", "rte")

            ' Reach supplies the main-channel width, depth, slope and length for each subbasin.
            Dim cmd As New OleDbCommand("SELECT Subbasin, Len2, Slo2, Wid2, Dep2 FROM Reach ORDER BY Subbasin;", cnSwatInput)
            cmd.CommandTimeout = 30
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As New DataTable
            da.Fill(dt)
            Dim i As Integer
            Dim iSubBasin, iLen, iSlo, iWid, iDep As Integer
            ' The column indexes are looked up once; "SUBBASIN" finds the Subbasin column because
            ' the name lookup falls back to ignoring case.
            iSubBasin = dt.Columns.IndexOf("SUBBASIN")
            iLen = dt.Columns.IndexOf("Len2")
            iSlo = dt.Columns.IndexOf("Slo2")
            iWid = dt.Columns.IndexOf("Wid2")
            iDep = dt.Columns.IndexOf("Dep2")


            'Table defaults
            Dim subbasin As Integer

            sSQL = GetTableDefaultsSQL("rterng", "rte")

            subbasin = 0


            frmWriteTablesForm.PBar.Maximum = dt.Rows.Count

            ' This first pass only creates rows keyed by subbasin, and the second pass needs those
            ' rows to exist for its UPDATE to match.
            For i = 0 To dt.Rows.Count - 1
                frmWriteTablesForm.PBar.Increment(1)
                subbasin = dt.Rows(i).Item(iSubBasin)

                ' The trailing comma and space in the search text keep a leading value such as 12
                ' from being mistaken for the 1.
                Dim sSQL2 As String = sSQL.Replace("VALUES (1, ", "VALUES(" & subbasin & ", ")
                Dim cmd1 As New OleDbCommand(sSQL2, cnSwatInput)
                cmd1.CommandTimeout = 30
                cmd1.ExecuteNonQuery()

            Next    'Creates an OleDb Command object for each item in the list

            'populate width and slope
            subbasin = 0
            ' A separate pass updates each row by SUBBASIN. A subbasin listed twice in Reach
            ' therefore gets two rows, and both end up with the last geometry written for it.
            For i = 0 To dt.Rows.Count - 1
                subbasin = dt.Rows(i).Item(iSubBasin)
                sSQL = "UPDATE RTE SET CH_W2 = " & dt.Rows(i).Item(iWid)
                sSQL = sSQL & ", CH_D = " & dt.Rows(i).Item(iDep)
                ' Slope is turned from a percentage into a fraction, so 2.5 becomes 0.025.
                sSQL = sSQL & ", CH_S2 = " & dt.Rows(i).Item(iSlo) / 100.0
                ' Length is divided by 1000, so 4500 becomes 4.5.
                sSQL = sSQL & ", CH_L2 = " & dt.Rows(i).Item(iLen) / 1000.0
                ' The width to depth ratio is derived rather than read, so a width of 12 and a
                ' depth of 1.5 give a CH_WDR of 8.
                sSQL = sSQL & ", CH_WDR = " & dt.Rows(i).Item(iWid) / dt.Rows(i).Item(iDep)
                sSQL = sSQL & " WHERE SUBBASIN = " & subbasin & ";"

                Dim cmd1 As New OleDbCommand(sSQL, cnSwatInput)
                cmd1.CommandTimeout = 30
                cmd1.ExecuteNonQuery()

            Next    'Creates an OleDb Command object for each item in the list

            cnSwatInput.Close()
            cnSwatParam.Close()
            cnSwatInput.Open()
            Dim ds As New DataTable
            ' Ordering by SUBBASIN lets PrintRteFile receive the reaches in subbasin order,
            ' whatever order the table stores them in.
            cmd = New OleDbCommand("SELECT * FROM rte ORDER BY SUBBASIN;", cnSwatInput)
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd

            da.Fill(ds)
            PrintRteFile(ds)
            cnSwatInput.Close()
            ' bRte is set only when the whole sequence has completed, because an exception jumps
            ' to the Catch block first.
            bRte = True
        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.rte", MsgBoxStyle.Information, "ArcSWAT")    ' 3.00.08
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            If cnSwatParam IsNot Nothing Then cnSwatParam.Close()
        End Try
    End Sub

End Module
