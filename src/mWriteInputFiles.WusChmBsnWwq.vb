' Builds the wus, chm, bsn and wwq input tables in the output Access database and writes each one
' to its text file. Each builder follows the same steps. It opens the shared connections
' cnSwatInput (output database) and cnSwatParam (parameter database). It drops any old copy of its
' table and has CreateTableStructure rebuild the columns from the matching range table. It then
' inserts default rows from GetTableDefaultsSQL, reads the table back and passes it to its Print
' routine. Errors are shown in a message box instead of being raised, so callers always continue.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Environment
Imports System.Data.OleDb

Partial Module mWriteInputFiles

    ''' <summary>
    ''' Turns the rows of a range table into one CREATE TABLE statement. Each row supplies a column
    ''' name (CRNAME) and its type (FORMAT), and REPEAT_VAR controls how many copies of the column
    ''' are made.
    ''' </summary>
    Public Sub CreateTableStructure(ByVal strRngTable As String, ByVal strOutTable As String)

        Try

            ' The shared cnSwatInput is replaced by a new open connection, so callers go on using
            ' this one afterwards. cnSwatParam is not opened here and must already be open for the
            ' range query below.
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()

            Dim cmdCode As OleDbCommand = New OleDbCommand("SELECT * FROM " & strRngTable & ";", cnSwatParam)
            cmdCode.CommandTimeout = 30
            Dim adRng As New OleDbDataAdapter
            With adRng
                .SelectCommand = cmdCode
            End With
            Dim dt As New DataTable
            adRng.Fill(dt)

            Dim i As Integer
            Dim j As Integer
            Dim strOut As String = "CREATE TABLE " & strOutTable & " ("
            Dim kField As Integer = dt.Columns.IndexOf("CRNAME")
            Dim kFormat As Integer = dt.Columns.IndexOf("FORMAT")
            Dim kRepeat As Integer = dt.Columns.IndexOf("REPEAT_VAR")

            ' REPEAT_VAR 1 adds one column and a larger value adds numbered copies. For example,
            ' CRNAME X with REPEAT_VAR 3 and FORMAT DOUBLE gives "X1 DOUBLE, X2 DOUBLE, X3 DOUBLE,
            ' ". Rows with any other value add no column.
            If strOutTable <> "sol" Then
                For i = 0 To dt.Rows.Count - 1
                    ' The cell is an Object, and comparing it with an integer compiles only
                    ' because Option Strict is Off.
                    If dt.Rows(i).Item(kRepeat) = 1 Then
                        strOut = strOut & dt.Rows(i).Item(kField) & " " & dt.Rows(i).Item(kFormat) & ", "
                    ElseIf dt.Rows(i).Item(kRepeat) > 1 Then
                        For j = 1 To dt.Rows(i).Item(kRepeat)
                            strOut = strOut & dt.Rows(i).Item(kField) & j & " " & dt.Rows(i).Item(kFormat) & ", "
                        Next
                    End If
                Next
            Else
                ' The sol layout uses fixed row positions instead of REPEAT_VAR, so the range
                ' table needs at least 27 rows. Rows 0 to 12 each give one unnumbered column.
                For i = 0 To 12
                    strOut = strOut & dt.Rows(i).Item(kField) & " " & dt.Rows(i).Item(kFormat) & ", "
                Next
                ' The layer number j is the outer loop, so columns are grouped by layer: all of
                ' rows 13 to 24 with suffix 1, then all of them with suffix 2, up to 10.
                For j = 1 To 10
                    For i = 13 To 24
                        strOut = strOut & dt.Rows(i).Item(kField) & j & " " & dt.Rows(i).Item(kFormat) & ", "
                    Next
                Next
                ' Here the row is the outer loop, so row 25 gives its ten numbered columns before
                ' row 26 gives its ten.
                For i = 25 To 26
                    For j = 1 To 10
                        strOut = strOut & dt.Rows(i).Item(kField) & j & " " & dt.Rows(i).Item(kFormat) & ", "
                    Next
                Next
            End If

            ' Every field ends with ", ". RTrim removes the space and Left drops the comma, so "(A
            ' DOUBLE, " becomes "(A DOUBLE);". This relies on at least one field having been
            ' added.
            strOut = RTrim(strOut)
            strOut = VB.Left(strOut, Len(strOut) - 1) + ");"

            ' The table is created in the output database, not in the parameter database the
            ' ranges came from.
            cmdCode = New OleDbCommand(strOut, cnSwatInput)
            cmdCode.CommandTimeout = 30
            cmdCode.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.CreateTableStructure", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the column list of an INSERT statement using the same naming as CreateTableStructure,
    ''' for example "INSERT INTO t (A, B1, B2) ". The trailing space leaves room to append a VALUES
    ''' clause. If an exception occurs, the function returns Nothing.
    ''' </summary>
    Public Function GetTableFieldListSQL(ByVal strRngTable As String, ByVal strOutTable As String) As String

        Try

            Dim cmdCode As OleDbCommand = New OleDbCommand("SELECT * FROM " & strRngTable & ";", cnSwatParam)
            cmdCode.CommandTimeout = 30
            Dim adRng As New OleDbDataAdapter
            With adRng
                .SelectCommand = cmdCode
            End With
            Dim dt As New DataTable
            adRng.Fill(dt)

            Dim i As Integer
            Dim j As Integer
            Dim strOut As String = "INSERT INTO " & strOutTable & " ("
            Dim kField As Integer = dt.Columns.IndexOf("CRNAME")
            Dim kRepeat As Integer = dt.Columns.IndexOf("REPEAT_VAR")

            If strOutTable <> "sol" Then
                ' The loop starts at row 1, so the field in row 0 never appears in the list.
                For i = 1 To dt.Rows.Count - 1
                    If dt.Rows(i).Item(kRepeat) = 1 Then
                        strOut = strOut & dt.Rows(i).Item(kField) & ", "
                    ElseIf dt.Rows(i).Item(kRepeat) > 1 Then
                        For j = 1 To dt.Rows(i).Item(kRepeat)
                            strOut = strOut & dt.Rows(i).Item(kField) & j & ", "
                        Next
                    End If
                Next
            Else
                ' As in CreateTableStructure, the sol columns come from fixed row positions, but
                ' this list starts at row 1 instead of row 0.
                For i = 1 To 12
                    strOut = strOut & dt.Rows(i).Item(kField) & ", "
                Next
                For j = 1 To 10
                    For i = 13 To 24
                        strOut = strOut & dt.Rows(i).Item(kField) & j & ", "
                    Next
                Next
                For i = 25 To 26
                    For j = 1 To 10
                        strOut = strOut & dt.Rows(i).Item(kField) & j & ", "
                    Next
                Next
            End If

            ' Removes the trailing ", " the same way as CreateTableStructure and closes the list
            ' with ") ".
            strOut = RTrim(strOut)
            strOut = VB.Left(strOut, Len(strOut) - 1) + ") "
            GetTableFieldListSQL = strOut

        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.GetTableFIeldListSQL", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Function
    
    ''' <summary>
    ''' Writes one default wus record per row of Watershed, then prints the table.
    ''' </summary>
    Public Sub wus()

        Try
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()

            ' Dropping an existing table first keeps the CREATE TABLE in CreateTableStructure from
            ' failing on an existing table.
            If AccessTableExists2(cnSwatInput, "wus") Then
                Dim strSqlDrop As String = "DROP TABLE wus;"
                Dim cmdDrop As New OleDbCommand(strSqlDrop, cnSwatInput)
                cmdDrop.CommandTimeout = 30
                cmdDrop.ExecuteNonQuery()
            End If
            CreateTableStructure("wusrng", "wus")

            ' Only the number of Watershed rows is used. No value from these rows goes into the
            ' inserts.
            Dim cmdSub As New OleDbCommand("SELECT * FROM Watershed ORDER BY Subbasin;", cnSwatInput)
            cmdSub.CommandTimeout = 30
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmdSub
            Dim dt As New DataTable
            da.Fill(dt)

            Dim i As Integer

            ' The defaults statement must contain the text "VALUES (1" for the replacement below
            ' to number each record.
            Dim strSql As String = GetTableDefaultsSQL("wusrng", "wus")
            Dim strSql2 As String

            frmWriteTablesForm.PBar.Maximum = dt.Rows.Count
            ' The first value of each record is its position in the loop, not a Subbasin value.
            ' Three Watershed rows give records numbered 1, 2 and 3. If the text is not found,
            ' every insert is identical.
            For i = 1 To dt.Rows.Count
                frmWriteTablesForm.PBar.Increment(1)
                'insert default records into the tables
                strSql2 = strSql.Replace("VALUES (1", "VALUES(" & i)
                Dim cmd As New OleDbCommand(strSql2, cnSwatInput)
                cmd.CommandTimeout = 30
                cmd.ExecuteNonQuery()
            Next
            ' The connections are closed after the inserts, and cnSwatInput is then reopened on
            ' its own to read back the finished table.
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            Dim cmdCode As New OleDbCommand("SELECT * FROM wus;", cnSwatInput)
            cmdCode.CommandTimeout = 30
            Dim da7 As New OleDbDataAdapter
            da7.SelectCommand = cmdCode
            Dim dt7 As New DataTable
            da7.Fill(dt7)

            PrintWusFile(dt7)

            cnSwatInput.Close()

            ' The flag is set only when every step above has succeeded, because an exception jumps
            ' straight to the Catch.
            bWus = True

        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.wus", MsgBoxStyle.Information, "ArcSWAT")
        Finally
            ' Closing the connections in Finally means they are closed on the error path as well.
            If cnSwatInput IsNot Nothing Then cnSwatInput.Close()
            If cnSwatParam IsNot Nothing Then cnSwatParam.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one default chm record per HRU row, numbering the HRUs from 1 again in each subbasin,
    ''' then prints the table.
    ''' </summary>
    Public Sub chm()

        Try
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()

            If AccessTableExists2(cnSwatInput, "chm") Then
                Dim strSqlDrop As String = "DROP TABLE chm;"
                Dim cmdDrop As New OleDbCommand(strSqlDrop, cnSwatInput)
                cmdDrop.CommandTimeout = 30
                cmdDrop.ExecuteNonQuery()
            End If
            CreateTableStructure("chmrng", "chm")

            ' Sorting by SUBBASIN keeps each subbasin's rows together, and the renumbering below
            ' depends on that order.
            Dim cmdHru As New OleDbCommand("SELECT SUBBASIN, HRU, LANDUSE, SOIL, SLOPE_CD FROM hru ORDER BY SUBBASIN, HRU;", cnSwatInput)
            cmdHru.CommandTimeout = 30
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmdHru
            Dim dt2 As New DataTable
            da.Fill(dt2)

            Dim i As Integer
            Dim subLast As Integer
            Dim hruNumber As Integer
            Dim kSub As Integer = dt2.Columns.IndexOf("SUBBASIN")
            Dim kHru As Integer = dt2.Columns.IndexOf("HRU")
            Dim kLuse As Integer = dt2.Columns.IndexOf("LANDUSE")
            Dim kSoil As Integer = dt2.Columns.IndexOf("SOIL")
            Dim kSlp As Integer = dt2.Columns.IndexOf("SLOPE_CD")

            Dim strSql As String = GetTableDefaultsSQL("chmrng", "chm")
            Dim strSql2 As String

            Dim strLuse As String
            Dim strSoil As String
            Dim strSlp As String

            ' Because subLast starts at 0, the first row with a nonzero subbasin resets the count.
            ' For example, subbasins 1, 1, 2 get HRU numbers 1, 2, 1.
            subLast = 0 'always start with subbasin 0
            hruNumber = 0 'reset counter for hru numbers within the subbasin
            frmWriteTablesForm.PBar.Maximum = dt2.Rows.Count
            For i = 0 To dt2.Rows.Count - 1
                frmWriteTablesForm.PBar.Increment(1)
                If dt2.Rows(i).Item(kSub) <> subLast Then
                    subLast = dt2.Rows(i).Item(kSub)
                    hruNumber = 1
                Else
                    hruNumber = hruNumber + 1
                End If
                strLuse = dt2.Rows(i).Item(kLuse).ToString()
                strSoil = dt2.Rows(i).Item(kSoil).ToString()
                strSlp = dt2.Rows(i).Item(kSlp).ToString()

                ' The defaults statement must contain "VALUES (1, 1, XXXX, XXXX, XXXX". The
                ' subbasin and HRU numbers are written into the text, and the three text fields
                ' become ? placeholders.
                strSql2 = strSql.Replace("VALUES (1, 1, XXXX, XXXX, XXXX", _
                                         "VALUES(" & subLast & ", " & hruNumber & ", ?, ?, ?")

                Dim cmd As New OleDbCommand(strSql2, cnSwatInput)
                cmd.CommandTimeout = 30
                ' OleDb binds ? placeholders by position and ignores the parameter names, so these
                ' three calls must stay in the order LANDUSE, SOIL, SLOPE_CD.
                cmd.Parameters.AddWithValue("@LANDUSE", strLuse)
                cmd.Parameters.AddWithValue("@SOIL", strSoil)
                cmd.Parameters.AddWithValue("@SLOPE_CD", strSlp)
                cmd.ExecuteNonQuery()
            Next
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            ' The rows are read back in SUBBASIN, HRU order, so PrintChmFile receives them in that
            ' order.
            Dim cmdCode As New OleDbCommand("SELECT * FROM chm ORDER BY SUBBASIN, HRU;", cnSwatInput)
            cmdCode.CommandTimeout = 30
            Dim da2 As New OleDbDataAdapter
            da2.SelectCommand = cmdCode
            Dim dt5 As New DataTable
            da2.Fill(dt5)

            PrintChmFile(dt5)

            cnSwatInput.Close()

            bChm = True

        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.chm", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' bsn holds a single record: the default row built from bsnrng, which is then printed.
    ''' </summary>
    Public Sub bsn()

        Try
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()

            If AccessTableExists2(cnSwatInput, "bsn") Then
                Dim strSqlDrop As String = "DROP TABLE bsn;"
                Dim cmdDrop As New OleDbCommand(strSqlDrop, cnSwatInput)
                cmdDrop.CommandTimeout = 30
                cmdDrop.ExecuteNonQuery()
            End If
            CreateTableStructure("bsnrng", "bsn")
            Dim strSql As String = GetTableDefaultsSQL("bsnrng", "bsn")

            ' Exactly one insert is run, so the table holds one record each time it is rebuilt.
            Dim cmd As New OleDbCommand(strSql, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            Dim cmdCode As New OleDbCommand("SELECT * FROM bsn;", cnSwatInput)
            cmdCode.CommandTimeout = 30
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmdCode
            Dim dt As New DataTable
            da.Fill(dt)

            PrintBsnFile(dt)

            cnSwatInput.Close()

            bBsn = True

        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.bsn", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub
    ''' <summary>
    ''' wwq is rebuilt the same way as bsn: one default record from wwqrng, read back and printed.
    ''' </summary>
    Public Sub wwq()

        Try
            cnSwatInput = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
            cnSwatInput.Open()
            cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cnSwatParam.Open()

            If AccessTableExists2(cnSwatInput, "wwq") Then
                Dim strSqlDrop As String = "DROP TABLE wwq;"
                Dim cmdDrop As New OleDbCommand(strSqlDrop, cnSwatInput)
                cmdDrop.CommandTimeout = 30
                cmdDrop.ExecuteNonQuery()
            End If
            CreateTableStructure("wwqrng", "wwq")
            Dim strSql As String = GetTableDefaultsSQL("wwqrng", "wwq")

            Dim cmd As New OleDbCommand(strSql, cnSwatInput)
            cmd.CommandTimeout = 30
            cmd.ExecuteNonQuery()
            cnSwatInput.Close()
            cnSwatParam.Close()

            cnSwatInput.Open()
            Dim cmdCode As New OleDbCommand("SELECT * FROM wwq;", cnSwatInput)
            cmdCode.CommandTimeout = 30
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmdCode
            Dim dt As New DataTable
            da.Fill(dt)

            PrintWwqFile(dt)

            cnSwatInput.Close()

            bWwq = True

        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.wwq", MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

End Module
