' Writes one fixed-width operation schedule (.ops) text file per HRU. Existing .ops files in the
' project's TxtInOut scenario folder are deleted first. Then each row of the HRU table is matched
' to its rows in the operations table, taken in date order. A header line is written, followed by
' one line per operation whose columns depend on the MGT_OP code. All output goes through file
' number 1, which is opened and closed once per HRU; the error handler closes it too.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Module mPrintInputFiles2005
    ''' <summary>
    ''' pHruTable supplies SUBBASIN, HRU, LandUse, SOIL and SLOPE_CD per HRU. pOpsTable supplies
    ''' SUBBASIN, HRU, IYEAR, MONTH, DAY, MGT_OP and the operation-specific columns read below. Rows
    ''' are linked by equal SUBBASIN and HRU values.
    ''' </summary>
    Public Sub PrintOpsFile(ByVal pHruTable As DataTable, ByVal pOpsTable As DataTable)
        'Routine makes op management files *.ops

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim selHru As Integer
        Dim selSub As Integer
        Dim fileNm As String
        Dim opPrnt1 As String
        Dim opPrnt2 As String
        Dim opPrnt3 As String
        Dim opPrnt4 As String
        Dim s1 As String
        Dim s2 As String
        Dim fsoSWAT As Scripting.FileSystemObject
        Dim strFileName As String
        Dim rsHRUs As DataRow
        Dim rsHRUs2() As DataRow
        Dim theCount As Integer
        Dim w As Integer
        Dim theFiles As System.IO.FileInfo()
        Dim theFile As System.IO.FileInfo

        SetTxtInOutPath()
        ' The delete step runs before the Try, so a failure while deleting goes to the caller
        ' instead of the message box below.
        Dim dirInfo As New System.IO.DirectoryInfo(EditorGlobals.m_wsnProject & "\Scenarios\Default\TxtInOut")
        theFiles = dirInfo.GetFiles("*.ops")

        For Each theFile In theFiles
            ' Clearing every old .ops file first means an HRU that now has no operation rows is
            ' left with no file at all, not a stale one.
            My.Computer.FileSystem.DeleteFile((theFile.FullName))
        Next

        fsoSWAT = New Scripting.FileSystemObject

        Try

            For i = 0 To pHruTable.Rows.Count - 1

                selSub = CInt(pHruTable.Rows(i)("SUBBASIN"))
                selHru = CInt(pHruTable.Rows(i)("HRU"))

                ' The filter is built from the two integers, and the sort makes lines come out by
                ' year, then month, then day.
                rsHRUs2 = pOpsTable.Select("SUBBASIN = " & selSub & " AND HRU = " & selHru, "IYEAR ASC, MONTH ASC, DAY ASC")
                ' An HRU with no matching operation rows gets no file.
                If rsHRUs2.Length > 0 Then

                    s2 = Trim(Str(selSub))
                    s1 = Trim(Str(selHru))

                    ' If sStringFnameHRUs returns an empty string, the name is just ".ops". The
                    ' whole routine then ends, and the remaining HRUs get no files; no file is
                    ' open at that point.
                    fileNm = sStringFnameHRUs(s2, s1) + ".ops"
                    If fileNm = ".ops" Then Exit Sub

                    fsoSWAT = CreateObject("Scripting.FileSystemObject")
                    If Not fsoSWAT.FolderExists(EditorGlobals.m_wsnTextInOut) Then
                        fsoSWAT.CreateFolder(EditorGlobals.m_wsnTextInOut)
                    End If

                    strFileName = EditorGlobals.m_wsnTextInOut & "\" & fileNm
                    ' OpenMode.Output replaces any file of the same name. File number 1 is shared
                    ' by every HRU, so the previous file must be closed before this call.
                    FileOpen(1, strFileName, OpenMode.Output)
                    ' i + 1 is the 1-based position of the row in pHruTable, not the HRU number,
                    ' which is s1. The values are joined late-bound, and the date uses the current
                    ' culture's format.
                    opPrnt1 = " .ops file Watershed HRU:" & i + 1 & " Subbasin:" + s2 + " HRU:" + s1 + " Luse:" + pHruTable.Rows(i)("LandUse") + " Soil: " + pHruTable.Rows(i)("SOIL") + " Slope " + pHruTable.Rows(i)("SLOPE_CD") + " " + Date.Today.ToString() + " " & strArcSWAT_V
                    PrintLine(1, opPrnt1)
                    opPrnt1 = ""
                    opPrnt2 = ""
                    opPrnt3 = ""
                    opPrnt4 = ""
                    If rsHRUs2.Length > 0 Then
                        For j = 0 To rsHRUs2.Length - 1
                            rsHRUs = rsHRUs2(j)
                            ' The operation code picks the branch below.
                            theCount = rsHRUs("MGT_OP")
                            ' Every operation line starts with month, day, year and code, passed
                            ' to StringRight with widths 3, 3, 9 and 3 (18 in all). A '#'
                            ' placeholder prints no digit for a zero value, so a zero field
                            ' formats as empty text.
                            opPrnt1 = StringRight(VB.Format(rsHRUs("MONTH"), "##"), 3) & StringRight(VB.Format(rsHRUs("DAY"), "##"), 3) & StringRight(VB.Format(rsHRUs("IYEAR"), "####"), 9) & StringRight(VB.Format(rsHRUs("MGT_OP"), "##"), 3)
                            ' The second to fourth prefixes are the same as the first; only code
                            ' 11 extends and prints them.
                            opPrnt2 = StringRight(VB.Format(rsHRUs("MONTH"), "##"), 3) & StringRight(VB.Format(rsHRUs("DAY"), "##"), 3) & StringRight(VB.Format(rsHRUs("IYEAR"), "####"), 9) & StringRight(VB.Format(rsHRUs("MGT_OP"), "##"), 3)
                            opPrnt3 = StringRight(VB.Format(rsHRUs("MONTH"), "##"), 3) & StringRight(VB.Format(rsHRUs("DAY"), "##"), 3) & StringRight(VB.Format(rsHRUs("IYEAR"), "####"), 9) & StringRight(VB.Format(rsHRUs("MGT_OP"), "##"), 3)
                            opPrnt4 = StringRight(VB.Format(rsHRUs("MONTH"), "##"), 3) & StringRight(VB.Format(rsHRUs("DAY"), "##"), 3) & StringRight(VB.Format(rsHRUs("IYEAR"), "####"), 9) & StringRight(VB.Format(rsHRUs("MGT_OP"), "##"), 3)
                            ' Each case adds that operation's fields to the prefix with its own
                            ' mask and width. For example, code 6 with FIRE_CN 75.5 formats as
                            ' "75.50000" and is passed with width 29. A code outside 1 to 11 adds
                            ' nothing, so its line is the prefix alone.
                            Select Case theCount
                                Case 1
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("TERR_P"), "#####0.00000"), 29) & StringRight(VB.Format(rsHRUs("TERR_CN"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("TERR_SL"), "####0.00000"), 12)
                                Case 2
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("DRAIN_D"), "#####0.00000"), 29) & StringRight(VB.Format(rsHRUs("DRAIN_T"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("DRAIN_G"), "####0.00000"), 12) & StringRight(VB.Format(rsHRUs("DRAIN_IDEP"), "####0.00"), 9)
                                Case 3
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("CONT_CN"), "#####0.00000"), 29) & StringRight(VB.Format(rsHRUs("CONT_P"), "##0.00"), 7)
                                Case 4
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("VFSI"), "####0"), 5) & StringRight(VB.Format(rsHRUs("VFSRATIO"), "##0.00"), 11) & StringRight(VB.Format(rsHRUs("VFSCON"), "#####0.00000"), 13) & StringRight(VB.Format(rsHRUs("VFSCH"), "##0.00"), 7)
                                Case 5
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("STRIP_N"), "#####0.00000"), 29) & StringRight(VB.Format(rsHRUs("STRIP_CN"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("STRIP_C"), "####0.00000"), 12) & StringRight(VB.Format(rsHRUs("STRIP_P"), "####0.00"), 9)
                                Case 6
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("FIRE_CN"), "#####0.00000"), 29)
                                Case 7
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("GWATI"), "####0"), 5) & StringRight(VB.Format(rsHRUs("GWATN"), "##0.00"), 11) & StringRight(VB.Format(rsHRUs("GWATSPCON"), "#####0.00000"), 13) & StringRight(VB.Format(rsHRUs("GWATD"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("GWATW"), "####0.00000"), 12) & StringRight(VB.Format(rsHRUs("GWATL"), "####0.00"), 9) & StringRight(VB.Format(rsHRUs("GWATS"), "#0.00"), 7)
                                Case 8
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("CROPNO_UPD"), "####0"), 5) & StringRight(VB.Format(rsHRUs("HI_UPD"), "#####0.00000"), 24) & StringRight(VB.Format(rsHRUs("LAIMX_UPD"), "##0.00"), 7)
                                Case 9
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("SO_RES_FLAG"), "####0"), 5) & StringRight(VB.Format(rsHRUs("SO_RES"), "#####0.00000"), 24)
                                Case 10
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(rsHRUs("RO_BMP_FLAG"), "####0"), 5) & StringRight(VB.Format(rsHRUs("RO_BMP_SED"), "##0.00"), 11) & StringRight(VB.Format(rsHRUs("RO_BMP_PP"), "#####0.00000"), 13) & StringRight(VB.Format(rsHRUs("RO_BMP_SP"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("RO_BMP_PN"), "####0.00"), 21) & StringRight(VB.Format(rsHRUs("RO_BMP_SN"), "#0.00"), 7)
                                Case 11
                                    'New alternate SWAT applications change list
                                    w = 0
                                    ' w counts how many of the ten surface-runoff salt columns are
                                    ' above zero. For example, SALT1_SURQ = 2.5, SALT3_SURQ = 1
                                    ' and the rest zero give w = 2.
                                    For k = 1 To 10
                                        ' The column names are built as SALT1_SURQ to SALT10_SURQ,
                                        ' so all ten columns must exist in pOpsTable.
                                        If rsHRUs("SALT" & k & "_SURQ") > 0 Then w = w + 1
                                    Next k
                                    ' The line holds the count w in width 5, a literal 0 in width
                                    ' 4, then the ten values. Each value has its own mask and
                                    ' width, so the columns are not evenly spaced.
                                    opPrnt1 = opPrnt1 & StringRight(VB.Format(w, "####0"), 5) & StringRight(VB.Format(0, "###0"), 4) & StringRight(VB.Format(rsHRUs("SALT1_SURQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT2_SURQ"), "#####0.00000"), 13) & StringRight(VB.Format(rsHRUs("SALT3_SURQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT4_SURQ"), "####0.00000"), 12) & StringRight(VB.Format(rsHRUs("SALT5_SURQ"), "####0.00"), 9) & StringRight(VB.Format(rsHRUs("SALT6_SURQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT7_SURQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT8_SURQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT9_SURQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT10_SURQ"), "#0.00"), 6)
                                    w = 0
                                    ' The same count is repeated for the lateral-flow columns,
                                    ' SALTk_LATQ.
                                    For k = 1 To 10
                                        If rsHRUs("SALT" & k & "_LATQ") > 0 Then w = w + 1
                                    Next k
                                    ' The lateral line uses the same layout as the surface line.
                                    opPrnt2 = opPrnt2 & StringRight(VB.Format(w, "####0"), 5) & StringRight(VB.Format(0, "###0"), 4) & StringRight(VB.Format(rsHRUs("SALT1_LATQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT2_LATQ"), "#####0.00000"), 13) & StringRight(VB.Format(rsHRUs("SALT3_LATQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT4_LATQ"), "####0.00000"), 12) & StringRight(VB.Format(rsHRUs("SALT5_LATQ"), "####0.00"), 9) & StringRight(VB.Format(rsHRUs("SALT6_LATQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT7_LATQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT8_LATQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT9_LATQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT10_LATQ"), "#0.00"), 6)
                                    w = 0
                                    ' The same count is done for the groundwater columns,
                                    ' SALTk_GWQ.
                                    For k = 1 To 10
                                        If rsHRUs("SALT" & k & "_GWQ") > 0 Then w = w + 1
                                    Next k
                                    ' The groundwater line uses the same layout.
                                    opPrnt3 = opPrnt3 & StringRight(VB.Format(w, "####0"), 5) & StringRight(VB.Format(0, "###0"), 4) & StringRight(VB.Format(rsHRUs("SALT1_GWQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT2_GWQ"), "#####0.00000"), 13) & StringRight(VB.Format(rsHRUs("SALT3_GWQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT4_GWQ"), "####0.00000"), 12) & StringRight(VB.Format(rsHRUs("SALT5_GWQ"), "####0.00"), 9) & StringRight(VB.Format(rsHRUs("SALT6_GWQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT7_GWQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT8_GWQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT9_GWQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT10_GWQ"), "#0.00"), 6)
                                    w = 0
                                    ' The same count is done for the tile-flow columns,
                                    ' SALTk_TILEQ.
                                    For k = 1 To 10
                                        If rsHRUs("SALT" & k & "_TILEQ") > 0 Then w = w + 1
                                    Next k
                                    ' The tile line uses the same layout.
                                    opPrnt4 = opPrnt4 & StringRight(VB.Format(w, "####0"), 5) & StringRight(VB.Format(0, "###0"), 4) & StringRight(VB.Format(rsHRUs("SALT1_TILEQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT2_TILEQ"), "#####0.00000"), 13) & StringRight(VB.Format(rsHRUs("SALT3_TILEQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT4_TILEQ"), "####0.00000"), 12) & StringRight(VB.Format(rsHRUs("SALT5_TILEQ"), "####0.00"), 9) & StringRight(VB.Format(rsHRUs("SALT6_TILEQ"), "##0.00"), 7) & StringRight(VB.Format(rsHRUs("SALT7_TILEQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT8_TILEQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT9_TILEQ"), "#0.00"), 6) & StringRight(VB.Format(rsHRUs("SALT10_TILEQ"), "#0.00"), 6)
                            End Select

                            ' Code 11 gives four lines for one operation row, in the order
                            ' surface, lateral, groundwater, tile. Every other code gives one
                            ' line.
                            If theCount <> 11 Then
                                PrintLine(1, opPrnt1)
                            Else
                                PrintLine(1, opPrnt1)
                                PrintLine(1, opPrnt2)
                                PrintLine(1, opPrnt3)
                                PrintLine(1, opPrnt4)
                            End If
                        Next j
                    End If
                    ' Closing here frees file number 1 for the next HRU's file.
                    FileClose(1)
                End If
            Next i

        Catch ex As Exception
            ' The message names the subbasin and HRU being processed when the error occurred. The
            ' loop sits inside the Try, so HRUs after the failing one are not written.
            MsgBox(ex.Message & ": OPS file print error on Subbasin: " & selSub & ", HRU: " & selHru, MsgBoxStyle.Information, "ArcSWAT")
            ' This releases file number 1 if the error happened while that HRU's file was open.
            FileClose(1)
        End Try

    End Sub

End Module
