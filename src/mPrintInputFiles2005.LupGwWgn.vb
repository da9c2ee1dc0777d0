' Writes plain-text input files into the folder held in m_wsnTextInOut from DataTables: a land-use
' update list with one extra file per listed name, one .gw file per HRU row, and one .wgn file per
' subbasin row. Each public routine first calls SetTxtInOutPath so the target folder is set before
' any path is built. It then loops over its table, opening a numbered VB file channel, writing
' fixed-width lines built through StringRight and Format, and closing the channel before the next
' row. The .gw and .wgn title lines share the strArcSWAT_V text and today's date. Errors are not
' rethrown; each routine shows a message box and stops, so rows after a failure are not written.
Partial Public Module mPrintInputFiles2005

#Region "Printing Input Data Files"
    ''' <summary>
    ''' Version text appended to the title line of every .gw and .wgn file; the two literals are
    ''' joined at compile time.
    ''' </summary>
    Private Const strArcSWAT_V As String = "ArcSWAT " & "2012.10_8.26"

    ''' <summary>
    ''' Writes lup.dat with one line per row of pLupListTable, and for each row also writes the file
    ''' named in its FNAM column. That file lists every pLupTable row with the same FNAM as an HRU
    ''' number and a fraction. pLupListTable needs MO, IDAY, IYEAR and FNAM; pLupTable needs FNAM,
    ''' IYEAR, MO, IDAY, HRU_WS and HRU_FR.
    ''' </summary>
    Public Sub PrintLupFile(ByVal pLupTable As DataTable, ByVal pLupListTable As DataTable)
        '** print the lup.dat file
        Dim n4 As DataRow()
        Dim k, j4 As Integer
        Dim ln1 As String
        Dim lulc As String
        Dim mo As Integer
        Dim iday As Integer
        Dim iyear As Integer

        ' Must run before any path is built, since every file name below is prefixed with
        ' m_wsnTextInOut.
        SetTxtInOutPath()

        Try
            'lup.dat
            FileOpen(1, m_wsnTextInOut & "\lup.dat", OpenMode.Output)
            For k = 0 To pLupListTable.Rows.Count - 1
                ln1 = ""
                ' The first field is the 1-based row index, not a table value: row k = 0 gives
                ' "1". The next fields follow in the order MO, IDAY, IYEAR, FNAM, with StringRight
                ' widths 5, 5, 5, 5 and 14.
                ln1 = StringRight(CStr(k + 1), 5)
                mo = CInt(pLupListTable.Rows(k)("MO"))
                ln1 = ln1 & StringRight(CStr(mo), 5)
                iday = CInt(pLupListTable.Rows(k)("IDAY"))
                ln1 = ln1 & StringRight(CStr(iday), 5)
                iyear = CInt(pLupListTable.Rows(k)("IYEAR"))
                ln1 = ln1 & StringRight(CStr(iyear), 5)
                lulc = CStr(pLupListTable.Rows(k)("FNAM"))
                ln1 = ln1 & StringRight(lulc, 14)
                PrintLine(1, ln1)
                '*** open the lulc file for print
                FileOpen(2, m_wsnTextInOut & "\" & lulc, OpenMode.Output)
                ln1 = lulc & " file for hru fraction reset"
                PrintLine(2, ln1)
                ' Single quotes are doubled so the name is a valid DataTable filter literal; for
                ' example, o'x.dat becomes 'o''x.dat'. The sort puts the matched rows in date
                ' order by year, then month, then day. No match gives an empty array and a file
                ' holding only its title line.
                n4 = pLupTable.Select("FNAM = '" & Replace(lulc, "'", "''") & "'", "IYEAR ASC, MO ASC, IDAY ASC")
                For j4 = 0 To n4.Length - 1
                    ' Each line is the HRU_WS value at width 6 followed by HRU_FR at width 9 with
                    ' six decimals; for example, 0.25 formats as 0.250000.
                    ln1 = StringRight(CStr(n4(j4)("HRU_WS")), 6) & StringRight(Format(n4(j4)("HRU_FR"), "0.000000"), 9)
                    PrintLine(2, ln1)
                Next
                FileClose(2)
            Next
            FileClose(1)
            ' Leaving here still runs the Finally block, which closes both file numbers again.
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message & ": In PrintLupFile", MsgBoxStyle.Information, "ArcSWAT")
        Finally
            FileClose(1)
            FileClose(2)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one .gw file per row of pGwTable, reading columns by position. Column 1 is the
    ''' subbasin and 2 the HRU number; 3 to 5 supply the land use, soil and slope text for the
    ''' title; and 6 to 21 are the sixteen values written one per line below it.
    ''' </summary>
    Public Sub PrintGwFile(ByVal pGwTable As DataTable)
        '*** creates and prints processed gw file (.gw)
        Dim i As Integer
        Dim hruID As Integer
        Dim subbasin As Integer
        Dim thisDrow As DataRow
        Dim gwFile1 As String
        Dim gwFile As String
        Dim fname As String
        Dim tpath As String
        Dim tstr1 As String
        Dim fsys As New Scripting.FileSystemObject

        SetTxtInOutPath()

        Try

            ' Each iteration opens, fills and closes file number 1, so only one .gw file is open
            ' at a time.
            For i = 0 To pGwTable.Rows.Count - 1
                thisDrow = pGwTable.Rows(i)
                subbasin = CInt(thisDrow(1))
                hruID = CInt(thisDrow(2))
                ' Str puts a leading space before non-negative numbers, so Trim is needed:
                ' subbasin 5 gives "5", not " 5".
                fname = Trim(Str(subbasin))
                gwFile1 = Trim(Str(hruID))
                ' The file name comes from sStringFnameHRUs using the subbasin and HRU strings;
                ' only the .gw extension is added here.
                gwFile = sStringFnameHRUs(fname, gwFile1) + ".gw"
                ' An empty name from the helper ends the whole routine, not just this row, so
                ' later rows get no file.
                If gwFile = ".gw" Then Exit Sub
                ' The output folder is checked, and created if absent, on every row before
                ' FileOpen writes into it.
                fsys = CreateObject("Scripting.FileSystemObject")
                If Not fsys.FolderExists(m_wsnTextInOut) Then
                    fsys.CreateFolder(m_wsnTextInOut)
                End If

                tpath = m_wsnTextInOut & "\" & gwFile
                FileOpen(1, tpath, OpenMode.Output)

                ' The title counts watershed HRUs by 1-based row position (i + 1), which is
                ' separate from the HRU number read from column 2.
                tstr1 = " .gw file Watershed HRU:" & CStr(i + 1) & _
                    " Subbasin:" + fname + " HRU:" + gwFile1 + _
                    " Luse:" + thisDrow(3) + " Soil: " + thisDrow(4) + " Slope: " + thisDrow(5) + " " + _
                    Today.ToString() + " " & strArcSWAT_V
                PrintLine(1, tstr1)
                ' Every parameter line uses the same layout: the value with four decimals given to
                ' StringRight at width 16, four spaces, then a | and the parameter's label. For
                ' example, 1000 becomes 1000.0000 before padding.
                tstr1 = StringRight(Format(thisDrow(6), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| SHALLST : Initial depth of water in the shallow aquifer [mm]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(7), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| DEEPST : Initial depth of water in the deep aquifer [mm]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(8), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| GW_DELAY : Groundwater delay [days]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(9), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| ALPHA_BF : Baseflow alpha factor [days]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(10), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| GWQMN : Threshold depth of water in the shallow aquifer required for return flow to occur [mm]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(11), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| GW_REVAP : Groundwater ""revap"" coefficient"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(12), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| REVAPMN: Threshold depth of water in the shallow aquifer for ""revap"" to occur [mm]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(13), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| RCHRG_DP : Deep aquifer percolation fraction"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(14), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| GWHT : Initial groundwater height [m]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(15), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| GW_SPYLD : Specific yield of the shallow aquifer [m3/m3]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(16), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| SHALLST_N : Initial concentration of nitrate in shallow aquifer [mg N/l]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(17), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| GWSOLP : Concentration of soluble phosphorus in groundwater contribution to streamflow from subbasin [mg P/l]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(18), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| HLIFE_NGW : Half-life of nitrate in the shallow aquifer [days]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(19), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| LAT_ORGN : Organic N in the base flow [mg/L]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(20), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| LAT_ORGP : Organic P in the base flow [mg/L]"
                PrintLine(1, tstr1)
                tstr1 = StringRight(Format(thisDrow(21), "0.0000"), 16) & StrDup(4, " ")
                tstr1 = tstr1 & "| ALPHA_BF_D : Baseflow alpha factor for deep aquifer [days]"
                PrintLine(1, tstr1)
                ' Closing inside the loop frees file number 1 for the next row.
                FileClose(1)
            Next        'gw

        Catch ex As Exception
            ' subbasin and hruID hold the values last set from the table, which are those of the
            ' row being written when the error occurred. The message therefore names that row, and
            ' any rows after it are skipped.
            MsgBox(ex.Message & ": GW file print error on Subbasin: " & CStr(subbasin) & ", HRU: " & CStr(hruID), MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one .wgn file per row of pWgnTable, named from its SUBBASIN value. Each file has four
    ''' header lines, then fourteen lines of twelve monthly values. Monthly columns are looked up by
    ''' a base name plus the month number 1 to 12.
    ''' </summary>
    Public Sub PrintWgnFile(ByVal pWgnTable As DataTable)
        '*** creates and prints processed wgn file (.wgn)
        Dim imon, i As Integer
        Dim thisDrow As DataRow
        Dim subbasin As String
        Dim fname2, tpath, tstr1 As String
        Dim fsys As New Scripting.FileSystemObject

        SetTxtInOutPath()

        Try

            For i = 0 To pWgnTable.Rows.Count - 1
                thisDrow = pWgnTable.Rows(i)
                subbasin = CStr(thisDrow("SUBBASIN"))
                fname2 = sStringFname(subbasin)

                ' sStringFname builds the base name from the subbasin text. An empty result ends
                ' the routine here, so no later subbasin is written.
                If fname2 = "" Then Exit Sub
                fname2 = fname2 & ".wgn"
                fsys = CreateObject("Scripting.FileSystemObject")
                If Not fsys.FolderExists(m_wsnTextInOut) Then
                    fsys.CreateFolder(m_wsnTextInOut)
                End If

                tpath = m_wsnTextInOut & "\" & fname2
                FileOpen(1, tpath, OpenMode.Output)

                tstr1 = " .Wgn file Subbasin: " + subbasin + " STATION NAME:" + thisDrow("STATION") + " " + _
                    Today.ToString() + " " & strArcSWAT_V
                PrintLine(1, tstr1)
                ' Latitude and longitude share one line, each with two decimals at width 7.
                tstr1 = "  LATITUDE =" & StringRight(Format(thisDrow("WLATITUDE"), "0.00"), 7)
                tstr1 = tstr1 & " LONGITUDE =" & StringRight(Format(thisDrow("WLONGITUDE"), "0.00"), 7)
                PrintLine(1, tstr1)
                tstr1 = "  ELEV [m] =" & StringRight(Format(thisDrow("WELEV"), "0.00"), 7)
                PrintLine(1, tstr1)
                tstr1 = "  RAIN_YRS =" & StringRight(Format(thisDrow("RAIN_YRS"), "0.00"), 7)
                PrintLine(1, tstr1)
                tstr1 = ""
                ' Each monthly line joins twelve values at width 6. The column name is the base
                ' plus the trimmed month number, so month 12 reads TMPMX12.
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("TMPMX" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("TMPMN" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("TMPSTDMX" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("TMPSTDMN" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    ' Precipitation means use one decimal, unlike every other monthly line, which
                    ' uses two.
                    tstr1 = tstr1 & StringRight(Format(thisDrow("PCPMM" & Trim(Str(imon))), "0.0"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("PCPSTD" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("PCPSKW" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    ' Two column naming schemes are accepted: if PR_W1_1 exists, month 3 reads
                    ' PR_W1_3, otherwise PR_W13. Only month 1 is tested, and the test is repeated
                    ' for every month.
                    If pWgnTable.Columns.Contains("PR_W1_1") Then
                        tstr1 = tstr1 & StringRight(Format(thisDrow("PR_W1_" & Trim(Str(imon))), "0.00"), 6)
                    Else
                        tstr1 = tstr1 & StringRight(Format(thisDrow("PR_W1" & Trim(Str(imon))), "0.00"), 6)
                    End If
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    ' Same choice as above for the PR_W2 columns: PR_W2_3 or PR_W23 for month 3.
                    If pWgnTable.Columns.Contains("PR_W2_1") Then
                        tstr1 = tstr1 & StringRight(Format(thisDrow("PR_W2_" & Trim(Str(imon))), "0.00"), 6)
                    Else
                        tstr1 = tstr1 & StringRight(Format(thisDrow("PR_W2" & Trim(Str(imon))), "0.00"), 6)
                    End If
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("PCPD" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("RAINHHMX" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("SOLARAV" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("DEWPT" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                tstr1 = ""
                For imon = 1 To 12
                    tstr1 = tstr1 & StringRight(Format(thisDrow("WNDAV" & Trim(Str(imon))), "0.00"), 6)
                Next
                PrintLine(1, tstr1)
                FileClose(1)
            Next        'wgn

        Catch ex As Exception
            ' subbasin holds the SUBBASIN text of the row being processed, so the message names
            ' that row, and any rows after it are skipped.
            MsgBox(ex.Message & ": WGN file print error on Subbasin: " & subbasin, MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try
    End Sub

#End Region

End Module
