' Builds the SWAT "sol" table and its text output: one soil record per HRU, with the soil
' properties looked up by the soil option the user chose. The routine reads every HRU from the
' project's hrus table, ordered by subbasin and HRU. It loads the matching soil rows into one
' in-memory DataTable, taken from the US soils database, the SSURGO database or the parameter
' database's usersoil table. It then inserts one sol row per HRU and finally passes the finished
' table to PrintSolFile. It shares the module-level connections cnSwatInput and cnSwatParam and
' the completion flag bSol with the rest of the module, and it reads sSoilOption and the database
' paths set elsewhere.
Imports System.Data.OleDb
Imports Scripting

Partial Public Module mWriteInputFiles

#Region "sol Table"
    ''' <summary>
    ''' On success bSol ends True. Any exception sets it False. The early exits for a missing
    ''' database or a missing soil leave bSol as it was, so callers cannot treat those exits as
    ''' success.
    ''' </summary>
    Sub sol()
        Dim da As OleDbDataAdapter, da_lyr As New OleDbDataAdapter
        Dim cmd As OleDbCommand, cmd_lyr As New OleDbCommand
        Dim dt, dt2, dt_lyr, dt2_lyr As DataTable
        Dim sSQLstring As String
        Dim rSol() As DataRow
        Dim iPrevSubbasin As Integer
        Dim iSol As Integer
        Dim iLayer As Integer
        Dim sRng As String
        Dim iRow, iCol As Integer
        Dim cnSoil As OleDbConnection = Nothing
        Dim sSoilCmd As String
        Dim I As Integer
        Dim iSubbasinF, iHRU_ID_F, iLanduse_F, iSoil_F, iSlope_F As Integer
        Dim sLanduse, sSoil, sSoil100, sRngSoil, sSLP As String
        Dim iSnam, iNLAYERS_F As Integer
        Dim sSoilTbl As String
        ' The FileSystemObject is used only to test that the chosen soil database file exists
        ' before any connection is opened.
        Dim fso As New FileSystemObject

        'check for soils database existence
        If sSoilOption = "stmuid" Or sSoilOption = "stmuid+seqn" Or sSoilOption = "stmuid+name" Then
            ' The three "stmuid" options read the US soils database and "ssurgo" reads the SSURGO
            ' database, so only those files are checked here. The other options reach the Try
            ' block without a file test.
            If fso.FileExists(m_wsnSoilsGDB) = False Then
                MsgBox("The database: " & m_wsnSoilsGDB & " is not found. Please obtain the US Soils database and place in the proper ArcSWAT database folder.", MsgBoxStyle.Information, "ArcSWAT")
                Exit Sub
            End If
        ElseIf sSoilOption = "ssurgo" Then
            If fso.FileExists(m_wsnSSURGOGDB) = False Then
                MsgBox("The database: " & m_wsnSSURGOGDB & " is not found. Please obtain the ArcSWAT SSURGO database and place in the proper ArcSWAT database folder.", MsgBoxStyle.Information, "ArcSWAT")
                Exit Sub
            End If
        End If

        ' Everything after the file checks runs inside this Try. An exception in any branch,
        ' including a bad soil code that fails to parse, ends in the Catch handler, which closes
        ' whatever connections are still open.
        Try
            ' open database connections
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            ' cnSwatInput points at the project output database, which holds hrus and receives
            ' sol. cnSwatParam points at the SWAT parameter database, which the "name" option
            ' reads usersoil from. Both stay open through the per-HRU loops and are closed on
            ' every exit path.
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()

            'drop existing sol table
            If AccessTableExists2(cnSwatInput, "sol") Then
                ' Dropping an existing sol table before the structure is created again means rows
                ' from an earlier run are not mixed with the new ones.
                sSQLstring = "DROP TABLE sol;"
                cmd = New OleDbCommand(sSQLstring, cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            End If

            'create empty table
            CreateTableStructure("solrng", "sol")

            'create command to retrieve hru table
            cmd = New OleDbCommand("SELECT SUBBASIN, HRU_ID, LANDUSE, SOIL, SLP FROM hrus ORDER BY SUBBASIN, HRU_ID;", cnSwatInput)
            ' The ORDER BY SUBBASIN, HRU_ID is required: the per-HRU loops number HRUs by watching
            ' for the subbasin value to change, so unsorted rows would restart the count in the
            ' wrong places.
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            dt = New DataTable
            da.Fill(dt)
            ' Field positions are looked up by name once, so each row can be read by index inside
            ' the loops regardless of the SELECT column order.
            iSubbasinF = dt.Columns.IndexOf("SUBBASIN")
            iHRU_ID_F = dt.Columns.IndexOf("HRU_ID")
            iLanduse_F = dt.Columns.IndexOf("LANDUSE")
            iSoil_F = dt.Columns.IndexOf("SOIL")
            iSlope_F = dt.Columns.IndexOf("SLP")

            'create list of soils
            cmd = New OleDbCommand("SELECT SOIL FROM hrus GROUP BY SOIL ORDER BY SOIL;", cnSwatInput)
            ' This is the distinct, sorted list of soil codes in use. The stmuid, seqn,
            ' name-suffix and s5id branches scan it to find every two-letter table prefix they
            ' need. If hrus is empty, dt2.Rows(0) below throws and the Catch reports it.
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            dt2 = New DataTable
            da.Fill(dt2)

            ' retrieve soil data according to the soil option
            Select Case sSoilOption

                ' This branch keeps one component per map unit: the component with the largest
                ' CMPPCT, with ties broken by the smallest SEQN. Each HRU soil code is matched
                ' directly against MUID.
                Case "stmuid"

                    cnSoil = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSoilsGDB)
                    cnSoil.Open()

                    ' The table prefix is the first two characters of the soil code, with the
                    ' first in upper case and the second in lower case. For example, soil "TX0123"
                    ' gives "Tx" and the table TxMUIDs.
                    sSoil = UCase(Left(dt2.Rows(0).Item(0), 1)) & LCase(Mid(dt2.Rows(0).Item(0), 2, 1))
                    sSoilTbl = sSoil & "MUIDs"
                    ' The inner query finds the maximum CMPPCT per MUID. The middle query takes
                    ' the minimum SEQN among the rows that reach that maximum. The outer join
                    ' returns the full row for that MUID and SEQN, so each MUID yields exactly one
                    ' row, with MUID2 and MinOfSEQN appended as the last two columns.
                    sSoilCmd = "SELECT * FROM " & sSoilTbl & " INNER JOIN (SELECT " & sSoilTbl & ".MUID AS MUID2, " & _
                                       "Min(" & sSoilTbl & ".SEQN) AS MinOfSEQN FROM " & sSoilTbl & " INNER JOIN " & _
                                       "(SELECT " & sSoilTbl & ".MUID, Max(" & sSoilTbl & ".CMPPCT) AS MaxOfCMPPCT " & _
                                       "FROM " & sSoilTbl & " GROUP BY " & sSoilTbl & ".MUID) " & _
                                       " AS qryMaxCmpct ON (" & sSoilTbl & ".CMPPCT = qryMaxCmpct.MaxOfCMPPCT) AND (" & _
                                       sSoilTbl & ".MUID = qryMaxCmpct.MUID) GROUP BY " & sSoilTbl & ".MUID ORDER BY " & _
                                        sSoilTbl & ".MUID, Min(" & sSoilTbl & ".SEQN)) " & _
                                       " AS qryList ON (" & sSoilTbl & ".MUID = qryList.MUID2) AND (" & sSoilTbl & ".SEQN = qryList.MinOfSEQN);"


                    cmd_lyr = New OleDbCommand(sSoilCmd, cnSoil)
                    cmd_lyr.CommandTimeout = 30
                    da_lyr = New OleDbDataAdapter
                    da_lyr.SelectCommand = cmd_lyr
                    dt_lyr = New DataTable
                    da_lyr.Fill(dt_lyr)

                    ' SNAM is written as its own value. NLAYERS marks the first of the consecutive
                    ' soil-property columns copied into sol, so the column order of the MUIDs
                    ' tables must match the sol field list from that point on.
                    iSnam = dt_lyr.Columns.IndexOf("SNAM")
                    iNLAYERS_F = dt_lyr.Columns.IndexOf("NLAYERS")

                    ' Because dt2 is sorted, soils with the same prefix are adjacent, so each
                    ' state table is queried once, when the prefix changes. With soils TX01, TX02
                    ' and OK05, TxMUIDs is loaded before the loop and OkMUIDs inside it. The first
                    ' row's prefix equals sSoil, so its table is not loaded twice.
                    For I = 0 To dt2.Rows.Count - 1
                        sSoil100 = UCase(Left(dt2.Rows(I).Item(0), 1)) & LCase(Mid(dt2.Rows(I).Item(0), 2, 1))
                        If sSoil100 <> sSoil Then
                            sSoil = sSoil100
                            sSoilTbl = sSoil & "MUIDs"
                            sSoilCmd = "SELECT * FROM " & sSoilTbl & " INNER JOIN (SELECT " & sSoilTbl & ".MUID AS MUID2, " & _
                                       "Min(" & sSoilTbl & ".SEQN) AS MinOfSEQN FROM " & sSoilTbl & " INNER JOIN " & _
                                       "(SELECT " & sSoilTbl & ".MUID, Max(" & sSoilTbl & ".CMPPCT) AS MaxOfCMPPCT " & _
                                       "FROM " & sSoilTbl & " GROUP BY " & sSoilTbl & ".MUID) " & _
                                       " AS qryMaxCmpct ON (" & sSoilTbl & ".CMPPCT = qryMaxCmpct.MaxOfCMPPCT) AND (" & _
                                       sSoilTbl & ".MUID = qryMaxCmpct.MUID) GROUP BY " & sSoilTbl & ".MUID ORDER BY " & _
                                        sSoilTbl & ".MUID, Min(" & sSoilTbl & ".SEQN)) " & _
                                       " AS qryList ON (" & sSoilTbl & ".MUID = qryList.MUID2) AND (" & sSoilTbl & ".SEQN = qryList.MinOfSEQN);"

                            cmd_lyr = New OleDbCommand(sSoilCmd, cnSoil)
                            cmd_lyr.CommandTimeout = 30
                            da_lyr = New OleDbDataAdapter
                            da_lyr.SelectCommand = cmd_lyr
                            ' Fill is given the existing dt_lyr rather than a new table, so the
                            ' rows of each further state table are added to the ones already
                            ' loaded. The lookups below then search all states at once.
                            da_lyr.Fill(dt_lyr)
                        End If
                    Next

                    ' sRng holds the statement prefix for the sol table's field list, and "
                    ' VALUES(...)" is appended to it for every HRU.
                    sRng = GetTableFieldListSQL("solrng", "sol")

                    iSol = 0 ' init sol counter
                    iPrevSubbasin = 0  ' init counter for determining change in subbasin
                    ' iSol is the HRU's number within its subbasin, not the HRU_ID. With subbasins
                    ' 1, 1, 1, 2, 2 in order, the values written are 1, 2, 3, 1, 2.
                    For iRow = 0 To dt.Rows.Count - 1
                        ' check for change in subbasin number and reset sol value
                        If dt.Rows(iRow).Item(iSubbasinF) <> iPrevSubbasin Then
                            iPrevSubbasin = dt.Rows(iRow).Item(iSubbasinF)
                            iSol = 1
                        Else
                            iSol = iSol + 1
                        End If
                        sLanduse = dt.Rows(iRow).Item(iLanduse_F)
                        sSoil = dt.Rows(iRow).Item(iSoil_F)
                        sSLP = dt.Rows(iRow).Item(iSlope_F)
                        ' In this branch the HRU's soil code is the MUID itself, and the combined
                        ' query guarantees at most one matching row.
                        sSoilCmd = "MUID = '" & sSoil & "'"
                        rSol = dt_lyr.Select(sSoilCmd)

                        ' A soil that has no row stops the whole run. All open connections are
                        ' closed and the routine returns without inserting the remaining HRUs, so
                        ' the sol table is left partly filled.
                        If rSol.Length = 0 Then
                            MsgBox("The soil, " & sSoil & " does not exist in the database: " & m_wsnSoilsGDB & ". Please correct this error before proceeding.", MsgBoxStyle.Information, "ArcSWAT")
                            cnSoil.Close()
                            cnSoil = Nothing
                            cnSwatInput.Close()
                            cnSwatParam.Close()
                            Exit Sub
                        End If

                        ' build sql statement to write sol record for this HRU
                        sSQLstring = sRng & " VALUES(" & iPrevSubbasin & ", " & iSol & ", '" & _
                                          sLanduse & "', '" & _
                                          sSoil & "', '" & sSLP & "', '" & _
                                          rSol(0).Item(iSnam) & "'"
                        ' Values are written in this order: subbasin, HRU number, land use, soil
                        ' code, slope, SNAM, then every column from NLAYERS onward. Here the loop
                        ' stops at Count - 3, which leaves out the MUID2 and MinOfSEQN columns the
                        ' join appended.
                        For iCol = iNLAYERS_F To dt_lyr.Columns.Count - 3
                            ' Only the columns at positions 7 and 11 are written inside quotes;
                            ' every other property column is written as a bare value.
                            If iCol = 7 Or iCol = 11 Then
                                sSQLstring = sSQLstring & ", '" & rSol(0).Item(iCol) & "'"
                            Else
                                sSQLstring = sSQLstring & ", " & rSol(0).Item(iCol)
                            End If
                        Next iCol
                        ' After the For loop, iCol is one past its last value, so iCol - 1 is the
                        ' last column written. For example, with 40 columns the loop ends at 37,
                        ' iCol becomes 38, and column 37 is tested. When that column is SOL_EC10,
                        ' 20 zero values are appended for the soluble-salt fields.
                        If dt_lyr.Columns(iCol - 1).ColumnName = "SOL_EC10" Then
                            'write 20 empty values for soluble salts
                            For iCol = 1 To 20
                                sSQLstring = sSQLstring & ", 0"
                            Next
                        End If
                        ' The closing parenthesis finishes the VALUES list, and each HRU is
                        ' inserted with its own command before the next row is read.
                        sSQLstring = sSQLstring & ");"
                        ' execute sql 
                        cmd = New OleDbCommand(sSQLstring, cnSwatInput)
                        cmd.CommandTimeout = 30
                        cmd.ExecuteNonQuery()
                    Next

                    ' close database connections to soil db
                    cnSoil.Close()

                ' Here the HRU soil code carries both the map unit and a component sequence
                ' number, so each whole MUIDs table is loaded without choosing a component.
                Case "stmuid+seqn"

                    cnSoil = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSoilsGDB)
                    cnSoil.Open()

                    sSoil = UCase(Left(dt2.Rows(0).Item(0), 1)) & LCase(Mid(dt2.Rows(0).Item(0), 2, 1))
                    ' This uses the same two-letter prefix rule as the stmuid branch, with a plain
                    ' SELECT * in place of the component-selecting join.
                    cmd_lyr = New OleDbCommand("SELECT * FROM " & sSoil & "MUIDs;", cnSoil)
                    cmd_lyr.CommandTimeout = 30
                    da_lyr = New OleDbDataAdapter
                    da_lyr.SelectCommand = cmd_lyr
                    dt_lyr = New DataTable
                    da_lyr.Fill(dt_lyr)

                    iSnam = dt_lyr.Columns.IndexOf("SNAM")
                    iNLAYERS_F = dt_lyr.Columns.IndexOf("NLAYERS")

                    ' As in the stmuid branch, each further state table is filled into the same
                    ' dt_lyr, in sorted prefix order.
                    For I = 0 To dt2.Rows.Count - 1
                        sSoil100 = UCase(Left(dt2.Rows(I).Item(0), 1)) & LCase(Mid(dt2.Rows(I).Item(0), 2, 1))
                        If sSoil100 <> sSoil Then
                            cmd_lyr = New OleDbCommand("SELECT * FROM " & sSoil100 & "MUIDs;", cnSoil)
                            cmd_lyr.CommandTimeout = 30
                            da_lyr = New OleDbDataAdapter
                            da_lyr.SelectCommand = cmd_lyr
                            da_lyr.Fill(dt_lyr)
                            sSoil = sSoil100
                        End If
                    Next

                    sRng = GetTableFieldListSQL("solrng", "sol")

                    iSol = 0 ' init sol counter
                    iPrevSubbasin = 0  ' init counter for determining change in subbasin
                    For iRow = 0 To dt.Rows.Count - 1
                        ' check for change in subbasin number and reset sol value
                        If dt.Rows(iRow).Item(iSubbasinF) <> iPrevSubbasin Then
                            iPrevSubbasin = dt.Rows(iRow).Item(iSubbasinF)
                            iSol = 1
                        Else
                            iSol = iSol + 1
                        End If

                        sLanduse = dt.Rows(iRow).Item(iLanduse_F)
                        sSoil = dt.Rows(iRow).Item(iSoil_F)
                        sSLP = dt.Rows(iRow).Item(iSlope_F)

                        ' get layer number from soil column
                        iLayer = CInt(Microsoft.VisualBasic.Right(sSoil, Len(sSoil) - InStrRev(sSoil, "-")))
                        ' The MUID is the text before the first dash and SEQN is the number after
                        ' the last dash. For example, "TX0123-2" has length 8 and its last dash at
                        ' 7, so Right takes 1 character and gives SEQN 2, while Left takes 6
                        ' characters and gives MUID "TX0123". A code without a dash, or with a
                        ' non-numeric suffix, throws and lands in the Catch handler.
                        sSoilCmd = "MUID = '" & Microsoft.VisualBasic.Left(sSoil, InStr(sSoil, "-") - 1) & "' AND SEQN = " & iLayer

                        ' lookup sequence number
                        rSol = dt_lyr.Select(sSoilCmd)

                        If rSol.Length = 0 Then
                            MsgBox("The soil, " & sSoil & " does not exist in the database: " & m_wsnSoilsGDB & ". Please correct this error before proceeding.", MsgBoxStyle.Information, "ArcSWAT")
                            cnSoil.Close()
                            cnSoil = Nothing
                            cnSwatInput.Close()
                            cnSwatParam.Close()
                            Exit Sub
                        End If

                        ' build sql statement to write sol record for this HRU
                        sSQLstring = sRng & " VALUES(" & iPrevSubbasin & ", " & iSol & ", '" & _
                                          sLanduse & "', '" & _
                                          sSoil & "', '" & sSLP & "', '" & _
                                          rSol(0).Item(iSnam) & "'"
                        ' No join columns are appended in this branch, so the copy runs through
                        ' the last column of the MUIDs table.
                        For iCol = iNLAYERS_F To dt_lyr.Columns.Count - 1
                            If iCol = 7 Or iCol = 11 Then
                                sSQLstring = sSQLstring & ", '" & rSol(0).Item(iCol) & "'"
                            Else
                                sSQLstring = sSQLstring & ", " & rSol(0).Item(iCol)
                            End If
                        Next iCol
                        If dt_lyr.Columns(iCol - 1).ColumnName = "SOL_EC10" Then
                            'write 20 empty values for soluble salts
                            For iCol = 1 To 20
                                sSQLstring = sSQLstring & ", 0"
                            Next
                        End If
                        sSQLstring = sSQLstring & ");"
                        ' execute sql
                        cmd = New OleDbCommand(sSQLstring, cnSwatInput)
                        cmd.CommandTimeout = 30
                        cmd.ExecuteNonQuery()
                    Next

                    ' close database connection to soil db
                    cnSoil.Close()

                ' This branch works like the sequence branch, but the suffix after the dash is a
                ' soil name, and it is matched against SNAM instead of SEQN.
                Case "stmuid+name"

                    cnSoil = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSoilsGDB)
                    cnSoil.Open()

                    sSoil = UCase(Left(dt2.Rows(0).Item(0), 1)) & LCase(Mid(dt2.Rows(0).Item(0), 2, 1))
                    cmd_lyr = New OleDbCommand("SELECT * FROM " & sSoil & "MUIDs;", cnSoil)
                    cmd_lyr.CommandTimeout = 30
                    da_lyr = New OleDbDataAdapter
                    da_lyr.SelectCommand = cmd_lyr
                    dt_lyr = New DataTable
                    da_lyr.Fill(dt_lyr)
                    iSNAM = dt_lyr.Columns.IndexOf("SNAM")
                    iNLAYERS_F = dt_lyr.Columns.IndexOf("NLAYERS")

                    For I = 0 To dt2.Rows.Count - 1
                        sSoil100 = UCase(Left(dt2.Rows(I).Item(0), 1)) & LCase(Mid(dt2.Rows(I).Item(0), 2, 1))
                        If sSoil100 <> sSoil Then
                            cmd_lyr = New OleDbCommand("SELECT * FROM " & sSoil100 & "MUIDs;", cnSoil)
                            cmd_lyr.CommandTimeout = 30
                            da_lyr = New OleDbDataAdapter
                            da_lyr.SelectCommand = cmd_lyr
                            da_lyr.Fill(dt_lyr)
                            sSoil = sSoil100
                        End If
                    Next

                    sRng = GetTableFieldListSQL("solrng", "sol")

                    iSol = 0 ' init sol counter
                    iPrevSubbasin = 0  ' init counter for determining change in subbasin
                    For iRow = 0 To dt.Rows.Count - 1
                        ' check for change in subbasin number and reset sol value
                        If dt.Rows(iRow).Item(iSubbasinF) <> iPrevSubbasin Then
                            iPrevSubbasin = dt.Rows(iRow).Item(iSubbasinF)
                            iSol = 1
                        Else
                            iSol = iSol + 1
                        End If

                        sLanduse = dt.Rows(iRow).Item(iLanduse_F)
                        sSoil = dt.Rows(iRow).Item(iSoil_F)
                        sSLP = dt.Rows(iRow).Item(iSlope_F)

                        ' get soil name from soil column
                        sRngSoil = Microsoft.VisualBasic.Right(sSoil, Len(sSoil) - InStrRev(sSoil, "-"))
                        ' For example, "TX0123-Abc" gives the filter MUID = 'TX0123' AND SNAM =
                        ' 'Abc'. The MUID ends at the first dash and the name starts after the
                        ' last dash.
                        sSoilCmd = "MUID = '" & Microsoft.VisualBasic.Left(sSoil, InStr(sSoil, "-") - 1) & "' AND SNAM = '" & sRngSoil & "'"


                        ' lookup soil record
                        rSol = dt_lyr.Select(sSoilCmd)

                        If rSol.Length = 0 Then
                            MsgBox("The soil, " & sSoil & " does not exist in the database: " & m_wsnSoilsGDB & ". Please correct this error before proceeding.", MsgBoxStyle.Information, "ArcSWAT")
                            cnSoil.Close()
                            cnSoil = Nothing
                            cnSwatInput.Close()
                            cnSwatParam.Close()
                            Exit Sub
                        End If

                        ' build sql statement to write sol record for this HRU
                        sSQLstring = sRng & " VALUES(" & iPrevSubbasin & ", " & iSol & ", '" & _
                                          sLanduse & "', '" & _
                                          sSoil & "', '" & sSLP & "', '" & _
                                          rSol(0).Item(iSNAM) & "'"
                        For iCol = iNLAYERS_F To dt_lyr.Columns.Count - 1
                            If iCol = 7 Or iCol = 11 Then
                                sSQLstring = sSQLstring & ", '" & rSol(0).Item(iCol) & "'"
                            Else
                                sSQLstring = sSQLstring & ", " & rSol(0).Item(iCol)
                            End If
                        Next iCol
                        If dt_lyr.Columns(iCol - 1).ColumnName = "SOL_EC10" Then
                            'write 20 empty values for soluble salts
                            For iCol = 1 To 20
                                sSQLstring = sSQLstring & ", 0"
                            Next
                        End If
                        sSQLstring = sSQLstring & ");"
                        ' execute sql
                        cmd = New OleDbCommand(sSQLstring, cnSwatInput)
                        cmd.CommandTimeout = 30
                        cmd.ExecuteNonQuery()
                    Next

                    ' close database connections to soil db
                    cnSoil.Close()

                ' This branch loads the MUIDs tables by the same prefix rule but matches each HRU
                ' soil code against the S5ID column.
                Case "s5id"

                    cnSoil = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSoilsGDB)
                    cnSoil.Open()

                    sSoil = UCase(Left(dt2.Rows(0).Item(0), 1)) & LCase(Mid(dt2.Rows(0).Item(0), 2, 1))

                    cmd_lyr = New OleDbCommand("SELECT * FROM " & sSoil & "MUIDs;", cnSoil)
                    cmd_lyr.CommandTimeout = 30
                    da_lyr = New OleDbDataAdapter
                    da_lyr.SelectCommand = cmd_lyr
                    dt_lyr = New DataTable
                    da_lyr.Fill(dt_lyr)
                    iSNAM = dt_lyr.Columns.IndexOf("SNAM")
                    iNLAYERS_F = dt_lyr.Columns.IndexOf("NLAYERS")

                    For I = 0 To dt2.Rows.Count - 1
                        sSoil100 = UCase(Left(dt2.Rows(I).Item(0), 1)) & LCase(Mid(dt2.Rows(I).Item(0), 2, 1))
                        If sSoil100 <> sSoil Then

                            cmd_lyr = New OleDbCommand("SELECT * FROM " & sSoil100 & "MUIDs;", cnSoil)
                            cmd_lyr.CommandTimeout = 30
                            da_lyr = New OleDbDataAdapter
                            da_lyr.SelectCommand = cmd_lyr
                            da_lyr.Fill(dt_lyr)
                            sSoil = sSoil100

                        End If
                    Next

                    sRng = GetTableFieldListSQL("solrng", "sol")

                    iSol = 0 ' init sol counter
                    iPrevSubbasin = 0  ' init counter for determining change in subbasin
                    For iRow = 0 To dt.Rows.Count - 1
                        ' check for change in subbasin number and reset sol value
                        If dt.Rows(iRow).Item(iSubbasinF) <> iPrevSubbasin Then
                            iPrevSubbasin = dt.Rows(iRow).Item(iSubbasinF)
                            iSol = 1
                        Else
                            iSol = iSol + 1
                        End If

                        sLanduse = dt.Rows(iRow).Item(iLanduse_F)
                        sSoil = dt.Rows(iRow).Item(iSoil_F)
                        sSLP = dt.Rows(iRow).Item(iSlope_F)
                        ' The whole HRU soil code is compared with S5ID, with no splitting at a
                        ' dash.
                        sSoilCmd = "S5ID = '" & sSoil & "'"

                        ' lookup soil record
                        rSol = dt_lyr.Select(sSoilCmd)

                        If rSol.Length = 0 Then
                            MsgBox("The soil, " & sSoil & " does not exist in the database: " & m_wsnSoilsGDB & ". Please correct this error before proceeding.", MsgBoxStyle.Information, "ArcSWAT")
                            cnSoil.Close()
                            cnSoil = Nothing
                            cnSwatInput.Close()
                            cnSwatParam.Close()
                            Exit Sub
                        End If

                        ' build sql statement to write sol record for this HRU
                        sSQLstring = sRng & " VALUES(" & iPrevSubbasin & ", " & iSol & ", '" & _
                                          sLanduse & "', '" & _
                                          sSoil & "', '" & sSLP & "', '" & _
                                          rSol(0).Item(iSNAM) & "'"

                        For iCol = iNLAYERS_F To dt_lyr.Columns.Count - 1
                            If iCol = 7 Or iCol = 11 Then
                                sSQLstring = sSQLstring & ", '" & rSol(0).Item(iCol) & "'"
                            Else
                                sSQLstring = sSQLstring & ", " & rSol(0).Item(iCol)
                            End If
                        Next iCol
                        If dt_lyr.Columns(iCol - 1).ColumnName = "SOL_EC10" Then
                            'write 20 empty values for soluble salts
                            For iCol = 1 To 20
                                sSQLstring = sSQLstring & ", 0"
                            Next
                        End If
                        sSQLstring = sSQLstring & ");"
                        ' execute sql
                        cmd = New OleDbCommand(sSQLstring, cnSwatInput)
                        cmd.CommandTimeout = 30
                        cmd.ExecuteNonQuery()
                    Next

                    ' close database connections to soil db
                    cnSoil.Close()


                Case "name"

                    ' The "name" option takes soils from the usersoil table in the parameter
                    ' database, so no soil database connection is opened and cnSoil stays Nothing.
                    cmd_lyr = New OleDbCommand("SELECT * FROM usersoil;", cnSwatParam)
                    cmd_lyr.CommandTimeout = 30
                    da_lyr = New OleDbDataAdapter
                    da_lyr.SelectCommand = cmd_lyr
                    dt_lyr = New DataTable
                    da_lyr.Fill(dt_lyr)
                    iSNAM = dt_lyr.Columns.IndexOf("SNAM")
                    iNLAYERS_F = dt_lyr.Columns.IndexOf("NLAYERS")

                    sRng = GetTableFieldListSQL("solrng", "sol")
                    iSol = 0 ' init sol counter
                    iPrevSubbasin = 0  ' init counter for determining change in subbasin
                    For iRow = 0 To dt.Rows.Count - 1
                        ' check for change in subbasin number and reset sol value
                        If dt.Rows(iRow).Item(iSubbasinF) <> iPrevSubbasin Then
                            iPrevSubbasin = dt.Rows(iRow).Item(iSubbasinF)
                            iSol = 1
                        Else
                            iSol = iSol + 1
                        End If

                        sLanduse = dt.Rows(iRow).Item(iLanduse_F)
                        sSoil = dt.Rows(iRow).Item(iSoil_F)
                        sSLP = dt.Rows(iRow).Item(iSlope_F)

                        ' Each HRU soil code must equal a usersoil SNAM. If several rows share
                        ' that name, the first one returned is used.
                        sSoilCmd = "SNAM = '" & sSoil & "'"
                        ' lookup soil record
                        rSol = dt_lyr.Select(sSoilCmd)

                        If rSol.Length = 0 Then
                            ' Because no soil connection exists in this branch, only the two
                            ' module connections are closed, and the message names the parameter
                            ' database through the connection's DataSource.
                            MsgBox("The soil, " & sSoil & " does not exist in the database: " & cnSwatParam.DataSource & ". Please correct this error before proceeding.", MsgBoxStyle.Information, "ArcSWAT")
                            cnSwatInput.Close()
                            cnSwatParam.Close()
                            Exit Sub
                        End If

                        sSQLstring = sRng & " VALUES(" & iPrevSubbasin & ", " & iSol & ", '" & _
                                          sLanduse & "', '" & _
                                          sSoil & "', '" & sSLP & "', '" & rSol(0).Item(iSnam) & "'"
                        For iCol = iNLAYERS_F To dt_lyr.Columns.Count - 1
                            If iCol = 7 Or iCol = 11 Then
                                sSQLstring = sSQLstring & ", '" & rSol(0).Item(iCol) & "'"
                            Else
                                sSQLstring = sSQLstring & ", " & rSol(0).Item(iCol)
                            End If
                        Next iCol
                        If dt_lyr.Columns(iCol - 1).ColumnName = "SOL_EC10" Then
                            'write 20 empty values for soluble salts
                            For iCol = 1 To 20
                                sSQLstring = sSQLstring & ", 0"
                            Next
                        End If
                        sSQLstring = sSQLstring & ");"
                        ' execute sql
                        cmd = New OleDbCommand(sSQLstring, cnSwatInput)
                        cmd.CommandTimeout = 30
                        cmd.ExecuteNonQuery()
                    Next

                ' SSURGO keeps every map unit in the single SSURGO_Soils table. Loading all of it
                ' would be costly, so the used MUIDs are first copied into that database and the
                ' load is limited to them by a join.
                Case "ssurgo"

                    cnSoil = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSSURGOGDB)
                    cnSoil.Open()

                    'add list of used MUID to soils database for faster query below
                    If AccessTableExists2(cnSoil, "tbSoilList") Then
                        ' tbSoilList is rebuilt on each run, so the join below sees only the soils
                        ' of the current project.
                        sSQLstring = "DROP TABLE tbSoilList;"
                        cmd = New OleDbCommand(sSQLstring, cnSoil)
                        cmd.CommandTimeout = 30
                        cmd.ExecuteNonQuery()
                    End If
                    ' cnSoil is closed while the input connection writes into the SSURGO file,
                    ' then reopened once the SELECT INTO has finished, so the join below runs on a
                    ' connection opened after tbSoilList exists.
                    cnSoil.Close()

                    cnSoil.Open()
                    ' Jet's IN clause lets this command, running on the input connection, create
                    ' tbSoilList inside the SSURGO database from the grouped SOIL values of hrus.
                    cmd_lyr = New OleDbCommand("SELECT SOIL INTO tbSoilList IN '" & m_wsnSSURGOGDB & "' FROM hrus GROUP BY SOIL;", cnSwatInput)
                    cmd_lyr.ExecuteNonQuery()
                    cnSoil.Close()

                    cnSoil.Open()
                    sSoil = UCase(Left(dt2.Rows(0).Item(0), 1)) & LCase(Mid(dt2.Rows(0).Item(0), 2, 1))
                    ' The inner join keeps only SSURGO rows whose MUID appears in tbSoilList, so
                    ' dt_lyr holds just the soils this project uses.
                    cmd_lyr = New OleDbCommand("SELECT SSURGO_Soils.* FROM SSURGO_Soils INNER JOIN tbSoilList ON SSURGO_SOils.MUID = tbSoilList.SOIL;", cnSoil)

                    ' The timeout is raised to 120 seconds here, because the join runs against the
                    ' full SSURGO_Soils table.
                    cmd_lyr.CommandTimeout = 120
                    da_lyr = New OleDbDataAdapter
                    da_lyr.SelectCommand = cmd_lyr
                    dt_lyr = New DataTable
                    da_lyr.Fill(dt_lyr)
                    iSNAM = dt_lyr.Columns.IndexOf("SNAM")
                    iNLAYERS_F = dt_lyr.Columns.IndexOf("NLAYERS")

                    sRng = GetTableFieldListSQL("solrng", "sol")
                    iSol = 0 ' init sol counter
                    iPrevSubbasin = 0  ' init counter for determining change in subbasin
                    ' The progress bar maximum equals the number of HRUs, and it is stepped once
                    ' per HRU, so it reaches its maximum when the last record has been handled.
                    frmWriteTablesForm.PBar.Maximum = dt.Rows.Count
                    For iRow = 0 To dt.Rows.Count - 1
                        frmWriteTablesForm.PBar.Increment(1)

                        ' check for change in subbasin number and reset sol value
                        If dt.Rows(iRow).Item(iSubbasinF) <> iPrevSubbasin Then
                            iPrevSubbasin = dt.Rows(iRow).Item(iSubbasinF)
                            iSol = 1
                        Else
                            iSol = iSol + 1
                        End If

                        sLanduse = dt.Rows(iRow).Item(iLanduse_F)
                        sSoil = dt.Rows(iRow).Item(iSoil_F)
                        sSLP = dt.Rows(iRow).Item(iSlope_F)
                        ' SSURGO soil codes are used directly as MUID values, with no prefix or
                        ' dash handling.
                        sSoilCmd = "MUID = '" & sSoil & "'"

                        ' lookup soil record
                        rSol = dt_lyr.Select(sSoilCmd)


                        If rSol.Length = 0 Then
                            MsgBox("The soil, " & sSoil & " does not exist in the database: " & m_wsnSSURGOGDB & ". Please correct this error before proceeding.", MsgBoxStyle.Information, "ArcSWAT")
                            cnSoil.Close()
                            cnSoil = Nothing
                            cnSwatInput.Close()
                            cnSwatParam.Close()
                            Exit Sub
                        End If

                        ' build sql statement to write sol record for this HRU
                        sSQLstring = sRng & " VALUES(" & iPrevSubbasin & ", " & iSol & ", '" & _
                                          sLanduse & "', '" & _
                                          sSoil & "', '" & sSLP & "', '" & _
                                          rSol(0).Item(iSNAM) & "'"
                        ' The loop stops at Count - 2, so the final column of SSURGO_Soils is not
                        ' copied into sol.
                        For iCol = iNLAYERS_F To dt_lyr.Columns.Count - 2
                            If iCol = 7 Or iCol = 11 Then
                                sSQLstring = sSQLstring & ", '" & rSol(0).Item(iCol) & "'"
                            Else
                                sSQLstring = sSQLstring & ", " & rSol(0).Item(iCol)
                            End If
                        Next iCol
                        If dt_lyr.Columns(iCol - 1).ColumnName = "SOL_EC10" Then
                            'write 20 empty values for soluble salts
                            For iCol = 1 To 20
                                sSQLstring = sSQLstring & ", 0"
                            Next
                        End If
                        sSQLstring = sSQLstring & ");"

                        ' execute sql
                        cmd = New OleDbCommand(sSQLstring, cnSwatInput)
                        cmd.CommandTimeout = 30
                        cmd.ExecuteNonQuery()
                    Next

                    ' close database connections to soil db
                    cnSoil.Close()

            End Select
            ' Clearing cnSoil after the Select means the Catch handler's Nothing test will not
            ' reach a connection left over from this run.
            cnSoil = Nothing

            ' Both connections are closed before the input database is reopened alone for the
            ' read-back, so the sol table is read only after every insert has been executed.
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            'dump comma separated file
            cmd = New OleDbCommand("SELECT * FROM sol ORDER BY SUBBASIN, HRU;", cnSwatInput)
            ' The read-back is ordered by SUBBASIN and HRU, so PrintSolFile receives the records
            ' grouped per subbasin, in the same numbering that was inserted.
            cmd.CommandTimeout = 30
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            dt2_lyr = New DataTable
            da.Fill(dt2_lyr)
            ' PrintSolFile receives the complete sol table as a DataTable and writes the output
            ' file from it.
            PrintSolFile(dt2_lyr)

            cnSwatInput.Close()
            ' bSol is set True only after the table has been written and printed, so the flag
            ' reflects that the whole sequence finished.
            bSol = True

        Catch ex As Exception
            ' The message names the routine so the user can tell where the failure happened, and
            ' bSol is set False so the run is not treated as complete.
            MsgBox(ex.Message + ": IN, mWriteInputFiles.sol", MsgBoxStyle.Information, "ArcSWAT")
            bSol = False
            ' Each connection is closed only if it exists and is still open. An exception can
            ' happen before a connection is opened, or after it has already been closed.
            If Not cnSoil Is Nothing AndAlso cnSoil.State = ConnectionState.Open Then
                cnSoil.Close()
            End If
            If Not cnSwatInput Is Nothing AndAlso cnSwatInput.State = ConnectionState.Open Then
                cnSwatInput.Close()
            End If
            If Not cnSwatParam Is Nothing AndAlso cnSwatParam.State = ConnectionState.Open Then
                cnSwatParam.Close()
            End If
        End Try

    End Sub

#End Region

End Module
