' Writes a reservoir outflow text file for each reservoir in the res table whose IRESCO is 1 or 3.
' Each reservoir is linked through its subbasin to a type 'R' monitoring point, and that point's
' HydroID selects its rows in TimeSeries. IRESCO 3 produces a .day file with one value per day.
' IRESCO 1 produces a .mon file with twelve monthly values per line. Months or days that have no
' data are written as zeros.
Imports System.IO.StreamWriter
Imports System.IO


Partial Public Module mWriteInputFiles


#Region "Write RES"
    Public Sub WriteRES(ByRef theDates As Date, ByRef theDatef As Date, ByRef cnSwatInput As OleDb.OleDbConnection)

        ' Any runtime error, including a subbasin with no type 'R' monitoring point (rdpy(0)
        ' fails), jumps to ErrHandler, and no later reservoirs are processed.
        On Error GoTo ErrHandler

        ' Only the two reservoir types that read measured outflow are loaded, so the IRESCO check
        ' inside the loop is always true.
        Dim cmd As New System.Data.OleDb.OleDbCommand("SELECT * FROM res " & "WHERE IRESCO = 1 or IRESCO = 3;", cnSwatInput)
        cmd.CommandTimeout = 30

        Dim da As New OleDb.OleDbDataAdapter
        da.SelectCommand = cmd
        Dim ds As New DataSet
        da.Fill(ds, "tblRes")
        Dim dtb As DataTable = ds.Tables("tblRes")

        Dim i, feaid, numofyrs As Integer
        Dim rows(), rdpy() As DataRow
        Dim sFname, fname As String
        Dim dtm As DataTable
        ' The monitoring point and time series tables are loaded only when at least one such
        ' reservoir exists.
        If dtb.Rows.Count >= 1 Then
            cmd = New System.Data.OleDb.OleDbCommand("SELECT * FROM MonitoringPoint;", cnSwatInput)
            cmd.CommandTimeout = 30
            da.SelectCommand = cmd
            da.Fill(ds, "tblMonPt")
            dtm = ds.Tables("tblMonPt")

            cmd = New System.Data.OleDb.OleDbCommand("SELECT * FROM TimeSeries;", cnSwatInput)
            cmd.CommandTimeout = 30
            da.SelectCommand = cmd
            da.Fill(ds, "tblTs")
            Dim dttheDats As DataTable = ds.Tables("tblTs")

            Dim sf As String
            For i = 0 To dtb.Rows.Count - 1
                Dim sb As Integer = dtb.Rows(i).Item("SUBBASIN")
                Dim rtyp As Integer = dtb.Rows(i).Item("IRESCO")
                If rtyp = 3 Or rtyp = 1 Then
                    rdpy = dtm.Select("SUBBASIN = " & sb & " AND Type = 'R'")
                    feaid = rdpy(0).Item("HydroID")
                    If rtyp = 3 Then
                        ' DataTable.Select needs date literals between # signs in MM/dd/yyyy form,
                        ' so the dates are formatted with the invariant culture whatever the
                        ' machine's locale. Rows come back sorted by TsDateTime.
                        rows = dttheDats.Select("FeatureID = " & feaid & " AND TsDateTime >= #" & theDates.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#" & " AND TsDateTime <= #" & theDatef.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#", "TsDateTime")
                        sFname = mSwatFunctions.sStringFname(sb)
                        fname = m_wsnTextInOut & "\" & sFname & ".day"
                        FileOpen(1, fname, OpenMode.Output)
                        sf = "Daily Reservoir Outflow file:     .day file Subbasin:" & sb & " " & Date.Today.ToString & " ArcSWAT 2012.10_2.19"
                        PrintLine(1, sf)
                        Dim m As Date
                        m = theDates
                        Dim j As Integer = 0
                        ' Writes one line per day from theDates through theDatef inclusive. Days
                        ' before the first record get 0.00. After that, each day takes the next
                        ' record in sorted order without checking its date. For example, with a
                        ' start of Jan 1 and a first record on Jan 3, Jan 1 and Jan 2 get 0.00 and
                        ' Jan 3 gets rows(0).
                        While m <= theDatef
                            sf = ""
                            If j > rows.Length - 1 OrElse m < rows(0).Item("TsDateTime") Then
                                sf = mSwatFunctions.StringRight(Format(0, "######0.00"), 10)
                            Else
                                sf = mSwatFunctions.StringRight(Format(rows(j).Item("TsValue"), "######0.00"), 10)
                                j = j + 1
                            End If
                            PrintLine(1, sf)
                            m = m.AddDays(1)
                        End While
                        FileClose(1)
                    Else
                        rows = dttheDats.Select("FeatureID = " & feaid, "TsDateTime")
                        sFname = mSwatFunctions.sStringFname(sb)
                        fname = m_wsnTextInOut & "\" & sFname & ".mon"
                        FileOpen(1, fname, OpenMode.Output)
                        sf = "Monthly Reservoir Outflow file:     .mon file Subbasin:" & sb & " " & Date.Today.ToString & " ArcSWAT 2012.10_2.19"
                        PrintLine(1, sf)
                        Dim m As Date
                        m = theDates
                        Dim j As Integer = 0
                        ' Leading zeros are written one per month up to the first record's month, and
                        ' a line ends after December, as the record lines do. The zeros of the first
                        ' record's own year begin that year's line.
                        sf = ""
                        If rows.Length > 0 AndAlso theDates < rows(0).Item("TsDateTime") Then
                            ' Months are compared as year*12+month. For example, with a start of
                            ' 2000-03 and a first record in 2000-06, three zeros go into sf. No
                            ' December is reached, so that partial line is continued by the 2000
                            ' records.
                            While Year(m) * 12 + Month(m) < Year(rows(0).Item("TsDateTime")) * 12 + Month(rows(0).Item("TsDateTime"))            'print zeros
                                sf = sf & mSwatFunctions.StringRight(Format(0, "######0.00"), 10)
                                If Month(m) = 12 Then
                                    PrintLine(1, sf)
                                    sf = ""
                                End If
                                m = m.AddMonths(1)
                            End While
                        End If
                        While m <= theDatef
                            ' A record at or after the start month starts a year group. Every
                            ' record of that year is appended to one line, and m advances one
                            ' month per record.
                            If j < rows.Length AndAlso Year(rows(j).Item("TsDateTime")) * 12 + Month(rows(j).Item("TsDateTime")) >= Year(theDates) * 12 + Month(theDates) Then
                                numofyrs = Year(rows(j).Item("TsDateTime"))
                                Do While Year(rows(j).Item("TsDateTime")) = numofyrs
                                    sf = sf & mSwatFunctions.StringRight(Format(rows(j).Item("TsValue"), "######0.00"), 10)
                                    j = j + 1
                                    m = m.AddMonths(1)
                                    If j > rows.Length - 1 Then Exit Do
                                Loop
                                PrintLine(1, sf)
                                sf = ""
                            Else
                                j = j + 1
                            End If
                            ' Once the records run out, the rest of the period is filled with
                            ' lines of twelve zeros until m passes theDatef.
                            If j >= rows.Length Then
                                While m <= theDatef
                                    sf = ""
                                    For k As Integer = 1 To 12
                                        sf = sf & mSwatFunctions.StringRight(Format(0, "######0.00"), 10)
                                        m = m.AddMonths(1)
                                    Next
                                    PrintLine(1, sf)
                                End While
                            End If
                        End While
                        FileClose(1)
                        sFname = mSwatFunctions.sStringFname(sb)
                        fname = m_wsnTextInOut & "\" & sFname & ".mon"
                    End If
                End If

            Next
        End If
        ' Exit Sub stops the normal path from running into the error handler.
        Exit Sub
ErrHandler:
        ' The handler shows the error and closes file number 1, so the file that was being written
        ' is not left open.
        MsgBox("error:" + Err.Description)
        FileClose(1)
    End Sub

#End Region

End Module
