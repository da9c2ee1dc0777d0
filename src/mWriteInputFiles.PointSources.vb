' Writes one data file per row of the table named by strSrcType, picking the file layout from that
' row's TYPE value. TYPE 11 rows carry their eighteen values in the row itself. TYPE 8, 7 and 10
' rows are matched to a monitoring point by SUBBASIN, and their values come from the TimeSeries
' table within the given date range. Every file goes through VB file number 1, opened and closed
' for each row, so only one output file is open at a time. Any error jumps to one handler that
' closes that file, shows the message and ends the whole run.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Partial Public Module mWriteInputFiles

    ''' <summary>
    ''' theDates and theDatef are passed ByRef but only read here. strSrcType serves twice: it names
    ''' the table to query, and "pp" selects the p.dat suffix and monitoring point types P/D, while
    ''' any other value selects i.dat and types W/I.
    ''' </summary>
    Public Sub WritePP(ByRef theDates As Date, ByRef theDatef As Date, ByVal strSrcType As String, ByRef cnSwatInput As OleDb.OleDbConnection)

        GC.Collect()
        ' Every failure lands in errHandler, including indexing element 0 of an empty Select
        ' result, and the rows after the failing one are then not written.
        On Error GoTo errHandler

        ' The table name is spliced into the SQL inside square brackets, so strSrcType must be an
        ' existing table name in the connected database.
        Dim cmdGet As New OleDb.OleDbCommand("SELECT * FROM [" & strSrcType & "];", cnSwatInput)
        cmdGet.CommandTimeout = 30
        Dim daGet As New OleDb.OleDbDataAdapter()
        daGet.SelectCommand = cmdGet

        Dim dsPp As New DataSet
        Dim tblPp As DataTable
        Dim tblMonPt As DataTable
        Dim tblTs As DataTable
        Dim a As Integer
        Dim i As Integer
        Dim dr3ts() As DataRow
        Dim drts() As DataRow
        Dim strFileName As String
        daGet.Fill(dsPp, "tblPp")
        tblPp = dsPp.Tables("tblPp")
        ' With no source rows, MonitoringPoint and TimeSeries are never loaded and no file is
        ' written.
        If tblPp.Rows.Count >= 1 Then

            ' Both lookup tables are read whole, once, into the same DataSet, and then filtered in
            ' memory for each source row with DataTable.Select.
            cmdGet = New OleDb.OleDbCommand("SELECT * FROM MonitoringPoint;", cnSwatInput)
            cmdGet.CommandTimeout = 30
            daGet.SelectCommand = cmdGet
            daGet.Fill(dsPp, "tblMonPt")
            tblMonPt = dsPp.Tables("tblMonPt")

            cmdGet = New OleDb.OleDbCommand("SELECT * FROM TimeSeries;", cnSwatInput)
            cmdGet.CommandTimeout = 30
            daGet.SelectCommand = cmdGet
            daGet.Fill(dsPp, "tblTs")
            tblTs = dsPp.Tables("tblTs")

            For a = 0 To tblPp.Rows.Count - 1
                ' SUBBASIN names the output file, and TYPE chooses which of the four layouts below
                ' is written; any other TYPE writes nothing.
                Dim nSb As Integer = CInt(tblPp.Rows(a)("SUBBASIN"))
                Dim nTyp As Integer = CInt(tblPp.Rows(a)("TYPE"))
                Dim dt As Date
                If strSrcType = "pp" Then
                    ' Str adds a leading sign space to positive numbers, which Trim strips. For
                    ' example, subbasin 12 with "pp" gives "12p.dat" in the m_wsnTextInOut folder.
                    strFileName = EditorGlobals.m_wsnTextInOut & "\" & Trim(Str(nSb)) & "p.dat"
                Else
                    strFileName = EditorGlobals.m_wsnTextInOut & "\" & Trim(Str(nSb)) & "i.dat"
                End If

                ' The header line labels this layout a constant record: one heading line and one
                ' value line taken straight from the source row.
                If nTyp = 11 Then
                    FileOpen(1, strFileName, OpenMode.Output)
                    dt = Date.Today
                    Dim ln As String = dt.ToString & " .dat file Constant Record Subbasin " & Str(nSb) & " in ArcSWAT 2012.10_2.19 interface"

                    PrintLine(1, ln)
                    PrintLine(1, "")
                    PrintLine(1, "")
                    PrintLine(1, "")
                    PrintLine(1, "")

                    ' The ten leading spaces here match the ten spaces that open the value line,
                    ' and each of the eighteen headings passes through StringRight with width 16.
                    ln = "          "
                    ln = ln & " " & StringRight("FLOCNST", 16)
                    ln = ln & " " & StringRight("SEDCNST", 16)
                    ln = ln & " " & StringRight("ORGNCNST", 16)
                    ln = ln & " " & StringRight("ORGPCNST", 16)
                    ln = ln & " " & StringRight("NO3CNST", 16)
                    ln = ln & " " & StringRight("NH3CNST", 16)
                    ln = ln & " " & StringRight("NO2CNST", 16)
                    ln = ln & " " & StringRight("MINPCNST", 16)
                    ln = ln & " " & StringRight("CBODCNST", 16)
                    ln = ln & " " & StringRight("DISOXCNST", 16)
                    ln = ln & " " & StringRight("CHLACNST", 16)
                    ln = ln & " " & StringRight("SOLPSTCNST", 16)
                    ln = ln & " " & StringRight("SRBPSTCNST", 16)
                    ln = ln & " " & StringRight("BACTPCNST", 16)
                    ln = ln & " " & StringRight("BACTLPCNST", 16)
                    ln = ln & " " & StringRight("CMTL1CNST", 16)
                    ln = ln & " " & StringRight("CMTL2CNST", 16)
                    ln = ln & " " & StringRight("CMTL3CNST", 16)
                    PrintLine(1, ln)

                    ln = "          "
                    ' Columns 2 through 19 are read by position, giving eighteen values, so the
                    ' source table's column order decides which value falls under which heading.
                    ' For example, 1234.5 formats as "1.2345000000E+03".
                    For i = 2 To 19
                        ln = ln & " " & Format(tblPp.Rows(a).Item(i), "#.0000000000E+00")
                    Next
                    PrintLine(1, ln)

                    FileClose(1)
                ElseIf nTyp = 8 Then 'annual file
                    If strSrcType = "pp" Then
                        ' Only the first matching monitoring point is used, and its HydroID
                        ' becomes the FeatureID filter on TimeSeries. If no point matches,
                        ' dr3ts(0) raises an error and the handler ends the run.
                        dr3ts = tblMonPt.Select("SUBBASIN = " & nSb & " AND (Type = 'P' OR Type = 'D')")
                    Else
                        dr3ts = tblMonPt.Select("SUBBASIN = " & nSb & " AND (Type = 'W' OR Type = 'I')")
                    End If
                    Dim nFeatureID As Integer = CInt(dr3ts(0)("HydroID"))

                    ' Rows are limited to this feature and the theDates..theDatef range, then
                    ' sorted by time and then by TsTypeID. The values of one timestamp therefore
                    ' stay together in type order.
                    drts = tblTs.Select("FeatureID = " & nFeatureID & " AND TsDateTime >= '#" & theDates.ToString & "#' AND TsDateTime <= '#" & theDatef.ToString & "#'", "TsDateTime, TsTypeID")
                    FileOpen(1, strFileName, OpenMode.Output)
                    dt = Date.Today
                    Dim ln As String = dt.ToString & " .dat file Annual Record Subbasin " & Str(nSb) & " in ArcSWAT 2012.10_2.19 interface"

                    PrintLine(1, ln)
                    PrintLine(1, "")
                    PrintLine(1, "")
                    PrintLine(1, "")
                    PrintLine(1, "")
                    ln = ""
                    ' The annual heading starts with a width-5 YEAR column ahead of the eighteen
                    ' value headings.
                    ln = StringRight("YEAR", 5)
                    ln = ln & " " & StringRight("FLOYEAR", 16)
                    ln = ln & " " & StringRight("SEDYEAR", 16)
                    ln = ln & " " & StringRight("ORGNYEAR", 16)
                    ln = ln & " " & StringRight("ORGPYEAR", 16)
                    ln = ln & " " & StringRight("NO3YEAR", 16)
                    ln = ln & " " & StringRight("NH3YEAR", 16)
                    ln = ln & " " & StringRight("NO2YEAR", 16)
                    ln = ln & " " & StringRight("MINPYEAR", 16)
                    ln = ln & " " & StringRight("CBODYEAR", 16)
                    ln = ln & " " & StringRight("DISOXYEAR", 16)
                    ln = ln & " " & StringRight("CHLAYEAR", 16)
                    ln = ln & " " & StringRight("SOLPSTYEAR", 16)
                    ln = ln & " " & StringRight("SRBPSTYEAR", 16)
                    ln = ln & " " & StringRight("BACTPYEAR", 16)
                    ln = ln & " " & StringRight("BACTLPYEAR", 16)
                    ln = ln & " " & StringRight("CMTL1YEAR", 16)
                    ln = ln & " " & StringRight("CMTL2YEAR", 16)
                    ln = ln & " " & StringRight("CMTL3YEAR", 16)
                    PrintLine(1, ln)

                    ' lnCount counts the values on the line being built. The line is seeded with
                    ' the year of the first row, so an empty drts raises an error here before any
                    ' value is written.
                    Dim lnCount As Integer = 0
                    ln = " " & Format(VB.Year(CDate(drts(0)("TSDateTime"))), "0000")

                    For i = 0 To drts.Length - 1
                        ' Every eighteen values the line is flushed and restarted with the year of
                        ' the next row. For example, 40 rows give lines of 18, 18 and 4 values,
                        ' each stamped with the year of its first value.
                        If lnCount = 18 Then
                            PrintLine(1, ln)
                            lnCount = 0
                            ln = " " & Format(VB.Year(CDate(drts(i)("TSDateTime"))), "0000")
                        End If
                        lnCount += 1
                        ln = ln & " " & Format(drts(i)("TSValue"), "#.0000000000E+00")
                    Next
                    ' The last, possibly partial, line is only written here after the loop.
                    PrintLine(1, ln)

                ElseIf nTyp = 7 Then  'monthly file
                    If strSrcType = "pp" Then
                        dr3ts = tblMonPt.Select("SUBBASIN = " & nSb & " AND (Type = 'P' OR Type = 'D')")
                    Else
                        dr3ts = tblMonPt.Select("SUBBASIN = " & nSb & " AND (Type = 'W' OR Type = 'I')")
                    End If
                    Dim nFeatureID As Integer = CInt(dr3ts(0)("HydroID"))

                    drts = tblTs.Select("FeatureID = " & nFeatureID & " AND TsDateTime >= '#" & theDates.ToString & "#' AND TsDateTime <= '#" & theDatef.ToString & "#'", "TsDateTime, TsTypeID")
                    FileOpen(1, strFileName, OpenMode.Output)
                    dt = Date.Today
                    Dim ln As String = dt.ToString & " .dat file Monthly Record Subbasin " & Str(nSb) & " in ArcSWAT 2012.10_2.19 interface"

                    PrintLine(1, ln)
                    PrintLine(1, "")
                    PrintLine(1, "")
                    PrintLine(1, "")
                    PrintLine(1, "")
                    ln = ""
                    ' The monthly heading puts a width-6 MONTH column before the width-5 YEAR
                    ' column.
                    ln = StringRight("MONTH", 6) & StringRight("YEAR", 5)
                    ln = ln & " " & StringRight("FLOMON", 16)
                    ln = ln & " " & StringRight("SEDMON", 16)
                    ln = ln & " " & StringRight("ORGNMON", 16)
                    ln = ln & " " & StringRight("ORGPMON", 16)
                    ln = ln & " " & StringRight("NO3MON", 16)
                    ln = ln & " " & StringRight("NH3MON", 16)
                    ln = ln & " " & StringRight("NO2MON", 16)
                    ln = ln & " " & StringRight("MINPMON", 16)
                    ln = ln & " " & StringRight("CBODMON", 16)
                    ln = ln & " " & StringRight("DISOXMON", 16)
                    ln = ln & " " & StringRight("CHLAMON", 16)
                    ln = ln & " " & StringRight("SOLPSTMON", 16)
                    ln = ln & " " & StringRight("SRBPSTMON", 16)
                    ln = ln & " " & StringRight("BACTPMON", 16)
                    ln = ln & " " & StringRight("BACTLPMON", 16)
                    ln = ln & " " & StringRight("CMTL1MON", 16)
                    ln = ln & " " & StringRight("CMTL2MON", 16)
                    ln = ln & " " & StringRight("CMTL3MON", 16)
                    PrintLine(1, ln)

                    Dim lnCount As Integer = 0
                    ' The line prefix is the month passed through StringRight with width 6, a
                    ' space, and the four-digit year. For example, March 2005 gives the month in
                    ' six characters followed by " 2005".
                    ln = StringRight(Format(VB.Month(CDate(drts(0)("TSDateTime"))), "####0"), 6) & " " & Format(VB.Year(CDate(drts(0)("TSDateTime"))), "0000")

                    For i = 0 To drts.Length - 1
                        ' The wrap rule matches the annual branch: eighteen values per line, and
                        ' each new line is prefixed with the month and year of its first row.
                        If lnCount = 18 Then
                            PrintLine(1, ln)
                            lnCount = 0
                            ln = StringRight(Format(VB.Month(CDate(drts(i)("TSDateTime"))), "####0"), 6) & " " & Format(VB.Year(CDate(drts(i)("TSDateTime"))), "0000")
                        End If
                        lnCount += 1
                        ln = ln & " " & Format(drts(i)("TSValue"), "#.0000000000E+00")
                    Next
                    PrintLine(1, ln)

                ElseIf nTyp = 10 Then
                    If strSrcType = "pp" Then
                        dr3ts = tblMonPt.Select("SUBBASIN = " & nSb & " AND (Type = 'P' OR Type = 'D')")
                    Else
                        dr3ts = tblMonPt.Select("SUBBASIN = " & nSb & " AND (Type = 'W' OR Type = 'I')")
                    End If
                    Dim nFeatureID As Integer = CInt(dr3ts(0)("HydroID"))

                    drts = tblTs.Select("FeatureID = " & nFeatureID & " AND TsDateTime >= '#" & theDates.ToString & "#' AND TsDateTime <= '#" & theDatef.ToString & "#'", "TsDateTime, TsTypeID")

                    FileOpen(1, strFileName, OpenMode.Output)
                    dt = Date.Today
                    Dim ln As String = dt.ToString & " .dat file Daily Record Subbasin " & Str(nSb) & " ArcSWAT 2012.10_2.19 interface"

                    PrintLine(1, ln)
                    PrintLine(1, "")
                    PrintLine(1, "")
                    PrintLine(1, "")
                    PrintLine(1, "")
                    ln = ""
                    ' The daily layout has 28 value headings, the eighteen used by the other
                    ' layouts plus ten SALT columns, after DAY width 4 and YEAR width 5.
                    ln = StringRight("DAY", 4) & StringRight("YEAR", 5)
                    ln = ln & " " & StringRight("FLODAY", 16)
                    ln = ln & " " & StringRight("SEDDAY", 16)
                    ln = ln & " " & StringRight("ORGNDAY", 16)
                    ln = ln & " " & StringRight("ORGPDAY", 16)
                    ln = ln & " " & StringRight("NO3DAY", 16)
                    ln = ln & " " & StringRight("NH3DAY", 16)
                    ln = ln & " " & StringRight("NO2DAY", 16)
                    ln = ln & " " & StringRight("MINPDAY", 16)
                    ln = ln & " " & StringRight("CBODDAY", 16)
                    ln = ln & " " & StringRight("DISOXDAY", 16)
                    ln = ln & " " & StringRight("CHLADAY", 16)
                    ln = ln & " " & StringRight("SOLPSTDAY", 16)
                    ln = ln & " " & StringRight("SRBPSTDAY", 16)
                    ln = ln & " " & StringRight("BACTPDAY", 16)
                    ln = ln & " " & StringRight("BACTLPDAY", 16)
                    ln = ln & " " & StringRight("CMTL1DAY", 16)
                    ln = ln & " " & StringRight("CMTL2DAY", 16)
                    ln = ln & " " & StringRight("CMTL3DAY", 16)
                    ln = ln & " " & StringRight("SALT1DAY", 16)
                    ln = ln & " " & StringRight("SALT2DAY", 16)
                    ln = ln & " " & StringRight("SALT3DAY", 16)
                    ln = ln & " " & StringRight("SALT4DAY", 16)
                    ln = ln & " " & StringRight("SALT5DAY", 16)
                    ln = ln & " " & StringRight("SALT6DAY", 16)
                    ln = ln & " " & StringRight("SALT7DAY", 16)
                    ln = ln & " " & StringRight("SALT8DAY", 16)
                    ln = ln & " " & StringRight("SALT9DAY", 16)
                    ln = ln & " " & StringRight("SALT10DAY", 16)
                    PrintLine(1, ln)

                    Dim lnCount As Integer = 0
                    ' The prefix uses the day of the year, not the day of the month. For example,
                    ' 1 February 2005 gives 32, passed through StringRight with width 4, followed
                    ' by the year passed through StringRight with width 5.
                    Dim dtTemp As Date = CDate(drts(0)("TSDateTime"))
                    ln = StringRight(Format(dtTemp.DayOfYear, "##0"), 4) & StringRight(Format(VB.Year(CDate(drts(0)("TSDateTime"))), "0000"), 5)

                    For i = 0 To drts.Length - 1
                        ' Daily lines wrap at 28 values to match the 28 headings, and each new
                        ' line takes the date of the row that starts it.
                        If lnCount = 28 Then
                            PrintLine(1, ln)
                            lnCount = 0
                            dtTemp = CDate(drts(i)("TSDateTime"))
                            ln = StringRight(Format(dtTemp.DayOfYear, "##0"), 4) & StringRight(Format(VB.Year(CDate(drts(i)("TSDateTime"))), "0000"), 5)
                        End If
                        lnCount += 1
                        ln = ln & " " & Format(drts(i)("TSValue"), "#.0000000000E+00")
                    Next
                    PrintLine(1, ln)
                End If
                ' This runs after every TYPE branch, so the constant-record branch reaches it with
                ' file 1 already closed, and the TYPE values that write nothing reach it too.
                FileClose(1)
                GC.Collect()
            Next a
        End If
        Exit Sub

errHandler:
        ' File 1 is closed here so a failure while writing does not leave the output file open for
        ' the next call.
        FileClose(1)
        MsgBox("error:" & Err.Description)

    End Sub
End Module
