' Writes one fixed-layout reservoir water quality text file for each row of a reservoir table.
' Each file is named from the row's SUBBASIN value and placed in the folder held in
' m_wsnTextInOut. The subbasin name comes from mSwatFunctions.sStringFname, and the values are
' read by position from columns 68 through 92, so the table's column order must match. Each value
' is right-aligned to end at column 16 and is followed by four spaces and a "| NAME : description"
' label. Every file is written through file number 1, which is opened and closed once per row.
Partial Public Module mWriteInputFiles

    '  Writes the reservoir water quality (.lwq) file for each reservoir row.
    Public Sub PrintLwqFile(ByVal pResTable As DataTable)
        Dim i As Integer
        ' Rows are processed in table order; with zero rows the loop body never runs and no file
        ' is written.
        For i = 0 To pResTable.Rows.Count - 1
            Dim resRow As DataRow
            resRow = pResTable.Rows(i)

            Dim subIDStr As String
            Dim spcStr As String
            Dim spcLen As Integer
            Dim headerStr As String
            Dim valueStr As Object
            ' The SUBBASIN field is converted to String on assignment and is used both to build
            ' the file name and in the header text below.
            subIDStr = resRow("SUBBASIN")
            headerStr = mSwatFunctions.sStringFname(subIDStr)
            ' An empty name returns from the whole method instead of skipping the row, so no file
            ' is written for this row or any later one; because this happens before FileOpen, no
            ' file number is left open.
            If headerStr = "" Then Exit Sub

            headerStr = headerStr & ".lwq"
            Dim resFliq As String
            ' For a returned name X, the path is the m_wsnTextInOut folder, a single backslash,
            ' then X.lwq.
            resFliq = m_wsnTextInOut & "\" & headerStr
            ' OpenMode.Output creates the file or truncates an existing one, so a rerun replaces
            ' earlier output. The fixed number 1 is reused for every row, which works only because
            ' the Finally block closes it before the next iteration opens it again.
            FileOpen(1, resFliq, OpenMode.Output)
            ' The Try has no Catch. A failure in any format or write call still closes file 1
            ' through Finally, then propagates out of the method, so later rows get no file and
            ' the current file is left partly written.
            Try
            ' Today.ToString uses the current culture's general date-time format, so this first
            ' line's text varies with machine settings. It is the only line that carries the date.
            headerStr = "Reservoir water quality data:" & _
                        Space(10) & " .lwq file Subbasin " & _
                        subIDStr & " " & Today.ToString & " ARCGIS-SWAT - SWAT interface AV"
            PrintLine(1, headerStr)

            headerStr = "Nutrient information:"
            PrintLine(1, headerStr)
            ' Columns 68 and 69 bypass FormatNumber and are written as their first four
            ' characters. For example, 11 becomes "11" after 14 spaces. With at most four
            ' characters, at least 12 spaces always precede the value.
            valueStr = resRow(68)
            spcLen = 16 - Len(Left(valueStr, 4))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            ' The value ends at column 16, the four spaces fill columns 17 to 20, and the pipe
            ' lands at column 21. The whole label and description go out as one PrintLine, however
            ' long.
            headerStr = spcStr & Left(valueStr, 4) & Space(4) & "| IRES1 : " & _
                        "Beginning month of mid-year nutrient settling period"
            PrintLine(1, headerStr)

            ' Same four-character, 16-column rule as IRES1, applied to the ending month.
            valueStr = resRow(69)
            spcLen = 16 - Len(Left(valueStr, 4))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 4) & Space(4) & "| IRES2 : " & _
                        "Ending month of mid-year nutrient settling period"
            PrintLine(1, headerStr)

            ' FormatNumber gives three decimals, with no digit grouping. The
            ' result is cut to its first 8 characters and right-aligned in 16. For example, 0.05
            ' becomes "0.050" with 11 leading spaces, and 12345.678 becomes "12345.678", which is
            ' cut to "12345.67". From here on, every numeric line uses this same 3-decimal,
            ' 8-character, 16-column pattern.
            valueStr = FormatNumber(resRow(70), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| PSETLR1 : " & _
                        "Phosphorus settling rate in reservoir for months IRES1 through IRES2 " & _
                        "[m/year]"
            PrintLine(1, headerStr)

            ' For example, 10 formats to "10.000", which is six characters, so ten spaces precede
            ' it.
            valueStr = FormatNumber(resRow(71), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| PSETLR2 : " & _
                        "Phosphorus settling rate in reservoir for months other than IRES1-IRES2 " & _
                        "[m/year]"
            PrintLine(1, headerStr)

            ' Columns 70 through 81 feed the twelve nutrient lines from PSETLR1 to RES_NO2, one
            ' column per line in ascending order. Any change to the table layout shifts every one
            ' of these lines.
            valueStr = FormatNumber(resRow(72), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| NSETLR1 : " & _
                        "Nitrogen settling rate in reservoir for months IRES1 through IRES2 " & _
                        "[m/year]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(73), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| NSETLR2 : " & _
                        "Nitrogen settling rate in reservoir for months other than IRES1-IRES2 " & _
                        "[m/year]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(74), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| CHLAR : " & _
                        "Chlorophyll a production coefficient for reservoir"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(75), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| SECCIR : " & _
                        "Water clarity coefficient for the reservoir"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(76), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| RES_ORGP : " & _
                        "Initial concentration of organic P in reservoir [mg P/l]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(77), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| RES_SOLP : " & _
                        "Initial concentration of soluble P in reservoir [mg P/l] "
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(78), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| RES_ORGN : " & _
                        "Initial concentration of organic N in reservoir [mg N/l]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(79), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| RES_NO3 : " & _
                        "Initial concentration of NO3-N in reservoir [mg N/L]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(80), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| RES_NH3 : " & _
                        "Initial concentration of NH3-N in reservoir [mg N/l]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(81), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| RES_NO2 : " & _
                        "Initial concentration of NO2-N in reservoir [mg N/l]"
            PrintLine(1, headerStr)

            ' This section heading has no value column, so it starts at column 1, like the two
            ' lines that open the file.
            headerStr = "Pesticide information:"
            PrintLine(1, headerStr)

            ' Columns 82 through 92 feed the eleven pesticide lines, one column per line in
            ' ascending order. Each line uses the same 3-decimal formatting as the nutrient block.
            valueStr = FormatNumber(resRow(82), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_CONC : " & _
                        "Initial pesticide concentration in the lake water for the first " & _
                        "pesticide listed in file.cio. While up to ten pesticides may be applied " & _
                        "in a SWAT simulation, only one pesticide (the first one listed in the " & _
                        "file.cio) is routed through the reach. (mg/m3)"
            ' The long description is written as a single line; nothing here wraps it, so the
            ' label text can run far past the value column.
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(83), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_REA : " & _
                        "Reaction coefficient of the pesticide in lake water [day-1]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(84), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_VOL : " & _
                        "Volatilization coefficient of the pesticide from the lake water [m/day]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(85), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_KOC : " & _
                        "Partition coefficient [m3/day]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(86), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_STL : " & _
                        "Settling velocity of pesticide sorbed to sediment [m/day]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(87), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_RSP : " & _
                        "Resuspension velocity of pesticide sorbed to sediment [m/day]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(88), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_MIX : " & _
                        "Mixing velocity [m/day]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(89), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            ' This line and the next reuse the LKPST_CONC and LKPST_REA labels of columns 82 and
            ' 83, but they take columns 89 and 90, and their descriptions refer to the lake bottom
            ' sediment instead of the lake water.
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_CONC : " & _
                        "Initial pesticide concentration in the lake bottom sediments [mg/m3]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(90), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_REA : " & _
                        "Reaction coefficient of pesticide in lake bottom sediment [day-1]"
            PrintLine(1, headerStr)

            valueStr = FormatNumber(resRow(91), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_BRY : " & _
                        "Burial velocity of pesticide in lake bottom sediment [m/day]"
            PrintLine(1, headerStr)

            ' Column 92 is the last value read. The file ends after this line with no trailer,
            ' giving 28 lines in total: the title line, the two section headings and 25 value
            ' lines.
            valueStr = FormatNumber(resRow(92), 3, , , TriState.False)
            spcLen = 16 - Len(Left(valueStr, 8))
            If spcLen = 0 Then spcStr = "" Else spcStr = Space(spcLen)
            headerStr = spcStr & Left(valueStr, 8) & Space(4) & "| LKPST_ACT : " & _
                        "Depth of active sediment layer in lake [m]"
            PrintLine(1, headerStr)

            Finally
            ' Closing here flushes what was written and releases file number 1 for the next row's
            ' FileOpen. This happens whether the block finished normally or through an exception.
            FileClose(1)
            End Try
        Next
    End Sub
End Module
