' Upgrades a project's two Access databases to the table layout the program now expects, working
' through the shared OleDb connections cnSwatInput (the model input tables) and cnSwatParam (the
' parameter and range tables). CheckUpdate is the entry point. It reads MasterProgress and runs
' UpdateDatabase2005_2009 on the input tables unless the stored version string already matches,
' then opens the parameter database and runs UpdateSWATDatabase_2009. Both dispatchers test each
' table for a marker column and call a routine that either adds columns with ALTER TABLE and
' default values, or inserts missing rows into a range table. Most routines catch and report their
' own errors, but the V212 and V215 routines and the range routines without a version suffix pass
' exceptions to their caller. Several steps depend on the connections being open and on the call
' order the dispatchers use.
Imports System.Data.OleDb
Public Module mDatabaseUpdateFunctions
    ''' <summary>
    ''' Returns True when the pass reaches its end and False when an exception reaches this
    ''' function's own Catch. Both update routines it calls trap their own exceptions. False
    ''' therefore comes from opening the input database, reading or altering MasterProgress, or
    ''' opening the parameter database. A missing parameter database file is only reported in a
    ''' message box and still yields True. As side effects it sets the shared strArcSWAT_V_Curr and
    ''' bolSwatProjChecked, and sets bolSwatParamChecked when the parameter upgrade runs.
    ''' </summary>
    Public Function CheckUpdate() As Boolean
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        ' Both flags are handed to UpdateDatabase2005_2009. There intSetupDone decides whether
        ' model tables are altered at all, and intMgt1Check decides whether the one-time HUSC pass
        ' in CheckMgt1_HUSC runs.
        Dim intSetupDone As Integer = 0
        Dim intMgt1Check As Integer = 0
        Try
            ' cnSwatInput is a shared connection that every input-table routine below uses without
            ' opening it. It has to stay open until the update calls return, and is closed at the
            ' end of the normal path and again in Finally.
            cnSwatInput = New OleDbConnection( _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            ' MasterProgress is read in full only to inspect its columns and its first row. If the
            ' table has no rows, Rows(0) below raises, the Catch shows the message, and the
            ' function returns False.
            cmd = New OleDbCommand( _
                 "SELECT * FROM MasterProgress;", cnSwatInput)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            ' A project without the version columns gets both of them added and set to 'Unknown'.
            ' Because 'Unknown' can never equal the current version string, the full input upgrade
            ' then runs once for that project.
            If dt.Columns.Contains("ArcSWAT_V_Create") = False Then
                cmd = New OleDbCommand( _
                     "ALTER TABLE MasterProgress ADD COLUMN ArcSWAT_V_Create Text(12);", cnSwatInput)
                ' Each schema command in this module sets a 30 second CommandTimeout. This is the
                ' same value an OleDbCommand has by default.
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
                cmd = New OleDbCommand( _
                     "ALTER TABLE MasterProgress ADD COLUMN ArcSWAT_V_Curr Text(12);", cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
                ' These UPDATE statements have no WHERE clause, so every MasterProgress row
                ' receives 'Unknown', not only the first row that is read later.
                cmd = New OleDbCommand( _
                     "UPDATE MasterProgress SET ArcSWAT_V_Create = 'Unknown';", cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
                cmd = New OleDbCommand( _
                     "UPDATE MasterProgress SET ArcSWAT_V_Curr = 'Unknown';", cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()

                ' The table is read again because the earlier DataTable was filled before the new
                ' columns existed. The reads below index ArcSWAT_V_Curr by name, which the old
                ' DataTable does not contain.
                cmd = New OleDbCommand( _
                     "SELECT * FROM MasterProgress;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)
            End If
            ' Only the first MasterProgress row is consulted. Its version string is kept in the
            ' shared strArcSWAT_V_Curr, which UpdateDatabase2005_2009 reads again to decide how
            ' the sep table is handled.
            strArcSWAT_V_Curr = dt.Rows(0)("ArcSWAT_V_Curr")
            ' DoneModelSetup has to equal 1 before UpdateDatabase2005_2009 alters model tables
            ' such as cio and hru. For any other value only the version stamp is written.
            intSetupDone = dt.Rows(0)("DoneModelSetup")

            ''2009_93_6
            If dt.Columns.Contains("MGT1_Checked") = False Then
                ' MGT1_Checked is added to MasterProgress by CheckMgt1_HUSC itself. Its absence
                ' means the HUSC pass has not yet run for this project, so 0 here lets it run
                ' exactly once.
                intMgt1Check = 0
            Else
                intMgt1Check = 1
            End If
            ''Update SWAT input database
            If Not strArcSWAT_V_Curr = "2012.10_2.19" Then  'Allow the update to run only once
                ' UpdateDatabase2005_2009 writes '2012.10_2.19' into MasterProgress at its end, so
                ' a second CheckUpdate on the same project skips this call. A project stamped with
                ' an earlier value such as '2009.93.7' passes the test. Inside, the marker-column
                ' checks keep already completed steps from repeating.
                Call UpdateDatabase2005_2009(intSetupDone, intMgt1Check)
            End If

            ''Update SWAT parameter range database
            bolSwatProjChecked = True
            ' m_wsnSwatGDB is the parameter database path. When the file is absent, the parameter
            ' upgrade is skipped, bolSwatParamChecked is left as it was, and the function still
            ' returns True.
            If My.Computer.FileSystem.FileExists(m_wsnSwatGDB) = False Then
                MsgBox("The The SWAT2005.mdb/SWAT2009.mdb database specified in your MasterProgress table does not exists. Please correct and try again.", MsgBoxStyle.Information, "ArcSWAT")
            Else
                ' cnSwatParam is opened here because UpdateSWATDatabase_2009 and every range
                ' routine it calls run their commands on this shared connection without opening it
                ' themselves.
                cnSwatParam = New OleDbConnection( _
                                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
                cnSwatParam.Open()
                ' The path is also passed as an argument because the septic table copies inside
                ' write into this file by name, through a second connection to the bundled
                ' database.
                Call UpdateSWATDatabase_2009(m_wsnSwatGDB)
                cnSwatParam.Close()
                ' UpdateSWATDatabase_2009 reports its own failures instead of throwing, so this
                ' flag is set whenever that call returns, whether or not every step inside it
                ' succeeded.
                bolSwatParamChecked = True
            End If
            cnSwatInput.Close()
            CheckUpdate = True
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Could not update database.", MsgBoxStyle.Information, "ArcSWAT")
            CheckUpdate = False
        Finally
            ' Finally covers the error path. On the normal path the connection is already closed
            ' above, and calling Close a second time on an OleDbConnection has no effect.
            cnSwatInput.Close()
        End Try
    End Function

    ''' <summary>
    ''' Brings the parameter database up to the 2009 layout and expects both cnSwatParam and
    ''' cnSwatInput to be open, as CheckUpdate leaves them. It works in four stages. First it adds
    ''' range rows. Then it tests OpSchedules and the input database's hrus table by marker columns.
    ''' Next it copies any missing septic tables whole from the bundled swat2009.mdb. Last it
    ''' refreshes the septic range tables. Any exception ends the remaining steps and shows one
    ''' message, and none reaches the caller.
    ''' </summary>
    Public Sub UpdateSWATDatabase_2009(ByVal sSwatGDBName As String)
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim dt As DataTable
        Dim cnSwat2009 As OleDbConnection
        Try
            ' Each range routine reads its table, tests names with DataTable.Select and inserts
            ' only the rows that are missing. Repeated calls therefore add nothing new, and the
            ' order among these nine calls does not matter.
            UpdateHruRng_2009()
            UpdateGwRng_2009_93_7()
            UpdateChmRng_2009_93_7()
            UpdateBsnRng_2009()
            UpdateRteRng_2009()
            UpdateMgt2Range_2009()
            UpdateWqwRng_2009()
            UpdatePndRng_2009()
            UpdateResRng_2009()
            ' OpSchedules is read here only so its column list can be tested.
            cmd = New OleDbCommand( _
                 "SELECT * FROM OpSchedules;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            dt = New DataTable()
            da.Fill(dt)


            ' IRR_SALT is the 2005-to-2009 marker. UpdateOpSchedules_2005To2009 adds it along with
            ' OP_NUM and an ID key. UpdateOpSch_OP_NUM has to follow it, because it fills OP_NUM
            ' and writes each row back by that ID.
            If dt.Columns.Contains("IRR_SALT") = False Then
                UpdateOpSchedules_2005To2009()
                UpdateOpSch_OP_NUM()
            End If
            ''2009_93_6
            If dt.Columns.Contains("IRR_SC") = False Then
                ' This test uses the column list read before the 2005 step. That list is still
                ' valid, because the 2005 step does not add IRR_SC. A 2005 OpSchedules table
                ' therefore gets both steps in turn.
                UpdateOpSchedules_2009_93_5To2009_93_6()
            End If
            ' hrus lives in the input database, so the existence test and the read go through
            ' cnSwatInput. A project without an hrus table skips this step.
            If mSwatFunctions.AccessTableExists2(cnSwatInput, "hrus") Then
                cmd = New OleDbCommand( _
                     "SELECT * FROM hrus;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)
                ' HRU_GIS is the marker column. When it is absent, the hrus table receives its
                ' 2005-to-2009 column.
                If dt.Columns.Contains("HRU_GIS") = False Then UpdateHrus_2005To2009()
            End If

            ' strSWATAppPath is joined to the relative path with no separator added, so it has to
            ' end in a backslash. The bundled database opened here is the source for the septic
            ' tables copied below.
            cnSwat2009 = New OleDbConnection( _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strSWATAppPath & "Databases\swat2009.mdb")
            ' cnSwat2009 is local and used only for the copies below. It is closed before
            ' UpdateSepRng_2009 and UpdateSeptWqRng_2009 open their own connections to the bundled
            ' file.
            cnSwat2009.Open()
            ' Run on cnSwat2009, SELECT ... INTO ... IN 'file' creates the named table inside the
            ' parameter database file and copies every row from the bundled copy. The existence
            ' test through cnSwatParam keeps a later run from trying to create a table that is
            ' already there.
            If Not mSwatFunctions.AccessTableExists2(cnSwatParam, "septwq") Then
                cmd = New OleDbCommand( _
                    "SELECT septwq.* INTO septwq IN '" & sSwatGDBName & "' " & _
                    "FROM septwq;", cnSwat2009)
                cmd.ExecuteNonQuery()
            End If
            If Not mSwatFunctions.AccessTableExists2(cnSwatParam, "septwqdefault") Then
                cmd = New OleDbCommand( _
                    "SELECT septwqdefault.* INTO septwqdefault IN '" & sSwatGDBName & "' " & _
                    "FROM septwqdefault;", cnSwat2009)
                cmd.ExecuteNonQuery()
            End If
            If Not mSwatFunctions.AccessTableExists2(cnSwatParam, "septwqrng") Then
                cmd = New OleDbCommand( _
                    "SELECT septwqrng.* INTO septwqrng IN '" & sSwatGDBName & "' " & _
                    "FROM septwqrng;", cnSwat2009)
                cmd.ExecuteNonQuery()
            End If
            ' When seprng is created here, it is filled once by this copy and then emptied and
            ' refilled from the same bundled source by UpdateSepRng_2009 below.
            If Not mSwatFunctions.AccessTableExists2(cnSwatParam, "seprng") Then
                cmd = New OleDbCommand( _
                    "SELECT seprng.* INTO seprng IN '" & sSwatGDBName & "' " & _
                    "FROM seprng;", cnSwat2009)
                cmd.ExecuteNonQuery()
            End If
            If Not mSwatFunctions.AccessTableExists2(cnSwatParam, "opsrng") Then
                cmd = New OleDbCommand( _
                    "SELECT opsrng.* INTO opsrng IN '" & sSwatGDBName & "' " & _
                    "FROM opsrng;", cnSwat2009)
                cmd.ExecuteNonQuery()
            End If
            ' cnSwatParam is closed and reopened after the copies, so the routines below work on a
            ' connection opened after the new tables were written through cnSwat2009.
            cnSwat2009.Close()
            cnSwatParam.Close()
            cnSwatParam.Open()
            ' Both routines replace their range table's rows from the bundled database on every
            ' call, not only when the table has just been created.
            UpdateSepRng_2009()
            UpdateSeptWqRng_2009()
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to update database to SWAT2009.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Upgrades the model tables of the input database in a fixed order: cio, hru, gw, sub, chm,
    ''' bsn, rte, mgt2, mgt1, wwq, pnd, res and sep. Each table is read in full only to learn its
    ''' columns, and each missing marker column selects the routine that adds it. The two parameters
    ''' are declared ByRef but are only read. Tables are touched only when intSetupDone is 1, yet
    ''' the version stamp at the end is written either way. A project that has not finished setup is
    ''' therefore marked current without changes.
    ''' </summary>
    Public Sub UpdateDatabase2005_2009(ByRef intSetupDone As Integer, ByRef intMgt1Check As Integer)
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand

            If intSetupDone = 1 Then
                cmd = New OleDbCommand( _
                     "SELECT * FROM cio;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                Dim dt As DataTable = New DataTable()
                da.Fill(dt)

                ' All four cio steps are tested against the same column list. A table lacking all
                ' four markers gets all four steps in turn, oldest first. A table that already has
                ' DEPFILE and ISOL but not IHUMUS gets only the last two.
                If Not dt.Columns.Contains("DEPFILE") Then UpdateCioTable_V2x()
                If Not dt.Columns.Contains("ISOL") Then UpdateCioTable_2005To2009()
                ' 2009_93_6 changes
                If Not dt.Columns.Contains("IHUMUS") Then UpdateCioTable_2009_93_6()
                ' 2009_93_7 changes
                If Not dt.Columns.Contains("ISNOW") Then UpdateCioTable_2009_93_7()

                ' hru has two independent steps keyed on EVPOT and CF. Both are tested against the
                ' list read before either runs, so a 2005 table receives both.
                cmd = New OleDbCommand( _
                     "SELECT * FROM hru;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                If Not dt.Columns.Contains("EVPOT") Then UpdateHruTable_2005To2009()
                If Not dt.Columns.Contains("CF") Then UpdateHruTable_2009_93_7()

                cmd = New OleDbCommand( _
                     "SELECT * FROM gw;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' LAT_ORGN alone decides the gw step, which adds LAT_ORGN and LAT_ORGP together.
                If Not dt.Columns.Contains("LAT_ORGN") Then UpdateGWTable_2009_93_7()


                cmd = New OleDbCommand( _
                     "SELECT * FROM sub;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' UpdateSubTable_2009_93_7 also rebuilds the sno table. A project whose sub table
                ' lacks SUBSNOW therefore gets a new sno with default values, replacing any sno it
                ' had.
                If Not dt.Columns.Contains("SUBSNOW") Then UpdateSubTable_2009_93_7()

                cmd = New OleDbCommand( _
                     "SELECT * FROM chm;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' PPERCO_SUB1, the first of the ten layer columns the step adds, is the chm
                ' marker.
                If Not dt.Columns.Contains("PPERCO_SUB1") Then UpdateChmTable_2009_93_7()

                cmd = New OleDbCommand( _
                     "SELECT * FROM bsn;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' The bsn 2005 step starts by dropping BUFF_CF. If that column is absent, the step
                ' stops at its first statement, its Catch shows the message, and VCRIT and the
                ' other new columns are not added.
                If Not dt.Columns.Contains("VCRIT") Then UpdateBSNTable_2005To2009()

                ' This uses the same column list as the VCRIT test, so a 2005 bsn table goes
                ' through both steps, and the 2009.93.6 columns are added after the 2005 ones.
                If Not dt.Columns.Contains("BFLO_DIST") Then _
                    UpdateBSNTable_2009_93_5To2009_93_6()


                cmd = New OleDbCommand( _
                     "SELECT * FROM rte;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' The rte 2005 step drops nine older channel columns before adding the new ones.
                ' If any of those nine is missing, the step stops at that drop.
                If Not dt.Columns.Contains("CH_SIDE") Then UpdateRteTable_2005To2009()


                cmd = New OleDbCommand( _
                     "SELECT * FROM mgt2;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' The 2005 step adds OP_NUM with 0. It is numbered after CheckMgt1_HUSC below,
                ' which sets mgt1.HUSC = 0 for the HRUs whose operations UpdateMgt2_OP_NUM numbers.
                Dim bolMgt2OpNum As Boolean = Not dt.Columns.Contains("IRR_SALT")
                ' The test result is kept in bolMgt2OpNum because dt is refilled with mgt1 below,
                ' before OP_NUM is numbered. Once that happens, the mgt2 column list is no longer
                ' available.
                If Not dt.Columns.Contains("IRR_SALT") Then
                    UpdateMgt2Table_2005To2009()
                End If

                ' Both tests use the column list taken before either step runs. A 2005 mgt2 table
                ' therefore gets the 2005 columns first and the 2009.93.6 irrigation columns
                ' second.
                If Not dt.Columns.Contains("IRR_SC") Then _
                    UpdateMgt2Table_2009_93_5To2009_93_6()

                cmd = New OleDbCommand( _
                     "SELECT * FROM mgt1;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' CN_SLOPE marks the mgt1 2005 step, which is tested before the HUSC pass reads
                ' and rewrites mgt1.
                If Not dt.Columns.Contains("CN_SLOPE") Then UpdateMgt1Table_2005To2009()
                ' When MasterProgress already has MGT1_Checked, the HUSC pass is skipped.
                ' UpdateMgt2_OP_NUM then selects operations using whatever mgt1.HUSC values are
                ' already stored.
                If intMgt1Check = 0 Then Call CheckMgt1_HUSC()
                If bolMgt2OpNum Then UpdateMgt2_OP_NUM()

                cmd = New OleDbCommand( _
                     "SELECT * FROM wwq;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' CHLA_SUBCO marks the single wwq step.
                If Not dt.Columns.Contains("CHLA_SUBCO") Then UpdateWwqTable_2005To2009()

                cmd = New OleDbCommand( _
                     "SELECT * FROM pnd;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' PNDEVCOEFF and PND_D50 mark the two pnd steps. Both are tested against this one
                ' column list, so a 2005 pnd table gets both.
                If Not dt.Columns.Contains("PNDEVCOEFF") Then UpdatePndTable_2005To2009()

                ' 2009_93_7 changes
                If Not dt.Columns.Contains("PND_D50") Then UpdatePndTable_2009_93_7()

                cmd = New OleDbCommand( _
                     "SELECT * FROM res;", cnSwatInput)
                da = New OleDbDataAdapter
                da.SelectCommand = cmd
                dt = New DataTable()
                da.Fill(dt)

                ' EVRSV marks the single res step, which adds all three 2009 reservoir columns.
                If Not dt.Columns.Contains("EVRSV") Then UpdateResTable_2005To2009()
                ' strArcSWAT_V_Curr is the global that CheckUpdate sets from MasterProgress. Any
                ' value not starting with "2009", such as "Unknown", rebuilds sep without checking
                ' its format. An existing sep is then moved to sep_backup.
                If Left(strArcSWAT_V_Curr, 4) = "2009" Then
                    ' For a project already stamped with a 2009 version, sep is rebuilt only when
                    ' it lacks ISEP_OPT, and otherwise its rows are kept. If sep does not exist,
                    ' this SELECT raises. The Catch below then skips the version stamp, so the
                    ' whole routine runs again on the next CheckUpdate.
                    cmd = New OleDbCommand( _
                         "SELECT * FROM sep;", cnSwatInput)
                    da = New OleDbDataAdapter
                    da.SelectCommand = cmd
                    dt = New DataTable()
                    da.Fill(dt)
                    If Not dt.Columns.Contains("ISEP_OPT") Then UpdateSep_2009()
                Else
                    UpdateSep_2009()
                End If

            End If
            ' CheckUpdate compares against this exact string, so once it is written these upgrades
            ' do not run again for the project. It is written even after steps whose own handlers
            ' swallowed an error. Only an exception in this routine's own reads skips it.
            cmd = New OleDbCommand( _
                     "UPDATE MasterProgress SET ArcSWAT_V_Curr = '2012.10_2.19';", _
                     cnSwatInput)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Recreates the sno table with one row per row in sub, each holding ten values for each of
    ''' five snow parameters, all set to the same defaults. Any existing sno is dropped first, so
    ''' its values are lost. Errors are caught and shown, and a failure after the DROP leaves the
    ''' project without an sno table.
    ''' </summary>
    Public Sub MakeSno()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim strSQL As String
        Dim intLyr As Integer
        Dim T As DataTable
        Try
            ' Only the number of rows in this result is used later. The SUBBASIN values themselves
            ' are not copied into sno.
            strSQL = "SELECT SUBBASIN from sub ORDER by SUBBASIN;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            da = New OleDbDataAdapter(cmd)
            T = New DataTable()
            da.Fill(T)

            If mSwatFunctions.AccessTableExists2(cnSwatInput, "sno") Then
                strSQL = "DROP TABLE sno;"
                cmd = New OleDbCommand(strSQL, cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            End If

            ' The loops append SFTMP1 to SFTMP10, SMTMP1 to SMTMP10, SMFMX1 to SMFMX10, SMFMN1 to
            ' SMFMN10 and TIMP1 to TIMP10 after SUBBASIN. The statement starts 'CREATE TABLE sno
            ' (SUBBASIN Long, SFTMP1 float, SFTMP2 float' and ends 'TIMP10 float);', giving 51
            ' columns in all.
            strSQL = "CREATE TABLE sno (SUBBASIN Long"
            For intLyr = 1 To 10
                strSQL = strSQL & ", SFTMP" & intLyr & " float"
            Next
            For intLyr = 1 To 10
                strSQL = strSQL & ", SMTMP" & intLyr & " float"
            Next
            For intLyr = 1 To 10
                strSQL = strSQL & ", SMFMX" & intLyr & " float"
            Next
            For intLyr = 1 To 10
                strSQL = strSQL & ", SMFMN" & intLyr & " float"
            Next
            For intLyr = 1 To 10
                strSQL = strSQL & ", TIMP" & intLyr & " float"
            Next
            strSQL = strSQL & ");"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            ' Row i of the sub result becomes SUBBASIN i + 1, so three subbasins give sno rows 1,
            ' 2 and 3, whatever numbers sub stores. Only SUBBASIN is set here, and the other 50
            ' columns stay null until the UPDATE below.
            For intLyr = 0 To T.Rows.Count - 1
                strSQL = "INSERT INTO SNO (SUBBASIN) VALUES (" & intLyr + 1 & ");"
                cmd = New OleDbCommand(strSQL, cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            Next

            'UPDATE values;
            strSQL = "UPDATE SNO SET SFTMP1 = 1"
            ' The first SFTMP assignment is written out so that each loop only needs to prepend a
            ' comma. The statement has no WHERE clause, so every sno row gets 1 for each SFTMP and
            ' TIMP column, 0.5 for each SMTMP column, and 4.5 for each SMFMX and SMFMN column.
            For intLyr = 2 To 10
                strSQL = strSQL & ", SFTMP" & intLyr & " = 1"
            Next
            For intLyr = 1 To 10
                strSQL = strSQL & ", SMTMP" & intLyr & " = 0.5"
            Next
            For intLyr = 1 To 10
                strSQL = strSQL & ", SMFMX" & intLyr & " = 4.5"
            Next
            For intLyr = 1 To 10
                strSQL = strSQL & ", SMFMN" & intLyr & " = 4.5"
            Next
            For intLyr = 1 To 10
                strSQL = strSQL & ", TIMP" & intLyr & " = 1"
            Next
            strSQL = strSQL & ";"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the sno table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds SUBSNOW to sub with 0 in every row, then calls MakeSno, so the snow table is built as
    ''' part of this step. If the ALTER fails, for example because SUBSNOW already exists, the Catch
    ''' shows a message and MakeSno is not reached.
    ''' </summary>
    Public Sub UpdateSubTable_2009_93_7()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE Sub ADD COLUMN SUBSNOW long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE sub SET SUBSNOW = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Call MakeSno()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the sub table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds PPERCO_SUB1 to PPERCO_SUB10 to chm as long columns and sets all ten to 10 in every row.
    ''' The columns are added one at a time. A failure partway keeps the columns added so far and
    ''' skips the UPDATE. The range row in chmrng has the single name PPERCO_SUB, without a layer
    ''' number.
    ''' </summary>
    Public Sub UpdateChmTable_2009_93_7()
        Try
            Dim cmd As OleDbCommand
            Dim intLyr As Integer
            For intLyr = 1 To 10
                cmd = New OleDbCommand( _
                         "ALTER TABLE Chm ADD COLUMN PPERCO_SUB" & intLyr & " long;", cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            Next
            Dim strSQL As String
            ' Builds 'UPDATE chm SET PPERCO_SUB1= 10, PPERCO_SUB2 = 10, ... , PPERCO_SUB10 = 10;',
            ' one assignment per layer column.
            strSQL = "UPDATE chm SET PPERCO_SUB1= 10"
            For intLyr = 2 To 10
                strSQL = strSQL & ", PPERCO_SUB" & intLyr & " = 10"
            Next
            strSQL = strSQL & ";"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the chm table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds BM_DIEOFF to the table named by strTable through cnSwatParam. It then sets BM_DIEOFF to
    ''' 0.1 in every row of the table named crop, through cnSwatInput. There is no handler, so a
    ''' column that already exists or a missing table raises to the caller. strTable is ByRef but is
    ''' not changed.
    ''' </summary>
    Public Sub UpdateCropTableTo_V212(ByRef strTable As String)
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                 "ALTER TABLE " & strTable & " ADD COLUMN BM_DIEOFF float;", cnSwatParam)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        Dim strSQL As String
        strSQL = "UPDATE crop SET BM_DIEOFF = 0.1;"
        cmd = New OleDbCommand(strSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Inserts the BM_DIEOFF row into croprng with CNUM 45 and limits 0 to 1 unless a row with that
    ''' CRNAME already exists, so repeated calls add it once. There is no handler, and failures
    ''' reach the caller.
    ''' </summary>
    Public Sub UpdateCropRng()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                 "SELECT * FROM croprng;", cnSwatParam)
        da = New OleDbDataAdapter
        da.SelectCommand = cmd
        Dim dt As DataTable = New DataTable()
        da.Fill(dt)
        ' DataTable.Select filters the rows already read into memory, so the existence test needs
        ' no extra query. An empty result array means the name is missing.
        Dim rowSearch() As DataRow = dt.Select("CRNAME = 'BM_DIEOFF'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO croprng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (45, 'BM_DIEOFF', 0, 1, 'Biomass die-off fraction')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Adds DIS_STREAM to hru and zeroes it in every row. UpdateHruRng adds the matching range row.
    ''' Exceptions, such as the column already existing, pass to the caller.
    ''' </summary>
    Public Sub UpdateHruTableTo_V212()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                 "ALTER TABLE Hru ADD COLUMN DIS_STREAM float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        Dim strSQL As String
        strSQL = "UPDATE hru SET DIS_STREAM = 0;"
        cmd = New OleDbCommand(strSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Adds LAT_ORGN and LAT_ORGP to gw and sets both to 0 in one statement. The dispatcher calls
    ''' it only when LAT_ORGN is missing, and if LAT_ORGN is added but LAT_ORGP fails, the Catch
    ''' reports it and the UPDATE does not run.
    ''' </summary>
    Public Sub UpdateGWTable_2009_93_7()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                "ALTER TABLE Gw ADD COLUMN LAT_ORGN float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                "ALTER TABLE Gw ADD COLUMN LAT_ORGP float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE gw SET LAT_ORGN = 0, LAT_ORGP = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the gw table to SWAT 2009.93.7", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds eight hru columns and fills them in one UPDATE: CF and CFH get 1.0, CFDEC gets 0.055
    ''' and the five runoff concentration columns get 0. CF is added first and is also the marker
    ''' the dispatcher tests. A failure after CF is added therefore leaves a table the dispatcher
    ''' treats as already upgraded.
    ''' </summary>
    Public Sub UpdateHruTable_2009_93_7()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                         "ALTER TABLE Hru ADD COLUMN CF float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                "ALTER TABLE Hru ADD COLUMN CFH float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                "ALTER TABLE Hru ADD COLUMN CFDEC float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                "ALTER TABLE Hru ADD COLUMN SED_CON float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                "ALTER TABLE Hru ADD COLUMN ORGN_CON float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                "ALTER TABLE Hru ADD COLUMN ORGP_CON float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                "ALTER TABLE Hru ADD COLUMN SOLN_CON float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                "ALTER TABLE Hru ADD COLUMN SOLP_CON float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            'NOTE: ADDED TRUST ON SED_CON AND ALL NUTRIENT ON URBAN LANDUSE
            Dim strSQL As String
            strSQL = "UPDATE hru SET CF = 1.0, CFH = 1.0, CFDEC = 0.055, SED_CON = 0, " & _
            "ORGN_CON = 0, ORGP_CON = 0, SOLN_CON = 0, SOLP_CON = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the hru table to SWAT 2009.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds EVPOT to hru with 0.5 in every row. UpdateHruRng_2009 adds its range row with limits 0
    ''' to 2.
    ''' </summary>
    Public Sub UpdateHruTable_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                         "ALTER TABLE Hru ADD COLUMN EVPOT float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE hru SET EVPOT = 0.5;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the hru table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the DIS_STREAM row to hrurng with limits 0 to 100000 when no row has that HNAME. There
    ''' is no handler, so errors reach the caller.
    ''' </summary>
    Public Sub UpdateHruRng()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                 "SELECT * FROM hrurng;", cnSwatParam)
        da = New OleDbDataAdapter
        da.SelectCommand = cmd
        Dim dt As DataTable = New DataTable()
        da.Fill(dt)
        Dim rowSearch() As DataRow = dt.Select("HNAME = 'DIS_STREAM'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO hrurng (HNAME, MIN_, MAX_, DEF) VALUES ('DIS_STREAM', 0, 100000, 'Average distance to stream (m)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If

    End Sub

    ''' <summary>
    ''' Adds the LAT_ORGN and LAT_ORGP rows to gwrng, each with limits 0 to 200 and CNUM and POS
    ''' both 14, skipping any name already present. Both lookups use the table as it was read at the
    ''' start.
    ''' </summary>
    Public Sub UpdateGwRng_2009_93_7()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "SELECT * FROM gwrng;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            Dim rowSearch() As DataRow = dt.Select("CRNAME = 'LAT_ORGN'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO gwrng (CNUM, CRNAME, MIN_, MAX_, POS, DEF) VALUES (14, 'LAT_ORGN', 0, 200, 14, 'Organic N in the base flow (mg/l)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'LAT_ORGP'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO gwrng (CNUM, CRNAME, MIN_, MAX_, POS, DEF) VALUES (14, 'LAT_ORGP', 0, 200, 14, 'Organic P in the base flow (mg/l)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to updated gwrng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds one chmrng row named PPERCO_SUB with limits 10 to 17.5 when missing. Unlike the chm
    ''' columns PPERCO_SUB1 to PPERCO_SUB10, the name has no layer suffix.
    ''' </summary>
    Public Sub UpdateChmRng_2009_93_7()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "SELECT * FROM chmrng;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            Dim rowSearch() As DataRow = dt.Select("CRNAME = 'PPERCO_SUB'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO chmrng (CRNAME, MIN_, MAX_, MOFLAG, TYPE, FORMAT, TITLE, DEF) VALUES ('PPERCO_SUB', 10, 17.5, 0, 0, 0, 'a', '[OPTIONAL] Phosphorus percolation coefficient.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to updated chmrng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds nine hrurng rows: EVPOT, plus the eight columns UpdateHruTable_2009_93_7 adds. Each row
    ''' is added only when its HNAME is absent. dt is loaded once, so every lookup tests the rows as
    ''' they were before this call. That is enough because each name is inserted at most once.
    ''' </summary>
    Public Sub UpdateHruRng_2009()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "SELECT * FROM hrurng;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            ' hrurng identifies rows by HNAME, whereas the other range tables in this module use
            ' CRNAME.
            Dim rowSearch() As DataRow = dt.Select("HNAME = 'EVPOT'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, DEF) VALUES ('EVPOT', 0, 2, 'Pothole evaporation coefficient')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("HNAME = 'CF'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) VALUES ('CF', 0.5, 1, 0, 0, 'Decomposition response to soil temperature and moisture')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("HNAME = 'CFH'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) VALUES ('CFH', 0.5, 1.5, 0, 0, 'Maximum humification rate')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("HNAME = 'CFDEC'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) VALUES ('CFDEC', 0.5, 1, 0, 0, 'Undistrurbed soil turnover rate under optimum soil water and temperature')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("HNAME = 'SED_CON'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) VALUES ('SED_CON', 0, 5000, 0, 0, 'Sediment concentration in runoff, after urban BMP is applied')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("HNAME = 'ORGN_CON'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) VALUES ('ORGN_CON', 0, 100, 0, 0, 'Organic nitrogen concentration in runoff, after urban BMP is applied')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("HNAME = 'ORGP_CON'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) VALUES ('ORGP_CON', 0, 50, 0, 0, 'Organic phosphorus concentration in runoff, after urban BMP is applied')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("HNAME = 'SOLN_CON'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) VALUES ('SOLN_CON', 0, 10, 0, 0, 'Soluble nitrogen concentration un runoff, after urban BMP is applied')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("HNAME = 'SOLP_CON'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO hrurng (HNAME, MIN_, MAX_, FORMAT, POS, DEF) VALUES ('SOLP_CON', 0, 3, 0, 0, 'Soluble phosphorus concentration un runoff, after urban BMP is applied')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to updated hrurng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds seventeen bsn columns one by one, then zeroes them all in one UPDATE. There is no
    ''' handler. If any column already exists, its ALTER raises, the columns after it are not added,
    ''' the UPDATE does not run, and bsn is left partly altered. UpdateBSNTable_2005To2009 later
    ''' drops BUFF_CF, the last column added here.
    ''' </summary>
    Public Sub UpdateBSNTableto_V212()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                "ALTER TABLE bsn ADD COLUMN DORM_HR float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE bsn ADD COLUMN SMXCO float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE bsn ADD COLUMN FIXCO float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                 "ALTER TABLE bsn ADD COLUMN NFIXMX float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                 "ALTER TABLE bsn ADD COLUMN ANION_EXCL_BSN float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE bsn ADD COLUMN CH_ONCO_BSN float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE bsn ADD COLUMN CH_OPCO_BSN float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE bsn ADD COLUMN HLIFE_NGW_BSN float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE bsn ADD COLUMN RCN_SUB_BSN float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( "ALTER TABLE bsn ADD COLUMN BC1_BSN float;", _
                                cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )

        cmd = New OleDbCommand( "ALTER TABLE bsn ADD COLUMN BC2_BSN float;", _
                        cnSwatInput )
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )

        cmd = New OleDbCommand( "ALTER TABLE bsn ADD COLUMN BC3_BSN float;", _
                        cnSwatInput )
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )

        cmd = New OleDbCommand( "ALTER TABLE bsn ADD COLUMN BC4_BSN float;", _
                        cnSwatInput )
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )

        cmd = New OleDbCommand( "ALTER TABLE bsn ADD COLUMN DECR_MIN float;", _
                cnSwatInput )
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )

        cmd = New OleDbCommand( "ALTER TABLE bsn ADD COLUMN ICFAC float;", _
                                cnSwatInput )
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )

        cmd = New OleDbCommand( "ALTER TABLE bsn ADD COLUMN RSD_COVCO float;", _
                                cnSwatInput )
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )

        cmd = New OleDbCommand( "ALTER TABLE bsn ADD COLUMN BUFF_CF float;", _
            cnSwatInput )
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )
        Dim strSQL As String
        strSQL = "UPDATE bsn SET DORM_HR = 0, SMXCO = 0, FIXCO = 0, " & _
            "NFIXMX = 0, ANION_EXCL_BSN = 0, CH_ONCO_BSN = 0, " & _
            "CH_OPCO_BSN = 0, HLIFE_NGW_BSN = 0, RCN_SUB_BSN = 0, " & _
            "BC1_BSN = 0, BC2_BSN = 0, BC3_BSN = 0, BC4_BSN = 0, " & _
            "DECR_MIN = 0, ICFAC = 0, RSD_COVCO = 0, BUFF_CF = 0;"
        cmd = New OleDbCommand( strSQL, cnSwatInput )
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery( )
    End Sub
    ''' <summary>
    ''' Moves bsn from the 2005 to the 2009 layout. It drops BUFF_CF, adds seven columns, and zeroes
    ''' them together with the existing FIXCO. BUFF_CF is dropped first, so a bsn table without it
    ''' raises at once, none of the new columns are added, and the message points to the expected
    ''' 2005 format.
    ''' </summary>
    Public Sub UpdateBSNTable_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn DROP COLUMN BUFF_CF;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN VCRIT float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN CSWAT Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN RES_STLR_CO float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN RAMMO_SUB float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN RCN_SUB float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN DRYDEP_NH4 float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN DRYDEP_NO3 float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            Dim strSQL As String
            ' FIXCO is not added here. The UPDATE relies on it existing, as UpdateBSNTableto_V212
            ' leaves it, and resets it to 0 along with the new columns.
            strSQL = "UPDATE bsn SET VCRIT = 0, CSWAT = 0, FIXCO = 0, " & _
                "RES_STLR_CO = 0, RAMMO_SUB = 0, RCN_SUB = 0, DRYDEP_NH4 = 0, DRYDEP_NO3 = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the bsn table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the ten 2009.93.6 basin columns. IUH is a long and the rest are floats. All ten get
    ''' non-zero defaults in one statement except SUBD_CHSED, which is 0: for example BFLO_DIST
    ''' 0.75, IUH 1, EROS_EXPO 1.2 and SIG_G 1.57. The dispatcher tests BFLO_DIST, the first column
    ''' added.
    ''' </summary>
    Public Sub UpdateBSNTable_2009_93_5To2009_93_6()
        'SOME DON'T NEED DEFAULT VALUES BECAUSE THE PREVIOUS HAD BEEN UPDATED ALREADY
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN BFLO_DIST float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN IUH Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN UHALPHA float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN EROS_SPL float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN RILL_MULT float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN EROS_EXPO float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN SUBD_CHSED float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN C_FACTOR float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN CH_D50 float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE bsn ADD COLUMN SIG_G float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            Dim strSQL As String
            strSQL = "UPDATE bsn SET BFLO_DIST = 0.75, IUH = 1, UHALPHA = 5, " & _
                "EROS_SPL = 1, RILL_MULT = 0.7, EROS_EXPO = 1.2, " & _
                "SUBD_CHSED = 0, C_FACTOR = 0.03, CH_D50 = 50, " & _
                "SIG_G = 1.57;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the bsn table to SWAT 2009.93.6. Plesae check if your SWAT 2009 tables are in the  latest ArcSWAT 2009.93.5 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the seventeen bsnrng rows whose names match the columns UpdateBSNTableto_V212 adds,
    ''' each only when its CRNAME is absent. There is no handler, so an error stops the remaining
    ''' inserts and reaches the caller.
    ''' </summary>
    Public Sub UpdateBsnRng()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                 "SELECT * FROM bsnrng;", cnSwatParam)
        da = New OleDbDataAdapter
        da.SelectCommand = cmd
        Dim dt As DataTable = New DataTable()
        da.Fill(dt)
        Dim rowSearch() As DataRow = dt.Select("CRNAME = 'DORM_HR'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('DORM_HR', 0, 24, 'Time threshold used to define dormancy')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'SMXCO'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('SMXCO', 0, 10, 'Adjustment factor for maximum curve number S factor')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'FIXCO'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('FIXCO', 0, 1, 'Nitrogen fixation coefficient')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'NFIXMX'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('NFIXMX', 1, 20, 'Maximum daily-n fixation (kg/ha)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'ANION_EXCL_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('ANION_EXCL_BSN', 0.01, 1, 'Fraction of porosity from which anions are excluded')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_ONCO_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('CH_ONCO_BSN', 0, 100, 'Channel organic nitrogen concentration in basin (ppm)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_OPCO_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('CH_OPCO_BSN', 0, 100, 'Channel organic phosphorus concentration in basin (ppm)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'HLIFE_NGW_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('HLIFE_NGW_BSN', 0, 500, 'Half-life of nitrogen in groundwater (days)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'RCN_SUB_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('RCN_SUB_BSN', 0, 2, 'Concentration of nitrate in precipitation (ppm)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'BC1_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('BC1_BSN', 0.1, 1, 'Rate constant for biological oxidation of NH3 (1/day)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'BC2_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('BC2_BSN', 0.2, 2, 'Rate constant for biological oxidation NO2 to NO3  (1/day)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'BC3_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('BC3_BSN', 0.02, 4, 'Rate constant for hydrolosis of organic nitrogen to ammonia (1/day)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'BC4_BSN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('BC4_BSN', 0.01, 0.7, 'Rate constant for decay of organic phosphorus to dissolved phosphorus (1/day)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'DECR_MIN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('DECR_MIN', 0, 0.5, 'Minimum daily residue decay')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'ICFAC'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('ICFAC', 0, 1, 'C-factor method')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'RSD_COVCO'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('RSD_COVCO', 0.1, 0.5, 'Residue cover factor for computing fraction of cover')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'BUFF_CF'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('BUFF_CF', 0, 1, 'Fraction of amount channelized or not impacted from flow over the buffer')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Adds bsnrng rows for the seven 2005-to-2009 bsn columns and the ten 2009.93.6 columns, each
    ''' only when its CRNAME is absent. All lookups use the table as read at the start. An exception
    ''' on any insert skips the rest and shows one message.
    ''' </summary>
    Public Sub UpdateBsnRng_2009()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "SELECT * FROM bsnrng;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            Dim rowSearch() As DataRow = dt.Select("CRNAME = 'VCRIT'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('VCRIT', 0, 10, 'Critical velocity')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CSWAT'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('CSWAT', 0, 1, 'Code for new carbon routines')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'RES_STLR_CO'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('RES_STLR_CO', 0, 1, 'Reservoir sediment settling coefficient')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'RAMMO_SUB'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('RAMMO_SUB', 0, 1, 'Atmospheric deposition of ammonium (mg/l)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'RCN_SUB'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('RCN_SUB', 0, 2, 'Atmospheric deposition of nitrate (mg/l)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'DRYDEP_NH4'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('DRYDEP_NH4', 0, 1, 'Atmospheric dry deposition of ammonium (kg/ha/yr)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'DRYDEP_NO3'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES ('DRYDEP_NO3', 0, 7, 'Atmospheric dry deposition of nitrates (kg/ha/yr)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            'ADDITIONAL FOR 2009_93_6
            rowSearch = dt.Select("CRNAME = 'BFLO_DIST'")
            If rowSearch.Length = 0 Then
                ' Long descriptions are split across concatenated literals that join into one
                ' quoted SQL string. An apostrophe inside a description would end the quoted text
                ' early, so these descriptions contain none.
                cmd = New OleDbCommand( _
                    "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                    "('BFLO_DIST', 0, 1, 'Baseflow distribution factor for " & _
                    "subdaily simulation. 1:profile of baseflow in a day " & _
                    "follows rainfall pattern, 0:baseflow evenly distributed " & _
                    "to each time step during a day')  ", _
                    cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'IUH'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) " & _
                                "VALUES " & _
                                "('IUH', 1, 2, 'Unit hydrograph method: 1=triangular " & _
                                "UH, 2=gamma function UH')  ", _
                                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'UHALPHA'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('UHALPHA', 0.5, 10, 'Alpha coefficient for gamma " & _
                "function unit hydrograph. Required if iuh=2 is selected')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'EROS_SPL'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('EROS_SPL', 0.9, 3.1, 'The splash erosion coefficient " & _
                "')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'RILL_MULT'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('RILL_MULT', 0.5, 2, 'Multiplier to USLE_K for soil " & _
                "susceptible to rill erosion ')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'EROS_EXPO'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('EROS_EXPO', 1.5, 3, 'An exponent in the overland " & _
                "flow erosion equation')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'SUBD_CHSED'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('SUBD_CHSED', 0, 2, 'Instream sediment routing " & _
                "method')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'C_FACTOR'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('C_FACTOR', 0.001, 0.45, 'Scaling parameter for Cover " & _
                "and management factor in ANSWERS erosion model')", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'CH_D50'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('CH_D50', 10, 100, 'Median particle diameter of main " & _
                "channel bed [mm]')", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            rowSearch = dt.Select("CRNAME = 'SIG_G'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO bsnrng (CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('SIG_G', 1, 5, 'Geometric standard deviation of " & _
                "particle sizes')", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to update bsnrng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds twelve rte channel columns and zeroes them in one UPDATE. There is no handler, so a
    ''' column that already exists stops the sequence and raises to the caller.
    ''' UpdateRteTable_2005To2009 later drops nine of these twelve.
    ''' </summary>
    Public Sub UpdateRteTableTo_V212()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                "ALTER TABLE rte ADD COLUMN ICANAL float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                 "ALTER TABLE rte ADD COLUMN CH_ONCO float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                 "ALTER TABLE rte ADD COLUMN CH_OPCO float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE rte ADD COLUMN CH_SAN float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE rte ADD COLUMN CH_SIL float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE rte ADD COLUMN CH_CLA float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE rte ADD COLUMN CH_VEG float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                 "ALTER TABLE rte ADD COLUMN CH_RCUR float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE rte ADD COLUMN CH_SS float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
             "ALTER TABLE rte ADD COLUMN CH_FPR float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE rte ADD COLUMN CH_EQN float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand( _
                "ALTER TABLE rte ADD COLUMN CH_CRHT float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        Dim strSQL As String
        strSQL = "UPDATE rte SET ICANAL = 0, CH_ONCO = 0, CH_OPCO = 0, " & _
            "CH_SAN = 0, CH_SIL = 0, CH_CLA = 0, CH_VEG = 0, CH_RCUR = 0, " & _
            "CH_SS = 0, CH_FPR = 0, CH_EQN = 0, CH_CRHT = 0;"
        cmd = New OleDbCommand(strSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Replaces nine rte channel columns with the 2009 set: nine bank and bed columns, twelve
    ''' monthly CH_ERODMO columns, and CH_EQN added back as a long. All new columns are set to 0 in
    ''' one UPDATE. Every drop has to succeed before any add runs, so a table missing one of the
    ''' dropped columns raises there and gets no new columns.
    ''' </summary>
    Public Sub UpdateRteTable_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_SAN;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_SIL;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_CLA;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_VEG;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_RCUR;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_SS;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_FPR;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_EQN;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte DROP COLUMN CH_CRHT;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_SIDE float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_BNK_BD float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_BED_BD float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_BNK_KD float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_BED_KD float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_BNK_D50 float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_BED_D50 float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_BNK_TC float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_BED_TC float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            ' strTemp collects one assignment per month, each followed by a comma. After two
            ' months it holds 'CH_ERODMO1 = 0, CH_ERODMO2 = 0, ', so it can sit between the fixed
            ' columns and the final CH_EQN in the UPDATE.
            Dim i As Integer
            Dim strCHERODMO As String
            Dim strTemp As String = ""
            For i = 1 To 12
                strCHERODMO = "CH_ERODMO" & i
                cmd = New OleDbCommand( _
                         "ALTER TABLE rte ADD COLUMN " & strCHERODMO & " float;", cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
                strTemp = strTemp & strCHERODMO & " = 0, "
            Next
            ' CH_EQN was dropped above as a float and is re-added here as a long. The drop has to
            ' come first, because Jet rejects adding a column whose name already exists.
            cmd = New OleDbCommand( _
                     "ALTER TABLE rte ADD COLUMN CH_EQN long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            ' The statement is the nine fixed assignments, then strTemp, then CH_EQN, giving '...
            ' CH_BED_TC = 0, CH_ERODMO1 = 0, ... CH_ERODMO12 = 0,  CH_EQN = 0;'.
            strSQL = "UPDATE rte SET CH_SIDE = 0, CH_BNK_BD = 0, CH_BED_BD = 0, CH_BNK_KD = 0, CH_BED_KD = 0, CH_BNK_D50 = 0, CH_BED_D50 = 0, CH_BNK_TC = 0, CH_BED_TC = 0, " & strTemp & " CH_EQN = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the rte table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the twelve rterng rows whose names match the columns UpdateRteTableTo_V212 adds, with
    ''' CNUM 11 through 22, each only when absent. There is no handler, so errors reach the caller.
    ''' </summary>
    Public Sub UpdateRteRng()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                 "SELECT * FROM rterng;", cnSwatParam)
        da = New OleDbDataAdapter
        da.SelectCommand = cmd
        Dim dt As DataTable = New DataTable()
        da.Fill(dt)
        Dim rowSearch() As DataRow = dt.Select("CRNAME = 'ICANAL'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (11, 'ICANAL', 0, 1, 'Code for irrigation canal')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_ONCO'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (12, 'CH_ONCO', 0, 100, 'Organic nitrogen concentration in the channel (ppm)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_OPCO'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (13, 'CH_OPCO', 0, 100, 'Organic phosphorus concentration in the channel (ppm)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_SAN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (14, 'CH_SAN', 0, 1, 'Fraction of sand in channel bed materials')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_SIL'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (15, 'CH_SIL', 0, 1, 'Fraction of silt in channel bed materials')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_CLA'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (16, 'CH_CLA', 0, 1, 'Fraction of clay in channel bed materials ')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_VEG'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (17, 'CH_VEG', 0, 1, 'Vegetative cover factor')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_RCUR'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (18, 'CH_RCUR', 0, 0, 'N/A')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_SS'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (19, 'CH_SS', 0, 10, 'Channel side slope')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_FPR'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (20, 'CH_FPR', 0, 0, 'N/A')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_EQN'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (21, 'CH_EQN', 0, 5, 'Equation for channel routing')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'CH_CRHT'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (22, 'CH_CRHT', 0, 10, 'Channel critical height')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Adds rterng rows for the 2009 rte columns with CNUM 14 through 35. Each name is looked up
    ''' exactly as it is inserted. The CH_EQN row is added only if no CH_EQN row exists, so a table
    ''' that already has the earlier CH_EQN row keeps it and gets no 'Sediment routing method' row.
    ''' </summary>
    Public Sub UpdateRteRng_2009()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "SELECT * FROM rterng;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            Dim rowSearch() As DataRow = dt.Select("CRNAME = 'CH_SIDE'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (14, 'CH_SIDE', 0, 5, 'Change in horizontal distance per unit vertical distance')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_BNK_BD'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (15, 'CH_BNK_BD', 1.1, 1.9, 'Bulk density of channel bank sediment (g/cc)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_BED_BD'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (16, 'CH_BED_BD', 1.1, 1.9, 'Bulk density of channel bed sediment (g/cc) ')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_BNK_KD'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (17, 'CH_BNK_KD', 0.001, 3.75, 'Erodibility of channel bank sediment by jet test (cm3/N-s)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_BED_KD'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (18, 'CH_BED_KD', 0.001, 3.75, 'Erodibility of channel bed sediment by jet test (cm3/N-s)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_BNK_D50'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (19, 'CH_BNK_D50', 1, 10000, 'D50 Median particle size diameter of channel bank sediment (μm)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_BED_D50'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (20, 'CH_BED_D50', 1, 10000, 'D50 Median particle size diameter of channel bed sediment (μm)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_BNK_TC'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (21, 'CH_BNK_TC', 0, 400, 'Critical shear stress of channel bank (N/m2)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_BED_TC'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (22, 'CH_BED_TC', 0, 10, 'Critical shear stress of channel bed (N/m2)')", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO1'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (23, 'CH_ERODMO1', 0, 1, 'Jan. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO2'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (24, 'CH_ERODMO2', 0, 1, 'Feb. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO3'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (25, 'CH_ERODMO3', 0, 1, 'Mar. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO4'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (26, 'CH_ERODMO4', 0, 1, 'Apr. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO5'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (27, 'CH_ERODMO5', 0, 1, 'May channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO6'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (28, 'CH_ERODMO6', 0, 1, 'Jun. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO7'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (29, 'CH_ERODMO7', 0, 1, 'Jul. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO8'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (30, 'CH_ERODMO8', 0, 1, 'Aug. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODMO9'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (31, 'CH_ERODMO9', 0, 1, 'Sep. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODM10'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (32, 'CH_ERODM10', 0, 1, 'Oct. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODM11'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (33, 'CH_ERODM11', 0, 1, 'Nov. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_ERODM12'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (34, 'CH_ERODM12', 0, 1, 'Dec. channel erodability factor')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CH_EQN'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO rterng (CNUM, CRNAME, MIN_, MAX_, DEF) VALUES (35, 'CH_EQN', 0, 4, 'Sediment routing method')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to update rterng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds PST_DEP and IHV_GBM to mgt2 and zeroes them. CheckMgt1_HUSC later turns any remaining
    ''' nulls in these two columns into 0. There is no handler.
    ''' </summary>
    Public Sub UpdateMgt2TableTo_V212()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                "ALTER TABLE mgt2 ADD COLUMN PST_DEP float;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand( _
                "ALTER TABLE mgt2 ADD COLUMN IHV_GBM Long;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        'UPDATE values;
        Dim strSQL As String
        strSQL = "UPDATE mgt2 SET PST_DEP = 0, IHV_GBM = 0;"
        cmd = New OleDbCommand(strSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Adds twelve 2009 mgt2 columns for irrigation, continuous pesticide, burning and operation
    ''' order. OP_NUM is left at 0 here, and UpdateMgt2_OP_NUM gives it sequence numbers later in
    ''' the same dispatcher run.
    ''' </summary>
    Public Sub UpdateMgt2Table_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_SALT float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_EFM float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_SQ float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_EFF float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_MX float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_ASQ float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE mgt2 ADD COLUMN CPST_ID long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE mgt2 ADD COLUMN PEST_DAYS long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE mgt2 ADD COLUMN IPEST_FREQ long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE mgt2 ADD COLUMN CPST_KG float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE mgt2 ADD COLUMN BURN_FRLB long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE mgt2 ADD COLUMN OP_NUM long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            'UPDATE values;
            Dim strSQL As String
            ' One statement sets all twelve new columns to 0 in every mgt2 row, including OP_NUM.
            strSQL = "UPDATE mgt2 SET IRR_SALT = 0, IRR_EFM = 0, IRR_SQ = 0, IRR_EFF = 0, IRR_MX = 0, " & _
                      "IRR_ASQ = 0,  CPST_ID = 0, PEST_DAYS = 0, IPEST_FREQ = 0, CPST_KG = 0, BURN_FRLB = 0, OP_NUM = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the mgt2 table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the four 2009.93.6 irrigation code and source columns as longs and zeroes them. IRR_SC,
    ''' the first added, is the dispatcher's marker.
    ''' </summary>
    Public Sub UpdateMgt2Table_2009_93_5To2009_93_6()
        'default values (0) are used but since this was previously updated so fields
        'IRR_SC, IRR_NO, IRR_SCA, and IRR_NOA will be updated to something
        'else
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_SC long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_NO long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_SCA long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE mgt2 ADD COLUMN IRR_NOA long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            'UPDATE values;
            Dim strSQL As String
            strSQL = "UPDATE mgt2 SET IRR_SC = 0, IRR_NO = 0, " & _
                        "IRR_SCA = 0, IRR_NOA = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the mgt2 table to SWAT 2009.93.6 . Plesae check if your SWAT 2009 tables are in the  latest ArcSWAT 2009.93.5 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a nine-character HRU_GIS text column to hrus and sets it in every row.
    ''' </summary>
    Public Sub UpdateHrus_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE hrus ADD COLUMN HRU_GIS text(9);", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            'UPDATE values;
            Dim strSQL As String
            strSQL = "UPDATE hrus SET HRU_GIS = 000000000;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the hrus table to SWAT 2009.93.6.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds CN_SLOPE to mgt1 with 0 in every row. The dispatcher runs this before the HUSC pass
    ''' reads mgt1.
    ''' </summary>
    Public Sub UpdateMgt1Table_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE Mgt1 ADD COLUMN CN_SLOPE long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE mgt1 SET CN_SLOPE = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the mgt1 table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Numbers mgt2 operations for HRUs whose mgt1.HUSC is 0, writing 1, 2, 3 and so on into OP_NUM
    ''' within each subbasin, HRU and year. It reads the rows into a DataTable, sets OP_NUM in
    ''' memory, and writes the changed rows back through a DataAdapter with a parameterized UPDATE
    ''' keyed on OID. It relies on CheckMgt1_HUSC having set mgt1.HUSC first.
    ''' </summary>
    Public Sub UpdateMgt2_OP_NUM()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            Dim i As Integer
            Dim dt As DataTable
            Dim cmdUpdate As OleDbParameter
            Dim cmdParameters As OleDbParameterCollection

            da = New OleDbDataAdapter
            ' The join keeps only HRUs with mgt1.HUSC = 0. The ORDER BY sorts by subbasin, HRU,
            ' year and then HUSC, and the counter below depends on that order. YEAR is bracketed
            ' in the alias because it is also a Jet function name.
            cmd = New OleDbCommand("SELECT mgt2.OID as OID, mgt2.SUBBASIN as SUBBASIN, mgt2.HRU as HRU, mgt2.YEAR as [YEAR], mgt2.HUSC as HUSC, mgt2.OP_NUM as OP_NUM FROM mgt2 INNER JOIN mgt1 ON (mgt2.HRU = mgt1.HRU) AND (mgt2.SUBBASIN = mgt1.SUBBASIN) WHERE mgt1.HUSC = 0 ORDER BY mgt2.SUBBASIN, mgt2.HRU, mgt2.YEAR, mgt2.HUSC;", cnSwatInput)
            da.SelectCommand = cmd
            dt = New DataTable()
            da.Fill(dt)
            ' The first row seeds the comparison key. If the query returns no rows, Rows(0) raises
            ' and the Catch shows a message, so OP_NUM is left unchanged.
            Dim intSub1 As Integer = dt.Rows(0)("SUBBASIN")
            Dim intHru1 As Integer = dt.Rows(0)("HRU")
            Dim intYear1 As Integer = dt.Rows(0)("YEAR")
            ' Str puts a leading space before non-negative numbers, so subbasin 1, HRU 2, year 3
            ' gives ' 1_ 2_ 3'. The key is only compared for equality, so the spaces do not
            ' matter.
            Dim str1 As String = Str(intSub1) & "_" & Str(intHru1) & "_" & Str(intYear1)
            Dim intCount As Integer
            Dim intSub2 As Integer
            Dim intHru2 As Integer
            Dim intYear2 As Integer
            Dim str2 As String
            intCount = 0
            ' The counter restarts at 1 whenever the key changes. For rows keyed (1,1,1), (1,1,1),
            ' (1,1,2), (1,2,1), OP_NUM becomes 1, 2, 1, 1. The first row matches the seeded key
            ' and intCount starts at 0, so it also gets 1.
            For i = 0 To dt.Rows.Count - 1
                intSub2 = dt.Rows(i)("SUBBASIN")
                intHru2 = dt.Rows(i)("HRU")
                intYear2 = dt.Rows(i)("YEAR")
                str2 = Str(intSub2) & "_" & Str(intHru2) & "_" & Str(intYear2)
                If str2 = str1 Then
                    intCount = intCount + 1
                Else
                    str1 = str2
                    intCount = 1
                End If
                dt.Rows(i)("OP_NUM") = intCount
            Next
            Dim strSQL As String
            ' OleDb binds parameters by position, not by name. @OP_NUM therefore has to be added
            ' before @OID to match their order in the statement.
            strSQL = "UPDATE mgt2 SET OP_NUM = @OP_NUM WHERE OID = @OID;"
            da.UpdateCommand = New OleDbCommand(strSQL, cnSwatInput)
            cmdParameters = da.UpdateCommand.Parameters
            ' The source column name makes the adapter take each row's current OP_NUM value for
            ' this parameter.
            cmdParameters.Add("@OP_NUM", OleDbType.Integer, 0, "OP_NUM")
            cmdUpdate = cmdParameters.Add("@OID", OleDbType.Integer, 0, "OID")
            ' OID is read from the row's original version, so the WHERE clause matches the key as
            ' it is stored in the database.
            cmdUpdate.SourceVersion = DataRowVersion.Original

            da.UpdateCommand.CommandText = strSQL

            ' The adapter runs the UPDATE for each row the loop marked as modified, one statement
            ' per row.
            da.Update(dt)
        Catch ex As Exception
            MsgBox(ex.Message & " in: mDatabaseUpdateFunctions.UpdateMgt2_OP_NUM", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the PST_DEP and IHV_GBM rows to mgtoprng unless present, with VARIABLE and CRNAME both
    ''' set to the column name. There is no handler.
    ''' </summary>
    Public Sub UpdateMgt2Range()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                 "SELECT * FROM mgtoprng;", cnSwatParam)
        da = New OleDbDataAdapter
        da.SelectCommand = cmd
        Dim dt As DataTable = New DataTable()
        da.Fill(dt)
        Dim rowSearch() As DataRow = dt.Select("CRNAME = 'PST_DEP'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('PST_DEP', 'PST_DEP', 0, 500, 'Depth of pesticide incorporation (mm)')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
        rowSearch = dt.Select("CRNAME = 'IHV_GBM'")
        If rowSearch.Length = 0 Then
            cmd = New OleDbCommand( _
            "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IHV_GBM', 'IHV_GBM', 0, 1, 'Grain or biomass harvest code')  ", _
            cnSwatParam)
            cmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Widens mgtoprng.DEF to 100 characters on every call, before any lookup, so the descriptions
    ''' inserted below fit. It then adds rows for the eleven 2005-to-2009 mgt2 columns other than
    ''' OP_NUM and for the four 2009.93.6 irrigation columns, each only when its CRNAME is missing.
    ''' If the ALTER fails, no rows are added.
    ''' </summary>
    Public Sub UpdateMgt2Range_2009()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                    "ALTER TABLE mgtoprng ALTER COLUMN DEF TEXT(100);", cnSwatParam)
            cmd.ExecuteNonQuery()

            da = New OleDbDataAdapter
            cmd = New OleDbCommand( _
                     "SELECT * FROM mgtoprng;", cnSwatParam)

            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            Dim rowSearch() As DataRow = dt.Select("CRNAME = 'IRR_SALT'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IRR_SALT', 'IRR_SALT', 0, 100, 'Concentration of salt in irrigation (mg/kg)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IRR_EFM'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IRR_EFM', 'IRR_EFM', 0, 1, 'Irrigation efficiency (fraction).')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IRR_SQ'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IRR_SQ', 'IRR_SQ', 0, 1, 'Surface runoff ratio (fraction).')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IRR_EFF'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IRR_EFF', 'IRR_EFF', 0, 1, 'Irrigation efficiency (fraction).')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IRR_MX'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IRR_MX', 'IRR_MX', 0, 100, 'Water applied each time irrigation is triggered (mm)') ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IRR_ASQ'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IRR_ASQ', 'IRR_ASQ', 0, 1, 'Surface runoff ratio (fraction).')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CPST_ID'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('CPST_ID', 'CPST_ID', 0, 999, 'Pesticide identification number from pesticide database.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'PEST_DAYS'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('PEST_DAYS', 'PEST_DAYS', 0, 365, 'Number of days continuous pesticide will be simulated.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IPEST_FREQ'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('IPEST_FREQ', 'IPEST_FREQ', 0, 60, 'Number of days between applications.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'CPST_KG'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('CPST_KG', 'CPST_KG', 0, 200, 'Amount of pesticide applied to HRU on a given day (kg/ha).')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'BURN_FRLB'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES ('BURN_FRLB', 'BURN_FRLB', 0, 1, 'Fraction of biomass and residue that burn (fraction)')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If

            ''2009_93_6
            rowSearch = dt.Select("CRNAME = 'IRR_SC'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('IRR_SC', 'IRR_SC', 0, 5, 'Irrigation code.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IRR_NO'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('IRR_NO', 'IRR_NO', 0, 99999, 'Irrigation source.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IRR_SCA'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('IRR_SCA', 'IRR_SCA', 0, 5, 'Irrigation code.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'IRR_NOA'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO mgtoprng (VARIABLE, CRNAME, MIN_, MAX_, DEF) VALUES " & _
                "('IRR_NOA', 'IRR_NOA', 0, 99999, 'Irrigation source.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to update mgtoprng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds PST_DEP and IHV_GBM to OpSchedules in the parameter database and zeroes them. There is
    ''' no handler.
    ''' </summary>
    Public Sub UpdateOpSchedulesTo_V215()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand( _
                "ALTER TABLE OpSchedules ADD COLUMN PST_DEP float;", cnSwatParam)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand( _
                "ALTER TABLE OpSchedules ADD COLUMN IHV_GBM Long;", cnSwatParam)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        'UPDATE values;
        Dim strSQL As String
        strSQL = "UPDATE OpSchedules SET PST_DEP = 0, IHV_GBM = 0;"
        cmd = New OleDbCommand(strSQL, cnSwatParam)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Works on OpSchedules through cnSwatParam and, beyond the mgt2 columns, gives the table an
    ''' AUTOINCREMENT ID column with a primary key constraint. UpdateOpSch_OP_NUM writes OP_NUM back
    ''' row by row through that ID, so this step has to run before it.
    ''' </summary>
    Public Sub UpdateOpSchedules_2005To2009()
        'This will build OpSchedules table that is same as Mgt2 table.
        'Use this table for Urban Parameters.
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_SALT float;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_EFM float;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_SQ float;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_EFF float;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_MX float;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_ASQ float;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE OpSchedules ADD COLUMN CPST_ID long;", cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE OpSchedules ADD COLUMN PEST_DAYS long;", cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE OpSchedules ADD COLUMN IPEST_FREQ long;", cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE OpSchedules ADD COLUMN CPST_KG float;", cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE OpSchedules ADD COLUMN BURN_FRLB long;", cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                    "ALTER TABLE OpSchedules ADD COLUMN OP_NUM long;", cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            ' Jet fills a new AUTOINCREMENT column for the rows already in the table, so every
            ' operation row has an ID value before the primary key is declared on it.
            cmd = New OleDbCommand( _
                    "ALTER TABLE OpSchedules ADD COLUMN ID AUTOINCREMENT;", cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
            "ALTER TABLE OpSchedules ADD CONSTRAINT ID PRIMARY KEY (ID);", cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            'UPDATE values;
            Dim strSQL As String
            ' OP_NUM starts at 0 in every row. UpdateOpSch_OP_NUM replaces it only for rows whose
            ' HUSC is above 0.
            strSQL = "UPDATE OpSchedules SET IRR_SALT = 0, IRR_EFM = 0, IRR_SQ = 0, " & _
                        "IRR_EFF = 0, IRR_MX = 0, IRR_ASQ = 0,  CPST_ID = 0, " & _
                        "PEST_DAYS = 0, IPEST_FREQ = 0, CPST_KG = 0, BURN_FRLB = 0, OP_NUM = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the OpSchedules table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the four 2009.93.6 irrigation columns to OpSchedules and zeroes them, the same change
    ''' UpdateMgt2Table_2009_93_5To2009_93_6 makes to mgt2.
    ''' </summary>
    Public Sub UpdateOpSchedules_2009_93_5To2009_93_6()
        '2009_93_6 changes
        'default values (0) are used but since this was previously updated so fields
        'IRR_SC, IRR_NO, IRR_SCA, and IRR_NOA will be updated to something
        'else
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_SC long;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_NO long;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                             "ALTER TABLE OpSchedules ADD COLUMN IRR_SCA long;", _
                             cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE OpSchedules ADD COLUMN IRR_NOA long;", _
                     cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            Dim strSQL As String
            strSQL = "UPDATE OpSchedules SET IRR_SC = 0, IRR_NO = 0, " & _
                       "IRR_SCA = 0, IRR_NOA = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatParam)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the OpSchedules table to SWAT 2009.93.6. Plesae check if your SWAT 2009 tables are in the  latest ArcSWAT 2009.93.5 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Sets mgt1.HUSC to 0 for HRUs with at least one mgt2 row whose HUSC is not null, and to 1 for
    ''' all others. It also zeroes null PST_DEP and IHV_GBM in mgt2 and records the run by adding
    ''' MasterProgress.MGT1_Checked = 1. The helper table tblHUSC_HRUs is left in the database, and
    ''' the next call drops it first. Only the DROP has a handler, so a later failure raises to
    ''' UpdateDatabase2005_2009, which then skips its remaining steps and the version stamp.
    ''' </summary>
    Public Sub CheckMgt1_HUSC()
        'In SWAT2005, the Mgt1 table default HUSC is 9.
        'In SWAT2009, this default is set to 1.
        'This is to check and change all HUSC value to 1 for HRUs
        'with HUSC less than 1 (for HRUs with no management operation
        'HUSC=1). Otherwise, SWAT2009 would error out during execution
        'with error msg stating the number of management operation exceed
        'the year field in mgt1 table.
        'This function is needed only when converting a SWAT2005 model
        'to a SWAT 2009 one.

        If mSwatFunctions.AccessTableExists2(cnSwatInput, "tblHUSC_HRUs") Then
            Try
                ' The old helper table is dropped first because the SELECT ... INTO below creates
                ' tblHUSC_HRUs and needs the name to be free.
                Dim str1 As String = "DROP TABLE tblHUSC_HRUs"
                Dim cmd1 As OleDbCommand
                cmd1 = New OleDbCommand(str1, cnSwatInput)
                cmd1.CommandTimeout = 30
                cmd1.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error: " & ex.Message, MsgBoxStyle.Information, "ArcSWAT")
            End Try
        End If


        '2009_93_6 changes
        Dim sSQL As String
        Dim cmd As OleDbCommand

        ' These two statements turn nulls into 0 in every mgt2 row, including columns that the
        ' V212 step zeroed only for rows existing at that time.
        sSQL = "UPDATE mgt2 SET mgt2.PST_DEP = 0 " & _
                "WHERE (((mgt2.PST_DEP) Is Null));"
        cmd = New OleDbCommand(sSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        sSQL = "UPDATE mgt2 SET mgt2.IHV_GBM = 0 " & _
                "WHERE (((mgt2.IHV_GBM) Is Null));"
        cmd = New OleDbCommand(sSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()

        ' Every HRU starts at 1, and the two statements below lower it to 0 where operations
        ' exist.
        sSQL = "UPDATE mgt1 SET HUSC = 1;"
        cmd = New OleDbCommand(sSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        ' Avg ignores nulls and returns null only when all of an HRU's HUSC values are null, so
        ' the HAVING clause keeps each subbasin-HRU pair that has at least one non-null HUSC. An
        ' HRU with mgt2 HUSC values 0.15, null and 1.2 is kept. One whose rows all have null HUSC,
        ' or that has no mgt2 rows, is not listed.
        sSQL = "SELECT mgt2.SUBBASIN, mgt2.HRU, " & _
                    "Avg(mgt2.HUSC) AS AvgOfHUSC " & _
                    "INTO tblHUSC_HRUs " & _
                    "FROM mgt2 GROUP BY mgt2.SUBBASIN, " & _
                    "mgt2.HRU HAVING (((Avg(mgt2.HUSC)) Is Not Null));"
        cmd = New OleDbCommand(sSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        ' The join limits the update to mgt1 rows that match a listed pair on both HRU and
        ' SUBBASIN, and sets their HUSC to 0.
        sSQL = "UPDATE mgt1 INNER JOIN tblHUSC_HRUs ON (mgt1." & _
                    "HRU = tblHUSC_HRUs.HRU) AND (mgt1.SUBBASIN = " & _
                    "tblHUSC_HRUs.SUBBASIN) SET mgt1.HUSC = 0;"
        cmd = New OleDbCommand(sSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        ' This column is what CheckUpdate tests on the next run. While it exists intMgt1Check is 1
        ' and this routine is not called again, which also keeps this ALTER from meeting an
        ' existing column.
        cmd = New OleDbCommand( _
        "ALTER TABLE MasterProgress ADD COLUMN MGT1_Checked Long;", cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
        sSQL = "UPDATE MasterProgress SET MGT1_Checked = 1;"
        cmd = New OleDbCommand(sSQL, cnSwatInput)
        cmd.CommandTimeout = 30
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Adds DEPFILE, IPHR and ISTO to cio, setting DEPFILE to 'ATMO.ATM' and the two codes to 0 in
    ''' every row. DEPFILE is the marker the dispatcher tests.
    ''' </summary>
    Public Sub UpdateCioTable_V2x()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN DEPFILE text(24);", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN IPHR Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN ISTO Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE cio SET DEPFILE = 'ATMO.ATM', IPHR = 0, ISTO = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the three 2009 cio codes ISOL, I_SUBW and IA_B, all set to 0. ISOL is the dispatcher's
    ''' marker.
    ''' </summary>
    Public Sub UpdateCioTable_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN ISOL Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN I_SUBW Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN IA_B Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE cio SET ISOL = 0, I_SUBW = 0, IA_B = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the cio table to " & _
                    "SWAT 2009. Plesae check if your SWAT 2005 tables are " & _
                    "in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds IHUMUS and ITEMP to cio with 0 in every row. IHUMUS is the marker.
    ''' </summary>
    Public Sub UpdateCioTable_2009_93_6()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN IHUMUS Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN ITEMP Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            Dim strSQL As String
            strSQL = "UPDATE cio SET IHUMUS = 0, ITEMP = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the cio table to " & _
                    "SWAT 2009.93.6", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds ISNOW and IMGT to cio with 0 in every row. ISNOW is the dispatcher's marker.
    ''' </summary>
    Public Sub UpdateCioTable_2009_93_7()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN ISNOW Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            cmd = New OleDbCommand( _
                     "ALTER TABLE cio ADD COLUMN IMGT Long;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            Dim strSQL As String
            strSQL = "UPDATE cio SET ISNOW = 0, IMGT = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the cio table to " & _
                    "SWAT 2009.93.7", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds CHLA_SUBCO to wwq with 1 in every row. Its range row in wwqrng allows 0 to 5.
    ''' </summary>
    Public Sub UpdateWwqTable_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE Wwq ADD COLUMN CHLA_SUBCO float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE wwq SET CHLA_SUBCO = 1;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the wwq table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the CHLA_SUBCO row to wwqrng when no row has that CRNAME.
    ''' </summary>
    Public Sub UpdateWqwRng_2009()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "SELECT * FROM wwqrng;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            Dim rowSearch() As DataRow = dt.Select("CRNAME = 'CHLA_SUBCO'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO wwqrng (CRNAME, MIN_, MAX_, DEF) VALUES ('CHLA_SUBCO', 0, 5, 'Regional adjustment on sub chla_a loading')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to update wwqrng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds PNDEVCOEFF and WETEVCOEFF to pnd, both set to 0. PNDEVCOEFF is the dispatcher's marker.
    ''' </summary>
    Public Sub UpdatePndTable_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE Pnd ADD COLUMN PNDEVCOEFF float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE Pnd ADD COLUMN WETEVCOEFF float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE pnd SET PNDEVCOEFF = 0, WETEVCOEFF = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the pnd table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds PND_D50 to pnd with 0 in every row. Its range row allows 0 to 32000.
    ''' </summary>
    Public Sub UpdatePndTable_2009_93_7()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE Pnd ADD COLUMN PND_D50 float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()

            Dim strSQL As String
            strSQL = "UPDATE pnd SET PND_D50 = 0;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the pnd table to SWAT 2009.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds pndrng rows for PNDEVCOEFF, WETEVCOEFF and PND_D50, each only if absent, using one read
    ''' of the table.
    ''' </summary>
    Public Sub UpdatePndRng_2009()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand


            cmd = New OleDbCommand( _
                     "SELECT * FROM pndrng;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            Dim rowSearch() As DataRow = dt.Select("CRNAME = 'PNDEVCOEFF'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO pndrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PNDEVCOEFF', 0, 5, '[OPTIONAL] Actual pond evaporation is equal to the potential evaporation times the pond evaporation coefficient.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'WETEVCOEFF'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO pndrng (CRNAME, MIN_, MAX_, DEF) VALUES ('WETEVCOEFF', 0, 5, '[OPTIONAL] Actual pond evaporation is equal to the potential evaporation times the pond evaporation coefficient.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'PND_D50'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO pndrng (CRNAME, MIN_, MAX_, DEF) VALUES ('PND_D50', 0, 32000, '[OPTIONAL] Median particle diameter of sediment [um].')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to update pndrng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds three res columns and sets EVRSV to 0.6, OFLOWMN_FPS to 0 and STARG_FPS to 1 in every
    ''' row.
    ''' </summary>
    Public Sub UpdateResTable_2005To2009()
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "ALTER TABLE Res ADD COLUMN EVRSV float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE Res ADD COLUMN OFLOWMN_FPS float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand( _
                     "ALTER TABLE Res ADD COLUMN STARG_FPS float;", cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            Dim strSQL As String
            strSQL = "UPDATE res SET EVRSV = 0.6, OFLOWMN_FPS = 0, STARG_FPS = 1;"
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & " Unable to upgrade the res table to SWAT 2009. Plesae check if your SWAT 2005 tables are in the  latest ArcSWAT 2.3.4 format.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Adds resrng rows for the three 2009 res columns, each with limits 0 to 1 and each only when
    ''' its CRNAME is missing.
    ''' </summary>
    Public Sub UpdateResRng_2009()
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand( _
                     "SELECT * FROM resrng;", cnSwatParam)
            da = New OleDbDataAdapter
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)
            Dim rowSearch() As DataRow = dt.Select("CRNAME = 'EVRSV'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO resrng (CRNAME, MIN_, MAX_, DEF) VALUES ('EVRSV', 0, 1, 'Lake evaporation coefficient.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            ' The lookup name matches the inserted name 'OFLOWMN_FPS', so the row is added once.
            rowSearch = dt.Select("CRNAME = 'OFLOWMN_FPS'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO resrng (CRNAME, MIN_, MAX_, DEF) VALUES ('OFLOWMN_FPS', 0, 1, 'Minimum reservoir outflow as a fraction of the principal spillway volume.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
            rowSearch = dt.Select("CRNAME = 'STARG_FPS'")
            If rowSearch.Length = 0 Then
                cmd = New OleDbCommand( _
                "INSERT INTO resrng (CRNAME, MIN_, MAX_, DEF) VALUES ('STARG_FPS', 0, 1, 'Target volume as a fraction of the principal spillway volume.')  ", _
                cnSwatParam)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to updated resrng table.", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Replaces every seprng row in the parameter database with the rows of the bundled
    ''' SWAT2009.mdb, unless cnSwatParam already points at that bundled file. cnSwatParam has to be
    ''' open on entry. It is closed for the copy and reopened, so the caller finds it open again on
    ''' success.
    ''' </summary>
    Public Sub UpdateSepRng_2009()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim cnSwat2009 As OleDbConnection = New OleDbConnection
        Dim str2009 As String = strSWATAppPath & "Databases\SWAT2009.mdb"
        Try
            ' This compares path strings, so the same file reached through a differently written
            ' path counts as a different database.
            If Not cnSwatParam.DataSource = str2009 Then
                da = New OleDbDataAdapter
                ' Rows are deleted through cnSwatParam before it is closed. The insert then runs
                ' on a second connection to the bundled file and targets the parameter file by
                ' path with IN.
                cmd = New OleDbCommand("DELETE * FROM seprng;", cnSwatParam)
                cmd.ExecuteNonQuery()

                cnSwatParam.Close()
                cnSwat2009 = New OleDbConnection( _
                     "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & str2009)
                cnSwat2009.Open()
                ' cnSwatParam.DataSource still yields the path after Close, because it is taken
                ' from the connection string.
                cmd = New OleDbCommand("INSERT INTO seprng IN '" & cnSwatParam.DataSource & "' SELECT seprng.* FROM seprng;", cnSwat2009)
                cmd.ExecuteNonQuery()
                cnSwat2009.Close()
                cnSwatParam.Open()
            End If
        Catch ex As Exception
            ' An exception between the Close and Open of cnSwatParam leaves it closed for the
            ' caller. Only the bundled connection is closed here.
            MsgBox(ex.Message & ": Unable to updated seprng table.", MsgBoxStyle.Information, "ArcSWAT")
            cnSwat2009.Close()
        End Try
        ' cnSwat2009 is created without a connection string at the start, so these Close calls
        ' have no effect when no copy was made.
        cnSwat2009.Close()
    End Sub
    ''' <summary>
    ''' Performs the same replacement as UpdateSepRng_2009, for septwqrng: delete all rows, then
    ''' copy every row from the bundled SWAT2009.mdb, unless the parameter database is that file.
    ''' </summary>
    Public Sub UpdateSeptWqRng_2009()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim cnSwat2009 As OleDbConnection = New OleDbConnection
        Dim str2009 As String = strSWATAppPath & "Databases\SWAT2009.mdb"
        Try
            If Not cnSwatParam.DataSource = str2009 Then

                da = New OleDbDataAdapter
                cmd = New OleDbCommand("DELETE * FROM septwqrng;", cnSwatParam)
                cmd.ExecuteNonQuery()

                cnSwatParam.Close()
                cnSwat2009 = New OleDbConnection( _
                     "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & str2009)
                cnSwat2009.Open()
                cmd = New OleDbCommand("INSERT INTO septwqrng IN '" & cnSwatParam.DataSource & "' SELECT septwqrng.* FROM septwqrng;", cnSwat2009)
                cmd.ExecuteNonQuery()
                cnSwat2009.Close()
                cnSwatParam.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to updated septwqrng table.", MsgBoxStyle.Information, "ArcSWAT")
            cnSwat2009.Close()
        End Try
        cnSwat2009.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the sep table in the input database with default septic settings for every HRU. An
    ''' existing sep is first copied to sep_backup and dropped. If sep_backup already exists, the
    ''' SELECT INTO raises before the drop, so sep is left untouched, no new table is made, and the
    ''' Catch shows the error. The notice about the backup is shown before any change.
    ''' </summary>
    Public Sub UpdateSep_2009()
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection = New OleDbConnection
        Dim i As Integer

        Dim strSQL As String = ""
        Try
            If mSwatFunctions.AccessTableExists2(cnSwatInput, "sep") Then
                'Table exists in current model. Save and create a new table.
                MsgBox("Yor 'sep' table is not the current format. Your " & _
                  "current table will be saved as 'sep_backup' and a new " & _
                  "sep table in ArcSWAT 2009.93.7 format will be created with " & _
                  "default values.", MsgBoxStyle.Information, "ArcSWAT")

                'do the update here. save into sep_backup
                strSQL = "SELECT sep.* INTO sep_backup FROM sep;"
                cmd = New OleDbCommand(strSQL, cnSwatInput)
                cmd.ExecuteNonQuery()

                da = New OleDbDataAdapter

                cmd = New OleDbCommand("DROP TABLE sep;", cnSwatInput)
                cmd.ExecuteNonQuery()
            End If

            'create a new sep table

            strSQL = "CREATE TABLE sep (OID AUTOINCREMENT, " & _
                        "SUBBASIN long, HRU long, LANDUSE text(4), " & _
                        "SOIL text(40), SLOPE_CD text(20), ISEP_TYP long, " & _
                        "ISEP_IYR long, ISEP_OPT long, SEP_CAP single, " & _
                        "BZ_AREA single, ISEP_TFAIL long, BZ_Z single, " & _
                        "BZ_THK single, SEP_STRM_DIST single, SEP_DEN single, " & _
                        "BIO_BD single, COEFF_BOD_DC single, " & _
                        "COEFF_BOD_CONV single, COEFF_FC1 single, " & _
                        "COEFF_FC2 single, COEFF_FECAL single, COEFF_PLQ single, " & _
                        "COEFF_MRT single, COEFF_RSP single, COEFF_SLG1 single, " & _
                        "COEFF_SLG2 single, COEFF_NITR single, COEFF_DENITR single, " & _
                        "COEFF_PDISTRB single, COEFF_PSORPMAX single, COEFF_SOLPSLP single, " & _
                        "COEFF_SOLPINTC single" & _
                        ");"
            ' The new table has an AUTOINCREMENT OID, the five HRU identity columns and
            ' twenty-seven septic columns. ISEP_OPT is the column the dispatcher checks to decide
            ' whether sep is current.
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            cmd.ExecuteNonQuery()

            'then populate subbasin and hru fields
            strSQL = "SELECT SUBBASIN, HRU, LANDUSE, SOIL, SLOPE_CD from hru ORDER by SUBBASIN, HRU;"
            ' Rows come from hru ordered by subbasin and HRU, so sep gets one row per HRU in that
            ' order, and the OIDs follow it.
            cmd = New OleDbCommand(strSQL, cnSwatInput)
            da = New OleDbDataAdapter(cmd)
            Dim T As DataTable = New DataTable
            da.Fill(T)

            ' Each INSERT binds its five ? placeholders in the order the parameters are added, and
            ' OleDb ignores the names. The other 27 values are literals in column order: for
            ' example ISEP_TYP 1, ISEP_IYR 0, ISEP_OPT 0, SEP_CAP 2.5 and, last, COEFF_SOLPINTC
            ' 3.1.
            For i = 0 To T.Rows.Count - 1
                strSQL = "INSERT INTO sep (SUBBASIN, HRU, LANDUSE, SOIL, " & _
                            "SLOPE_CD, ISEP_TYP, ISEP_IYR, " & _
                            "ISEP_OPT, SEP_CAP, BZ_AREA, ISEP_TFAIL, BZ_Z, " & _
                            "BZ_THK, SEP_STRM_DIST, SEP_DEN, BIO_BD, " & _
                            "COEFF_BOD_DC, COEFF_BOD_CONV, COEFF_FC1, " & _
                            "COEFF_FC2, COEFF_FECAL, COEFF_PLQ, COEFF_MRT, " & _
                            "COEFF_RSP, COEFF_SLG1, COEFF_SLG2, COEFF_NITR, " & _
                            "COEFF_DENITR, COEFF_PDISTRB, COEFF_PSORPMAX, COEFF_SOLPSLP, COEFF_SOLPINTC) " & _
                            "VALUES (?, ?, ?, ?, ?, " & _
                            "1,0,0,2.5,100,70,500,50,0.5,1.5,1000,0.5,0.32,30,0.8,1.3,0.1,0.5,0.16,0.3,0.5,1.5,0.32,128,850,0.04,3.1);"
                cmd = New OleDbCommand(strSQL, cnSwatInput)
                cmd.Parameters.AddWithValue("@SUBBASIN", T.Rows(i)("SUBBASIN"))
                cmd.Parameters.AddWithValue("@HRU", T.Rows(i)("HRU"))
                cmd.Parameters.AddWithValue("@LANDUSE", T.Rows(i)("LANDUSE").ToString())
                cmd.Parameters.AddWithValue("@SOIL", T.Rows(i)("SOIL").ToString())
                cmd.Parameters.AddWithValue("@SLOPE_CD", T.Rows(i)("SLOPE_CD").ToString())
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(ex.Message & ": Unable to update sep table.", MsgBoxStyle.Information, "ArcSWAT")
            cn.Close()
        End Try
        cn.Close()
    End Sub
    ''' <summary>
    ''' Numbers OpSchedules operations with HUSC above 0, so that within each SID, in YEAR then HUSC
    ''' order, OP_NUM runs 1, 2, 3 and so on. The counter restarts only when SID changes, not when
    ''' YEAR changes. An SID with two operations in year 1 and one in year 2 therefore gets 1, 2, 3.
    ''' Rows with a HUSC of 0 or null are not selected and keep their OP_NUM.
    ''' </summary>
    Public Sub UpdateOpSch_OP_NUM()
        'Update the OP_NUM field:
        'Sort by SID, YEAR, HUSC
        Try
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            Dim i As Integer
            Dim intCount As Integer
            Dim strSID1 As String
            Dim strSID2 As String
            Dim dt As DataTable
            Dim cmdUpdate As OleDbParameter
            Dim cmdParameters As OleDbParameterCollection

            da = New OleDbDataAdapter
            cmd = New OleDbCommand("SELECT ID, SID, YEAR, HUSC, MGT_OP, OP_NUM " & _
                             "FROM OpSchedules WHERE HUSC > 0 " & _
                             "ORDER BY SID, YEAR, HUSC;", cnSwatParam)
            da.SelectCommand = cmd
            dt = New DataTable()
            da.Fill(dt)

            ' The row-count test guards Rows(0), so an OpSchedules table with no qualifying rows
            ' is left as it is.
            If dt.Rows.Count > 0 Then
                strSID1 = dt.Rows(0)("SID")
                intCount = 0
                For i = 0 To dt.Rows.Count - 1
                    strSID2 = dt.Rows(i)("SID")
                    If strSID2 = strSID1 Then
                        intCount = intCount + 1
                    Else
                        strSID1 = strSID2
                        intCount = 1
                    End If
                    ' The value changes only in the DataTable here, and da.Update below writes it
                    ' back.
                    dt.Rows(i)("OP_NUM") = intCount
                Next

                Dim strSQL As String
                ' Parameters bind by position, so @OP_NUM is added first to match its place in the
                ' statement.
                strSQL = "UPDATE OpSchedules SET OP_NUM = @OP_NUM WHERE ID = @ID;"
                da.UpdateCommand = New OleDbCommand(strSQL, cnSwatParam)
                cmdParameters = da.UpdateCommand.Parameters
                cmdUpdate = cmdParameters.Add("@OP_NUM", OleDbType.Integer, 0, "OP_NUM")

                ' ID is bound from the original row version, as OID is in UpdateMgt2_OP_NUM, so
                ' each UPDATE targets the row that was read.
                cmdUpdate = cmdParameters.Add("@ID", OleDbType.VarChar, 0, "ID")
                cmdUpdate.SourceVersion = DataRowVersion.Original

                da.UpdateCommand.CommandText = strSQL

                da.Update(dt)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " in: mDatabaseUpdateFunctions.UpdateOpSch_OP_NUM", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
End Module
