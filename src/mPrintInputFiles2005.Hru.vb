' Writes a pair of fixed-layout text files into the TxtInOut folder for each row of an HRU table:
' a .hru file and a .sdr file, both named from the row's subbasin and HRU numbers. Each file
' starts with a title line and then holds one parameter per line, written as the formatted value,
' four spaces and a "|" label. Columns 1 to 27 are read by position and the rest by column name,
' so the table must keep that column order and carry those names. Rows are written in table order,
' and the first error stops all remaining rows.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Public Module mPrintInputFiles2005
    ''' <summary>
    ''' Loops over every row, writing its .hru file completely and closing it before writing its
    ''' .sdr file, with fixed file numbers 1 and 2 reused for each row.
    ''' </summary>
    Public Sub PrintHruFile(ByVal pHruTable As DataTable)
        ' Called once, before any row is processed and before m_wsnTextInOut is read below.
        SetTxtInOutPath()
        Dim iRow As Integer
        Dim iSubbasin As Integer
        Dim iHRU As Integer
        Dim HruRow As DataRow
        Dim HruFilename As String
        Dim HruFileNameFull As String
        Dim SdrFileName As String
        Dim title_Renamed As String
        Dim value As String

        ' This instance is replaced by a new object on each pass of the loop.
        Dim fs As New Scripting.FileSystemObject

        Try
            For iRow = 0 To pHruTable.Rows.Count - 1
                HruRow = pHruTable.Rows(iRow)
                ' Columns 1 and 2 must convert with CInt. A failure here goes straight to the
                ' Catch.
                iSubbasin = CInt(HruRow.Item(1))
                iHRU = CInt(HruRow.Item(2))
                ' Str puts a leading space before non-negative numbers, so Trim is needed to keep
                ' file names and titles free of spaces. For example, Str(12) gives " 12", which
                ' trims to "12".
                Dim subStr As String = Trim(Str(iSubbasin))
                Dim hruStr As String = Trim(Str(iHRU))
                HruFilename = sStringFnameHRUs(subStr, hruStr) + ".hru"
                ' If sStringFnameHRUs returns no name, Exit For ends the whole loop, so later rows
                ' are not written either.
                If HruFilename = ".hru" Then
                    Exit For ' no hrus
                End If
                ' The output folder is checked again for each row and created if missing, before
                ' any file is opened in it.
                fs = CreateObject("Scripting.FileSystemObject")

                ' put into TxtInOut folder
                If Not fs.FolderExists(m_wsnTextInOut) Then
                    fs.CreateFolder(m_wsnTextInOut)
                End If

                HruFileNameFull = m_wsnTextInOut & "\" & HruFilename
                ' The .sdr file gets the same base name as the .hru file and goes in the same
                ' folder.
                SdrFileName = m_wsnTextInOut + "\" + sStringFnameHRUs(subStr, hruStr) + ".sdr"
                ' open output files for hru file
                FileOpen(1, HruFileNameFull, OpenMode.Output)
                ' iRow + 1 is the row's 1-based position in the table, not its HRU number. The
                ' third row gives "HRU:3" whatever hruStr is.
                title_Renamed = " .hru file Watershed HRU:" & CStr((iRow + 1))
                ' Land use, soil and slope come from columns 3 to 5 by position, followed by
                ' today's date and strArcSWAT_V.
                title_Renamed = title_Renamed & " Subbasin:" + subStr + " HRU:" + hruStr + " Luse:" + HruRow.Item(3) + " Soil: " + HruRow.Item(4) + " Slope: " + HruRow.Item(5) + " " + DateTime.Today.ToString + " " & strArcSWAT_V
                PrintLine(1, title_Renamed)
                ' HRU_FR alone gets seven decimals, so 0.0123456789 is written as "0.0123457".
                ' Every .hru value line passes a width of 16 to StringRight.
                value = StringRight(Format(HruRow.Item(6), "0.0000000"), 16) & Strings.StrDup(4, " ") & "| HRU_FR : Fraction of subbasin area contained in HRU"
                PrintLine(1, value)

                ' Columns 7 through 26 use three decimals. For example, 0.95 is written as
                ' "0.950".
                value = StringRight(Format(HruRow.Item(7), "0.000"), 16) & Strings.StrDup(4, " ") & "| SLSUBBSN : Average slope length [m]"
                PrintLine(1, value)

                value = StringRight(Format(HruRow.Item(8), "0.000"), 16) & Strings.StrDup(4, " ") & "| HRU_SLP : Average slope stepness [m/m]"
                PrintLine(1, value)

                value = StringRight(Format(HruRow.Item(9), "0.000"), 16) & Strings.StrDup(4, " ") & "| OV_N : Manning's ""n"" value for overland flow"
                PrintLine(1, value)

                value = StringRight(Format(HruRow.Item(10), "0.000"), 16) & Strings.StrDup(4, " ") & "| LAT_TTIME : Lateral flow travel time [days]"
                PrintLine(1, value)

                value = StringRight(Format(HruRow.Item(11), "0.000"), 16) & Strings.StrDup(4, " ") & "| LAT_SED : Sediment concentration in lateral flow and groundwater flow [mg/l]"
                PrintLine(1, value)

                value = StringRight(Format(HruRow.Item(12), "0.000"), 16) & Strings.StrDup(4, " ") & "| SLSOIL : Slope length for lateral subsurface flow [m]"
                PrintLine(1, value)

                value = StringRight(Format(HruRow.Item(13), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| CANMX : Maximum canopy storage [mm]"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(14), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| ESCO : Soil evaporation compensation factor"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(15), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| EPCO : Plant uptake compensation factor"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(16), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| RSDIN : Initial residue cover [kg/ha]"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(17), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| ERORGN : Organic N enrichment ratio"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(18), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| ERORGP : Organic P enrichment ratio"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(19), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| POT_FR : Fraction of HRU are that drains into pothole"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(20), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| FLD_FR : Fraction of HRU that drains into floodplain"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(21), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| RIP_FR : Fraction of HRU that drains into riparian zone"
                PrintLine(1, value)


                ' This label line has no value. It sits between RIP_FR and POT_TILE, so it shifts
                ' every later line down by one.
                PrintLine(1, "Special HRU: Pothole")

                value = StringRight(Format(HruRow.Item(22), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| POT_TILE : Average daily outflow to main channel from tile flow (depth [mm] over entire HRU)"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(23), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| POT_VOLX : Maximum volume of water stored in the pothole (depth [mm] over entire HRU)"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(24), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| POT_VOL : Initial volume of water stored in the pothole (depth [mm] over entire HRU)"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(25), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| POT_NSED : Normal sediment concentration in pothole [mg/l]"
                PrintLine(1, value)


                value = StringRight(Format(HruRow.Item(26), "0.000"), 16) & _
                    Strings.StrDup(4, " ") & "| POT_NO3L : Nitrate decay rate in pothole [1/day]"
                PrintLine(1, value)


                ' DEP_IMP uses the format "0", so it has no decimals. For example, 2500.4 is
                ' written as "2500".
                value = StringRight(Format(HruRow.Item(27), "0"), 16) & _
                    Strings.StrDup(4, " ") & "| DEP_IMP : Depth to impervious layer in soil profile [mm]"
                PrintLine(1, value)

                'added lines so that urban hru variables are in the proper place for SWAT to read (blank lines are currently not used
                PrintLine(1, "")
                PrintLine(1, "")
                PrintLine(1, "")

                'urban hru variables
                value = StringRight(Format(HruRow("EVPOT"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| EVPOT: Pothole evaporation coefficient"
                ' From EVPOT on, columns are read by name, so their place in the table does not
                ' matter. A missing column, or a value Format cannot handle, raises an error that
                ' ends the run in the Catch. Most of these lines use one decimal.
                PrintLine(1, value)

                value = StringRight(Format(HruRow("DIS_STREAM"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| DIS_STREAM: Average distance to stream [m]"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("CF"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| CF: Decomposition response to soil temperature and moisture"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("CFH"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| CFH: Maximum humification rate"
                PrintLine(1, value)

                ' CFDEC keeps three decimals, unlike its neighbours. A value of 0.055 is written
                ' as "0.055", where one decimal would turn it into "0.1".
                value = StringRight(Format(HruRow("CFDEC"), "0.000"), 16) & Strings.StrDup(4, " ") & _
                    "| CFDEC: Undistrurbed soil turnover rate under optimum soil water and temperature"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("SED_CON"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| SED_CON: Sediment concentration in runoff, after urban BMP is applied"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("ORGN_CON"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| ORGN_CON: Organic nitrogen concentration in runoff, after urban BMP is applied"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("ORGP_CON"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| ORGP_CON: Organic phosphorus concentration in runoff, after urban BMP is applied"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("SOLN_CON"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| SOLN_CON: Soluble nitrogen concentration un runoff, after urban BMP is applied"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("SOLP_CON"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| SOLP_CON: Soluble phosphorus concentration in runoff, after urban BMP is applied"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("POT_SOLP"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| POT_SOLP: Soluble P loss rate in the pothole"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("POT_K"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| POT_K: Hydraulic conductivity of soil surface of  pothole"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("N_REDUC"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| N_REDUC: Nitrogen uptake reduction factor not currently used"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("N_LAG"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| N_LAG: Lag coefficient for calculating nitrate concentration in subsurface drains"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("N_LN"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| N_LN: Power function exponent for calculating nitrate concentration in subsurface drains"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("N_LNCO"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| N_LNCO: Coefficient for power function for calculating nitrate concentration in subsurface drains"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("SURLAG"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| SURLAG: Surface runoff lag time in the HRU (days)"
                PrintLine(1, value)

                value = StringRight(Format(HruRow("R2ADJ"), "0.0"), 16) & Strings.StrDup(4, " ") & _
                    "| R2ADJ: Curve number retention parameter adjustment factor to adjust surface runoff for flat slopes"
                PrintLine(1, value)

                ' The .hru file must be closed here so that file number 1 is free for the next
                ' row's FileOpen.
                FileClose(1) ' close hru file

                ' open output files for sdr output file
                FileOpen(2, SdrFileName, OpenMode.Output)
                ' The .sdr title repeats the .hru title except that it says "Slope" without a
                ' colon.
                title_Renamed = " .sdr file Watershed HRU:" & CStr((iRow + 1))
                title_Renamed = title_Renamed & " Subbasin:" + subStr + " HRU:" + hruStr + " Luse:" + HruRow.Item(3) + " Soil: " + HruRow.Item(4) + " Slope " + HruRow.Item(5) + " " + DateTime.Today.ToString + " " & strArcSWAT_V
                PrintLine(2, title_Renamed)

                ' The .sdr values pass a width of 10 with two decimals. For example, 25 is written
                ' as "25.00".
                value = StringRight(Format(HruRow("RE"), "0.00"), 10) & _
                    Strings.StrDup(4, " ") & "| RE: Effective radius of drains (mm)"
                PrintLine(2, value)

                value = StringRight(Format(HruRow("SDRAIN"), "0.00"), 10) & _
                    Strings.StrDup(4, " ") & "| SDRAIN: Distance bwtween two drain tubes or tiles (mm)"
                PrintLine(2, value)

                value = StringRight(Format(HruRow("DRAIN_CO"), "0.00"), 10) & _
                    Strings.StrDup(4, " ") & "| DRAIN_CO: Drainage coefficient (mm/day)"
                PrintLine(2, value)

                value = StringRight(Format(HruRow("PC"), "0.00"), 10) & _
                    Strings.StrDup(4, " ") & "| PC: Pump capacity (def pump cap - 1.042mm/hr or 25mm/day)"
                PrintLine(2, value)

                value = StringRight(Format(HruRow("LATKSATF"), "0.00"), 10) & _
                    Strings.StrDup(4, " ") & "| LATKSATF: Multiplication factor to determine conk(j1,j) from sol_k(j1,k) for HRU"
                PrintLine(2, value)

                ' Closing file number 2 here lets the next row open it again.
                FileClose(2) ' close sdr output file


            Next
        Catch ex As Exception
            ' iSubbasin and iHRU hold the last values assigned. If reading column 1 of a row
            ' fails, the message shows the previous row's numbers, or 0 if the first row failed.
            MsgBox(ex.Message & ": HRU file print error On Subbasin: " & CStr(iSubbasin) & ", HRU: " & CStr(iHRU), MsgBoxStyle.Information, "ArcSWAT")
            ' Both file numbers are closed because the error can occur while either file is open.
            ' Files written for earlier rows stay on disk, and the file in progress is left
            ' partial.
            FileClose(1)
            FileClose(2)
            Exit Sub
        End Try


    End Sub

End Module
