''' <summary>
''' Writes a daily potential evapotranspiration text file, pet.pet, in the text in/out folder, with
''' one line per day from the start date to the end date inclusive. Each line holds the year and a
''' three-digit day number, then one fixed-width value for each table column from the third onward.
''' Table rows are read in order, one per in-range day, starting from the first row's date.
''' </summary>
Module mRunSWAT_Functions
    Public Sub WritePET(ByRef theDates As Date, ByRef theDatef As Date, ByRef tbPet As DataTable)

        Dim i As Object, n As Integer
        Dim j As Short
        Dim sTxt As String
        Dim mDate As Date
        Dim fpath As String
        Dim mValue As Single, mVal As Single
        Dim iPcp As Integer

        If tbPet Is Nothing Then MsgBox("Missing the ""Pet"" table") : Exit Sub
        Dim firstdate As Date = CDate(tbPet.Rows(0).Item("Date"))
        Dim lastdate As Date = CDate(tbPet.Rows(tbPet.Rows.Count - 1).Item("Date"))
        fpath = EditorGlobals.m_wsnTextInOut & "\pet.pet"
        FileOpen(1, fpath, OpenMode.Output)
        Try
        sTxt = "Potential EvapoTranspiration Input File pet.pet" & Space(10) & Date.Today & " ARCGIS-SWAT2003 - SWAT interface AV"
        PrintLine(1, sTxt)
        n = tbPet.Columns.Count
        mDate = theDates
        ' The start row is the day offset from the table's first date, floored at 0. For example,
        ' a table starting 1 Jan and a start date of 5 Jan gives row 4.
        iPcp = CInt(Math.Max(0, (theDates.Date - firstdate.Date).TotalDays))
        Do While mDate <= theDatef
            mVal = 0
            j = CShort(GetJulianDay(mDate))
            sTxt = Year(mDate) & Format(j, "000")
            ' A day before or after the table's dates is marked -99, so every column writes
            ' -099.000 and no row is read.
            If mDate < firstdate Then mVal = -99
            If mDate > lastdate Then mVal = -99
            For i = 2 To n - 1
                If mVal <> -99 Then
                    mValue = tbPet.Rows.Item(iPcp).Item(i)
                    If mValue < 0 Then
                        If mValue = -99 Then
                            sTxt &= "-099.000"
                        Else
                            ' Other negatives use "#000.000" so the minus sign takes the leading
                            ' place. For example, -1.5 becomes "-001.500".
                            sTxt &= Format(mValue, "#000.000")
                        End If
                    Else
                        sTxt &= Format(mValue, "0000.000")
                    End If
                Else
                    sTxt &= "-099.000"
                End If
            Next
            ' The row index only moves on days that read the table, so leading out-of-range days
            ' still start at the computed row.
            If mVal <> -99 Then iPcp += 1
            PrintLine(1, sTxt)
            mDate = mDate.AddDays(1)
        Loop
        Finally
        ' File number 1 is closed even if reading a row throws.
        FileClose(1)
        End Try

    End Sub

End Module
