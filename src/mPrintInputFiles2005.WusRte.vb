' Writes one text file per subbasin from DataTable rows. PrintWusFile produces a .wus file and
' PrintRteFile a .rte file for each row. Each file is named from the row's SUBBASIN value via
' sStringFname and placed in the folder held in m_wsnTextInOut. Both routines call SetTxtInOutPath
' first, create the folder if it is absent, and write through VB file number 1, so each file is
' opened, filled and closed before the next row starts. Values are taken mostly by column
' position, so the column order of the tables is part of the file layout. An exception stops the
' loop and is reported in a message box naming the subbasin.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Runtime.InteropServices
Partial Public Module mPrintInputFiles2005

    Private Declare Function Main Lib "myphu.dll" Alias "main" (ByVal Luse As String, ByVal Y As String, ByVal X As String, ByVal DataPath As String) As Double



    ''' <summary>
    ''' Writes one .wus file per table row. Columns 0 and 1 are not printed. The 48 values in
    ''' columns 2 through 49 are written as eight lines of six, each with one decimal, after a
    ''' header line and two blank lines.
    ''' </summary>
    Public Sub PrintWusFile(ByVal pWusTable As DataTable)

        ' Runs before the loop, which builds every path from m_wsnTextInOut.
        SetTxtInOutPath()
        Dim i As Int32
        Dim CurrentRow As DataRow
        Dim k As Integer
        Dim thefilename As String
        Dim abc As Scripting.FileSystemObject
        abc = New Scripting.FileSystemObjectClass
        Dim wusfile As String
        Dim curfilename As String
        Dim msg As String
        Dim subnum As String


        Try

            For i = 0 To pWusTable.Rows.Count - 1


                CurrentRow = pWusTable.Rows(i)
                subnum = CurrentRow("SUBBASIN")

                ' The base file name comes from sStringFname, and the extension is added below.
                curfilename = sStringFname(subnum)

                ' An empty name ends the whole routine, not just this row, so the rows after it
                ' get no file.
                If curfilename = "" Then
                    Exit Sub
                Else
                    curfilename = curfilename & ".wus"
                    abc = CreateObject("Scripting.FileSystemObject")

                    ' The output folder is created on demand, so the first row can write into a
                    ' folder that did not exist yet.
                    If abc.FolderExists(m_wsnTextInOut) = False Then
                        abc.CreateFolder(m_wsnTextInOut)
                    End If

                    thefilename = m_wsnTextInOut & "\" & curfilename

                    ' OpenMode.Output creates the file or overwrites an existing one. File number
                    ' 1 is also used by PrintRteFile and by the error handler, so it has to be
                    ' closed before the next row opens it.
                    FileOpen(1, thefilename, OpenMode.Output)

                    ' The header carries the subbasin and today's date, formatted as text in the
                    ' current culture.
                    wusfile = " .wus file Subbasin: " & subnum & " " & Today.ToString() & " ArcSWAT 2012.10_8.26"

                    PrintLine(1, wusfile)

                    PrintLine(1, "")

                    PrintLine(1, "")

                    wusfile = ""
                    ' Each of these eight loops covers six consecutive columns. The format "0.0"
                    ' rounds to one decimal, so 12.345 becomes "12.3" and 7 becomes "7.0". Each
                    ' result then goes through StringRight with a width of 10.
                    For k = 2 To 7
                        wusfile = wusfile & StringRight(Format(CurrentRow(k), "0.0"), 10)
                    Next k
                    PrintLine(1, wusfile)

                    wusfile = ""
                    For k = 8 To 13
                        wusfile = wusfile & StringRight(Format(CurrentRow(k), "0.0"), 10)
                    Next k
                    PrintLine(1, wusfile)

                    wusfile = ""
                    For k = 14 To 19
                        wusfile = wusfile & StringRight(Format(CurrentRow(k), "0.0"), 10)
                    Next k
                    PrintLine(1, wusfile)

                    wusfile = ""
                    For k = 20 To 25
                        wusfile = wusfile & StringRight(Format(CurrentRow(k), "0.0"), 10)
                    Next k
                    PrintLine(1, wusfile)

                    wusfile = ""
                    For k = 26 To 31
                        wusfile = wusfile & StringRight(Format(CurrentRow(k), "0.0"), 10)
                    Next k
                    PrintLine(1, wusfile)

                    wusfile = ""
                    For k = 32 To 37
                        wusfile = wusfile & StringRight(Format(CurrentRow(k), "0.0"), 10)
                    Next k
                    PrintLine(1, wusfile)

                    wusfile = ""
                    For k = 38 To 43
                        wusfile = wusfile & StringRight(Format(CurrentRow(k), "0.0"), 10)
                    Next k
                    PrintLine(1, wusfile)

                    wusfile = ""
                    For k = 44 To 49
                        wusfile = wusfile & StringRight(Format(CurrentRow(k), "0.0"), 10)
                    Next k
                    PrintLine(1, wusfile)
                    ' Closing here, inside the loop, frees file number 1 for the next row's
                    ' FileOpen.
                    FileClose(1)

                End If


            Next i

        Catch ex As Exception

            ' An exception on any row abandons the remaining rows. subnum names the last row whose
            ' SUBBASIN was read.
            msg = ex.Message & ": WUS file print error on Subbasin: " & subnum
            MsgBox(msg, MsgBoxStyle.Information, "ArcSWAT")
            ' Closing file number 1 here releases the handle that was left open when the failure
            ' happened partway through a file.
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one .rte file per row. Columns 2 through 23 each get their own line, holding a value
    ''' followed by a label. Then come a line of twelve values from columns 24 to 35, then column
    ''' 36, then the columns looked up by name. Inserting or reordering columns before index 37
    ''' shifts every positional value into the wrong line.
    ''' </summary>
    Public Sub PrintRteFile(ByVal pRteTable As DataTable)

        SetTxtInOutPath()
        Dim i As Int32
        Dim CurrentRow As DataRow
        Dim k As Int32
        Dim thefilename As String
        Dim abc As Scripting.FileSystemObject
        abc = New Scripting.FileSystemObjectClass
        Dim filertefile As String
        Dim rtefile As String
        Dim curfilename As String
        Dim msg As String
        Dim subnum As String


        Try

            For i = 0 To pRteTable.Rows.Count - 1


                CurrentRow = pRteTable.Rows(i)
                subnum = CurrentRow("SUBBASIN")

                curfilename = sStringFname(subnum)

                ' As in PrintWusFile, an empty name stops the routine for all remaining rows.
                If curfilename = "" Then
                    Exit Sub
                Else
                    curfilename = curfilename & ".rte"

                    abc = CreateObject("Scripting.FileSystemObject")

                    If abc.FolderExists(m_wsnTextInOut) = False Then
                        abc.CreateFolder(m_wsnTextInOut)
                    End If

                    thefilename = m_wsnTextInOut & "\" & curfilename

                    FileOpen(1, thefilename, OpenMode.Output)

                    ' Unlike the .wus file, no blank lines follow this header, so the parameter
                    ' lines start right after it.
                    filertefile = " .rte file Subbasin: " & subnum & " " & Today.ToString() & " ArcSWAT 2012.10_8.26"

                    PrintLine(1, filertefile)

                    ' Each labelled line is the formatted value passed through StringRight with
                    ' width 14, then four spaces, then the label text after a bar. The number of
                    ' decimal places varies by parameter: three here, five for the slope, and two
                    ' from ICANAL onward.
                    rtefile = StringRight(Format(CurrentRow(2), "0.000"), 14) & StrDup(4, " ") & "| CHW2 : Main channel width [m]"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(3), "0.000"), 14) & StrDup(4, " ") & "| CHD : Main channel depth [m]"

                    PrintLine(1, rtefile)

                    ' Five decimals keep small slopes visible. For example, 0.00042 prints as
                    ' "0.00042", where "0.000" would give "0.000".
                    rtefile = StringRight(Format(CurrentRow(4), "0.00000"), 14) & StrDup(4, " ") & "| CH_S2 : Main channel slope [m/m]"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(5), "0.000"), 14) & StrDup(4, " ") & "| CH_L2 : Main channel length [km]"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(6), "0.000"), 14) & StrDup(4, " ") & "| CH_N2 : Manning's nvalue for main channel"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(7), "0.000"), 14) & StrDup(4, " ") & "| CH_K2 : Effective hydraulic conductivity [mm/hr]"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(8), "0.000"), 14) & StrDup(4, " ") & "| CH_COV1: Channel erodibility factor"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(9), "0.000"), 14) & StrDup(4, " ") & "| CH_COV2 : Channel cover factor"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(10), "0.000"), 14) & StrDup(4, " ") & "| CH_WDR : Channel width:depth ratio [m/m]"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(11), "0.000"), 14) & StrDup(4, " ") & "| ALPHA_BNK : Baseflow alpha factor for bank storage [days]"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(12), "0.00"), 14) & StrDup(4, " ") & "| ICANAL : Code for irrigation canal"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(13), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_ONCO : Organic nitrogen concentration in the channel [ppm]"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(14), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_OPCO : Organic phosphorus concentration in the channel [ppm]"


                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(15), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_SIDE : Change in horizontal distance per unit vertical distance"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(16), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_BNK_BD : Bulk density of channel bank sediment (g/cc)"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(17), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_BED_BD : Bulk density of channel bed sediment (g/cc)"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(18), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_BNK_KD : Erodibility of channel bank sediment by jet test (cm3/N-s)"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(19), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_BED_KD : Erodibility of channel bed sediment by jet test (cm3/N-s)"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(20), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_BNK_D50 : D50 Median particle size diameter of channel bank sediment (μm)"

                    PrintLine(1, rtefile)


                    rtefile = StringRight(Format(CurrentRow(21), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_BED_D50 : D50 Median particle size diameter of channel bed sediment (μm)"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(22), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_BNK_TC : Critical shear stress of channel bank (N/m2)"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow(23), "0.00"), 14) & _
                    StrDup(4, " ") & "| CH_BED_TC : Critical shear stress of channel bed (N/m2)"

                    PrintLine(1, rtefile)

                    rtefile = ""

                    ' k runs from 1 to 12, so k + 23 reads columns 24 through 35. The format
                    ' "##0.00" shows at least one integer digit and two decimals, so 0.5 gives
                    ' "0.50" and 123.456 gives "123.46". Each result goes through StringRight with
                    ' width 6, and this line carries no label.
                    For k = 1 To 12
                        rtefile = rtefile & StringRight(Format(CurrentRow(k + 23), "##0.00"), 6)
                    Next k

                    PrintLine(1, rtefile)

                    ' The format "0" prints column 36 as a whole number, rounding any fraction, so
                    ' 2.0 gives "2".
                    rtefile = StringRight(Format(CurrentRow(36), "0"), 14) & _
                    StrDup(4, " ") & "| CH_EQN : Sediment routing methods"


                    PrintLine(1, rtefile)

                    ' From here on, columns are read by name, so these values do not depend on
                    ' column position.
                    rtefile = StringRight(Format(CurrentRow("PRF"), "0.00"), 14) & _
                    StrDup(4, " ") & "| PRF :  Peak rate adjustment factor for sediment routing in the main channel"


                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow("SPCON"), "0.0000"), 14) & _
                    StrDup(4, " ") & "| SPCON :  Linear parameter for calculating the maximum amount of sediment that can be reentrained during channel sediment routing"

                    PrintLine(1, rtefile)

                    rtefile = StringRight(Format(CurrentRow("SPEXP"), "0.00"), 14) & _
                    StrDup(4, " ") & "| SPEXP :  Exponent parameter for calculating sediment reentrained in channel sediment routing."


                    PrintLine(1, rtefile)

                    rtefile = ""

                    ' Reads the columns named HRU_SALT1 to HRU_SALT12 and writes them as one line
                    ' of twelve fields in the same "##0.00" width-6 layout.
                    For k = 1 To 12
                        rtefile = rtefile & StringRight(Format(CurrentRow("HRU_SALT" & k), "##0.00"), 6)
                    Next k

                    ' The label is appended directly after the last field, with no spacing added.
                    PrintLine(1, rtefile & "| HRU_SALT :  Monthly adjustment factors for HRU salt loadings.")

                    ' SALT_DEL uses three decimals, and unlike the other labels this one has no
                    ' space after the bar.
                    rtefile = StringRight(Format(CurrentRow("SALT_DEL"), "##0.000"), 14) & _
                    StrDup(4, " ") & "|SALT_DEL :  Salt delivery ratio in reach"


                    PrintLine(1, rtefile)

                    ' Frees file number 1 before the next row, as in PrintWusFile.
                    FileClose(1)

                End If


            Next i


        Catch ex As Exception

            ' Reports the failure and stops. Files already written for earlier rows remain, and
            ' the current file may be left partly written.
            msg = ex.Message & ": RTE file print error on Subbasin: " & subnum
            MsgBox(msg, MsgBoxStyle.Information, "ArcSWAT")
            FileClose(1)
        End Try

    End Sub

End Module
