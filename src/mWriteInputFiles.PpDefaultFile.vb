' Writes a constant-record .dat file for one subbasin, filled entirely with zero values. The
' global sPointType selects the file suffix and m_wsnTextInOut gives the folder, which is created
' first if it does not exist. The output is a title line, four blank lines, a row of 18 column
' headings and a matching row of 18 zeros in scientific notation. File number 1 is used
' throughout, and any error closes it and is shown in a message box.
Imports Scripting

Public Module mWriteInputFiles
#Region "Write Weather Generator Data File"
    Public Sub PrintPpDatFileDefault(ByVal theSub As Integer)
        Try
            Dim fsoPPFILEFD As Scripting.FileSystemObject = New Scripting.FileSystemObject
            fsoPPFILEFD = CreateObject("Scripting.FileSystemObject")
            Dim strPPFILEFD As String
            Dim lineS As String
            If fsoPPFILEFD.FolderExists(m_wsnTextInOut) = False Then
                fsoPPFILEFD.CreateFolder(m_wsnTextInOut)
            End If
            ' Only "PS" and "INLET" assign a path. Any other value leaves strPPFILEFD unset, so
            ' FileOpen fails and the Catch reports the error.
            Select Case sPointType
                Case "PS"
                    ' Str puts a leading space before positive numbers and Trim removes it. For
                    ' example, theSub 12 becomes "12p.dat".
                    strPPFILEFD = m_wsnTextInOut & "\" & Trim(Str(theSub)) & "p.dat"
                Case "INLET"
                    strPPFILEFD = m_wsnTextInOut & "\" & Trim(Str(theSub)) & "i.dat"
            End Select
            FileOpen(1, strPPFILEFD, OpenMode.Output)
            ' Str$ is not trimmed here, so subbasin 12 appears as " 12" in the title.
            lineS = System.DateTime.Today.ToString & " .dat file Constant Record Subbasin " & Str$(theSub) & "in ArcSWAT  interface"
            PrintLine(1, lineS)
            ' These four blank lines put the headings on line six and the values on line seven.
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "")
            ' Both rows begin with the same ten-space indent, and each field is preceded by one
            ' space, so each value sits under its heading.
            lineS = "          "
            lineS = lineS & " " & StringRight("FLOCNST", 16)
            lineS = lineS & " " & StringRight("SEDCNST", 16)
            lineS = lineS & " " & StringRight("ORGNCNST", 16)
            lineS = lineS & " " & StringRight("ORGPCNST", 16)
            lineS = lineS & " " & StringRight("NO3CNST", 16)
            lineS = lineS & " " & StringRight("NH3CNST", 16)
            lineS = lineS & " " & StringRight("NO2CNST", 16)
            lineS = lineS & " " & StringRight("MINPCNST", 16)
            lineS = lineS & " " & StringRight("CBODCNST", 16)
            lineS = lineS & " " & StringRight("DISOXCNST", 16)
            lineS = lineS & " " & StringRight("CHLACNST", 16)
            lineS = lineS & " " & StringRight("SOLPSTCNST", 16)
            lineS = lineS & " " & StringRight("SRBPSTCNST", 16)
            lineS = lineS & " " & StringRight("BACTPCNST", 16)
            lineS = lineS & " " & StringRight("BACTLPCNST", 16)
            lineS = lineS & " " & StringRight("CMTL1CNST", 16)
            lineS = lineS & " " & StringRight("CMTL2CNST", 16)
            lineS = lineS & " " & StringRight("CMTL3CNST", 16)
            PrintLine(1, lineS)
            lineS = "          "
            ' Every one of the 18 constants is written as zero with the same format string.
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            lineS = lineS & " " & Format(0, "#.0000000000E+00")
            PrintLine(1, lineS)
            FileClose(1)
        Catch ex As Exception
            ' Closing here releases file number 1 even after a failure, so the next call can open
            ' it again.
            FileClose(1)
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

#End Region
End Module
