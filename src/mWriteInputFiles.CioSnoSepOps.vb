' Builds four Access tables (cio, sno, sep, ops) in the output database at m_wsnOutGDB and passes
' their rows to print routines that write the model input files. Each routine opens the
' module-level connections cnSwatInput (output database) and cnSwatParam (parameter database at
' m_wsnSwatGDB) and drops any existing copy of its table. cio, sep and ops then rebuild the table
' with CreateTableStructure from a matching range table. cio derives its settings from the weather
' tables and GageDates, sep writes one row per HRU, and ops reads the sep table, so the sep table
' must already exist when ops runs. cio, sep and ops set their flag (bCio, bSep, bOps) only after
' every step succeeds, and their Catch blocks close the connections and show a message box.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Module mWriteInputFiles
    ''' <summary>
    ''' Fills the cio table from the weather data in the output database. When bolUpdateWeather is
    ''' True, the existing cio table is kept and only updated; otherwise it is dropped and rebuilt
    ''' from ciorng first. For a non-zero precipitation time step, it also switches bsn, mgt1 and
    ''' cio to subdaily settings and rewrites the bsn and mgt files.
    ''' </summary>
    Public Sub cio(Optional ByVal bolUpdateWeather As Boolean = False)
        '-----------------------------------------------------------------------------------------------------
        Try
            Dim tblTemp As DataTable
            Dim tblTemp2 As DataTable
            Dim strSQL As String
            Dim myAdapter As OleDbDataAdapter
            Dim cmdTemp As OleDbCommand
            Dim datelast As Date
            Dim datefirst As Date
            Dim sglTimeStep As Double
            ' These are declared As Object and hold Integer counts and flags. Under Option Strict
            ' Off, the later comparisons, divisions and string concatenation resolve at run time.
            Dim intpcpsim, inttmpsim, intslrsim, intrhsim, intwndsim As Object
            Dim intnrtot, intnttot, intnstot, intnhtot, intnwtot As Object
            Dim iyrfirst, iyrlast, idaf, idal, iyr As Short
            Dim inbyr As Short
            Dim intnrgfil, intntgfil As Integer

            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()

            If Not bolUpdateWeather Then
                If AccessTableExists2(cnSwatInput, "cio") Then
                    strSQL = "DROP TABLE cio;"
                    cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                    cmdTemp.CommandTimeout = 30
                    cmdTemp.ExecuteNonQuery()
                End If
                'Create cio table
                Call CreateTableStructure("ciorng", "cio")
                ' Runs the SQL that GetTableDefaultsSQL returns for the new cio table. The single
                ' UPDATE further down has no WHERE clause, so it applies to every row this leaves
                ' in cio.
                strSQL = GetTableDefaultsSQL("ciorng", "cio")
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                cmdTemp.ExecuteNonQuery()
                cnSwatInput.Close()
                cnSwatParam.Close()
                cnSwatInput.Open()
                cnSwatParam.Open()
            End If

            ' Each weather source follows the same pattern: flag 1 and the number of distinct
            ' gages when its Sub table exists, or flag 2 and a count of 0 when it does not.
            If AccessTableExists2(cnSwatInput, "SubPcp") Then
                intpcpsim = 1
                strSQL = "Select OrderID, TimeStep FROM SubPcp GROUP BY OrderID, TimeStep;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                tblTemp2 = New DataTable
                myAdapter.Fill(tblTemp2)
                ' Rows are grouped by OrderID and TimeStep, so each distinct pair counts once. The
                ' time step comes from the first row only. If SubPcp exists but is empty, Rows(0)
                ' throws and control goes to the Catch block.
                intnrtot = tblTemp2.Rows.Count
                sglTimeStep = tblTemp2.Rows(0)("TimeStep")
            Else
                ' Without SubPcp, sglTimeStep keeps its default of 0. That writes IDT = 0 and
                ' skips all three subdaily blocks below.
                intpcpsim = 2
                intnrtot = 0
            End If

            If AccessTableExists2(cnSwatInput, "SubTmp") Then
                inttmpsim = 1
                strSQL = "Select OrderID FROM SubTmp GROUP BY OrderID;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                tblTemp2 = New DataTable
                myAdapter.Fill(tblTemp2)
                intnttot = tblTemp2.Rows.Count
            Else
                inttmpsim = 2
                intnttot = 0
            End If

            If AccessTableExists2(cnSwatInput, "SubSlr") Then
                intslrsim = 1
                strSQL = "Select OrderID FROM SubSLr GROUP BY OrderID;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                tblTemp2 = New DataTable
                myAdapter.Fill(tblTemp2)
                intnstot = tblTemp2.Rows.Count
            Else
                intslrsim = 2
                intnstot = 0
            End If

            If AccessTableExists2(cnSwatInput, "SubHmd") Then
                intrhsim = 1
                strSQL = "Select OrderID FROM SubHmd GROUP BY OrderID;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                tblTemp2 = New DataTable
                myAdapter.Fill(tblTemp2)
                intnhtot = tblTemp2.Rows.Count
            Else
                intrhsim = 2
                intnhtot = 0
            End If

            If AccessTableExists2(cnSwatInput, "SubWnd") Then
                intwndsim = 1
                strSQL = "Select OrderID FROM SubWnd GROUP BY OrderID;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                tblTemp2 = New DataTable
                myAdapter.Fill(tblTemp2)
                intnwtot = tblTemp2.Rows.Count
            Else
                intwndsim = 2
                intnwtot = 0
            End If

            'Get simulation start and stop dates (does not include warm-up period)
            strSQL = "Select MinDate FROM GageDates ORDER BY MinDate Desc;"
            ' Sorting MinDate in descending order puts the latest gage start date first. The run
            ' therefore starts only when every gage has data.
            cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
            cmdTemp.CommandTimeout = 30
            myAdapter = New OleDbDataAdapter()
            myAdapter.SelectCommand = cmdTemp
            tblTemp2 = New DataTable
            myAdapter.Fill(tblTemp2)

            If tblTemp2.Rows.Count > 0 Then
                ' The MaxDate query sorts ascending, so the earliest gage end date wins. Example:
                ' gages covering 1990–2005 and 1995–2010 give a period of 1995 to 2005.
                datefirst = tblTemp2.Rows(0)(0)

                strSQL = "Select MaxDate FROM GageDates ORDER BY MaxDate Asc;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                tblTemp2 = New DataTable
                myAdapter.Fill(tblTemp2)
                datelast = tblTemp2.Rows(0)(0)
            Else
                ' With no rows in GageDates, these fixed start and end dates are used.
                datefirst = #1/1/1902#
                datelast = #1/1/2100#
            End If

            iyrfirst = VB.Year(datefirst)
            iyrlast = VB.Year(datelast)
            ' Counts years inclusively. For example, 1995 through 2005 gives 11.
            inbyr = iyrlast - iyrfirst + 1
            iyr = iyrfirst
            ' IDAF and IDAL are the day numbers that GetJulianDay returns for the first and last
            ' dates.
            idaf = GetJulianDay(datefirst)
            idal = GetJulianDay(datelast)

            ' NRGFIL and NTGFIL are the gage counts capped at 1800 and 900. These are the same
            ' divisors used for NRGAGE and NTGAGE below.
            If intnrtot <= 1800 Then
                intnrgfil = intnrtot
            Else
                intnrgfil = 1800
            End If

            If intnttot <= 900 Then
                intntgfil = intnttot
            Else
                intntgfil = 900
            End If

            ' NRGAGE is Int((n - 1) / 1800 + 1). For example, 1800 gages give 1, 1801 give 2, and
            ' 0 gives Int(0.9994) = 0. NTGAGE works the same way with 900. The dates are formatted
            ' with the invariant culture so the stored M/d/yyyy text does not depend on the
            ' machine's regional settings.
            strSQL = "UPDATE cio SET PCPSIM = " & intpcpsim & ", " & _
                    "IDT = " & sglTimeStep & ", " & _
                    "TMPSIM = " & inttmpsim & ", " & _
                    "SLRSIM = " & intslrsim & ", " & _
                    "RHSIM = " & intrhsim & ", " & _
                    "WNDSIM = " & intwndsim & ", " & _
                    "NRTOT = " & intnrtot & ", " & _
                    "NTTOT = " & intnttot & ", " & _
                    "NSTOT = " & intnstot & ", " & _
                    "NHTOT = " & intnhtot & ", " & _
                    "NWTOT = " & intnwtot & ", " & _
                    "NRGAGE = " & Int((intnrtot - 1) / 1800 + 1) & ", " & _
                    "NTGAGE = " & Int((intnttot - 1) / 900 + 1) & ", " & _
                    "NRGFIL = " & intnrgfil & ", " & _
                    "NTGFIL = " & intntgfil & ", " & _
                    "DATES = '" & datefirst.ToString("M/d/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "', " & _
                    "DATEF = '" & datelast.ToString("M/d/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "', " & _
                    "FDATES = '', " & _
                    "NBYR = " & inbyr & ", " & _
                    "IYR = " & iyr & ", " & _
                    "IDAF = " & idaf & ", " & _
                    "IDAL = " & idal
            strSQL &= ";"
            cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
            cmdTemp.CommandTimeout = 30
            cmdTemp.ExecuteNonQuery()

            ' set up general output for hourly
            If sglTimeStep <> 0 Then
                ' Runs only for a non-zero precipitation time step. It sets IEVENT to 3 for every
                ' bsn row, then reads bsn back and passes it to PrintBsnFile, so the bsn file
                ' includes the change.
                strSQL = "UPDATE bsn SET IEVENT = 3;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                cmdTemp.ExecuteNonQuery()

                strSQL = "Select * FROM bsn;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                tblTemp = New DataTable
                myAdapter.Fill(tblTemp)
                Call PrintBsnFile(tblTemp)

            End If
            ' set up mgt for hourly
            If sglTimeStep <> 0 Then
                ' Only rows that already have a positive IURBAN are switched to 2. Both management
                ' tables are then reread and rewritten through PrintMGTFile.
                strSQL = "UPDATE mgt1 SET IURBAN = 2 WHERE IURBAN > 0;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                cmdTemp.ExecuteNonQuery()

                strSQL = "Select * FROM mgt1;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                Dim tblMgt1 As New DataTable
                myAdapter.Fill(tblMgt1)
                strSQL = "Select * FROM mgt2;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = cmdTemp
                Dim tblMgt2 As New DataTable
                myAdapter.Fill(tblMgt2)
                Call PrintMGTFile(tblMgt1, tblMgt2)
            End If

            If sglTimeStep <> 0 Then
                ' IPHR is set after the main cio UPDATE, so it is not overwritten by it.
                strSQL = "UPDATE cio SET IPHR = 1;"
                cmdTemp = New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                cmdTemp.ExecuteNonQuery()
            End If

            cnSwatInput.Close()
            cnSwatParam.Close()

            ' Reached only when every step above succeeded, because any exception jumps to the
            ' Catch block.
            bCio = True

            Exit Sub

        Catch ex As Exception
            ' Closing an ADO.NET connection that is already closed does not raise an error, so
            ' these calls work wherever the failure happened.
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            If cnSwatParam IsNot Nothing Then cnSwatParam.Close()
            MsgBox(ex.Message & ": IN, mWriteInputFiles.cio", MsgBoxStyle.Information, "ArcSWAT")
        End Try
        '----------------------------------------------------------------------------------------------------- 
    End Sub

    ''' <summary>
    ''' Builds the sno table with one row per row of tbSubs. Only the row count of tbSubs is used:
    ''' subbasins are numbered 1 through n, not taken from the table's contents. There is no Try
    ''' block, so any database exception goes up to the caller.
    ''' </summary>
    Public Sub sno(ByVal tbSubs As DataTable)
        '----------------------------------------------------------------------------------------------------- 
        Dim i As Integer

        cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
        cnSwatInput.Open()

        'Delete table if exists
        If AccessTableExists2(cnSwatInput, "sno") Then
            Dim strSQL As String = "DROP TABLE sno;"
            Dim cmdTemp As New OleDbCommand(strSQL, cnSwatInput)
            cmdTemp.CommandTimeout = 30
            cmdTemp.ExecuteNonQuery()
        End If

        'Create new table
        Dim strComm As String = "CREATE TABLE sno (SUBBASIN Long"
        ' Each of the five parameter groups gets ten numbered columns, SUBBASIN plus 50 float
        ' columns in all.
        For i = 1 To 10
            strComm = strComm & ", SFTMP" & CStr(i) & " float"
        Next
        For i = 1 To 10
            strComm = strComm & ", SMTMP" & CStr(i) & " float"
        Next
        For i = 1 To 10
            strComm = strComm & ", SMFMX" & CStr(i) & " float"
        Next
        For i = 1 To 10
            strComm = strComm & ", SMFMN" & CStr(i) & " float"
        Next
        For i = 1 To 10
            strComm = strComm & ", TIMP" & CStr(i) & " float"
        Next
        strComm = strComm & ");"
        Dim cmdSNO As New OleDbCommand(strComm, cnSwatInput)
        cmdSNO.CommandTimeout = 30
        cmdSNO.ExecuteNonQuery()

        For i = 0 To tbSubs.Rows.Count - 1
            ' Row i of tbSubs becomes SUBBASIN i + 1. For example, three rows produce subbasins 1,
            ' 2 and 3.
            strComm = "INSERT INTO SNO (SUBBASIN) VALUES (" & CStr(i + 1) & ");"
            cmdSNO = New OleDbCommand(strComm, cnSwatInput)
            cmdSNO.CommandTimeout = 30
            cmdSNO.ExecuteNonQuery()
        Next

        'Set default values
        strComm = "UPDATE SNO SET SFTMP1 = 1"
        ' A single UPDATE with no WHERE clause gives every subbasin the same defaults: SFTMP 1,
        ' SMTMP 0.5, SMFMX 4.5, SMFMN 4.5 and TIMP 1, for all ten numbered columns of each group.
        For i = 2 To 10
            strComm = strComm & ", SFTMP" & CStr(i) & " = 1"
        Next
        For i = 1 To 10
            strComm = strComm & ", SMTMP" & CStr(i) & " = 0.5"
        Next
        For i = 1 To 10
            strComm = strComm & ", SMFMX" & CStr(i) & " = 4.5"
        Next
        For i = 1 To 10
            strComm = strComm & ", SMFMN" & CStr(i) & " = 4.5"
        Next
        For i = 1 To 10
            strComm = strComm & ", TIMP" & CStr(i) & " = 1"
        Next
        strComm = strComm & ";"
        cmdSNO = New OleDbCommand(strComm, cnSwatInput)
        cmdSNO.CommandTimeout = 30
        cmdSNO.ExecuteNonQuery()

        cnSwatInput.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the sep table with one row per HRU in the hru table, then reads it back and writes
    ''' it out through PrintSepFile.
    ''' </summary>
    Public Sub sep()
        '-----------------------------------------------------------------------------------------------------
        Try
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()

            If AccessTableExists2(cnSwatInput, "sep") Then
                Dim strSQL As String = "DROP TABLE sep;"
                Dim cmdTemp As New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                cmdTemp.ExecuteNonQuery()
            End If

            'Create sep table
            CreateTableStructure("seprng", "sep")

            'Get input hru data for septic db
            Dim cmdSepHRU As New OleDbCommand("SELECT SUBBASIN, HRU, LANDUSE, SOIL, SLOPE_CD FROM hru ORDER BY SUBBASIN, HRU;", cnSwatInput)
            ' The ORDER BY SUBBASIN is required, because the HRU numbering in the loop below
            ' restarts only when the subbasin value changes from one row to the next.
            cmdSepHRU.CommandTimeout = 30
            Dim myAdapter As New OleDbDataAdapter
            myAdapter.SelectCommand = cmdSepHRU
            Dim tbHRU As New DataTable
            myAdapter.Fill(tbHRU)

            Dim subcol As Integer = tbHRU.Columns.IndexOf("SUBBASIN")
            Dim hrucol As Integer = tbHRU.Columns.IndexOf("HRU")
            Dim lucol As Integer = tbHRU.Columns.IndexOf("LANDUSE")
            Dim soilcol As Integer = tbHRU.Columns.IndexOf("SOIL")
            Dim slopecol As Integer = tbHRU.Columns.IndexOf("SLOPE_CD")

            'Insert rows in sep table using input hru data table
            Dim strSQL2 As String = GetTableDefaultsSQL("seprng", "sep")
            ' strSQL2 is the default-row SQL for sep. Each loop pass copies it and swaps in the
            ' values for the current HRU.
            Dim itemp As Integer = 0
            Dim Subint As Integer = 0
            Dim HRUint As Integer = 0
            Dim SepLU, SepSoil, SepSlope, strSQL3 As String
            ' Sets the progress bar maximum to the HRU count, and each pass advances it by one.
            frmWriteTablesForm.PBar.Maximum = tbHRU.Rows.Count
            For itemp = 0 To tbHRU.Rows.Count - 1
                frmWriteTablesForm.PBar.Increment(1)

                ' HRU numbers are assigned here and the HRU column from the query is not used. For
                ' example, subbasins 1, 1, 2 give HRU numbers 1, 2, 1. Subint starts at 0, so the
                ' first row always resets unless its subbasin is 0.
                If tbHRU.Rows(itemp)(subcol) <> Subint Then
                    Subint = tbHRU.Rows(itemp)(subcol)
                    HRUint = 1
                Else
                    HRUint += 1
                End If

                ' Single quotes are doubled so names containing an apostrophe stay valid inside
                ' the quoted SQL literals.
                SepLU = "'" & tbHRU.Rows(itemp)(lucol).ToString().Replace("'", "''") & "'"
                SepSoil = "'" & tbHRU.Rows(itemp)(soilcol).ToString().Replace("'", "''") & "'"
                SepSlope = "'" & tbHRU.Rows(itemp)(slopecol).ToString().Replace("'", "''") & "'"

                ' Replace only takes effect if the default SQL contains exactly "VALUES (1, 1,
                ' XXXX, XXXX, XXXX". If it does, for example subbasin 2 with its 3rd HRU becomes
                ' "VALUES(2, 3, 'AGRL', ..." and the remaining defaults follow unchanged.
                strSQL3 = strSQL2.Replace("VALUES (1, 1, XXXX, XXXX, XXXX", _
                "VALUES(" & Subint & ", " & HRUint & ", " & SepLU & ", " & SepSoil & ", " & SepSlope)

                Dim cmdTemp As New OleDbCommand(strSQL3, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                cmdTemp.ExecuteNonQuery()
            Next
            ' Both connections are closed after the inserts, but only cnSwatInput is reopened,
            ' since the readback needs only the output database.
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            Dim cmdSep As New OleDbCommand("SELECT * FROM sep ORDER BY SUBBASIN, HRU;", cnSwatInput)
            cmdSep.CommandTimeout = 30
            Dim sepAdapter As New OleDbDataAdapter
            sepAdapter.SelectCommand = cmdSep
            Dim tblSep As New DataTable
            sepAdapter.Fill(tblSep)
            ' The table is reread in subbasin and HRU order before PrintSepFile receives it.
            Call PrintSepFile(tblSep)

            cnSwatInput.Close()

            bSep = True

            Exit Sub

        Catch ex As Exception
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            If cnSwatParam IsNot Nothing Then cnSwatParam.Close()
            MsgBox(ex.Message & ": IN, mWriteInputFiles.sep", MsgBoxStyle.Information, "ArcSWAT")
        End Try
        '----------------------------------------------------------------------------------------------------- 
    End Sub

    ''' <summary>
    ''' Recreates an empty ops table from opsrng, then reads the sub, ops and sep tables and passes
    ''' all three to PrintSubFile. This is the final step of writing the input files.
    ''' </summary>
    Public Sub ops()
        '----------------------------------------------------------------------------------------------------- 
        Try
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()

            If AccessTableExists2(cnSwatInput, "ops") Then
                Dim strSQL As String = "DROP TABLE ops;"
                Dim cmdTemp As New OleDbCommand(strSQL, cnSwatInput)
                cmdTemp.CommandTimeout = 30
                cmdTemp.ExecuteNonQuery()
            End If

            'Create ops table
            CreateTableStructure("opsrng", "ops")

            ' No rows are inserted into ops in this routine, so tblOps holds only what
            ' CreateTableStructure leaves in the table.
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            Dim cmdSub As New OleDbCommand("SELECT * FROM sub ORDER BY SUBBASIN;", cnSwatInput)
            cmdSub.CommandTimeout = 30
            Dim subAdapter As New OleDbDataAdapter
            subAdapter.SelectCommand = cmdSub
            Dim tblSub As New DataTable
            subAdapter.Fill(tblSub)

            Dim cmdOps As New OleDbCommand("SELECT * FROM ops ORDER BY SUBBASIN, HRU;", cnSwatInput)
            cmdOps.CommandTimeout = 30
            Dim opsAdapter As New OleDbDataAdapter
            opsAdapter.SelectCommand = cmdOps
            Dim tblOps As New DataTable
            opsAdapter.Fill(tblOps)

            ' Reads the sep table, which must already exist, for example after sep has run. If it
            ' is missing, the query fails and control goes to the Catch block.
            Dim cmdSep As New OleDbCommand("SELECT * FROM sep ORDER BY SUBBASIN, HRU;", cnSwatInput)
            cmdSep.CommandTimeout = 30
            Dim sepAdapter As New OleDbDataAdapter
            sepAdapter.SelectCommand = cmdSep
            Dim tblSep As New DataTable
            sepAdapter.Fill(tblSep)

            ' PrintSubFile receives the subbasins ordered by SUBBASIN and the ops and sep rows
            ' ordered by SUBBASIN and HRU.
            Call PrintSubFile(tblSub, tblOps, tblSep)

            cnSwatInput.Close()

            bOps = True
            blnSimulation = True    'turn on save button since this is last input file step

            Exit Sub

        Catch ex As Exception
            ' Same cleanup as in cio and sep: both connections are closed before the error message
            ' is shown.
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            If cnSwatParam IsNot Nothing Then cnSwatParam.Close()
            MsgBox(ex.Message & ": IN, mWriteInputFiles.sep", MsgBoxStyle.Information, "ArcSWAT")
        End Try
        '----------------------------------------------------------------------------------------------------- 
    End Sub

End Module
