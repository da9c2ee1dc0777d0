' Builds the management tables mgt1 and mgt2 in the project database and then passes both to
' PrintMGTFile. A first pass inserts one mgt1 row per HRU listed in the sol table, using a
' defaults template. A second pass over the same rows fills ISCROP, CN2 and the urban fields by
' matching each land use against the crop and urban tables of the parameter database. A third pass
' reads mgt1 back, finds each HRU's operation schedule and writes one mgt2 row per scheduled
' operation, computing heat units from the subbasin's location and monthly temperatures. The two
' shared connections in EditorGlobals are opened and closed between stages, and the progress bar
' on frmWriteTablesForm follows the HRU loops.
Imports System.Data.OleDb
Imports System.Math

Partial Public Module mWriteInputFiles

    ''' <summary>
    ''' Returns True only when every stage finishes. The early Exit Function paths and the Catch
    ''' branch return the Boolean default, False, after showing a message.
    ''' </summary>
    Function mgt() As Boolean
        Dim saDa As OleDbDataAdapter
        Dim saCmd As OleDbCommand
        Dim sSql As String
        Dim sLAT As String, sLONG As String
        Dim fMnTmp(12) As Single
        Dim fMxTmp(12) As Single
        Dim dPHU As Double
        Dim dRows() As DataRow
        Dim dr() As DataRow
        Try
            ' Both connections live in EditorGlobals, so other code that uses cnSwatInput or
            ' cnSwatParam shares them. cnSwatInput is the output database that receives mgt1 and
            ' mgt2, and cnSwatParam is the database holding the crop, urban and OpSchedules
            ' tables.
            EditorGlobals.cnSwatInput = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            EditorGlobals.cnSwatInput.Open()
            EditorGlobals.cnSwatParam = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            EditorGlobals.cnSwatParam.Open()

            ' Any existing mgt1 is dropped so each run starts from an empty table, which
            ' CreateTableStructure then rebuilds from the mgt1rng layout.
            If AccessTableExists2(cnSwatInput, "mgt1") Then
                sSql = "DROP TABLE mgt1;"
                saCmd = New Data.OleDb.OleDbCommand(sSql, cnSwatInput)
                saCmd.CommandTimeout = 30
                saCmd.ExecuteNonQuery()
            End If
            CreateTableStructure("mgt1rng", "mgt1")

            ' Latitude and longitude per subbasin, used later for the HEATUNITS column.
            saCmd = New OleDbCommand("SELECT SUBBASIN, Lat, Long_ FROM Watershed ORDER BY SUBBASIN;", EditorGlobals.cnSwatInput)
            saCmd.CommandTimeout = 30
            saDa = New OleDbDataAdapter()
            saDa.SelectCommand = saCmd
            Dim dtW As New DataTable
            saDa.Fill(dtW)

            ' Twelve monthly maximum and twelve monthly minimum temperatures per subbasin, used
            ' only when bPHU is set.
            saCmd = New OleDbCommand("SELECT SUBBASIN, TMPMX1, TMPMX2, TMPMX3, TMPMX4, TMPMX5, TMPMX6, TMPMX7, TMPMX8, TMPMX9, TMPMX10, TMPMX11, TMPMX12, TMPMN1, TMPMN2, TMPMN3, TMPMN4, TMPMN5, TMPMN6, TMPMN7, TMPMN8, TMPMN9, TMPMN10, TMPMN11, TMPMN12 FROM wgn ORDER BY SUBBASIN;", EditorGlobals.cnSwatInput)
            saCmd.CommandTimeout = 30
            saDa = New OleDbDataAdapter()
            saDa.SelectCommand = saCmd
            Dim dtWgn As New DataTable
            saDa.Fill(dtWgn)

            ' One row per HRU; this table drives both mgt1 passes, and its order (SUBBASIN, HRU)
            ' sets the insert order.
            saCmd = New OleDbCommand("SELECT SUBBASIN, HRU, LANDUSE, SOIL, SLOPE_CD, HYDGRP FROM sol ORDER BY SUBBASIN, HRU;", EditorGlobals.cnSwatInput)
            saCmd.CommandTimeout = 30
            saDa = New OleDbDataAdapter()
            saDa.SelectCommand = saCmd
            Dim dtWG As New DataTable
            saDa.Fill(dtWG)

            ' Crop and urban lookup tables are held in memory so each HRU's land use can be
            ' matched with DataTable.Select instead of a query per row.
            saCmd = New OleDbCommand("SELECT ICNUM, CPNM, CN2A, CN2B, CN2C, CN2D, OpSchedule FROM crop;", EditorGlobals.cnSwatParam)
            saCmd.CommandTimeout = 30
            saDa = New OleDbDataAdapter()
            saDa.SelectCommand = saCmd
            Dim dtCrop As New DataTable
            saDa.Fill(dtCrop)

            saCmd = New OleDbCommand("SELECT IUNUM, URBNAME, CN2A, CN2B, CN2C, CN2D, OpSchedule FROM urban;", EditorGlobals.cnSwatParam)
            saCmd.CommandTimeout = 30
            saDa = New OleDbDataAdapter()
            saDa.SelectCommand = saCmd
            Dim dtUrban As New DataTable
            saDa.Fill(dtUrban)

            ' Column positions are looked up once so the loops below index rows by number rather
            ' than by name.
            Dim iDBSubbasinField As Integer = dtWG.Columns.IndexOf("SUBBASIN")
            Dim iDBHRUField As Integer = dtWG.Columns.IndexOf("HRU")
            Dim iDBLUNAME As Integer = dtWG.Columns.IndexOf("LANDUSE")
            Dim iDBSoilField As Integer = dtWG.Columns.IndexOf("SOIL")
            Dim iDBCPSLP As Integer = dtWG.Columns.IndexOf("SLOPE_CD")
            Dim iDBHYDRGRP As Integer = dtWG.Columns.IndexOf("HYDGRP")

            sSql = GetTableDefaultsSQL("mgt1rng", "mgt1")

            Dim iDBSubbasin As Integer = 0
            Dim iDBHRU As Integer = 0
            Dim sLUSE As String, sSOIL As String, sSLP As String, sSQL2 As String
            For iRow As Integer = 0 To dtWG.Rows.Count - 1
                iDBSubbasin = dtWG.Rows(iRow)(iDBSubbasinField)
                iDBHRU = dtWG.Rows(iRow)(iDBHRUField)
                ' Single quotes are doubled before wrapping, so a land use a'b becomes 'a''b', a
                ' valid SQL literal.
                sLUSE = "'" & Replace(Convert.ToString(dtWG.Rows(iRow)(iDBLUNAME)), "'", "''") & "'"
                sSOIL = "'" & Replace(Convert.ToString(dtWG.Rows(iRow)(iDBSoilField)), "'", "''") & "'"
                sSLP = "'" & Replace(Convert.ToString(dtWG.Rows(iRow)(iDBCPSLP)), "'", "''") & "'"

                ' For subbasin 3, HRU 7, the marker becomes VALUES(3, 7, 'X', 'Y', 'Z' with the
                ' quoted land use, soil and slope text. If the marker is absent from the template,
                ' String.Replace leaves the text unchanged.
                sSQL2 = sSql.Replace("VALUES (1, 1, XXXX, XXXX, XXXX", "VALUES(" & iDBSubbasin & ", " & iDBHRU & ", " & sLUSE & ", " & sSOIL & ", " & sSLP)
                saCmd = New OleDbCommand(sSQL2, EditorGlobals.cnSwatInput)
                saCmd.CommandTimeout = 30
                saCmd.ExecuteNonQuery()
            Next

            Dim ICN2A As Integer = dtCrop.Columns.IndexOf("CN2A")
            Dim ICN2B As Integer = dtCrop.Columns.IndexOf("CN2B")
            Dim ICN2C As Integer = dtCrop.Columns.IndexOf("CN2C")
            Dim ICN2D As Integer = dtCrop.Columns.IndexOf("CN2D")
            Dim IDICNUM As Integer = dtCrop.Columns.IndexOf("ICNUM")

            Dim IUCN2A As Integer = dtUrban.Columns.IndexOf("CN2A")
            Dim IUCN2B As Integer = dtUrban.Columns.IndexOf("CN2B")
            Dim IUCN2C As Integer = dtUrban.Columns.IndexOf("CN2C")
            Dim IUCN2D As Integer = dtUrban.Columns.IndexOf("CN2D")
            Dim IDURNUM As Integer = dtUrban.Columns.IndexOf("IUNUM")

            iDBSubbasin = 0 : iDBHRU = 0 : Dim iCrop As Integer
            frmWriteTablesForm.PBar.Maximum = dtWG.Rows.Count
            ' After all records are formed, update the MGT1 table from the crop and urban databases
            For iRow As Integer = 0 To dtWG.Rows.Count - 1
                frmWriteTablesForm.PBar.Increment(1)
                iDBSubbasin = dtWG.Rows(iRow)(iDBSubbasinField)
                iDBHRU = dtWG.Rows(iRow)(iDBHRUField)
                sLUSE = "'" & Replace(Convert.ToString(dtWG.Rows(iRow)(iDBLUNAME)), "'", "''") & "'"
                sSOIL = "'" & Replace(Convert.ToString(dtWG.Rows(iRow)(iDBSoilField)), "'", "''") & "'"
                sSLP = "'" & Replace(Convert.ToString(dtWG.Rows(iRow)(iDBCPSLP)), "'", "''") & "'"

                ' Updates MGT1 with ISCROP and CN2 values
                dRows = dtCrop.Select("CPNM = " & sLUSE)
                If dRows.Length = 0 Then
                    iCrop = 0
                Else
                    iCrop = 1
                End If
                sSql = "UPDATE MGT1 SET ISCROP = " & iCrop
                If iCrop = 1 Then
                    ' The hydrologic group picks the matching CN2 column. For example, HYDGRP "C"
                    ' takes CN2C from the first matching crop row. Any other value stops the whole
                    ' function.
                    If dtWG.Rows(iRow)(iDBHYDRGRP) = "A" Then
                        sSql = sSql & ", CN2 = " & dRows(0)(ICN2A)
                    ElseIf dtWG.Rows(iRow)(iDBHYDRGRP) = "B" Then
                        sSql = sSql & ", CN2 = " & dRows(0)(ICN2B)
                    ElseIf dtWG.Rows(iRow)(iDBHYDRGRP) = "C" Then
                        sSql = sSql & ", CN2 = " & dRows(0)(ICN2C)
                    ElseIf dtWG.Rows(iRow)(iDBHYDRGRP) = "D" Then
                        sSql = sSql & ", CN2 = " & dRows(0)(ICN2D)
                    Else
                        ' Stopping here leaves mgt1 partly updated, and the function returns
                        ' False.
                        MsgBox("The'HYDGRP' is not defined for SUBBASIN: " & iDBSubbasin & " HRU: " & iDBHRU, MsgBoxStyle.Information, "ArcSWAT")
                        EditorGlobals.cnSwatInput.Close()
                        EditorGlobals.cnSwatParam.Close()
                        Exit Function
                    End If
                Else
                    ' Updates MGT1 with ISCROP and CN2 values for a URBN
                    dRows = dtUrban.Select("URBNAME = " & sLUSE)
                    If dRows.Length = 0 Then
                        MsgBox("The land use: '" & sLUSE & "' is not in the CROP or URBAN database", MsgBoxStyle.Information, "ArcSWAT")
                        EditorGlobals.cnSwatInput.Close()
                        EditorGlobals.cnSwatParam.Close()
                        Exit Function
                    Else
                        If dtWG.Rows(iRow)(iDBHYDRGRP) = "A" Then
                            sSql = sSql & ", CN2 = " & dRows(0)(IUCN2A)
                        ElseIf dtWG.Rows(iRow)(iDBHYDRGRP) = "B" Then
                            sSql = sSql & ", CN2 = " & dRows(0)(IUCN2B)
                        ElseIf dtWG.Rows(iRow)(iDBHYDRGRP) = "C" Then
                            sSql = sSql & ", CN2 = " & dRows(0)(IUCN2C)
                        ElseIf dtWG.Rows(iRow)(iDBHYDRGRP) = "D" Then
                            sSql = sSql & ", CN2 = " & dRows(0)(IUCN2D)
                        Else
                            MsgBox("The'HYDGRP' is not defined for SUBBASIN: " & iDBSubbasin & " HRU: " & iDBHRU, MsgBoxStyle.Information, "ArcSWAT")
                            EditorGlobals.cnSwatInput.Close()
                            EditorGlobals.cnSwatParam.Close()
                            Exit Function
                        End If
                        ' Only urban HRUs get IURBAN = 1 and URBLU set to the urban IUNUM; crop
                        ' HRUs keep whatever the defaults template gave for these columns.
                        sSql = sSql & ", IURBAN = 1, URBLU = " & dRows(0)(IDURNUM)
                    End If
                End If
                ' SUBBASIN and HRU together identify the single mgt1 row inserted for this sol
                ' row.
                sSql = sSql & " WHERE SUBBASIN = " & iDBSubbasin & " AND HRU = " & iDBHRU & ";"
                saCmd = New OleDbCommand(sSql, EditorGlobals.cnSwatInput)
                saCmd.CommandTimeout = 30
                saCmd.ExecuteNonQuery()
            Next

            EditorGlobals.cnSwatInput.Close()
            EditorGlobals.cnSwatParam.Close()

            ''''''''''
            ' Writes to the operations schedule output table to select info from the params db
            ''''''''''

            EditorGlobals.cnSwatInput.Open()
            EditorGlobals.cnSwatParam.Open()
            ' dtWG is no longer needed; the third pass works from mgt1 as just written, so it sees
            ' the ISCROP and IURBAN values set above.
            dtWG = Nothing

            ' Loads the operation schedules into a data table
            saCmd = New OleDbCommand("SELECT * FROM OpSchedules;", EditorGlobals.cnSwatParam)
            saCmd.CommandTimeout = 30
            saDa = New OleDbDataAdapter()
            saDa.SelectCommand = saCmd
            Dim dtOps As New DataTable
            saDa.Fill(dtOps)

            ' Loads the MGT parameters into a data table to be joined with the operation schedules
            saCmd = New OleDbCommand("SELECT * FROM mgt1 ORDER BY SUBBASIN, HRU;", EditorGlobals.cnSwatInput)
            saCmd.CommandTimeout = 30
            saDa = New OleDbDataAdapter()
            saDa.SelectCommand = saCmd
            Dim dtP1 As New DataTable
            saDa.Fill(dtP1)

            If AccessTableExists2(cnSwatInput, "mgt2") Then
                sSql = "DROP TABLE mgt2;"
                saCmd = New Data.OleDb.OleDbCommand(sSql, cnSwatInput)
                saCmd.CommandTimeout = 30
                saCmd.ExecuteNonQuery()
            End If
            ' mgt2 is rebuilt on every run in the same way as mgt1.
            CreateTableStructure("mgt2rng", "mgt2")

            Dim dRw() As DataRow, sCP As String
            ' The field indices are reassigned because they now refer to dtP1 rather than dtWG.
            iDBSubbasinField = dtP1.Columns.IndexOf("SUBBASIN")
            iDBHRUField = dtP1.Columns.IndexOf("HRU")
            iDBLUNAME = dtP1.Columns.IndexOf("LANDUSE")
            iDBSoilField = dtP1.Columns.IndexOf("SOIL")
            iDBCPSLP = dtP1.Columns.IndexOf("SLOPE_CD")
            Dim iISCROP As Integer = dtP1.Columns.IndexOf("ISCROP")
            Dim iIURBAN As Integer = dtP1.Columns.IndexOf("IURBAN")
            Dim iMGT_OP As Integer = dtOps.Columns.IndexOf("MGT_OP")
            Dim iOpSchedCrop As Integer = dtCrop.Columns.IndexOf("OpSchedule")
            Dim iOpSchedUrban As Integer = dtUrban.Columns.IndexOf("OpSchedule")
            Dim iLat As Integer = dtW.Columns.IndexOf("Lat")
            Dim iLong As Integer = dtW.Columns.IndexOf("Long_")

            EditorGlobals.frmWriteTablesForm.PBar.Value = 0
            EditorGlobals.frmWriteTablesForm.StatusLabel1.Text = "Building Mgt2 table ..."

            For iRow As Integer = 0 To dtP1.Rows.Count - 1
                EditorGlobals.frmWriteTablesForm.PBar.Increment(1)
                iDBSubbasin = dtP1.Rows(iRow)(iDBSubbasinField)
                iDBHRU = dtP1.Rows(iRow)(iDBHRUField)
                ' Unlike the first pass, sLUSE holds the raw name here, and quotes are added where
                ' it is used.
                sLUSE = dtP1.Rows(iRow)(iDBLUNAME)
                sSOIL = "'" & Replace(Convert.ToString(dtP1.Rows(iRow)(iDBSoilField)), "'", "''") & "'"
                sSLP = "'" & Replace(Convert.ToString(dtP1.Rows(iRow)(iDBCPSLP)), "'", "''") & "'"
                ' ISCROP decides which lookup table supplies the operation schedule ID. Both
                ' lookups index (0) directly, which holds because the first pass stopped on any
                ' land use found in neither table.
                If dtP1.Rows(iRow)(iISCROP) = 0 Then
                    sCP = dtUrban.Select("URBNAME = '" & Replace(sLUSE, "'", "''") & "'")(0)(iOpSchedUrban)
                Else
                    sCP = dtCrop.Select("CPNM = '" & Replace(sLUSE, "'", "''") & "'")(0)(iOpSchedCrop)
                End If
                ' Each operation row of the schedule, in ascending OP_NUM order, becomes one mgt2
                ' row for this HRU.
                dRw = dtOps.Select("SID = '" & sCP & "'", "OP_NUM ASC")
                If dRw.Length = 0 Then
                    MsgBox("An Operations Schedule for " & sCP & " does not exist in your OpSchedules table. " & _
                            "Please correct tabel and try again.", MsgBoxStyle.Information, "ArcSWAT")
                    ' This exit returns False without closing the shared connections.
                    Exit Function
                Else
                    For iOps As Integer = 0 To dRw.Length - 1
                        ' Start the first line in the new table mgt2
                        sSql = "INSERT INTO mgt2 (SUBBASIN, HRU, LANDUSE, SOIL, SLOPE_CD"
                        sSQL2 = "VALUES (" & iDBSubbasin & ", " & iDBHRU & ", '" & Replace(sLUSE, "'", "''") & "', " & sSOIL & ", " & sSLP
                        ' Columns before index 6 of OpSchedules are not copied. Each remaining
                        ' column adds a name to the column list in sSql and, in step, a value to
                        ' sSQL2, so the two lists stay aligned.
                        For iCol As Integer = 6 To dRw(iOps).Table.Columns.Count - 1
                            If dRw(iOps).Table.Columns(iCol).ColumnName = "CROP" Then
                                ' CROP is written only for operations whose MGT_OP is 1. Non-urban
                                ' HRUs use their own land use name, and urban HRUs copy the
                                ' schedule's CROP value.
                                If dRw(iOps)(iMGT_OP) = 1 Then    ' Writes the necessary vars from CROP in the user db
                                    If dtP1.Rows(iRow)(iIURBAN) = 0 Then
                                        sSql = sSql & ", " & dRw(iOps).Table.Columns(iCol).ColumnName
                                        sSQL2 = sSQL2 & ", '" & Replace(sLUSE, "'", "''") & "'"
                                    Else
                                        sSql = sSql & ", " & dRw(iOps).Table.Columns(iCol).ColumnName
                                        sSQL2 = sSQL2 & ", '" & Replace(Convert.ToString(dRw(iOps)(iCol)), "'", "''") & "'"
                                    End If
                                End If
                            ElseIf dRw(iOps).Table.Columns(iCol).ColumnName = "PLANT_ID" Then
                                ' PLANT_ID is always listed. For MGT_OP 1 it takes the crop's
                                ' ICNUM for non-urban HRUs or the schedule's value for urban ones;
                                ' every other operation gets 0.
                                sSql = sSql & ", " & dRw(iOps).Table.Columns(iCol).ColumnName
                                If dRw(iOps)(iMGT_OP) = 1 Then    ' Writes the necessary vars from CROP in the user db
                                    If dtP1.Rows(iRow)(iIURBAN) = 0 Then
                                        dRows = dtCrop.Select("CPNM = '" & Replace(sLUSE, "'", "''") & "'")
                                        sSQL2 = sSQL2 & ", " & dRows(0)(IDICNUM)
                                    Else
                                        sSQL2 = sSQL2 & ", " & dRw(iOps)(iCol)
                                    End If
                                Else
                                    sSQL2 = sSQL2 & ", 0"
                                End If
                            ElseIf dRw(iOps).Table.Columns(iCol).ColumnName = "HEATUNITS" Then
                                sSql = sSql & ", " & dRw(iOps).Table.Columns(iCol).ColumnName
                                ' Str of an absolute value gives a leading space. For example, Lat
                                ' -35.2 becomes " 35.2", so PHU.Main receives only unsigned
                                ' coordinates.
                                dRows = dtW.Select("Subbasin = " & iDBSubbasin)
                                sLAT = Str(Abs(dRows(0)(iLat)))
                                sLONG = Str(Abs(dRows(0)(iLong)))
                                EditorGlobals.sWeaDatPath = strSWATAppPath & "Databases\weather\"

                                ' When bPHU is set, the subbasin's twelve monthly maxima and
                                ' minima fill zero-based slots 0 to 11 (month 1 goes to slot 0)
                                ' before PHU.Main is called. Otherwise the fixed 1800 is used.
                                If bPHU Then
                                    ' Added 12-14-2005
                                    dr = dtWgn.Select("SUBBASIN = " & iDBSubbasin)
                                    For iMo As Integer = 1 To 12
                                        fMxTmp(iMo - 1) = dr(0).Item("TMPMX" & CStr(iMo))
                                        fMnTmp(iMo - 1) = dr(0).Item("TMPMN" & CStr(iMo))
                                    Next
                                    ' Uses the default when the land use is not a crop
                                    If dtP1.Rows(iRow)(iISCROP) = 0 Then
                                        ' Land uses that are not crops pass "berm" instead of
                                        ' their own name.
                                        dPHU = PHU.Main(LCase("BERM"), sLAT, sLONG, m_wsnSwatGDB, fMxTmp, fMnTmp, "PHUCRP")
                                    Else
                                        dPHU = PHU.Main(LCase(sLUSE), sLAT, sLONG, m_wsnSwatGDB, fMxTmp, fMnTmp, "PHUCRP")
                                    End If
                                Else
                                    dPHU = 1800
                                End If

                                ' This may occur if the land use is WATR. For example.
                                If dPHU < 0 Then
                                    dPHU = 1800
                                End If

                                ' CLng rounds half to even, so 1850.5 is written as 1850 and
                                ' 1851.5 as 1852.
                                sSQL2 = sSQL2 & ", " & CLng(dPHU)
                            Else
                                ' Null schedule values are left out of both lists, so the insert
                                ' never names those columns. Non-null values are appended without
                                ' quotes.
                                If Not dRw(iOps)(iCol) Is System.DBNull.Value Then
                                    sSql = sSql & ", " & dRw(iOps).Table.Columns(iCol).ColumnName
                                    sSQL2 = sSQL2 & ", " & dRw(iOps)(iCol)
                                End If
                            End If
                        Next
                        ' The column list is closed and joined to the VALUES list, for example
                        ' "INSERT INTO mgt2 (SUBBASIN, ..., HEATUNITS) VALUES (3, ..., 1800);".
                        sSql = sSql & ") " & sSQL2 & ");"
                        ' The following may be required for ACCESS queries
                        sSql = Replace(sSql, ", YEAR", ", [YEAR]")
                        sSql = Replace(sSql, ", MONTH", ", [MONTH]")
                        sSql = Replace(sSql, ", DAY", ", [DAY]")
                        saCmd = New OleDbCommand(sSql, cnSwatInput)
                        saCmd.CommandTimeout = 30
                        saCmd.ExecuteNonQuery()
                        ' Sets heat unit schedule where sequence is specified for DATE scheduling
                        If dRw(iOps)("Month") IsNot System.DBNull.Value And dRw(iOps)("Day") IsNot System.DBNull.Value Then
                            sSql = "Update MGT1 SET HUSC = 1 WHERE SUBBASIN = " & iDBSubbasin & " AND HRU = " & iDBHRU & ";"
                            saCmd = New OleDbCommand(sSql, cnSwatInput)
                            saCmd.CommandTimeout = 30
                            saCmd.ExecuteNonQuery()
                        End If
                    Next
                End If
            Next
            EditorGlobals.cnSwatInput.Close()
            EditorGlobals.cnSwatParam.Close()

            ' Load the first mgt table into the data tables for output
            EditorGlobals.cnSwatInput.Open()
            ' Both tables are read back only after all writes are done, so PrintMGTFile sees the
            ' final ISCROP, CN2, HUSC and mgt2 rows.
            saCmd = New OleDbCommand("SELECT * FROM mgt1 ORDER BY SUBBASIN, HRU;", EditorGlobals.cnSwatInput)
            saCmd.CommandTimeout = 30
            saDa = New OleDbDataAdapter()
            saDa.SelectCommand = saCmd
            dtP1 = New DataTable
            saDa.Fill(dtP1)

            ' Load the second mgt table into the data tables for output
            saCmd = New OleDbCommand("SELECT * FROM mgt2 ORDER BY SUBBASIN, HRU, YEAR, MONTH, DAY, OP_NUM;", EditorGlobals.cnSwatInput)
            saCmd.CommandTimeout = 30
            ' The adapter from the mgt1 read is reused; only its SelectCommand changes.
            saDa.SelectCommand = saCmd
            Dim dtP2 As New DataTable
            saDa.Fill(dtP2)
            Call PrintMGTFile(dtP1, dtP2)
            EditorGlobals.cnSwatInput.Close()

            ' The global flag records that the management tables were produced, and the same value
            ' is returned.
            EditorGlobals.bMgt = True
            Return EditorGlobals.bMgt

        Catch ex As Exception
            ' Any failure shows the message with the routine's name, and the function returns
            ' False; connections opened before the error are not closed here.
            MsgBox(ex.Message & ": IN, mWriteInputFiles.mgt", MsgBoxStyle.Information, "ArcSWAT")
        End Try

    End Function

End Module
