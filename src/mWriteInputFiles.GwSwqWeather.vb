' Fills per-subbasin and per-HRU SWAT input tables in the output Access database, and for three of
' them writes the matching input files. Each routine opens Jet connections to the output database
' (cnSwatInput) and to the project parameter database (cnSwatParam), which are module-level fields
' shared across the routines. gw, swq and wgn drop and recreate their target table, insert one row
' per HRU or subbasin, and close both connections. They then reopen only the output database to
' read the new table back for a Print routine. Subb_Weather instead updates existing SUB rows, and
' weather only resets completion flags. A routine sets its completion flag only when it finishes
' without an exception; exceptions are reported in a message box.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Public Module mWriteInputFiles
    Public Sub Subb_Weather()
        Dim cnSwat As OleDbConnection
        Dim daSwat As OleDbDataAdapter
        Dim cmdSwat As OleDbCommand
        Dim strSQL As String
        Dim dtInput As DataTable
        Dim dtSubPcp As DataTable
        Dim dtSubTmp As DataTable
        Dim dtsubSlr As DataTable
        Dim dtSubHmd As DataTable
        Dim dtSubWnd As DataTable
        Dim i As Integer

        ' 999 marks a table as present; it is set to 0 when the table is missing, and the UPDATE
        ' loop tests each flag with > 0 to choose between the table's OrderID and a literal 0
        ' gage.
        Dim irain As Integer = 999
        Dim itemp As Integer = 999
        Dim isolar As Integer = 999
        Dim irelhum As Integer = 999
        Dim iwind As Integer = 999

        Try
            ' The connections are assigned to module fields, so the Catch block below can close
            ' whichever of them was opened before the failure.
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
            cnSwatInput.Open()
            'Open the ArcSWATProject data file
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
            cnSwatParam.Open()

            ' Only the row count of Watershed is used: it sets how many SUB rows are updated, one
            ' per subbasin numbered from 1.
            cmdSwat = New OleDbCommand("SELECT * FROM Watershed ORDER BY Subbasin;", cnSwatInput)
            cmdSwat.CommandTimeout = 30
            daSwat = New OleDbDataAdapter()
            daSwat.SelectCommand = cmdSwat
            dtInput = New DataTable
            daSwat.Fill(dtInput)

            If AccessTableExists2(cnSwatInput, "SubPcp") Then
                cmdSwat = New OleDbCommand("SELECT * FROM SubPcp ORDER BY Subbasin;", cnSwatInput)
                cmdSwat.CommandTimeout = 30
                daSwat = New OleDbDataAdapter()
                daSwat.SelectCommand = cmdSwat
                dtSubPcp = New DataTable
                daSwat.Fill(dtSubPcp)
            Else
                irain = 0
            End If

            If AccessTableExists2(cnSwatInput, "SubTmp") Then
                cmdSwat = New OleDbCommand("SELECT * FROM SubTmp ORDER BY Subbasin;", cnSwatInput)
                cmdSwat.CommandTimeout = 30
                daSwat = New OleDbDataAdapter()
                daSwat.SelectCommand = cmdSwat
                dtSubTmp = New DataTable
                daSwat.Fill(dtSubTmp)
            Else
                itemp = 0
            End If

            If AccessTableExists2(cnSwatInput, "SubSlr") Then
                cmdSwat = New OleDbCommand("SELECT * FROM SubSlr ORDER BY Subbasin;", cnSwatInput)
                cmdSwat.CommandTimeout = 30
                daSwat = New OleDbDataAdapter()
                daSwat.SelectCommand = cmdSwat
                dtsubSlr = New DataTable
                daSwat.Fill(dtsubSlr)
            Else
                isolar = 0
            End If

            If AccessTableExists2(cnSwatInput, "SubHmd") Then
                cmdSwat = New OleDbCommand("SELECT * FROM SubHmd ORDER BY Subbasin;", cnSwatInput)
                cmdSwat.CommandTimeout = 30
                daSwat = New OleDbDataAdapter()
                daSwat.SelectCommand = cmdSwat
                dtSubHmd = New DataTable
                daSwat.Fill(dtSubHmd)
            Else
                irelhum = 0
            End If

            If AccessTableExists2(cnSwatInput, "SubWnd") Then
                cmdSwat = New OleDbCommand("SELECT * FROM SubWnd ORDER BY Subbasin;", cnSwatInput)
                cmdSwat.CommandTimeout = 30
                daSwat = New OleDbDataAdapter()
                daSwat.SelectCommand = cmdSwat
                dtSubWnd = New DataTable
                daSwat.Fill(dtSubWnd)
            Else
                iwind = 0
            End If

            ' Yields one row per subbasin with its HRU count; the loop reads row i as the count
            ' for subbasin i + 1, so the rows are matched by position.
            cmdSwat = New OleDbCommand("SELECT SUBBASIN, COUNT(HRU_ID) AS HRU_CNT FROM hrus GROUP BY SUBBASIN ORDER BY SUBBASIN;", cnSwatInput)
            cmdSwat.CommandTimeout = 30
            daSwat = New OleDbDataAdapter()
            daSwat.SelectCommand = cmdSwat
            Dim dtHRUSum As DataTable
            'Gets table into dataset
            dtHRUSum = New DataTable
            daSwat.Fill(dtHRUSum)


            Dim iirainOrder As Integer
            Dim iitempOrder As Integer
            Dim iislrOrder As Integer
            Dim iirhOrder As Integer
            Dim iiWndOrder As Integer

            ' The existence checks are repeated because the DataTable variables are only assigned
            ' when their table was found; DataColumnCollection.IndexOf returns -1 when OrderID is
            ' absent.
            If AccessTableExists2(cnSwatInput, "SubPcp") Then
                iirainOrder = dtSubPcp.Columns.IndexOf("OrderID")
            End If

            If AccessTableExists2(cnSwatInput, "SubTmp") Then
                iitempOrder = dtSubTmp.Columns.IndexOf("OrderID")
            End If

            If AccessTableExists2(cnSwatInput, "SubSlr") Then
                iislrOrder = dtsubSlr.Columns.IndexOf("OrderID")
            End If

            If AccessTableExists2(cnSwatInput, "SubHmd") Then
                iirhOrder = dtSubHmd.Columns.IndexOf("OrderID")
            End If

            If AccessTableExists2(cnSwatInput, "SubWnd") Then
                iiWndOrder = dtSubWnd.Columns.IndexOf("OrderID")
            End If

            ' With i = 0, an HRU count of 5 and every table present with OrderID 3, the statement
            ' becomes "UPDATE SUB SET HRUTOT = 5, IRGAGE = 3, ITGAGE = 3, ISGAGE = 3, IHGAGE = 3,
            ' IWGAGE = 3 WHERE SUBBASIN = 1;".
            For i = 0 To dtInput.Rows.Count - 1
                strSQL = "UPDATE SUB SET HRUTOT = " & dtHRUSum.Rows(i).Item(1)

                If irain > 0 Then
                    strSQL = strSQL & ", IRGAGE = " & dtSubPcp.Rows(i).Item(iirainOrder)
                Else
                    strSQL = strSQL & ", IRGAGE = 0"
                End If

                If itemp > 0 Then
                    strSQL = strSQL & ", ITGAGE = " & dtSubTmp.Rows(i).Item(iitempOrder)
                Else
                    strSQL = strSQL & ", ITGAGE = 0"
                End If

                If isolar > 0 Then
                    strSQL = strSQL & ", ISGAGE = " & dtsubSlr.Rows(i).Item(iislrOrder)
                Else
                    strSQL = strSQL & ", ISGAGE = 0"
                End If

                If irelhum > 0 Then
                    strSQL = strSQL & ", IHGAGE = " & dtSubHmd.Rows(i).Item(iirhOrder)
                Else
                    strSQL = strSQL & ", IHGAGE = 0"
                End If

                If iwind > 0 Then
                    strSQL = strSQL & ", IWGAGE = " & dtSubWnd.Rows(i).Item(iiWndOrder)
                Else
                    strSQL = strSQL & ", IWGAGE = 0"
                End If

                ' Arithmetic + binds tighter than &, so i + 1 is added as a number before
                ' concatenation (i = 0 gives "SUBBASIN = 1").
                strSQL = strSQL & " WHERE SUBBASIN = " & i + 1 & ";"

                cmdSwat = New OleDbCommand(strSQL, cnSwatInput)
                cmdSwat.CommandTimeout = 30
                cmdSwat.ExecuteNonQuery()

            Next i

            cnSwatInput.Close()
            cnSwatParam.Close()

            ' Reached only if every UPDATE succeeded.
            bSub = True
        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.subb_Weather", MsgBoxStyle.Information, "ArcSWAT")
            ' The null checks matter when the failure happened while creating the first
            ' connection.
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            If cnSwatParam IsNot Nothing Then cnSwatParam.Close()
        End Try

    End Sub
    Public Sub gw()
        Dim cnSwat As OleDbConnection
        Dim daSwat As OleDbDataAdapter
        Dim cmdSwat As OleDbCommand
        Dim dr As DataRow
        Dim strSQL As String
        Dim strValues As String
        Dim strPlant As String
        Dim strSoil As String
        Dim strSlope As String
        Dim dtGW As DataTable
        Dim dtGWRng As DataTable
        Dim i As Integer
        Try
            'Open the SWAT Input database
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
            cnSwatInput.Open()
            'Open the ArcSWATProject data file
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
            cnSwatParam.Open()

            'If the table exists then first need to delete it then recreate it
            If AccessTableExists2(cnSwatInput, "gw") Then
                strSQL = "DROP TABLE gw;"
                cmdSwat = New OleDbCommand(strSQL, cnSwatInput)
                cmdSwat.CommandTimeout = 30
                cmdSwat.ExecuteNonQuery()
            End If

            CreateTableStructure("gwrng", "gw")

            ' Sorting by SUBBASIN then HRU is what lets the loop below number HRUs within each
            ' subbasin by counting rows.
            cmdSwat = New OleDbCommand("SELECT SUBBASIN, HRU, LANDUSE, SOIL, SLOPE_CD FROM hru ORDER BY SUBBASIN, HRU;", cnSwatInput)
            cmdSwat.CommandTimeout = 30
            daSwat = New OleDbDataAdapter()
            daSwat.SelectCommand = cmdSwat
            Dim dtHRUS As DataTable
            'Gets table into dataset
            dtHRUS = New DataTable
            daSwat.Fill(dtHRUS)

            Dim iSubbasin As Integer
            Dim iHru As Integer
            Dim iLanduse As Integer
            Dim iSoil As Integer
            Dim iSlope As Integer

            iSubbasin = dtHRUS.Columns.IndexOf("SUBBASIN")
            iHru = dtHRUS.Columns.IndexOf("HRU")
            iLanduse = dtHRUS.Columns.IndexOf("LANDUSE")
            iSoil = dtHRUS.Columns.IndexOf("SOIL")
            iSlope = dtHRUS.Columns.IndexOf("SLOPE_CD")

            ' The template is an INSERT statement whose first five values are a fixed placeholder
            ' that the loop replaces with the key columns of each HRU.
            strValues = GetTableDefaultsSQL("gwrng", "gw")
            Dim iOldSub As Integer
            Dim iIndex As Integer
            ' iOldSub starts at 0, so the first row always counts as a new subbasin and gets index
            ' 1.
            iOldSub = 0
            iIndex = 0
            frmWriteTablesForm.PBar.Maximum = dtHRUS.Rows.Count
            For i = 0 To dtHRUS.Rows.Count - 1
                frmWriteTablesForm.PBar.Increment(1)
                ' The HRU number is recomputed as a running position inside the subbasin rather
                ' than taken from the HRU column: rows for subbasins 1, 1, 2 get (1, 1), (1, 2),
                ' (2, 1).
                If dtHRUS.Rows(i).Item(iSubbasin) <> iOldSub Then
                    iOldSub = dtHRUS.Rows(i).Item(iSubbasin)
                    iIndex = 1
                Else
                    iIndex = iIndex + 1
                End If
                ' Appending "" turns a DBNull value into an empty string, and doubling single
                ' quotes keeps the value a valid SQL string literal.
                strPlant = "'" & Replace(dtHRUS.Rows(i).Item(iLanduse) & "", "'", "''") & "'"
                strSoil = "'" & Replace(dtHRUS.Rows(i).Item(iSoil) & "", "'", "''") & "'"
                strSlope = "'" & Replace(dtHRUS.Rows(i).Item(iSlope) & "", "'", "''") & "'"
                ' String.Replace needs the exact text "VALUES (1, 1, XXXX, XXXX, XXXX" in the
                ' template; if it is not found, the template is executed unchanged.
                strSQL = strValues.Replace("VALUES (1, 1, XXXX, XXXX, XXXX", _
                                           "VALUES(" & iOldSub & ", " & iIndex & ", " & strPlant & ", " & strSoil & ", " & strSlope)
                cmdSwat = New OleDbCommand(strSQL, cnSwatInput)
                cmdSwat.CommandTimeout = 30
                cmdSwat.ExecuteNonQuery()

            Next i
            ' Both connections are closed before the read-back, and only the output database is
            ' reopened.
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            ' Reading back the full gw table, defaults included, in subbasin and HRU order gives
            ' PrintGwFile every column of each row.
            cmdSwat = New OleDbCommand("SELECT * FROM gw ORDER BY SUBBASIN, HRU;", cnSwatInput)
            cmdSwat.CommandTimeout = 30
            daSwat = New OleDbDataAdapter()
            daSwat.SelectCommand = cmdSwat
            dtGW = New DataTable
            daSwat.Fill(dtGW)

            PrintGwFile(dtGW)
            cnSwatInput.Close()

            bGw = True
        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.gw", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    Public Sub swq()
        Dim cnSwat As OleDbConnection
        Dim daSwat As OleDbDataAdapter
        Dim cmdSwat As OleDbCommand
        Dim strSQL As String
        Dim strValues As String
        Dim dtswq As DataTable
        Dim dtSub As DataTable
        Dim i As Integer

        Try
            'Open the SWAT Input database
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
            cnSwatInput.Open()
            'Open the ArcSWATProject data file
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
            cnSwatParam.Open()

            'Determine if swq table exists, if it does delete it
            If AccessTableExists2(cnSwatInput, "swq") Then
                strSQL = "DROP TABLE swq;"
                cmdSwat = New OleDbCommand(strSQL, cnSwatInput)
                cmdSwat.CommandTimeout = 30
                cmdSwat.ExecuteNonQuery()
            End If
            'Create swq table
            CreateTableStructure("swqrng", "swq")

            ' Only the number of SUB rows is used, as the count of swq rows to insert.
            cmdSwat = New OleDbCommand("SELECT * FROM Sub ORDER BY Subbasin;", cnSwatInput)
            cmdSwat.CommandTimeout = 30
            daSwat = New OleDbDataAdapter()
            daSwat.SelectCommand = cmdSwat
            dtSub = New DataTable
            daSwat.Fill(dtSub)

            strValues = GetTableDefaultsSQL("swqrng", "swq")
            frmWriteTablesForm.PBar.Maximum = dtSub.Rows.Count
            ' The loop starts at 1 so the counter itself is the subbasin number written into each
            ' row.
            For i = 1 To dtSub.Rows.Count
                frmWriteTablesForm.PBar.Increment(1)
                ' Replaces every occurrence of the default leading value; with i = 3, "VALUES (1,
                ' ..." becomes "VALUES(3, ...".
                strSQL = strValues.Replace("VALUES (1", "VALUES(" & i)

                cmdSwat = New OleDbCommand(strSQL, cnSwatInput)
                cmdSwat.CommandTimeout = 30
                cmdSwat.ExecuteNonQuery()

            Next i
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            cmdSwat = New OleDbCommand("SELECT * FROM swq;", cnSwatInput)
            cmdSwat.CommandTimeout = 30
            daSwat = New OleDbDataAdapter()
            daSwat.SelectCommand = cmdSwat
            dtswq = New DataTable
            daSwat.Fill(dtswq)

            PrintSwqFile(dtswq)
            cnSwatInput.Close()
            bSwq = True
        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.swq", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    Public Sub weather()
        ' Marks only the weather step as selected by setting bWeat and clearing every other table
        ' flag, including the ones the routines in this module set on success.
        bWeat = True : bFig = False : bSol = False : bWgn = False : bSub = False : bHru = False : bRte = False : bGw = False : bWus = False
        bMgt = False : bChm = False : bPnd = False : bSwq = False : bSep = False : bOps = False : bBsn = False : bWwq = False
    End Sub
    Public Sub wgn()
        Dim cnSwat As OleDbConnection
        Dim daSwat As OleDbDataAdapter
        Dim cmdSwat As OleDbCommand
        Dim dr As DataRow()
        Dim strSQL As String
        Dim strValues As String
        Dim strCols As String
        Dim strTable As String
        Dim strStation As String
        Dim dtWGN As DataTable
        Dim dtWgnCoords As DataTable
        Dim dtWgnData As DataTable
        Dim i As Integer
        Dim j As Integer
        Dim iSubbasin As Integer
        Dim iPrecipC As Integer
        Try
            'Open the SWAT Input database
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
            cnSwatInput.Open()
            'Open the ArcSWATProject data file
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnSwatGDB)
            cnSwatParam.Open()

            'Determine if wgn table exists, if it does delete it
            If AccessTableExists2(cnSwatInput, "wgn") Then
                strSQL = "DROP TABLE wgn;"
                cmdSwat = New OleDbCommand(strSQL, cnSwatInput)
                cmdSwat.CommandTimeout = 30
                cmdSwat.ExecuteNonQuery()
            End If
            'Create wgn table
            CreateTableStructure("wgnrng", "wgn")

            ' SubWGN supplies the subbasin number, the weather generator station name and the
            ' source table name for each subbasin.
            cmdSwat = New OleDbCommand("SELECT * FROM SubWGN ORDER BY Subbasin;", cnSwatInput)
            cmdSwat.CommandTimeout = 30
            daSwat = New OleDbDataAdapter()
            daSwat.SelectCommand = cmdSwat
            dtWGN = New DataTable
            daSwat.Fill(dtWGN)

            ' The source table name is read from the first row only, so every subbasin's
            ' statistics come from that one table; an empty SubWGN raises an exception here that
            ' the Catch reports.
            strTable = dtWGN.Rows(0).Item("WGN_DBase")

            ' The parameter database is searched first; otherwise the shared weather connection in
            ' EditorGlobals is reused, opened if it is closed, or created from the weather
            ' database file under the application path.
            If AccessTableExists2(cnSwatParam, strTable) Then
                cmdSwat = New OleDbCommand("SELECT * FROM [" & strTable & "];", cnSwatParam)
                cmdSwat.CommandTimeout = 30
                daSwat = New OleDbDataAdapter()
                daSwat.SelectCommand = cmdSwat
                dtWgnData = New DataTable
                daSwat.Fill(dtWgnData)
            Else
                If EditorGlobals.cnSwatWeath IsNot Nothing Then
                    If EditorGlobals.cnSwatWeath.State = ConnectionState.Closed Then
                        EditorGlobals.cnSwatWeath.Open()
                    End If
                ElseIf My.Computer.FileSystem.FileExists(EditorGlobals.strSWATAppPath & "Databases\ArcSWAT_WeatherDatabase.mdb") Then
                    'Build the full path to the weather .mdb database
                    EditorGlobals.m_wsnWeathDB = EditorGlobals.strSWATAppPath & "Databases\ArcSWAT_WeatherDatabase.mdb"
                    'Open the weather generator database
                    EditorGlobals.cnSwatWeath = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnWeathDB)
                    EditorGlobals.cnSwatWeath.Open()

                End If
                ' If no weather connection could be obtained, dtWgnData stays unassigned and the
                ' column access below throws, which the Catch reports.
                If EditorGlobals.cnSwatWeath IsNot Nothing Then
                    If AccessTableExists2(cnSwatWeath, strTable) Then
                        cmdSwat = New OleDbCommand("SELECT * FROM [" & strTable & "];", cnSwatWeath)
                        cmdSwat.CommandTimeout = 30
                        daSwat = New OleDbDataAdapter()
                        daSwat.SelectCommand = cmdSwat
                        dtWgnData = New DataTable
                        daSwat.Fill(dtWgnData)
                    Else
                        ' This early return closes both connections but does not set bWgn.
                        MsgBox("Cannot find the weather table '" & strTable & "' in either the SWAT2012.mdb or ArcSWAT_WeatherDatabase.mdb.", MsgBoxStyle.Information, "ArcSWAT")
                        cnSwatInput.Close()
                        cnSwatParam.Close()
                        Return
                    End If
                End If
            End If

            ' A trailing NAME column is left out, so iPrecipC is the index of the last statistic
            ' column to copy.
            If dtWgnData.Columns.Item(dtWgnData.Columns.Count - 1).ColumnName = "NAME" Then
                iPrecipC = dtWgnData.Columns.Count - 2
            Else
                iPrecipC = dtWgnData.Columns.Count - 1
            End If

            Dim iWLat As Integer
            ' The copied columns are the contiguous run from WLATITUDE through iPrecipC, and both
            ' the column list and the values loop walk exactly that range.
            iWLat = dtWgnData.Columns.IndexOf("WLATITUDE")

            ' Column names are copied from the source table except that the PR_W1_ and PR_W2_
            ' prefixes lose their underscore, e.g. PR_W1_1 becomes PR_W11; the final column closes
            ' the parenthesis.
            strCols = "(SUBBASIN, STATION, "
            For i = iWLat To iPrecipC
                If i < iPrecipC Then
                    If Left(dtWgnData.Columns.Item(i).ColumnName, 6) = "PR_W1_" Then
                        strCols = strCols & Replace(dtWgnData.Columns.Item(i).ColumnName, "PR_W1_", "PR_W1") & ", "
                    ElseIf Left(dtWgnData.Columns.Item(i).ColumnName, 6) = "PR_W2_" Then
                        strCols = strCols & Replace(dtWgnData.Columns.Item(i).ColumnName, "PR_W2_", "PR_W2") & ", "
                    Else
                        strCols = strCols & dtWgnData.Columns.Item(i).ColumnName & ", "
                    End If
                Else
                    strCols = strCols & dtWgnData.Columns.Item(i).ColumnName & ") "
                End If
            Next i
            Dim drWgnData() As DataRow
            ' The progress bar is used only when the form exists.
            If frmWriteTablesForm IsNot Nothing Then
                frmWriteTablesForm.PBar.Maximum = dtWGN.Rows.Count
            End If
            For i = 0 To dtWGN.Rows.Count - 1
                If frmWriteTablesForm IsNot Nothing Then
                    frmWriteTablesForm.PBar.Increment(1)
                End If
                ' With Option Strict Off, these Items are converted implicitly to Integer and
                ' String, so a DBNull Station raises an exception.
                iSubbasin = dtWGN.Rows(i).Item("Subbasin")
                strStation = dtWGN.Rows(i).Item("Station")
                strSQL = "INSERT INTO WGN "
                strValues = "VALUES (" & iSubbasin & ", '" & Replace(strStation, "'", "''") & "'"
                ' The station is matched by name and only the first match is used; no match makes
                ' drWgnData(0) throw, which the Catch reports.
                drWgnData = dtWgnData.Select("STATION = '" & Replace(strStation, "'", "''") & "'")
                For j = iWLat To iPrecipC
                    ' Values are appended without quoting, so they must render as SQL literals,
                    ' which holds for the numeric statistic columns.
                    strValues = strValues & ", " & drWgnData(0).Item(j)
                Next j
                strValues = strValues & ")"

                ' The result has the form INSERT INTO WGN (SUBBASIN, STATION, ...) VALUES (n,
                ' 'station', ...);.
                strSQL = strSQL & strCols & strValues & ";"
                cmdSwat = New OleDbCommand(strSQL, cnSwatInput)
                cmdSwat.CommandTimeout = 30
                cmdSwat.ExecuteNonQuery()

            Next i

            cnSwatInput.Close()
            cnSwatParam.Close()

            ' The new wgn table is read back unsorted and passed whole to PrintWgnFile.
            cnSwatInput.Open()
            cmdSwat = New OleDbCommand("SELECT * FROM wgn;", cnSwatInput)
            cmdSwat.CommandTimeout = 30
            daSwat = New OleDbDataAdapter()
            daSwat.SelectCommand = cmdSwat
            dtWgnCoords = New DataTable
            daSwat.Fill(dtWgnCoords)

            PrintWgnFile(dtWgnCoords)
            cnSwatInput.Close()

            ' Set only after the file has been printed.
            bWgn = True
        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.wgn", MsgBoxStyle.Information, "ArcSWAT")
        End Try

    End Sub
End Module
