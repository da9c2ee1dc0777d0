' Writes one pond and wetland input text file per row of the given pond table into the text
' input/output folder, plus companion detention, wetland, retention-irrigation and
' sedimentation-filtration files where matching rows exist. The DPD, WPD, RIB and SFB tables are
' read once, before the loop, through the shared OleDb connection EditorGlobals.cnSwatInput, and
' are then filtered in memory for each subbasin. Each pond row writes a header, fixed-width
' parameter lines read by column position, and then a list of companion file names. Any exception
' stops the whole run, shows a message box and closes file number 1. With Option Strict Off,
' Object-to-String conversions such as reading SUBBASIN happen implicitly.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.IO

Partial Public Module mPrintInputFiles2005
    ''' <summary>
    ''' Expects pPndTable columns in a fixed order: columns 2 to 47 are read by index and columns 0
    ''' and 1 are never printed, so at least 48 columns must be present. Rows are processed in table
    ''' order, and each row overwrites its own .pnd file.
    ''' </summary>
    Public Sub PrintPndFile(ByVal pPndTable As DataTable)
        ' Declared outside the Try so the Catch can name the subbasin that was being written when
        ' the failure happened; it is still unset if the failure comes before the first row.
        Dim sSubbasin As String
        Try
            ' Runs before anything reads EditorGlobals.m_wsnTextInOut, which every output path
            ' below is built from.
            mSwatFunctions.SetTxtInOutPath()
            Dim theObj As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass
            Dim pDrow As DataRow
            Dim sValue As String
            Dim sFilename As String
            Dim sPath As String

            ' Open output file, define field outputs for each pond file
            ' Output water balance and maybe chlorophyll information
            Dim pCmd As OleDbCommand = New OleDbCommand("SELECT * FROM DPD ORDER BY SUBBASIN;", EditorGlobals.cnSwatInput)
            ' If any of the four preload queries times out or fails, control jumps to the Catch
            ' before any file is written.
            pCmd.CommandTimeout = 30
            Dim pDRead As OleDbDataAdapter = New OleDbDataAdapter
            pDRead.SelectCommand = pCmd
            Dim pDpdTable As DataTable = New DataTable
            ' The whole DPD table is held in memory so each subbasin can later be matched with
            ' DataTable.Select instead of a new query per row; the same is done for WPD, RIB and
            ' SFB.
            pDRead.Fill(pDpdTable)
            ' load our WPONDS data table
            pCmd = New OleDbCommand("SELECT * FROM WPD ORDER BY SUBBASIN;", EditorGlobals.cnSwatInput)
            pCmd.CommandTimeout = 30
            pDRead = New OleDbDataAdapter
            pDRead.SelectCommand = pCmd
            Dim pWpdTable As DataTable = New DataTable
            pDRead.Fill(pWpdTable)
            ' load our RIBS data table
            pCmd = New OleDbCommand("SELECT * FROM RIB ORDER BY SUBBASIN;", EditorGlobals.cnSwatInput)
            pCmd.CommandTimeout = 30
            pDRead = New OleDbDataAdapter
            pDRead.SelectCommand = pCmd
            Dim pRibTable As DataTable = New DataTable
            pDRead.Fill(pRibTable)
            ' load our SFB data table
            pCmd = New OleDbCommand("SELECT * FROM SFB ORDER BY SUBBASIN;", EditorGlobals.cnSwatInput)
            pCmd.CommandTimeout = 30
            pDRead = New OleDbDataAdapter
            pDRead.SelectCommand = pCmd
            Dim pSfbTable As DataTable = New DataTable
            pDRead.Fill(pSfbTable)

            Dim n As Integer
            ' An empty pond table writes no files and shows no message.
            For n = 0 To pPndTable.Rows.Count - 1
                pDrow = pPndTable.Rows(n)
                sSubbasin = pDrow("SUBBASIN")
                'determine output file and open
                sFilename = sStringFname(CStr(sSubbasin))

                ' Return leaves the whole Sub, not only this row, so every later row in pPndTable
                ' is skipped. No file is open at this point, because the previous row's file was
                ' closed at the end of its iteration.
                If sFilename = "" Then Return

                sFilename = sFilename & ".pnd"

                ' Replaces the COM object on every row through late binding, which Option Strict
                ' Off permits.
                theObj = CreateObject("Scripting.FileSystemObject")

                ' CreateFolder makes only the last folder level, so a missing parent raises an
                ' error that lands in the Catch.
                If theObj.FolderExists(EditorGlobals.m_wsnTextInOut) = False Then
                    theObj.CreateFolder(EditorGlobals.m_wsnTextInOut)
                End If
                sPath = EditorGlobals.m_wsnTextInOut & "\" & sFilename
                ' Output mode creates the file or truncates an existing one. File number 1 stays
                ' open while WritePondFiles runs below, so that routine must not use number 1
                ' itself.
                FileOpen(1, sPath, OpenMode.Output)
                ' The header holds the subbasin, today's date in the current culture's format and
                ' a fixed version tag.
                sValue = " .Pnd file Subbasin: " & CStr(sSubbasin) & " " & Date.Today.ToString & " ArcSWAT 2012.10_8.26"
                PrintLine(1, sValue)
                sValue = "Pond inputs:"
                PrintLine(1, sValue)

                ' Every parameter line has the same layout: the value formatted to three decimals
                ' and given a 16-character field by StringRight, four spaces, then a "|" label.
                ' For example, 0.2346 formats as "0.235". Readers of the file depend on this line
                ' order, so lines must not be reordered.
                sValue = StringRight(Format(pDrow(2), "0.000"), 16) & StrDup(4, " ") & "| PND_FR : Fraction of subbasin area that drains into ponds. The value for PND_FR should be between 0.0 and 1.0. If PND_FR = 1.0, the pond is at the outlet of the subbasin on the main channel"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(3), "0.000"), 16) & StrDup(4, " ") & "| PND_PSA: Surface area of ponds when filled to principal spillway [ha]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(4), "0.000"), 16) & StrDup(4, " ") & "| PND_PVOL: Volume of water stored in ponds when filled to the principal spillway [104 m3]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(5), "0.000"), 16) & StrDup(4, " ") & "| PND_ESA: Surface area of ponds when filled to emergency spillway [ha]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(6), "0.000"), 16) & StrDup(4, " ") & "| PND_EVOL: Volume of water stored in ponds when filled to the emergency spillway [104 m3]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(7), "0.000"), 16) & StrDup(4, " ") & "| PND_VOL: Initial volume of water in ponds [104 m3]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(8), "0.000"), 16) & StrDup(4, " ") & "| PND_SED: Initial sediment concentration in pond water [mg/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(9), "0.000"), 16) & StrDup(4, " ") & "| PND_NSED: Normal sediment concentration in pond water [mg/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(10), "0.000"), 16) & StrDup(4, " ") & "| PND_K: Hydraulic conductivity through bottom of ponds [mm/hr]."
                PrintLine(1, sValue)
                ' Month values use the "0" format, so they print as whole numbers; a stored 3.6
                ' would print as 4.
                sValue = StringRight(Format(pDrow(11), "0"), 16) & StrDup(4, " ") & "| IFLOD1: Beginning month of non-flood season"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(12), "0"), 16) & StrDup(4, " ") & "| IFLOD2: Ending month of non-flood season"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(13), "0.000"), 16) & StrDup(4, " ") & "| NDTARG: Number of days needed to reach target storage from current pond storage"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(14), "0.000"), 16) & StrDup(4, " ") & "| PSETLP1: Phosphorus settling rate in pond for months IPND1 through IPND2 [m/year]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(15), "0.000"), 16) & StrDup(4, " ") & "| PSETLP2: Phosphorus settling rate in pond for months other than IPND1-IPND2 [m/year]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(16), "0.000"), 16) & StrDup(4, " ") & "| NSETLP1: Initial dissolved oxygen concentration in the reach [mg O2/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(17), "0.000"), 16) & StrDup(4, " ") & "| NSETLP2: Initial dissolved oxygen concentration in the reach [mg O2/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(18), "0.000"), 16) & StrDup(4, " ") & "| CHLAP: Chlorophyll a production coefficient for ponds [ ] "
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(19), "0.000"), 16) & StrDup(4, " ") & "| SECCIP: Water clarity coefficient for ponds [m]"
                PrintLine(1, sValue)

                ' Pond initial nutrient concentrations come from columns 20 to 23.
                sValue = StringRight(Format(pDrow(20), "0.000"), 16) & StrDup(4, " ") & "| PND_NO3: Initial concentration of NO3-N in pond [mg N/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(21), "0.000"), 16) & StrDup(4, " ") & "| PND_SOLP: Initial concentration of soluble P in pond [mg P/L]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(22), "0.000"), 16) & StrDup(4, " ") & "| PND_ORGN: Initial concentration of organic N in pond [mg N/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(23), "0.000"), 16) & StrDup(4, " ") & "| PND_ORGP: Initial concentration of organic P in pond [mg P/l]"
                PrintLine(1, sValue)
                ' PND_D50 is read from column 47, out of column sequence, yet it must stay in this
                ' line position, between PND_ORGP and IPND1.
                sValue = StringRight(Format(pDrow(47), "0.000"), 16) & StrDup(4, " ") & "| PND_D50: Median particle diameter of sediment [um]"
                PrintLine(1, sValue)
                ' The doubled quotes put literal quotation marks around the word season in the
                ' output line.
                sValue = StringRight(Format(pDrow(24), "0"), 16) & StrDup(4, " ") & "| IPND1: Beginning month of mid-year nutrient settling ""season"""
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(25), "0"), 16) & StrDup(4, " ") & "| IPND2: Ending month of mid-year nutrient settling ""season"""
                PrintLine(1, sValue)
                ' The wetland section uses columns 26 to 44, followed by the two evaporation
                ' coefficients in columns 45 and 46.
                sValue = "Wetland inputs:"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(26), "0.000"), 16) & StrDup(4, " ") & "| WET_FR : Fraction of subbasin area that drains into wetlands"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(27), "0.000"), 16) & StrDup(4, " ") & "| WET_NSA: Surface area of wetlands at normal water level [ha]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(28), "0.000"), 16) & StrDup(4, " ") & "| WET_NVOL: Volume of water stored in wetlands when filled to normal water level [104 m3] "
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(29), "0.000"), 16) & StrDup(4, " ") & "| WET_MXSA: Surface area of wetlands at maximum water level [ha]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(30), "0.000"), 16) & StrDup(4, " ") & "| WET_MXVOL: Volume of water stored in wetlands when filled to maximum water level [104 m3]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(31), "0.000"), 16) & StrDup(4, " ") & "| WET_VOL: Initial volume of water in wetlands [104 m3]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(32), "0.000"), 16) & StrDup(4, " ") & "| WET_SED: Initial sediment concentration in wetland water [mg/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(33), "0.000"), 16) & StrDup(4, " ") & "| WET_NSED: Normal sediment concentration in wetland water [mg/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(34), "0.000"), 16) & StrDup(4, " ") & "| WET_K: Hydraulic conductivity of bottom of wetlands [mm/hr]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(35), "0.000"), 16) & StrDup(4, " ") & "| PSETLW1: Phosphorus settling rate in wetland for months IPND1 through IPND2 [m/year]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(36), "0.000"), 16) & StrDup(4, " ") & "| PSETLW2: Phosphorus settling rate in wetlands for months other than IPND1-IPND2 [m/year]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(37), "0.000"), 16) & StrDup(4, " ") & "| NSETLW1: Nitrogen settling rate in wetlands for months IPND1 through IPND2 [m/year]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(38), "0.000"), 16) & StrDup(4, " ") & "| NSETLW2: Nitrogen settling rate in wetlands for months other than IPND1-IPND2 [m/year]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(39), "0.000"), 16) & StrDup(4, " ") & "| CHLAW: Chlorophyll a production coefficient for wetlands [ ]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(40), "0.000"), 16) & StrDup(4, " ") & "| SECCIW: Water clarity coefficient for wetlands [m]"
                PrintLine(1, sValue)

                sValue = StringRight(Format(pDrow(41), "0.000"), 16) & StrDup(4, " ") & "| WET_NO3: Initial concentration of NO3-N in wetland [mg N/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(42), "0.000"), 16) & StrDup(4, " ") & "| WET_SOLP: Initial concentration of soluble P in wetland [mg P/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(43), "0.000"), 16) & StrDup(4, " ") & "| WET_ORGN: Initial concentration of organic N in wetland [mg N/l]"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(44), "0.000"), 16) & StrDup(4, " ") & "| WET_ORGP: Initial concentration of organic P in wetland [mg P/l]"
                PrintLine(1, sValue)
                ' The pond and wetland evaporation coefficients close the parameter list, just
                ' before the companion file section.
                sValue = StringRight(Format(pDrow(45), "0.000"), 16) & StrDup(4, " ") & "| PNDEVCOEFF: Actual pond evaporation is equal to the potential evaporation times the pond evaporation coefficient"
                PrintLine(1, sValue)
                sValue = StringRight(Format(pDrow(46), "0.000"), 16) & StrDup(4, " ") & "| WETEVCOEFF: Actual wetland evaporation is equal to the potential evaporation times the wetland evaporation coefficient."
                PrintLine(1, sValue)

                'Detention ponds
                sValue = "DETENTION POND FILE:"
                ' Each companion section writes its label line, then either a file name or a blank
                ' line, so the section keeps the same number of lines whether or not a companion
                ' file exists.
                PrintLine(1, sValue)

                ' The filter is built from CInt of the subbasin, so subbasin "12" gives "SUBBASIN
                ' = 12". A non-numeric subbasin makes CInt throw, and the run ends in the Catch.
                Dim pRows As DataRow() = pDpdTable.Select("SUBBASIN = " & CInt(sSubbasin))
                If pRows.Length > 0 Then
                    sFilename = sStringFname(CStr(sSubbasin)) & ".dpd"
                    ' WritePondFiles receives every matching row, the full path and a type tag
                    ' that selects the format of the file it writes.
                    WritePondFiles(pRows, EditorGlobals.m_wsnTextInOut & "\" & sFilename, "DPD")
                Else
                    ' An empty name makes PrintLine write a blank line, which marks that no
                    ' detention pond file exists for this subbasin.
                    sFilename = ""
                End If
                PrintLine(1, sFilename)
                'Wetlands
                sValue = "WET POND FILE:"
                PrintLine(1, sValue)

                ' Same pattern as the detention section, this time for wetland pond rows and a
                ' .wpd file.
                pRows = pWpdTable.Select("SUBBASIN = " & CInt(sSubbasin))
                If pRows.Length > 0 Then
                    sFilename = sStringFname(CStr(sSubbasin)) & ".wpd"
                    WritePondFiles(pRows, EditorGlobals.m_wsnTextInOut & "\" & sFilename, "WPD")
                Else
                    sFilename = ""
                End If
                PrintLine(1, sFilename)

                'Retention-irrigation basins
                sValue = "RETENTION-IRRIGATION BASIN FILE:"
                PrintLine(1, sValue)

                ' Same pattern for retention-irrigation basins, writing a .rib file when the
                ' subbasin has rows in RIB.
                pRows = pRibTable.Select("SUBBASIN = " & CInt(sSubbasin))
                If pRows.Length > 0 Then
                    sFilename = sStringFname(CStr(sSubbasin)) & ".rib"
                    WritePondFiles(pRows, EditorGlobals.m_wsnTextInOut & "\" & sFilename, "RIB")
                Else
                    sFilename = ""
                End If
                PrintLine(1, sFilename)

                'Sedimentation-filtration basins
                sValue = "SEDIMENTATION-FILTRATION BASIN:"
                PrintLine(1, sValue)

                ' Same pattern for sedimentation-filtration basins, writing a .sfb file when the
                ' subbasin has rows in SFB.
                pRows = pSfbTable.Select("SUBBASIN = " & CInt(sSubbasin))
                If pRows.Length > 0 Then
                    sFilename = sStringFname(CStr(sSubbasin)) & ".sfb"
                    WritePondFiles(pRows, EditorGlobals.m_wsnTextInOut & "\" & sFilename, "SFB")
                Else
                    sFilename = ""
                End If
                PrintLine(1, sFilename)

                'Low Impact Development
                sValue = "LOW IMPACT DEVELOPMENT FILE:"
                PrintLine(1, sValue)
                ' The .lid name is always listed, with no table lookup, and no .lid file is
                ' written by this method.
                sFilename = sStringFname(CStr(sSubbasin)) & ".lid"
                PrintLine(1, sFilename)

                ' Closing here frees file number 1 before the next row opens its own .pnd file
                ' with that same number.
                FileClose(1)
            Next n

        Catch ex As Exception
            ' One failure ends processing of all remaining rows. Files already written are kept,
            ' and the message names the subbasin that was current when the error occurred.
            MsgBox(ex.Message + ": PND file print error on Subbasin: " + sSubbasin, MsgBoxStyle.Information, "ArcSWAT")
            ' Closes the pond file if the error struck while it was open, leaving file number 1
            ' free for the next call.
            FileClose(1)
        End Try
    End Sub
End Module
