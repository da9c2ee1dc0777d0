' Writes database tables to fixed-width text input files (till.dat, pest.dat, fert.dat, urban.dat,
' plant.dat, septwq.dat) by formatting each row's fields and padding each one to a set column
' width. Every routine follows the same path: it calls SetTxtInOutPath, writes through file number
' 1 to a file beside the folder given by FileDir(m_wsnSwatGDB), closes it, and then copies it over
' any file of the same name in the m_wsnTextInOut folder. Because all of them share file number 1,
' only one can write at a time, and a caller must not already hold that number open. Any exception
' is shown in a message box and file 1 is closed, so a failure while writing rows skips the copy.
' PrintUrban also writes a comma-separated lookup list under the project's Watershed\text folder.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Module mPrintInputFiles2005
#Region "BEGIN DATA IN SWIM FILE ORDER"

    ''' <summary>
    ''' Writes one line per tillage row: column 1 right-aligned in 4 characters, column 2
    ''' left-aligned in 8, then columns 3, 4 and RRNS right-aligned in 8 with eight-blank gaps.
    ''' Column 0 is never written, and columns 1 to 4 are read by position, so the table's column
    ''' order must match this layout.
    ''' </summary>
    Public Sub PrintTill(ByVal tbTill As DataTable)
        SetTxtInOutPath()
        Dim n As Integer
        Dim datarow As DataRow
        Dim str As String
        Dim strHold As String
        Dim lenStr As Integer
        ' The working file goes beside the geodatabase folder, and the text folder receives a copy
        ' only after the file is closed.
        Dim outFile As String = FileDir(m_wsnSwatGDB) & "\till.dat"
        FileOpen(1, outFile, OpenMode.Output)

        Try
            ' An empty table still produces an empty till.dat, which is copied like any other.
            For n = 0 To tbTill.Rows.Count - 1

                datarow = tbTill.Rows(n)

                ' A DBNull cell makes CStr throw, which ends the loop in the Catch with a partial
                ' file and no copy.
                strHold = CStr(datarow(1))
                ' For a value of 7, the padding is 4 - 1 = 3, giving three pad characters, then
                ' "7", then four blanks.
                str = SpaceString(4 - Len(strHold)) & strHold & "    "

                strHold = CStr(datarow(2))
                lenStr = Len(strHold)
                ' Here the text comes first and the padding after, so column 2 is left-aligned,
                ' unlike the numeric columns.
                str = str & strHold & SpaceString(8 - lenStr) & "        "

                ' For example, 0.2 formats as "0.200", length 5, so three pad characters fill the
                ' 8-wide field.
                strHold = Format(datarow(3), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold & "        "

                strHold = Format(datarow(4), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold & "        "

                strHold = Format(datarow("RRNS"), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                PrintLine(1, str)
            Next

            ' The file is closed before File.Copy so that the written lines are flushed and the
            ' handle is released.
            FileClose(1)

            ' The attributes are reset on the text folder path itself, not on the file being
            ' replaced.
            File.SetAttributes(m_wsnTextInOut, FileAttributes.Normal)
            ' Overwrite is True, so an existing till.dat in the text folder is replaced.
            File.Copy(outFile, m_wsnTextInOut & "\till.dat", True)
        Catch ex As Exception
            MsgBox(ex.Message & ": TILL (till.dat) file print error ", MsgBoxStyle.Information, "ArcSWAT")
            ' Closing again here releases number 1 when the failure happened partway through the
            ' loop.
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one line per pesticide row from columns 1 to 8 by position, each right-aligned with
    ''' widths 3, 17, 10, 5, 8, 8, 5 and 11. There are no separators, so the field boundaries rest
    ''' entirely on those widths.
    ''' </summary>
    Public Sub PrintPest(ByVal tbPest As DataTable)
        SetTxtInOutPath()
        Dim n As Integer
        Dim datarow As DataRow
        Dim str As String
        Dim strHold As String
        Dim lenStr As Integer

        Try
            Dim outFile As String = FileDir(m_wsnSwatGDB) & "\pest.dat"
            FileOpen(1, outFile, OpenMode.Output)

            For n = 0 To tbPest.Rows.Count - 1
                datarow = tbPest.Rows(n)
                strHold = CStr(datarow(1))
                str = SpaceString(3 - Len(strHold)) & strHold

                strHold = CStr(datarow(2))
                lenStr = Len(strHold)
                str = str & SpaceString(17 - lenStr) & strHold

                strHold = Format(datarow(3), "0.0")
                lenStr = Len(strHold)
                str = str & SpaceString(10 - lenStr) & strHold

                strHold = Format(datarow(4), "0.00")
                lenStr = Len(strHold)
                str = str & SpaceString(5 - lenStr) & strHold

                strHold = Format(datarow(5), "0.0")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(6), "0.0")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(7), "0.00")
                lenStr = Len(strHold)
                str = str & SpaceString(5 - lenStr) & strHold

                ' Column 8 is written with three decimals in 11 characters; 0.5 gives six pad
                ' characters followed by "0.500".
                strHold = Format(datarow(8), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(11 - lenStr) & strHold

                PrintLine(1, str)
            Next

            FileClose(1)
            File.SetAttributes(m_wsnTextInOut, FileAttributes.Normal)
            File.Copy(outFile, m_wsnTextInOut & "\pest.dat", True)
        Catch ex As Exception
            MsgBox(ex.Message & ": PEST (pest.dat) file print error ", MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one line per fertilizer row from columns 1 to 10 by position: column 1 right-aligned
    ''' in 4, a blank, and column 2 right-aligned in 8. Columns 3 to 7 and column 10 use 8-wide
    ''' fields with three decimals, and columns 8 and 9 use scientific notation.
    ''' </summary>
    Public Sub PrintFert(ByVal tbFert As DataTable)
        SetTxtInOutPath()
        Dim n As Integer
        Dim datarow As DataRow
        Dim str As String
        Dim strHold As String
        Dim lenStr As Integer

        Try
            Dim outFile As String = FileDir(m_wsnSwatGDB) & "\fert.dat"
            FileOpen(1, outFile, OpenMode.Output)

            For n = 0 To tbFert.Rows.Count - 1
                datarow = tbFert.Rows(n)

                strHold = CStr(datarow(1))
                str = SpaceString(4 - Len(strHold)) & strHold

                strHold = CStr(datarow(2))
                lenStr = Len(strHold)
                ' The extra blank sits before the padding, so column 2 ends at character 13.
                str = str & " " & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(3), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(4), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(5), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(6), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(7), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                ' Scientific notation keeps two decimals in the mantissa; for example, 1500 gives
                ' "1.50E+03".
                strHold = Format(datarow(8), "#.00E+00")
                lenStr = Len(strHold)
                str = str & SpaceString(5 - lenStr) & strHold

                strHold = Format(datarow(9), "#.00E+00")
                lenStr = Len(strHold)
                str = str & SpaceString(5 - lenStr) & strHold

                strHold = Format(datarow(10), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                PrintLine(1, str)
            Next

            FileClose(1)
            File.SetAttributes(m_wsnTextInOut, FileAttributes.Normal)
            File.Copy(outFile, m_wsnTextInOut & "\fert.dat", True)
        Catch ex As Exception
            MsgBox(ex.Message & ": FERT (fert.dat) file print error ", MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Each urban row spans two lines of urban.dat: columns 1 to 5 on the first, then four blanks,
    ''' columns 6 to 12 and column 18 on the second. Columns 13 to 17 are not written.
    ''' </summary>
    Public Sub PrintUrban(ByVal tbUrban As DataTable)
        'first create urban.dat file then print out the urban table into UrbanLu.txt file at the Watershed/text folder 
        SetTxtInOutPath()
        Dim n As Integer
        Dim datarow As DataRow
        Dim str As String
        Dim strHold As String
        Dim lenStr As Integer
        Dim outFile As String = FileDir(m_wsnSwatGDB) & "\urban.dat"
        FileOpen(1, outFile, OpenMode.Output)
        Try
            For n = 0 To tbUrban.Rows.Count - 1
                datarow = tbUrban.Rows(n)

                strHold = CStr(datarow(1))
                str = SpaceString(3 - Len(strHold)) & strHold

                strHold = CStr(datarow(2))
                lenStr = Len(strHold)
                str = str & " " & SpaceString(4 - lenStr) & strHold

                strHold = CStr(datarow(3))
                lenStr = Len(strHold)
                ' Column 3 follows one blank and is right-aligned in a 55-wide field.
                str = str & " " & SpaceString(55 - lenStr) & strHold

                strHold = Format(datarow(4), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(5), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                PrintLine(1, str)

                ' Four blanks indent the second line of the row.
                str = "    "

                strHold = Format(datarow(6), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(7), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(8), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(9), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(10), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(11), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                strHold = Format(datarow(12), "0.000")
                lenStr = Len(strHold)
                str = str & SpaceString(8 - lenStr) & strHold

                ' Column 18 is written with one decimal in a 6-wide field.
                strHold = Format(datarow(18), "0.0")
                lenStr = Len(strHold)
                str = str & SpaceString(6 - lenStr) & strHold

                PrintLine(1, str)
            Next
            FileClose(1)
            File.SetAttributes(m_wsnTextInOut, FileAttributes.Normal)
            File.Copy(outFile, m_wsnTextInOut & "\urban.dat", True)

            ' The lookup list is written only after urban.dat has been copied, so an error from
            ' here on leaves the new urban.dat already in the text folder.
            outFile = m_wsnProject & "\Watershed\text\UrbanLu.txt"
            ' File number 1 is free again because it was closed above.
            FileOpen(1, outFile, OpenMode.Output)
            str = "IUNUM, URBNAME, URBFLNM"
            PrintLine(1, str)
            For n = 0 To tbUrban.Rows.Count - 1
                datarow = tbUrban.Rows(n)
                ' These fields are read by name and joined with comma-space to match the header
                ' line, with no padding.
                str = datarow("IUNUM") & ", " & datarow("URBNAME") & ", " & datarow("URBFLNM")
                PrintLine(1, str)
            Next n
            FileClose(1)
        Catch ex As Exception
            MsgBox(ex.Message & ": URBAN (urban.dat) file print error ", MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Each crop spans five lines of plant.dat: number, name and land cover class, then the
    ''' growth, nutrient, stress and tree parameters in the model's read order.
    ''' </summary>
    Public Sub PrintCrop(ByVal tbCrop As DataTable)
        SetTxtInOutPath()
        Dim n As Integer
        Dim datarow As DataRow
        Dim str As String
        Dim strHold As String
        Dim lenStr As Integer
        ' Each string lists the columns for one parameter line in output order. After splitting on
        ' blanks, the columns are read by name, so every listed name must be a column of tbCrop.
        Dim strLines() As String = {"BIO_E HVSTI BLAI FRGRW1 LAIMX1 FRGRW2 LAIMX2 DLAI CHTMX RDMX", _
            "T_OPT T_BASE CNYLD CPYLD BN1 BN2 BN3 BP1 BP2 BP3", _
            "WSYF USLE_C GSI VPDFR FRGMAX WAVP CO2HI BIOEHI RSDCO_PL ALAI_MIN", _
            "BIO_LEAF MAT_YRS BMX_TREES EXT_COEF BM_DIEOFF"}

        Try
            Dim outFile As String = FileDir(m_wsnSwatGDB) & "\plant.dat"
            FileOpen(1, outFile, OpenMode.Output)

            For n = 0 To tbCrop.Rows.Count - 1
                datarow = tbCrop.Rows(n)

                strHold = CStr(datarow("ICNUM"))
                ' An ICNUM of 12 gives two pad characters, then "12", then two blanks.
                str = SpaceString(4 - Len(strHold)) & strHold & "  "

                strHold = CStr(datarow("CPNM"))
                lenStr = Len(strHold)
                ' CPNM is left-aligned, so a 4-character name gets no padding.
                str = str & strHold & SpaceString(4 - lenStr)

                strHold = CStr(datarow("IDC"))
                str = str & SpaceString(4 - Len(strHold)) & strHold
                PrintLine(1, str)

                ' Every value is right-aligned in a 10-wide field with four decimals, but MAT_YRS, which
                ' the model reads as a whole number of years.
                For Each strLine As String In strLines
                    str = ""
                    For Each strCol As String In strLine.Split(" "c)
                        ' For example, a BIO_E of 30 becomes "30.0000", length 7, with three pad
                        ' characters, while a MAT_YRS of 10 becomes "10" with eight.
                        strHold = Format(datarow(strCol), If(strCol = "MAT_YRS", "0", "0.0000"))
                        lenStr = Len(strHold)
                        str = str & SpaceString(10 - lenStr) & strHold
                    Next
                    PrintLine(1, str)
                Next
            Next

            FileClose(1)
            File.SetAttributes(m_wsnTextInOut, FileAttributes.Normal)
            File.Copy(outFile, m_wsnTextInOut & "\plant.dat", True)
        Catch ex As Exception
            MsgBox(ex.Message & ": CROP (plant.dat) file print error ", MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Each septic system type spans two lines of septwq.dat: number and names, then the flow
    ''' and the effluent concentrations.
    ''' </summary>
    Public Sub PrintSeptWq(ByVal tbSeptWq As DataTable)
        SetTxtInOutPath()
        Dim n As Integer
        Dim datarow As DataRow
        Dim str As String
        Dim strHold As String
        Dim lenStr As Integer

        Try
            Dim outFile As String = FileDir(m_wsnSwatGDB) & "\septwq.dat"
            FileOpen(1, outFile, OpenMode.Output)

            For n = 0 To tbSeptWq.Rows.Count - 1
                datarow = tbSeptWq.Rows(n)

                strHold = CStr(datarow("IST"))
                ' IST is right-aligned in 3 characters and followed by two blanks.
                str = SpaceString(3 - Len(strHold)) & strHold & "  "

                strHold = CStr(datarow("SPTNAME"))
                lenStr = Len(strHold)
                ' SPTNAME fills a 20-wide left-aligned field, and SPTFULLNAME is appended unpadded
                ' as the rest of the line.
                str = str & strHold & SpaceString(20 - lenStr) & CStr(datarow("SPTFULLNAME"))
                PrintLine(1, str)

                str = ""
                ' Twelve values are each right-aligned in 12 characters with three decimals, so
                ' the line is 144 characters long when no value is wider than its field.
                For Each strCol As String In "SPTQ BODCONC TSSCONC TNCONC NH4CONC NO3CONC NO2CONC ORGNCONC TPCONC PO4CONC ORGPCONC FCOLI".Split(" "c)
                    strHold = Format(datarow(strCol), "0.000")
                    lenStr = Len(strHold)
                    str = str & SpaceString(12 - lenStr) & strHold
                Next
                PrintLine(1, str)
            Next

            ' The file is closed before the copy so that the copy sees every written line.
            FileClose(1)
            File.SetAttributes(m_wsnTextInOut, FileAttributes.Normal)
            File.Copy(outFile, m_wsnTextInOut & "\septwq.dat", True)
        Catch ex As Exception
            MsgBox(ex.Message & ": SEPTWQ (septwq.dat) file print error ", MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try
    End Sub
#End Region

End Module
