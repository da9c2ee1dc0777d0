' Writes one fixed-width reservoir input text file for each row of the given table. Each file is
' named from the row's SUBBASIN value through sStringFname, given a .res extension and placed in
' the folder held in m_wsnTextInOut. Each value is read from the row by column position,
' right-aligned in a padded field and followed by a label, so the label bar falls at the same
' column on every single-value line. Monthly values are written six per line in 10-character
' fields. The outflow file names that get written depend on the code in column 12, and all output
' goes through VB file number 1, which is opened and closed once per row.
Option Strict Off
Option Explicit On

Partial Public Module mWriteInputFiles
#Region "Hydrology File"

    ''' <summary>
    ''' Rows are handled in table order. An empty name from sStringFname ends the whole method, not
    ''' just that row, so files already written for earlier rows remain and later rows get none. A
    ''' cell that CDbl cannot convert, such as DBNull, raises an exception: the Finally closes the
    ''' partly written file and the exception leaves the method. Columns are read by index up to 97,
    ''' so the table must have at least 98 columns in the order used below.
    ''' </summary>
    Public Sub PrintResFile(ByVal pResTable As DataTable)

        Dim rowResults As DataRow

        Dim wsnFname As String
        Dim SubWshedFname As String
        Dim outName As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim col As Integer
        ' Padding placed before each value; it is rebuilt for every field from the length of the
        ' text that field measures.
        Dim lblanks As String
        Dim lineText As String
        Dim resOutName As String
        ' Blanks needed to fill a field. The measured text is cut to at most 8 characters for the
        ' 16-wide fields, 13 for the file-name fields and 10 for the monthly fields, so this never
        ' goes negative and Space never gets a negative count.
        Dim lentemp As Integer

        For i = 0 To pResTable.Rows.Count - 1 ' Loop for different basins (=a single input file each)

            rowResults = pResTable.Rows(i)

            SubWshedFname = CStr(rowResults("SUBBASIN")) ' get the Sub-watershed name associated with this input file
            wsnFname = sStringFname(SubWshedFname)
            ' The check runs before FileOpen, so leaving here never leaves a file open.
            If wsnFname = "" Then

                Exit Sub
            End If

            wsnFname = wsnFname & ".res"
            ' The folder must already exist. OpenMode.Output creates the file or overwrites one of
            ' the same name.
            outName = m_wsnTextInOut & "\" & wsnFname

            ' Every PrintLine below writes to this fixed file number 1. The Finally releases it
            ' before the next row opens the same number again.
            FileOpen(1, outName, OpenMode.Output)
            Try

            ' Header line. Today.ToString follows the current culture, so the date text differs
            ' between machines.
            PrintLine(1, "Reservoir data:" & Space(10) & " .file Subbasin " & SubWshedFname & " " & Today.ToString & " ARCGIS-SWAT - SWAT interface AV")
            ' Subbasin names are cut to 8 characters and right-aligned in 16. For the name "12", j
            ' = 2, giving 14 blanks, then "12", then 4 spaces, so the bar lands in column 21, as
            ' on every other single-value line.
            j = Len(Left(CStr(SubWshedFname), 8))
            lentemp = 16 - j
            ' Space(0) already returns an empty string, so both branches give the same padding.
            ' The same pattern repeats for every field below.
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(SubWshedFname, 8) & Space(4) & "| RES_SUB : Number of the subbasin the reservoir is in")

            ' Columns 2 and 3 are written as CStr gives them, with no rounding.
            k = Len(Left(CStr(rowResults(2)), 4))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(2)), 8) & Space(4) & "| MORES : Month the reservoir became operational (1-12)")
            k = Len(Left(CStr((rowResults(3))), 4))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(3)), 8) & Space(4) & "| IYRES : Year of the simulation the reservoir became operational ")

            ' Column 4 is also written unrounded, as text cut to 8 characters.
            k = Len(Left(CStr((rowResults(4))), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(4)), 8) & Space(4) & "| RES_ESA : Reservoir surface area when the reservoir is filled to the  emergency spillway [ha]")

            ' From here on, values are rounded to one decimal with no digit grouping and a point as
            ' decimal separator, so 12345.67 becomes "12345.7". Longer strings are cut from the right
            ' by Left.
            k = Len(Left(CDbl(rowResults(5)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(5)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_EVOL : Volume of water needed to fill the reservoir to the emergency spillway (104 m3)")

            k = Len(Left(CDbl(rowResults(6)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(6)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_PSA : Reservoir surface area when the reservoir is filled to the principal spillway [ha]")

            k = Len(Left(CDbl(rowResults(7)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(7)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_PVOL : Volume of water needed to fill the reservoir to the principal spillway [104 m3]")

            k = Len(Left(CDbl(rowResults(8)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(8)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_VOL : Initial reservoir volume [104 m3]")

            k = Len(Left(CDbl(rowResults(9)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(9)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_SED : Initial sediment concentration in the reservoir [mg/l]")

            k = Len(Left(CDbl(rowResults(10)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(10)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_NSED : Normal sediment concentration in the reservoir [mg/l]")

            ' Column 93 is written here, between columns 10 and 11, so the order of lines in the
            ' file does not follow column order.
            k = Len(Left(CDbl(rowResults(93)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(93)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_D50 : Median particle diameter of sediment [um]")

            k = Len(Left(CDbl(rowResults(11)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(11)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_K : Hydraulic conductivity of the reservoir bottom [mm/hr]")


            ' The IRESCO code goes through the same "0.0" format, so a code of 1 appears as "1.0".
            ' The raw value of column 12 is also what selects the outflow file names further down.
            k = Len(Left(CDbl(rowResults(12)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 4))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(12)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| IRESCO : Outflow simulation code")

            ' Each monthly block is a heading line followed by one line of six values taken from
            ' consecutive columns.
            PrintLine(1, "OFLOWMX: maximum daily outflow for January - June [m3/s]")

            'Write the OFLOWMX's and OFLOWMN's
            lineText = ""
            ' Columns 13 to 18 hold January to June. Each value is right-aligned in 10 characters:
            ' 12.34 becomes "12.3" after 6 blanks, and the full line is 60 characters.
            For col = 13 To 13 + 5 ' Loop over columns
                k = Len(Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10))
                lentemp = 10 - k
                If lentemp = 0 Then
                    lblanks = ""
                Else
                    lblanks = Space(lentemp)
                End If
                lineText = lineText & lblanks & Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10)
            Next col
            PrintLine(1, lineText)

            PrintLine(1, "OFLOWMX: maximum daily outflow for July - December [m3/s]")
            'Write the OFLOWMX's and OFLOWMN's
            lineText = ""
            ' Columns 19 to 24 hold the July to December maximums, in the same 10-character
            ' layout.
            For col = 19 To 19 + 5 ' Loop over columns
                k = Len(Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10))
                lentemp = 10 - k
                If lentemp = 0 Then
                    lblanks = ""
                Else
                    lblanks = Space(lentemp)
                End If
                lineText = lineText & lblanks & Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10)
            Next col
            PrintLine(1, lineText)

            PrintLine(1, "OFLOWMN: minimum daily outflow for January - June [m3/s]")
            'Write the OFLOWMX's and OFLOWMN's
            lineText = ""
            ' Columns 25 to 30 hold the January to June minimums.
            For col = 25 To 25 + 5 ' Loop over columns
                k = Len(Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10))
                lentemp = 10 - k
                If lentemp = 0 Then
                    lblanks = ""
                Else
                    lblanks = Space(lentemp)
                End If
                lineText = lineText & lblanks & Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10)
            Next col
            PrintLine(1, lineText)

            PrintLine(1, "OFLOWMN: minimum daily outflow for July - December [m3/s]")
            'Write the OFLOWMX's and OFLOWMN's
            lineText = ""
            ' Columns 31 to 36 hold the July to December minimums.
            For col = 31 To 31 + 5 ' Loop over columns
                k = Len(Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10))
                lentemp = 10 - k
                If lentemp = 0 Then
                    lblanks = ""
                Else
                    lblanks = Space(lentemp)
                End If
                lineText = lineText & lblanks & Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10)
            Next col
            PrintLine(1, lineText)

            ' Column 37 returns to the 16-wide single-value layout.
            k = Len(Left(CDbl(rowResults(37)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CDbl(rowResults(37)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 8) & Space(4) & "| RES_RR : Average daily principal spillway release rate [m3/s]")

            ' With Option Strict Off, the Object cell is compared with 1 late bound. At this point
            ' wsnFname already ends in ".res", so Left keeps its first 9 characters. For
            ' "abcdefghi.res" the result is "abcdefghi.mon", 13 characters, which fills the
            ' 13-wide field with no blanks. The 13 characters plus Space(7) put the bar at column
            ' 21 again.
            If rowResults(12) = 1 Then
                resOutName = Left(wsnFname, 9) & ".mon"
            Else
                ' Any other code writes three blanks, so the field stays 13 wide and holds no
                ' name.
                resOutName = "   "
            End If
            lentemp = 13 - Len(Left(CStr(resOutName), 13))
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(resOutName), 13) & Space(7) & "| RESMONO : Name of monthly reservoir outflow file")


            ' Columns 39 to 41 are cut to 4 characters both when measured and when printed, and
            ' are written without rounding.
            k = Len(Left(CStr(rowResults(39)), 4))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(39)), 4) & Space(4) & "| IFLOD1R : Beginning month of non-flood season")
            k = Len(Left(CStr(rowResults(40)), 4))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(40)), 4) & Space(4) & "| IFLOD2R : Ending month of non-flood season")
            k = Len(Left(CStr(rowResults(41)), 4))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(41)), 4) & Space(4) & "| NDTARGR : Number of days to reach target storage from current reservoir storage")


            ' STARG values come from columns 42 to 47 for January to June and 48 to 53 for July to
            ' December, in the 10-character monthly layout.
            PrintLine(1, "STARG: target reservoir storage for January - June [10^4 m3]")

            'Write the STARG's
            lineText = ""
            For col = 42 To 42 + 5 ' Loop over columns
                k = Len(Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10))
                lentemp = 10 - k
                If lentemp = 0 Then
                    lblanks = ""
                Else
                    lblanks = Space(lentemp)
                End If
                lineText = lineText & lblanks & Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10)
            Next col
            PrintLine(1, lineText)
            PrintLine(1, "STARG: target reservoir storage for July - December [10^4 m3]")

            'Write the STARG's
            lineText = ""
            For col = 48 To 48 + 5 ' Loop over columns
                k = Len(Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10))
                lentemp = 10 - k
                If lentemp = 0 Then
                    lblanks = ""
                Else
                    lblanks = Space(lentemp)
                End If
                lineText = lineText & lblanks & Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10)
            Next col
            PrintLine(1, lineText)
            ' A code of 3 names the daily outflow file, built by the same 9-character rule as the
            ' monthly one but with ".day". Any other code leaves three blanks.
            If rowResults(12) = 3 Then
                resOutName = Left(wsnFname, 9) & ".day"
            Else
                resOutName = "   "
            End If
            lentemp = 13 - Len(Left(CStr(resOutName), 13))
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(resOutName), 13) & Space(7) & "| RESDAYO : Name of daily reservoir outflow file")

            ' WURESN values come from columns 55 to 60 for January to June and 61 to 66 for July
            ' to December.
            PrintLine(1, "WURESN: consumptive water use  for January - June [10^4 m3]")
            'Write the WURESN's
            lineText = ""
            For col = 55 To 55 + 5 ' Loop over columns
                k = Len(Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10))
                lentemp = 10 - k
                If lentemp = 0 Then
                    lblanks = ""
                Else
                    lblanks = Space(lentemp)
                End If
                lineText = lineText & lblanks & Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10)
            Next col
            PrintLine(1, lineText)
            PrintLine(1, "WURESN: consumptive water use  for July - December [10^4 m3]")
            'Write the WURESN's
            lineText = ""
            For col = 61 To 61 + 5 ' Loop over columns
                k = Len(Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10))
                lentemp = 10 - k
                If lentemp = 0 Then
                    lblanks = ""
                Else
                    lblanks = Space(lentemp)
                End If
                lineText = lineText & lblanks & Left(CDbl(rowResults(col)).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture), 10)
            Next col
            PrintLine(1, lineText)
            ' Column 67 is printed as CStr gives it, cut to 8 characters. CStr uses the current
            ' culture, so any decimal separator here follows the machine settings, while the
            ' rounded fields always use a point.
            k = Len(Left(CStr(rowResults(67)), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(67)), 8) & Space(4) & "| WURTNF : Fraction of water removed from the reservoir via WURESN that is returned and becomes flow out of reservoir [m3/m3]")

            ' Columns 95 to 97 are written without rounding, so their text is printed as CStr
            ' produces it, cut to 8 characters.
            k = Len(Left(CStr(rowResults(95)), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(95)), 8) & Space(4) & "| EVRSV : Lake evaporation coefficient")

            ' Column 96 uses the same unrounded CStr layout as column 95.
            k = Len(Left(CStr(rowResults(96)), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(96)), 8) & Space(4) & "| OFLOWMN_FPS : Minimum reservoir outflow as a fraction of the principal spillway volume")

            ' Column 97 is the last field written for the row, in the same unrounded layout.
            k = Len(Left(CStr(rowResults(97)), 8))
            lentemp = 16 - k
            If lentemp = 0 Then
                lblanks = ""
            Else
                lblanks = Space(lentemp)
            End If
            PrintLine(1, lblanks & Left(CStr(rowResults(97)), 8) & Space(4) & "| STARG_FPS : Target volume as a fraction of the principal spillway volume")

            Finally
                ' This also runs when a conversion above throws, so file number 1 is closed before
                ' the next row or any later caller opens it.
                FileClose(1) ' Close up Reservoir file
            End Try
        Next i
    End Sub

#End Region

End Module
