' Writes the plain-text model input files from DataTable rows: one .swq reach water-quality file
' for each subbasin row, and one .sol soil file for each HRU row. Both routines call
' SetTxtInOutPath, create the m_wsnTextInOut folder if it is missing, build each file name with a
' helper, and write through VB file number 1. That file is opened and closed once per row, so only
' one output file is open at a time. Each value is formatted, passed through StringRight with a
' width, and placed before its label or in a per-layer column. An exception ends the loop, shows a
' message naming the row being written, and closes file number 1.
Imports Microsoft.VisualBasic.FileSystem
Imports System.Data.OleDb
Imports System.IO
Partial Public Module mPrintInputFiles2005

    ''' <summary>
    ''' Reads SUBBASIN by name and every parameter by position. Nutrient values come from columns
    ''' 2–18 and pesticide values from columns 19–28, so the table's column order must match the
    ''' labels below.
    ''' </summary>
    Sub PrintSwqFile(ByVal pSwqTable As DataTable)
        ' Called before m_wsnTextInOut is read below for the folder check and the file path.
        SetTxtInOutPath()

        Dim l, s As Integer
        Dim row As DataRow

        Dim fs As New Scripting.FileSystemObject
        Dim shortFileName, fullFileName, buf, subb As String

        Try
            For s = 0 To pSwqTable.Rows.Count - 1
                row = pSwqTable.Rows(s)

                subb = row.Item("SUBBASIN")
                shortFileName = sStringFname(subb)
                ' An empty name ends the whole routine, not just this row, so the remaining rows
                ' get no file. No file is open at this point, so nothing needs closing.
                If shortFileName = "" Then
                    Exit Sub
                End If
                shortFileName = shortFileName & ".swq"

                ' A new FileSystemObject is created for each row; it is only used to make sure the
                ' output folder exists.
                fs = CreateObject("Scripting.FileSystemObject")
                If Not (fs.FolderExists(m_wsnTextInOut)) Then fs.CreateFolder(m_wsnTextInOut)
                fullFileName = m_wsnTextInOut & "\" & shortFileName
                ' OpenMode.Output replaces any existing file of the same name. File number 1 is
                ' hard-coded, so it must be free when this runs.
                FileOpen(1, fullFileName, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)

                ' The header line holds the subbasin, today's date and the strArcSWAT_V text.
                PrintLine(1, " .Swq file Subbasin: " & subb & " " & Date.Today.ToString & " " & strArcSWAT_V)
                buf = "Nutrient (QUAL2E parameters)"
                PrintLine(1, buf)

                ' l selects the label, and the value is read from column l+1. For example, l = 1
                ' prints row.Item(2) beside the RS1 label.
                For l = 1 To 17
                    buf = ""
                    If l = 1 Then
                        buf = "| RS1:   Local algal settling rate in the reach at 20ºC [m/day]"
                    ElseIf l = 2 Then
                        buf = "| RS2:   Benthic (sediment) source rate for dissolved phosphorus in the reach at 20ºC [mg dissolved P/[m2·day]]"
                    ElseIf l = 3 Then
                        buf = "| RS3:   Benthic source rate for NH4-N in the reach at 20ºC [mg NH4-N/[m2·day]]"
                    ElseIf l = 4 Then
                        buf = "| RS4:   Rate coefficient for organic N settling in the reach at 20ºC [day-1]"
                    ElseIf l = 5 Then
                        buf = "| RS5: Organic phosphorus settling rate in the reach at 20ºC [day-1]"
                    ElseIf l = 6 Then
                        buf = "| RS6: Rate coefficient for settling of arbitrary non-conservative constituent in the reach at 20ºC [day-1]"
                    ElseIf l = 7 Then
                        buf = "| RS7:   Benthic source rate for arbitrary non-conservative constituent in the reach at 20º C [mg ANC/[m2·day]]"
                    ElseIf l = 8 Then
                        buf = "| RK1:   Carbonaceous biological oxygen demand deoxygenation rate coefficient in the reach at 20º C [day-1]"
                    ElseIf l = 9 Then
                        buf = "| RK2:   Oxygen reaeration rate in accordance with Fickian diffusion in the reach at 20º C [day-1]"
                    ElseIf l = 10 Then
                        buf = "| RK3:   Rate of loss of carbonaceous biological oxygen demand due to settling in the reach at 20º C [day-1]"
                    ElseIf l = 11 Then
                        buf = "| RK4:   Benthic oxygen demand rate in the reach at 20º C [mg O2/[m2·day]]"
                    ElseIf l = 12 Then
                        buf = "| RK5:   Coliform die-off rate in the reach at 20º C [day-1]"
                    ElseIf l = 13 Then
                        buf = "| RK6:   Decay rate for arbitrary non-conservative constituent in the reach at 20º C [day-1]"
                    ElseIf l = 14 Then
                        buf = "| BC1:   Rate constant for biological oxidation of NH4 to NO2 in the reach at 20º C [day-1]"
                    ElseIf l = 15 Then
                        buf = "| BC2:   Rate constant for biological oxidation of NO2 to NO3 in the reach at 20º C [day-1]"
                    ElseIf l = 16 Then
                        buf = "| BC3:   Rate constant for hydrolysis of organic N to NH4 in the reach at 20º C [day-1]"
                    ElseIf l = 17 Then
                        buf = "| BC4:   Rate constant for mineralization of organic P to dissolved P in the reach at 20º C [day-1]"
                    End If
                    ' The value gets three decimals, for example 1.5 becomes "1.500". It then goes
                    ' through StringRight with width 16, followed by four spaces and the label.
                    buf = StringRight(Format(row.Item(l + 1), "0.000"), 16) & StrDup(4, " ") & buf
                    PrintLine(1, buf)
                Next l

                buf = "Pesticide Parameters:"
                PrintLine(1, buf)

                ' l continues from 18, so these ten labels read columns 19 to 28. For example, l =
                ' 18 uses row.Item(19) for CHPST_REA.
                For l = 18 To 27
                    buf = ""
                    If l = 18 Then
                        buf = "| CHPST_REA: Pesticide reaction coefficient in reach [day-1]"
                    ElseIf l = 19 Then
                        buf = "| CHPST_VOL: Pesticide volatilization coefficient in reach [m/day]"
                    ElseIf l = 20 Then
                        buf = "| CHPST_KOC: Pesticide partition coefficient between water and air in reach [m3/day]"
                    ElseIf l = 21 Then
                        buf = "| CHPST_STL: Settling velocity for pesticide sorbed to sediment [m/day]"
                    ElseIf l = 22 Then
                        buf = "| CHPST_RSP: Resuspension velocity for pesticide sorbed to sediment [m/day]"
                    ElseIf l = 23 Then
                        buf = "| CHPST_MIX: Mixing velocity (diffusion/dispersion) for pesticide in reach [m/day]"
                    ElseIf l = 24 Then
                        buf = "| SEDPST_CONC: Initial pesticide concentration in reach bed sediment [mg/m3 sediment]"
                    ElseIf l = 25 Then
                        buf = "| SEDPST_REA: Pesticide reaction coefficient in reach bed sediment [day-1]"
                    ElseIf l = 26 Then
                        buf = "| SEDPST_BRY: Pesticide burial velocity in reach bed sediment [m/day]"
                    ElseIf l = 27 Then
                        buf = "| SEDPST_ACT: Depth of active sediment layer for pesticide [m]"
                    End If
                    ' Pesticide values use eight decimals instead of three, for example 0.5
                    ' becomes "0.50000000". They share the same width of 16 and the same
                    ' four-space gap.
                    buf = StringRight(Format(row.Item(l + 1), "0.00000000"), 16) & StrDup(4, " ") & buf
                    PrintLine(1, buf)
                Next l
                ' The file is closed before the next row opens file number 1 again.
                FileClose(1)
            Next s
        Catch e As System.Exception
            MsgBox(e.Message & ": SWQ file print error on Subbasin: " & subb, MsgBoxStyle.Information, "ArcSWAT")
            ' Closes file number 1 if the error happened while it was open.
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Columns 1–5 (subbasin, HRU, land use, soil, slope) are read by position. The soil properties
    ''' are read by name, and each per-layer property has columns suffixed 1 to NLAYERS.
    ''' </summary>
    Sub PrintSolFile(ByVal pSolTab As DataTable)
        SetTxtInOutPath()

        Dim l, s As Integer
        Dim row As DataRow
        Dim subb, hru As Integer

        Dim fs As New Scripting.FileSystemObject
        Dim shortFileName, fullFileName, buf, sb, hr, soil_nam As String
        Dim n As Integer

        Try
            For s = 0 To pSolTab.Rows.Count - 1
                row = pSolTab.Rows(s)

                subb = row.Item(1)
                hru = row.Item(2)
                ' Str puts a leading space before non-negative numbers, and Trim removes it before
                ' the values are used in the file name and header.
                sb = Trim(Str(subb))
                hr = Trim(Str(hru))
                shortFileName = sStringFnameHRUs(sb, hr) + ".sol"
                ' If sStringFnameHRUs returns an empty string, only the extension is left; the
                ' routine then stops for all remaining rows.
                If shortFileName = ".sol" Then Exit Sub

                fs = CreateObject("Scripting.FileSystemObject")
                If Not (fs.FolderExists(m_wsnTextInOut)) Then fs.CreateFolder(m_wsnTextInOut)
                fullFileName = m_wsnTextInOut & "\" & shortFileName
                FileOpen(1, fullFileName, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)

                ' s + 1 is the 1-based position of the row in the table and is written as the
                ' watershed-wide HRU number.
                buf = " .Sol file Watershed HRU:" & s + 1 & _
                " Subbasin:" + sb + " HRU:" + hr + " Luse:" + row.Item(3) + _
                " Soil: " + row.Item(4) + " Slope: " + row.Item(5) + " " + _
                Date.Today.ToString + " " & strArcSWAT_V
                PrintLine(1, buf)
                soil_nam = row.Item("SNAM")
                buf = " Soil Name: " & soil_nam
                PrintLine(1, buf)
                buf = " Soil Hydrologic Group: " + row.Item("HYDGRP")
                PrintLine(1, buf)
                buf = " Maximum rooting depth(mm) : " & StringRight(Format(row.Item("SOL_ZMX"), "0.00"), 7)
                PrintLine(1, buf)
                buf = " Porosity fraction from which anions are excluded: " & StringRight(Format(row.Item("ANION_EXCL"), _
                                                                                                "0.000"), 5)
                PrintLine(1, buf)
                buf = " Crack volume potential of soil: " & StringRight(Format(row.Item("SOL_CRK"), "0.000"), 5)
                PrintLine(1, buf)
                buf = " Texture 1                : " + row.Item("TEXTURE")
                PrintLine(1, buf)

                ' NLAYERS sets how many suffixed columns each property line reads. For example, n
                ' = 3 reads SOL_Z1, SOL_Z2 and SOL_Z3. If n is 0, every property line gets only
                ' its label.
                n = row.Item("NLAYERS")
                buf = ""
                ' Each layer value is formatted to two decimals and passed through StringRight
                ' with width 12. The values are added one after another, so layer l is the l-th
                ' field on the line.
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SOL_Z" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Depth                [mm]:" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SOL_BD" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Bulk Density Moist [g/cc]:" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SOL_AWC" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Ave. AW Incl. Rock Frag  :" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    ' A zero saturated conductivity is written as 0.01 instead. A layer with SOL_K
                    ' = 0 therefore prints "0.01" in its field.
                    If row.Item("SOL_K" & Trim(Str(l))) = 0 Then
                        buf = buf & StringRight(Format(0.01, "0.00"), 12)
                    Else
                        buf = buf & StringRight(Format(row.Item("SOL_K" & Trim(Str(l))), "0.00"), 12)
                    End If
                Next
                buf = " Ksat. (est.)      [mm/hr]:" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SOL_CBN" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Organic Carbon [weight %]:" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("CLAY" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Clay           [weight %]:" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SILT" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Silt           [weight %]:" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SAND" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Sand           [weight %]:" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("ROCK" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Rock Fragments   [vol. %]:" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SOL_ALB" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Soil Albedo (Moist)      :" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("USLE_K" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Erosion K                :" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SOL_EC" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Salinity (EC, Form 5)    :" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SOL_PH" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Soil pH                  :" & buf
                PrintLine(1, buf)

                buf = ""
                For l = 1 To n
                    buf = buf & StringRight(Format(row.Item("SOL_CAL" & Trim(Str(l))), "0.00"), 12)
                Next
                buf = " Soil CACO3               :" & buf
                PrintLine(1, buf)

                ' The file ends with a line of 30 spaces after the last property line.
                buf = StrDup(30, " ")
                PrintLine(1, buf)

                FileClose(1)
            Next s
        Catch e As System.Exception
            ' Shows the subbasin and HRU from the last row read, so the message names the row that
            ' failed.
            MsgBox(e.Message & ": SOL file print error on Subbasin: " & subb & ", HRU: " & hru, MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try
    End Sub

End Module
