Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.IO
Imports System.Globalization

Partial Module mPrintInputFiles2005
    ''' <summary>
    ''' Writes one .lwq file per row of pResTable, named from its SUBBASIN value. Parameters are
    ''' read by column position 68 to 92, so the table's column order must match the order of the
    ''' lines written here.
    ''' </summary>
    Public Sub PrintLwqFile(ByVal pResTable As DataTable)
        'print reservoir water quality input file
        SetTxtInOutPath()
        ' Padding width for the 16-character value column. Left caps the value text at 4 or 8
        ' characters, so this stays between 12 and 16 for the two month lines and between 8 and 16
        ' for every other line.
        Dim spacenum As Long
        ' Holds the padding for the current line. This local takes the name Space, so the padding
        ' function is reached through the VB alias throughout the method.
        Dim Space As String
        Dim aRow As DataRow
        ' Holds the raw cell for the two month lines and the formatted text for every later line.
        ' It is an Object under Option Strict Off, so Left and Len convert it to text implicitly.
        Dim TempArcVar As Object
        ' Row index. Rows are written in table order, one file per row.
        Dim starti As Integer
        ' File name for the current row. The full path is m_wsnTextInOut, a backslash, then this
        ' name.
        Dim reservoirFile As String
        Dim reservoirString As String
        ' SUBBASIN value as text. It is passed to sStringFname and also printed in the title line,
        ' so the title shows the raw value, not the derived file name.
        Dim reservoirName As String
        ' Any exception in a row stops the whole loop. Files for earlier rows stay written, and
        ' later rows get no file.
        Try
            ' An empty table runs no iterations, so no file is written and no message appears.
            For starti = 0 To pResTable.Rows.Count - 1
                ' SUBBASIN is read by column name, but every parameter below is read by position.
                ' Renaming a parameter column changes nothing here, while reordering columns
                ' shifts every printed value.
                aRow = pResTable.Rows(starti)
                reservoirName = aRow.Item("SUBBASIN")
                ' The file base name comes from sStringFname. If two rows give the same base name,
                ' both write to one file and the later row replaces the earlier one.
                reservoirString = sStringFname(reservoirName)

                ' An empty base name ends the method rather than skipping the row, so no later row
                ' is written either.
                If reservoirString = "" Then
                    ' No file is open here, because the previous row's FileClose has already run.
                    ' Exit Sub leaves the Try without reaching the Catch, so no message is shown.
                    Exit Sub
                Else
                    ' The extension is appended to the derived base name.
                    reservoirFile = reservoirString & ".lwq"
                End If
                ' OpenMode.Output creates the file or overwrites an existing one. File number 1 is
                ' reused for every row, so it must be closed before the next row opens it.
                FileOpen(1, m_wsnTextInOut & "\" & reservoirFile, OpenMode.Output)

                ' The header date is today's date formatted as text by the current culture.
                PrintLine(1, "Reservoir water quality data:" & VB.Space(10) & " .lwq file Subbasin " & reservoirName & " " & CDate(Today).ToString & " ArcSWAT 2012.10_8.26")

                ' Every file has 28 lines: the title, this header, 14 nutrient lines, the
                ' pesticide header and 11 pesticide lines.
                PrintLine(1, "Nutrient information:")

                ' Integer fields are cut to their first 4 characters and right-aligned in a
                ' 16-character column. Four spaces and the "|" description follow, so descriptions
                ' start at character 21. For example, month 3 gives 15 spaces then "3".
                TempArcVar = aRow.Item(68)
                ' A longer value is cut without warning, so 12345 prints as 1234. A fractional
                ' cell such as 3.5 keeps its decimal text, because the two month lines bypass
                ' FormatLwqValue.
                spacenum = 16 - Len(Left(TempArcVar, 4))
                ' A DBNull cell fails in the implicit conversion to text, and the Catch then ends
                ' the loop. An empty string cell gives a width of 16, so the line holds only
                ' padding before the description.
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 4) & VB.Space(4) & "| IRES1 : Beginning month of mid-year nutrient settling period")

                ' Same 4-character layout as IRES1. For month 11 the line is 14 spaces, then 11,
                ' then four spaces and the description.
                TempArcVar = aRow.Item(69)
                spacenum = 16 - Len(Left(TempArcVar, 4))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 4) & VB.Space(4) & "| IRES2 : Ending month of mid-year nutrient settling period")

                ' FormatLwqValue rounds to 3 decimals with a period and no digit-group separators,
                ' and uses fewer decimals when the text would exceed 8 characters. The text is cut
                ' to its first 8 characters and right-aligned in the same 16-character column. For
                ' example, 1.5 becomes "1.500", printed after 11 spaces, and 12345.678 becomes
                ' "12345.68".
                TempArcVar = FormatLwqValue(aRow.Item(70))
                ' The loop in FormatLwqValue keeps most values within 8 characters. For example,
                ' -1234.5678 first formats as -1234.568, which is 9 characters, so it is redone as
                ' -1234.57 and printed after 8 spaces.
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & _
                "| PSETLR1 : Phosphorus settling rate in reservoir for months IRES1 through IRES2 [m/year]")

                ' Columns 70 to 81 follow in order as the twelve nutrient rates, coefficients and
                ' initial concentrations. Each uses the same 8-character layout.
                TempArcVar = FormatLwqValue(aRow.Item(71))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & _
                "| PSETLR2 : Phosphorus settling rate in reservoir for months other than IRES1-IRES2 [m/year]")

                TempArcVar = FormatLwqValue(aRow.Item(72))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & _
                "| NSETLR1 : Nitrogen settling rate in reservoir for months IRES1 through IRES2 [m/year]")

                TempArcVar = FormatLwqValue(aRow.Item(73))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & _
                 "| NSETLR2 : Nitrogen settling rate in reservoir for months other than IRES1-IRES2 [m/year]")

                TempArcVar = FormatLwqValue(aRow.Item(74))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| CHLAR : Chlorophyll a production coefficient for reservoir")

                TempArcVar = FormatLwqValue(aRow.Item(75))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| SECCIR : Water clarity coefficient for the reservoir")

                TempArcVar = FormatLwqValue(aRow.Item(76))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| RES_ORGP : Initial concentration of organic P in reservoir [mg P/l]")

                TempArcVar = FormatLwqValue(aRow.Item(77))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                ' The description ends with a trailing space, which is written to the file as part
                ' of the line.
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| RES_SOLP : Initial concentration of soluble P in reservoir [mg P/l] ")

                TempArcVar = FormatLwqValue(aRow.Item(78))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| RES_ORGN : Initial concentration of organic N in reservoir [mg N/l]")

                TempArcVar = FormatLwqValue(aRow.Item(79))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| RES_NO3 : Initial concentration of NO3-N in reservoir [mg N/L]")

                TempArcVar = FormatLwqValue(aRow.Item(80))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| RES_NH3 : Initial concentration of NH3-N in reservoir [mg N/l]")

                TempArcVar = FormatLwqValue(aRow.Item(81))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| RES_NO2 : Initial concentration of NO2-N in reservoir [mg N/l]")


                ' The section header carries no value and sits between the nutrient lines and the
                ' pesticide lines.
                PrintLine(1, "Pesticide information:")

                ' Columns 82 to 88 hold the seven lake-water pesticide values, and columns 89 to
                ' 92 hold the four bottom-sediment values.
                TempArcVar = FormatLwqValue(aRow.Item(82))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_CONC : Initial pesticide concentration in the lake water for the first pesticide listed in file.cio. While up to ten pesticides may be applied in a SWAT simulation, only one pesticide (the first one listed in the file.cio) is routed through the reach. (mg/m3)")

                TempArcVar = FormatLwqValue(aRow.Item(83))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_REA : Reaction coefficient of the pesticide in lake water [day-1]")

                TempArcVar = FormatLwqValue(aRow.Item(84))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_VOL : Volatilization coefficient of the pesticide from the lake water [m/day]")

                TempArcVar = FormatLwqValue(aRow.Item(85))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_KOC : Partition coefficient [m3/day]")

                TempArcVar = FormatLwqValue(aRow.Item(86))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_STL : Settling velocity of pesticide sorbed to sediment [m/day]")

                TempArcVar = FormatLwqValue(aRow.Item(87))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If


                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & _
                "| LKPST_RSP : Resuspension velocity of pesticide sorbed to sediment [m/day]")

                TempArcVar = FormatLwqValue(aRow.Item(88))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_MIX : Mixing velocity [m/day]")

                TempArcVar = FormatLwqValue(aRow.Item(89))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_CONC : Initial pesticide concentration in the lake bottom sediments [mg/m3]")

                TempArcVar = FormatLwqValue(aRow.Item(90))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_REA : Reaction coefficient of pesticide in lake bottom sediment [day-1]")

                TempArcVar = FormatLwqValue(aRow.Item(91))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_BRY : Burial velocity of pesticide in lake bottom sediment [m/day]")

                ' Column 92 is the highest index read, so the table needs at least 93 columns. A
                ' shorter table throws on the first missing index, and the Catch ends the run.
                TempArcVar = FormatLwqValue(aRow.Item(92))
                spacenum = 16 - Len(Left(TempArcVar, 8))
                If spacenum = 0 Then
                    Space = ""
                Else
                    Space = VB.Space(spacenum)
                End If
                PrintLine(1, Space & Left(TempArcVar, 8) & VB.Space(4) & "| LKPST_ACT : Depth of active sediment layer in lake [m]")

                ' The file is closed inside the loop so file number 1 is free when the next row
                ' opens it.
                FileClose(1)
            Next starti

        Catch ex As Exception
            ' The error is shown to the user and not rethrown, so the caller returns normally even
            ' when a file failed.
            MsgBox(ex.Message & ": LWQ file print error ", MsgBoxStyle.Information, "ArcSWAT")
            ' Closes the file left open by the row that failed partway, so file number 1 is
            ' released.
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a cell into text of at most 8 characters where possible by dropping decimals one at a
    ''' time. It never goes below zero decimals.
    ''' </summary>
    Private Function FormatLwqValue(ByVal value As Object) As String
        ' A numeric cell converts directly. A text cell is parsed by CDbl under the current
        ' culture, while the output below always uses the invariant culture. CDbl throws on DBNull
        ' or non-numeric text, which ends the caller's loop through its Catch.
        Dim number As Double = CDbl(value)
        Dim decimals As Integer = 3
        Dim text As String = number.ToString("F3", CultureInfo.InvariantCulture)
        ' The decimals bound stops the loop even when the text cannot fit. For example, 123456.789
        ' formats as 123456.789, which is 10 characters, then as 123456.79, which is 9, then as
        ' 123456.8, which is 8, and the loop stops.
        Do While text.Length > 8 AndAlso decimals > 0
            decimals -= 1
            ' The format string becomes F2, then F1, then F0, so there are at most three retries.
            text = number.ToString("F" & decimals, CultureInfo.InvariantCulture)
        Loop
        ' When the integer part alone is longer than 8 characters, the text comes back longer than
        ' 8. For example, 123456789 returns as 123456789, and the caller's Left keeps only
        ' 12345678.
        Return text
    End Function
End Module
