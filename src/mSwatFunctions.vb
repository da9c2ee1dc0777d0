' Provides shared helpers for a watershed model project: fixed-width string and path formatting,
' registry storage of the current project database, Jet OLE DB connections, and list-box routines
' that build SQL WHERE fragments. SetTxtInOutPath reads the project path from the registry,
' derives the TxtInOut folder, opens cnSwatInput, then reads MasterProgress to find and open
' cnSwatParam. The list routines call it first whenever m_wsnProject is still empty. Subbasin,
' land use, soil and slope selections are handled in that order: each step stores its filter in a
' shared string (strSQLSubWhere, strSQLLuWhere, strSQLSoilWhere, strSQLSlopeWhere), and later
' queries AND the earlier fragments together, so a step run out of order queries with stale or
' empty filters. The validation routines check a control's text against min/max hashtables and
' restore a default value when the check fails.
Option Strict Off
Option Explicit On 
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility
Imports Scripting
Imports Microsoft.Win32
Imports System.Configuration.ConfigurationSettings
Imports System.Security.Permissions

Module mSwatFunctions
    ''' <summary>
    ''' CInt throws an OverflowException for values above Integer.MaxValue, so the Long parameter
    ''' only accepts up to 2,147,483,647 milliseconds, about 24.8 days.
    ''' </summary>
    Sub Sleep(ByVal dwMilliseconds As Long)
        System.Threading.Thread.Sleep(CInt(dwMilliseconds))
    End Sub
    ''' <summary>
    ''' Sets the txtinout path based on the ArcSWAT project
    ''' </summary>

    Public Sub SetTxtInOutPath()
        ' Any failure, including an empty MasterProgress table, is only shown in a message box,
        ' and the paths and connections stay as far as they had been set.
        Try
            ' Outside the mode flagged by bolIsArcSWAT nothing is read, so the m_wsn paths keep
            ' whatever values they already had.
            If bolIsArcSWAT = False Then
                Exit Sub
            End If


            ' Late-bound COM object; the assignment from Object compiles only because Option
            ' Strict is Off.
            Dim fso As FileSystemObject = CreateObject("Scripting.FileSystemObject")
            Dim strFileName As String
            Dim strm_wsnOut_Path As String

            'read project key

            m_wsnOutGDB = ReadProjectKey()
            ' ReadProjectKey returns an empty string when the registry value is missing and "ERR"
            ' when reading fails; neither names an existing file, so both cases leave before any
            ' connection is touched.
            If fso.FileExists(m_wsnOutGDB) = False Then Exit Sub

            ' For a project database at C:\Proj\Proj.mdb, FileDir gives C:\Proj, and the text
            ' folder becomes C:\Proj\Scenarios\Default\TxtInOut.
            m_wsnProject = FileDir(m_wsnOutGDB)
            strFileName = FileName(m_wsnOutGDB)
            m_wsnTextInOut = m_wsnProject & "\Scenarios\Default\TxtInOut"

            ' The connection is created only once and then reused; a later call with a different
            ' project key keeps the first data source and only reopens it if it is closed.
            If cnSwatInput Is Nothing Then
                cnSwatInput = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnOutGDB)
                cnSwatInput.Open()
            Else
                If cnSwatInput.State = ConnectionState.Closed Then cnSwatInput.Open()
            End If


            ' MasterProgress must hold at least one row, because Rows(0) throws on an empty table
            ' and the catch then reports it.
            Dim command4 As OleDbCommand = New OleDbCommand("SELECT * FROM MasterProgress;", cnSwatInput)
            command4.CommandTimeout = 30

            Dim adapter4 As OleDbDataAdapter = New OleDbDataAdapter
            adapter4.SelectCommand = command4

            Dim myDataTable2 As DataTable = New DataTable
            adapter4.Fill(myDataTable2)

            ' The SwatGDB column of the first row names the parameter database that cnSwatParam
            ' opens, under the same create-once rule as cnSwatInput.
            m_wsnSwatGDB = myDataTable2.Rows(0)("SwatGDB")
            If cnSwatParam Is Nothing Then
                cnSwatParam = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
                cnSwatParam.Open()
            Else
                If cnSwatParam.State = ConnectionState.Closed Then cnSwatParam.Open()
            End If

        Catch ex As Exception
            ' Callers are not told about the failure and go on with whatever m_wsnProject and
            ' connections exist.
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
    End Sub

    ''' <summary>
    ''' Scans backwards to the last backslash and returns everything before it, e.g. C:\a\b.txt
    ''' gives C:\a. If there is no backslash, the loop ends with i = 0; if the only backslash is the
    ''' first character, i = 1. In both cases the If is skipped and the function returns Nothing.
    ''' </summary>
    Public Function FileDir(ByRef sPath As String) As String
        ' The Short index makes paths longer than 32,767 characters overflow, and that error is
        ' sent to the handler, which returns Nothing.
        On Error GoTo ErrorHandler
        Dim i As Short, sChr As String

        For i = Len(sPath) To 1 Step -1
            sChr = Mid(sPath, i, 1)
            If sChr = "\" Then Exit For
        Next i

        If i > 1 Then
            FileDir = Mid(sPath, 1, i - 1)
            Exit Function
        End If

' Reached both by falling through and on error; either way the function leaves without setting a
' result.
ErrorHandler:
        Exit Function

    End Function
    'PURPOSE:	Gets the file name/file title from a complete file path

    Public Function FileName(ByVal sFilePath As String, Optional ByRef bNoExtension As Boolean = False) As String
        On Error GoTo ErrorHandler

        Dim sChr As String
        Dim iSlashPos As Short
        Dim iStartPos As Short
        Dim sTempName As String


        'first remove quotes if they are there
        sFilePath = RemoveQuotes(sFilePath)

        ' Without any backslash the loop ends with iSlashPos = 0, so iStartPos is 1 and the whole
        ' string is taken as the name.
        For iSlashPos = Len(sFilePath) To 1 Step -1
            sChr = Mid(sFilePath, iSlashPos, 1)
            If sChr = "\" Then Exit For
        Next iSlashPos

        iStartPos = iSlashPos + 1
        If iStartPos - 1 = Len(sFilePath) Then
            sTempName = Left(sFilePath, 1)
        Else
            sTempName = Mid(sFilePath, iStartPos)
        End If

        If bNoExtension = True Then
            If Len(sTempName) > 3 Then
                ' The character at Len - 3 must be the dot. A name that is exactly ".txt" has
                ' length 4, passes this test and yields an empty string.
                If Mid(sTempName, Len(sTempName) - 3, 1) = "." Then
                    If Len(sTempName) > 4 Then
                        FileName = Mid(sTempName, 1, Len(sTempName) - 4)
                    Else
                        FileName = ""
                    End If
                    Exit Function
                Else
                    FileName = sTempName
                    Exit Function
                End If

            Else
                FileName = sTempName
                Exit Function
            End If
        Else
            FileName = sTempName
            Exit Function
        End If

' Reached only on an error. It returns the partial name if one was formed, otherwise the
' quote-stripped path.
ErrorHandler:
        If Len(sTempName) > 0 Then
            FileName = sTempName
        Else
            FileName = sFilePath
        End If

    End Function
    'PURPOSE:	Remove double quotes from file names, paths, etc.

    Public Function RemoveQuotes(ByVal sTempExp) As String
        On Error GoTo ErrorHandler

        sTempExp = Trim(CStr(sTempExp))

        RemoveQuotes = CStr(sTempExp)

        ' A value that is just a single quote character of either kind returns an empty string
        ' instead of going through the stripping tests.
        If sTempExp <> CChar("""") And sTempExp <> CChar("'") Then

            If Left(Trim(CStr(sTempExp)), 1) = """" Or Left(Trim(CStr(sTempExp)), 1) = "'" Or Right(Trim(CStr(sTempExp)), 1) = """" Or Right(Trim(CStr(sTempExp)), 1) = "'" Then
                If Left(Trim(CStr(sTempExp)), 1) = """" Or Left(Trim(CStr(sTempExp)), 1) = "'" Then
                    sTempExp = Mid$(CStr(sTempExp), 2)
                End If

                If Right(Trim(CStr(sTempExp)), 1) = """" Or Right(Trim(CStr(sTempExp)), 1) = "'" Then
                    sTempExp = Mid$(CStr(sTempExp), 1, Len(sTempExp) - 1)
                End If

                RemoveQuotes = CStr(sTempExp)
            Else
                RemoveQuotes = CStr(sTempExp)
            End If

        Else
            RemoveQuotes = ""
        End If

        Exit Function

' Returns the value as far as it had been processed when the error occurred.
ErrorHandler:
        RemoveQuotes = sTempExp
        Exit Function

    End Function
    'PURPOSE:   Split a line
    Public Function SplitandJoin(ByVal s As String) As String
        Dim StringArray() As String
        Dim s1 As String

        On Error GoTo ErrorHandler

        StringArray = Split(s, "\")
        ' Blanking the last element, rather than removing it, is what leaves the trailing
        ' backslash after Join.
        StringArray(UBound(StringArray)) = "" 'take off last piece
        s1 = Join(StringArray, "\")
        SplitandJoin = s1
        Exit Function

ErrorHandler:
        MsgBox("Error:" & Err.Number & "-" & Err.Description & vbNewLine & Err.Source)

    End Function
    ''' <summary>
    ''' Right-aligns trimmed text in a field of lColumnSize characters for fixed-width output. Text
    ''' longer than the field gets a field one wider, so it keeps one leading space: "123" in 5
    ''' gives "  123", and "123456" in 5 gives " 123456". Text of exactly the field width gets no
    ''' space.
    ''' </summary>
    Public Function StringRight(ByVal sString As String, ByVal lColumnSize As Integer) As String
        On Error GoTo EnDocument
        sString = Trim(sString)
        If Len(sString) > lColumnSize Then
            lColumnSize = Len(sString) + 1
        End If
        StringRight = RSet(sString, lColumnSize)
        Exit Function

EnDocument:
        MsgBox(Err.Description)

    End Function
    ''' <summary>
    ''' Uses the same widening rule but left-aligns and does not trim: "ab" in 4 gives "ab  ", and a
    ''' six-character string in 4 gets one trailing space.
    ''' </summary>
    Public Function StringLeft(ByVal sString As String, ByVal lColumnSize As Integer) As String
        On Error GoTo EnDocument
        If Len(sString) > lColumnSize Then
            lColumnSize = Len(sString) + 1
        End If
        StringLeft = LSet(sString, lColumnSize)
        Exit Function

EnDocument:
        MsgBox(Err.Description)

    End Function
    ''' <summary>
    ''' Appends NumbChar spaces one at a time; zero or a negative count gives an empty string.
    ''' </summary>
    Public Function SpaceString(ByVal NumbChar As Integer) As String
        Dim i As Integer
        Dim strTemp As String
        strTemp = ""
        For i = 0 To NumbChar - 1
            strTemp = strTemp + " "
        Next
        SpaceString = strTemp
    End Function

    ''' <summary>
    ''' Left-pads a number string to five digits and appends "0000", e.g. "7" gives 000070000.
    ''' Lengths of 0 or more than 5 show an error and return Nothing. The return type is undeclared,
    ''' so callers receive an Object.
    ''' </summary>
    Public Function sStringFname(ByVal sString As String)

        Dim i As Integer
        i = Len(sString)
        Select Case i
            Case 1
                sStringFname = "0000" + sString

            Case 2
                sStringFname = "000" + sString

            Case 3
                sStringFname = "00" + sString

            Case 4
                sStringFname = "0" + sString

            Case 5
                sStringFname = "" + sString

            Case Else
                MsgBox("Not allowed " + sString + " subbasins", _
                    MsgBoxStyle.Critical, "ERROR")
                Exit Function
        End Select

        sStringFname = sStringFname + "0000"

    End Function

    ''' <summary>
    ''' Returns the path up to and including the last backslash, e.g. C:\a\b.shp gives C:\a\. A path
    ''' without any backslash returns Nothing.
    ''' </summary>
    Public Function strWorkspacePath(ByVal FilePath As String) As String
        'purpose-reads a filepath and returns the workspace portion of the filepath

        On Error GoTo ErrHand

        Dim intLoop As Integer
        Dim intLen As Integer
        Dim strTempPath As String
        Dim strName As String

        intLen = Len(FilePath)
        For intLoop = intLen To 1 Step -1

            If Mid(FilePath, intLoop, 1) = "\" Then
                strTempPath = Left(FilePath, intLoop)
                strName = Right(FilePath, intLen - intLoop)
                Exit For
            End If

        Next intLoop
        strWorkspacePath = strTempPath

        Exit Function

ErrHand:
        MsgBox(Err.Description)

    End Function
    ''' <summary>
    ''' Joins a five-digit zero-padded subbasin and a four-digit zero-padded HRU number, e.g.
    ''' subbasin "12" and HRU "3" give 000120003. If either part is too long or empty, a message is
    ''' shown and the function returns Nothing, without the other part.
    ''' </summary>
    Public Function sStringFnameHRUs(ByVal sSub As String, ByVal sHRU As String)

        Dim i As Integer
        Dim strSubPart As String
        Dim strHruPart As String
        i = Len(sSub)
        Select Case i
            Case 1
                strSubPart = "0000" + sSub

            Case 2
                strSubPart = "000" + sSub

            Case 3
                strSubPart = "00" + sSub

            Case 4
                strSubPart = "0" + sSub

            Case 5
                strSubPart = "" + sSub

            Case Else
                MsgBox("Not allowed " + sSub + " subbasins", _
                    MsgBoxStyle.Critical, "ERROR")
                Exit Function


        End Select
        i = Len(sHRU)
        Select Case i
            Case 1
                strHruPart = "000" + sHRU

            Case 2
                strHruPart = "00" + sHRU

            Case 3
                strHruPart = "0" + sHRU

            Case 4
                strHruPart = "" + sHRU

            Case Else
                MsgBox("Not allowed " + sHRU + " HRUs", _
                    MsgBoxStyle.Critical, "ERROR")
                Exit Function

        End Select
        sStringFnameHRUs = strSubPart + strHruPart
    End Function
    ''' <summary>
    ''' Formats a number with iDec decimals, a leading zero, no parentheses for negatives and no
    ''' digit grouping. It then pads the number on the left to right-align it within 16 columns and
    ''' appends nSpc spaces.
    ''' </summary>
    Public Function MakeString(ByVal theValue As Object, ByVal iDec As Integer, ByVal nSpc As Integer, ByVal iLeft As Integer)


        theValue = FormatNumber(theValue, iDec, TriState.True, TriState.False, TriState.False)
        Dim sValue As String
        Dim lLenEmp As Long
        ' The padding is 16 minus the length of at most the first iLeft characters: 3.14159 with
        ' iDec 3 and iLeft 16 becomes "3.142" plus 11 spaces before it. With iLeft 2, 14 spaces
        ' are used, so the field grows to 19 characters. A count below zero makes Space throw.
        lLenEmp = 16 - Len(Left(theValue, iLeft))

        If lLenEmp = 0 Then
            sValue = ""
        Else
            sValue = Space(lLenEmp)
        End If

        MakeString = sValue & (theValue) & Space(nSpc)

    End Function
    ''' <summary>
    ''' Counts the day of the year from 1, e.g. 1 February gives 32. The string "01/01/yyyy" means 1
    ''' January whether the current culture reads month or day first. Days truncates the span, so
    ''' the time of day does not change the result.
    ''' </summary>
    Public Function GetJulianDay(ByVal theDate As Date) As Integer

        Dim jYear As Integer
        Dim bDate As Date

        jYear = DateAndTime.Year(theDate)
        bDate = DateValue("01/01/" & jYear)

        GetJulianDay = theDate.Subtract(bDate).Days + 1

    End Function
    ''' <summary>
    ''' Builds one INSERT statement from a range table whose rows give a column name (CRNAME), a
    ''' default (DEFAULT) and a repeat count (REPEAT_VAR). A count of 1 adds the column once. A
    ''' count n above 1 adds CRNAME1 to CRNAMEn, each with the same default: LAYER with count 3 and
    ''' default 0 adds "LAYER1, LAYER2, LAYER3" and "0, 0, 0". Rows with a count of 0 or less add
    ''' nothing. On failure a message is shown and Nothing is returned.
    ''' </summary>
    Public Function GetTableDefaultsSQL(ByVal strRngTable As String, ByVal strOutTable As String) As String
        Try
            Dim i As Integer
            Dim k As Integer
            Dim sSQL As String

            ' create sql statement from range table
            Dim command As OleDbCommand = New OleDbCommand("SELECT * FROM " & strRngTable & ";", cnSwatParam)
            command.CommandTimeout = 30

            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
            adapter.SelectCommand = command
            Dim rngdatatable As DataTable = New DataTable
            adapter.Fill(rngdatatable)


            Dim datainsert As String = "INSERT INTO " & strOutTable & " ("
            Dim datavalues As String = "VALUES ("
            'add column names to sql
            Dim colNumname As Integer
            Dim colNumDef As Integer
            Dim colRepeat As Integer
            Dim colFormat As Integer
            ' IndexOf returns -1 for a missing column, and indexing a row with -1 throws into the
            ' catch.
            colNumname = rngdatatable.Columns.IndexOf("CRNAME")
            colNumDef = rngdatatable.Columns.IndexOf("DEFAULT")
            colRepeat = rngdatatable.Columns.IndexOf("REPEAT_VAR")
            colFormat = rngdatatable.Columns.IndexOf("FORMAT")

            For i = 1 To rngdatatable.Rows.Count - 1
                If rngdatatable.Rows(i)(colRepeat) = 1 Then
                    datainsert = datainsert & rngdatatable.Rows(i)(colNumname) & ", "
                ElseIf rngdatatable.Rows(i)(colRepeat) > 1 Then
                    For k = 1 To rngdatatable.Rows(i)(colRepeat)
                        datainsert = datainsert & rngdatatable.Rows(i)(colNumname) & k & ", "
                    Next
                End If
                'add default values to sql
                If rngdatatable.Rows(i)(colRepeat) = 1 Then
                    ' Defaults are concatenated exactly as stored, with no quoting, so text
                    ' defaults must already carry their own quotes in the range table.
                    datavalues = datavalues & rngdatatable.Rows(i)(colNumDef) & ", "
                ElseIf rngdatatable.Rows(i)(colRepeat) > 1 Then
                    For k = 1 To rngdatatable.Rows(i)(colRepeat)
                        datavalues = datavalues & rngdatatable.Rows(i)(colNumDef) & ", "
                    Next
                End If

            Next
            ' RTrim removes the space of the final ", " separator, so cutting one more character
            ' removes its comma; the same is done for the values list.
            datainsert = RTrim(datainsert)
            datainsert = Left(datainsert, Len(datainsert) - 1)
            datavalues = RTrim(datavalues)
            datavalues = Left(datavalues, Len(datavalues) - 1)
            datainsert = datainsert + ") " + datavalues + ");"

            GetTableDefaultsSQL = datainsert


        Catch ex As Exception
            MsgBox(ex.Message & ": IN, mWriteInputFiles.InsertTableDefaults", MsgBoxStyle.Information, "ArcSWAT")
        End Try

    End Function
    ''' <summary>
    ''' Fills the list with "All" at index 0, followed by every SUBBASIN from the sub table in
    ''' ascending order. The later selection routines treat index 0 as the All choice.
    ''' </summary>
    Public Sub chkSelHrus_Pop(ByRef lstSubbasins As System.Windows.Forms.ListBox)
        If m_wsnProject = "" Then SetTxtInOutPath()
        'populate subs
        Dim i As Integer
        ' Relies on cnSwatInput already being open; SetTxtInOutPath runs above only while
        ' m_wsnProject is still empty.
        Dim command10 As OleDbCommand = New OleDbCommand("SELECT * FROM sub ORDER BY SUBBASIN;", cnSwatInput)
        command10.CommandTimeout = 30

        Dim adapter10 As OleDbDataAdapter = New OleDbDataAdapter
        adapter10.SelectCommand = command10
        Dim subDataSet As DataSet = New DataSet
        adapter10.Fill(subDataSet, "tblSub")
        Dim theSubDataTable As DataTable
        theSubDataTable = subDataSet.Tables("tblSub")

        lstSubbasins.Items.Clear()
        lstSubbasins.Items.Add("All")
        For i = 0 To theSubDataTable.Rows.Count - 1
            lstSubbasins.Items.Add(theSubDataTable.Rows(i)("SUBBASIN"))
        Next
    End Sub

    ''' <summary>
    ''' Stores a WHERE clause for the selected subbasins in the shared strSQLSubWhere, which
    ''' lstLandUse_Pop and lstSoils_Pop add to later. For the listed file types it then fills the
    ''' land-use list with the distinct land uses found in hru under that filter.
    ''' </summary>
    Public Sub lstSubbasins_Pop(ByRef lstSubbasins As System.Windows.Forms.ListBox, ByRef lstLandUse As System.Windows.Forms.ListBox, ByRef lstSoils As System.Windows.Forms.ListBox, ByVal strFile As String)

        Dim i As Integer, j As Integer

        If m_wsnProject = "" Then SetTxtInOutPath()
        strSQLSubWhere = ""
        ' SelectedIndices(0) throws when nothing is selected. Selected indices come in ascending
        ' order, so if "All" is selected, even together with other items, the filter becomes
        ' SUBBASIN >= 0.
        If lstSubbasins.SelectedIndices(0) = 0 Then 'All selected
            strSQLSubWhere = " WHERE ( SUBBASIN >= 0 )"
        Else
            j = 0
            strSQLSubWhere = " WHERE ("
            ' Each selection becomes an OR term: subbasins 2 and 5 give " WHERE ( SUBBASIN = 2 OR
            ' SUBBASIN = 5 )". The values are unquoted, so SUBBASIN is compared as a number.
            For i = 0 To lstSubbasins.SelectedItems.Count - 1
                If j = 0 Then
                    strSQLSubWhere = strSQLSubWhere + " SUBBASIN = " & lstSubbasins.SelectedItems(i)
                Else
                    strSQLSubWhere = strSQLSubWhere + " OR SUBBASIN = " & lstSubbasins.SelectedItems(i)
                End If
                j = j + 1
            Next
            strSQLSubWhere = strSQLSubWhere + " )"
        End If

        ' The land-use list is refreshed only for these display names. For any other file type the
        ' list boxes keep their contents, although strSQLSubWhere has already been replaced.
        If strFile = "Soils (.Sol)" Or strFile = "HRU (.Hru)" Or strFile = "Soil Chemical (.Chm)" Or strFile = "Groundwater (.Gw)" Or strFile = "Management (.Mgt)" Or strFile = "Operations (.Ops)" Or strFile = "Septic (.Sep)" Then
            'populate land uses
            Dim command2 As OleDbCommand = New OleDbCommand("SELECT LANDUSE FROM hru" + strSQLSubWhere + " GROUP BY LANDUSE ORDER BY LANDUSE;", cnSwatInput)
            command2.CommandTimeout = 30

            Dim adapter2 As OleDbDataAdapter = New OleDbDataAdapter
            adapter2.SelectCommand = command2

            Dim myDataSet2 As DataSet = New DataSet
            adapter2.Fill(myDataSet2, "tblLandUse")
            Dim theDataTable7 As DataTable
            theDataTable7 = myDataSet2.Tables("tblLandUse")

            lstLandUse.Items.Clear()
            ' Soils are cleared as well, since any soil list still shown was built from the
            ' previous subbasin filter.
            lstSoils.Items.Clear()
            lstLandUse.Items.Add("All")
            For i = 0 To theDataTable7.Rows.Count - 1

                lstLandUse.Items.Add(theDataTable7.Rows(i)("LANDUSE"))

            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the same subbasin WHERE clause as lstSubbasins_Pop but returns it instead of storing
    ''' it. The local strSQLSubWhere hides the shared one, which stays unchanged, and the land-use
    ''' and soil lists are not touched. On error a message is shown and Nothing is returned.
    ''' </summary>
    Public Function lstSubbasins_Pop_Ponds(ByRef lstSubbasins As System.Windows.Forms.ListBox, ByRef lstLandUse As System.Windows.Forms.ListBox, ByRef lstSoils As System.Windows.Forms.ListBox) As String

        Dim i As Integer, j As Integer
        If m_wsnProject = "" Then SetTxtInOutPath()
        Try

            Dim strSQLSubWhere As String = ""
            If lstSubbasins.SelectedIndices(0) = 0 Then 'All selected
                strSQLSubWhere = " WHERE ( SUBBASIN >= 0 )"
            Else
                j = 0
                strSQLSubWhere = " WHERE ("
                For i = 0 To lstSubbasins.SelectedItems.Count - 1
                    If j = 0 Then
                        strSQLSubWhere = strSQLSubWhere + " SUBBASIN = " & lstSubbasins.SelectedItems(i)
                    Else
                        strSQLSubWhere = strSQLSubWhere + " OR SUBBASIN = " & lstSubbasins.SelectedItems(i)
                    End If
                    j = j + 1
                Next
                strSQLSubWhere = strSQLSubWhere + " )"
            End If

            lstSubbasins_Pop_Ponds = strSQLSubWhere
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try


    End Function
    ''' <summary>
    ''' Stores a parenthesised ID filter without the WHERE keyword in the shared strSQLPndIDWhere,
    ''' so it can follow either WHERE or AND. For example, IDs 3 and 4 give "( ID = 3 OR ID = 4 )",
    ''' and All gives "( ID &gt;= 0 )".
    ''' </summary>
    Public Sub lstPondIDs_Pop_Ponds(ByRef lstPonds As System.Windows.Forms.ListBox, ByRef lstLandUse As System.Windows.Forms.ListBox, ByRef lstSoils As System.Windows.Forms.ListBox)

        Dim i As Integer, j As Integer
        If m_wsnProject = "" Then SetTxtInOutPath()
        Try

            strSQLPndIDWhere = ""
            If lstPonds.SelectedIndices(0) = 0 Then 'All selected
                strSQLPndIDWhere = " ( ID >= 0 )"
            Else
                j = 0
                strSQLPndIDWhere = "("
                For i = 0 To lstPonds.SelectedItems.Count - 1
                    If j = 0 Then
                        strSQLPndIDWhere = strSQLPndIDWhere + " ID = " & lstPonds.SelectedItems(i)
                    Else
                        strSQLPndIDWhere = strSQLPndIDWhere + " OR ID = " & lstPonds.SelectedItems(i)
                    End If
                    j = j + 1
                Next
                strSQLPndIDWhere = strSQLPndIDWhere + " )"
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try


    End Sub
    ''' <summary>
    ''' Stores the land-use filter in strSQLLuWhere, then lists the distinct soils in hru that match
    ''' both it and strSQLSubWhere. lstSubbasins_Pop must therefore have run first: an empty
    ''' strSQLSubWhere would make the query read "FROM hru AND ...".
    ''' </summary>
    Public Sub lstLandUse_Pop(ByRef lstLandUse As System.Windows.Forms.ListBox, ByRef lstSoils As System.Windows.Forms.ListBox)

        Dim i As Integer, j As Integer

        If m_wsnProject = "" Then SetTxtInOutPath()
        strSQLLuWhere = ""

        ' Like '%' matches every non-null LANDUSE, since Jet through OLE DB uses ANSI wildcards.
        If lstLandUse.SelectedIndices(0) = 0 Then  'All selected
            strSQLLuWhere = "( LANDUSE Like '%' )"
        Else
            j = 0
            strSQLLuWhere = ""
            'select land uses
            For i = 0 To lstLandUse.SelectedItems.Count - 1
                ' Names are single-quoted with any embedded quotes doubled, so AGRL and O'K give
                ' "LANDUSE IN ('AGRL','O''K')".
                If j = 0 Then
                    strSQLLuWhere = strSQLLuWhere + "LANDUSE IN ('" & Replace(lstLandUse.SelectedItems(i).ToString, "'", "''") & "'"
                Else
                    strSQLLuWhere = strSQLLuWhere + ",'" & Replace(lstLandUse.SelectedItems(i).ToString, "'", "''") & "'"
                End If
                j = j + 1
            Next
            strSQLLuWhere = strSQLLuWhere + ")"
        End If

        'populate soils
        Dim command3 As OleDbCommand = New OleDbCommand("SELECT SOIL FROM hru" + strSQLSubWhere + " AND " + strSQLLuWhere + " GROUP BY SOIL ORDER BY SOIL;", cnSwatInput)
        command3.CommandTimeout = 30

        Dim adapter3 As OleDbDataAdapter = New OleDbDataAdapter
        adapter3.SelectCommand = command3

        Dim myDataSet3 As DataSet = New DataSet
        adapter3.Fill(myDataSet3, "tblSoil")
        Dim theDataTable3 As DataTable
        theDataTable3 = myDataSet3.Tables("tblSoil")

        lstSoils.Items.Clear()
        lstSoils.Items.Add("All")
        For i = 0 To theDataTable3.Rows.Count - 1
            lstSoils.Items.Add(theDataTable3.Rows(i)("SOIL"))
        Next

    End Sub
    ''' <summary>
    ''' Stores the soil filter in strSQLSoilWhere, using the same All and quoting rules as land
    ''' uses. It then lists the distinct SLOPE_CD values in hru that match the subbasin, land-use
    ''' and soil filters together, so both earlier steps must have run.
    ''' </summary>
    Public Sub lstSoils_Pop(ByRef lstSoils As System.Windows.Forms.ListBox, ByRef lstSlope As System.Windows.Forms.ListBox)

        Dim i As Integer, j As Integer

        If m_wsnProject = "" Then SetTxtInOutPath()
        strSQLSoilWhere = ""
        'soils
        If lstSoils.SelectedIndices(0) = 0 Then 'All selected
            strSQLSoilWhere = "( SOIL Like '%' )"
        Else
            j = 0
            strSQLSoilWhere = ""
            'select soils
            For i = 0 To lstSoils.SelectedItems.Count - 1
                If j = 0 Then
                    strSQLSoilWhere = strSQLSoilWhere + "SOIL IN ('" & Replace(lstSoils.SelectedItems(i).ToString, "'", "''") & "'"
                Else
                    strSQLSoilWhere = strSQLSoilWhere + ",'" & Replace(lstSoils.SelectedItems(i).ToString, "'", "''") & "'"
                End If
                j = j + 1
            Next
            strSQLSoilWhere = strSQLSoilWhere + ")"
        End If
        'populate slope levels
        Dim command3 As OleDbCommand = New OleDbCommand("SELECT SLOPE_CD FROM hru" + strSQLSubWhere + " AND " + strSQLLuWhere + " AND " + strSQLSoilWhere + " GROUP BY SLOPE_CD ORDER BY SLOPE_CD;", cnSwatInput)

        command3.CommandTimeout = 30

        Dim adapter3 As OleDbDataAdapter = New OleDbDataAdapter
        adapter3.SelectCommand = command3

        Dim myDataSet3 As DataSet = New DataSet
        adapter3.Fill(myDataSet3, "tblSlope")
        Dim theDataTable4 As DataTable
        theDataTable4 = myDataSet3.Tables("tblSlope")

        lstSlope.Items.Clear()
        lstSlope.Items.Add("All")
        For i = 0 To theDataTable4.Rows.Count - 1
            lstSlope.Items.Add(theDataTable4.Rows(i)("SLOPE_CD"))
        Next

    End Sub
    ''' <summary>
    ''' Only stores the slope filter in strSQLSlopeWhere and runs no query. SLOPE_CD values are
    ''' quoted, so they are matched as text.
    ''' </summary>
    Public Sub lstSlope_Pop(ByRef lstSlope As System.Windows.Forms.ListBox)
        Dim j As Integer
        Dim i As Integer

        If m_wsnProject = "" Then SetTxtInOutPath()
        strSQLSlopeWhere = ""
        If lstSlope.SelectedIndices(0) = 0 Then 'All selected
            strSQLSlopeWhere = "( SLOPE_CD Like '%' )"
        Else
            j = 0
            strSQLSlopeWhere = ""
            For i = 0 To lstSlope.SelectedItems.Count - 1
                If j = 0 Then
                    strSQLSlopeWhere = strSQLSlopeWhere + "SLOPE_CD IN('" & Replace(lstSlope.SelectedItems(i).ToString, "'", "''") & "'"
                Else
                    strSQLSlopeWhere = strSQLSlopeWhere + ",'" & Replace(lstSlope.SelectedItems(i).ToString, "'", "''") & "'"
                End If
                j = j + 1
            Next
            strSQLSlopeWhere = strSQLSlopeWhere + ")"
        End If
    End Sub
    ''' <summary>
    ''' Drops strTableName from the cnSwatInput database when a user table with exactly that name
    ''' exists. The name match is case-sensitive, and a table that does not exist is passed over
    ''' without any message.
    ''' </summary>
    Public Sub DeleteTable(ByVal strTableName As String, ByVal strDatabase As String)
        Try
            Dim command As OleDbCommand
            Dim myTable As DataTable
            myTable = cnSwatInput.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, Nothing})
            Dim j As Integer
            For j = 0 To myTable.Rows.Count - 1
                ' Only entries of type TABLE are compared, so views and system tables with the
                ' same name are never dropped.
                If myTable.Rows(j).Item("TABLE_TYPE").ToString = "TABLE" Then
                    ' list table names
                    If myTable.Rows(j).Item("TABLE_NAME").ToString = strTableName Then
                        command = New OleDbCommand("DROP TABLE " + strTableName + ";", cnSwatInput)
                        command.ExecuteNonQuery()
                        Exit For
                    End If
                End If
            Next j
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try


    End Sub
    ''' <summary>
    ''' Copies strLinkTbl from the database at strDBLinkTo into cnn's database under the name
    ''' strLinkTblAs. Any existing entry with that name in cnn is dropped first. A Jet SELECT ...
    ''' INTO ... IN statement, run on a second connection to the source database, then writes a
    ''' physical copy into cnn.DataSource.
    ''' </summary>
    Public Sub CreateLinkedAccessTable(ByVal cnn As OleDbConnection, ByVal strDBLinkTo As String, ByVal strLinkTbl As String, ByVal strLinkTblAs As String)
        Try
            Dim command As OleDbCommand
            Dim myTable As DataTable
            myTable = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, Nothing})
            Dim j As Integer
            For j = 0 To myTable.Rows.Count - 1
                ' There is no TABLE_TYPE filter here, so any schema entry with the target name
                ' triggers the DROP.
                If myTable.Rows(j).Item("TABLE_NAME").ToString = strLinkTblAs Then
                    command = New OleDbCommand("DROP TABLE " + strLinkTblAs + ";", cnn)
                    command.ExecuteNonQuery()
                    Exit For
                End If
            Next j
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try

        ' Errors in the drop step are reported but do not stop the copy; if the target table still
        ' exists, SELECT INTO fails and the second catch reports it.
        Dim cnnAccessProj As OleDbConnection
        Try
            cnnAccessProj = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBLinkTo)
            cnnAccessProj.Open()
            Dim command As OleDbCommand = New OleDbCommand("SELECT * INTO " & strLinkTblAs & " IN '" & cnn.DataSource & "' FROM " & strLinkTbl & ";", cnnAccessProj)
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        Finally
            cnnAccessProj.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Validates a text box when it loses focus. The field name is the control name without its
    ''' first three characters, e.g. txtCN2 gives CN2, and it keys both hashtables. strLay is
    ''' appended only for the default lookup, so field ABC with strLay "2" reads its default from
    ''' column ABC2.
    ''' </summary>
    Public Sub InpuValidation_Leave(ByRef theTextBox As TextBox, ByRef hashTabMax As Hashtable, ByRef hashTabMin As Hashtable, ByRef textBoxDefaults As DataTable, Optional ByVal strLay As String = "")
        On Error GoTo ErrHand
        Dim dblDefault As Single
        Dim sFieldName As String
        Dim sDefaultName As String

        Dim mxvalue As Double
        Dim mnvalue As Double
        Dim saveCursor As Cursor
        saveCursor = Cursor.Current

        Dim Name As String
        Name = theTextBox.Name
        'Find out which one
        sFieldName = theTextBox.Name.Substring(3)
        sDefaultName = sFieldName & strLay
        'hashtables get values based on name
        mxvalue = hashTabMax.Item(sFieldName)
        mnvalue = hashTabMin.Item(sFieldName)

        'get dafault valu
        dblDefault = textBoxDefaults.Rows(0)(sDefaultName)

        If theTextBox.Text = "" Then
            MsgBox("You must eneter a value for this parameter.", MsgBoxStyle.Information, "ArcSWAT")
            theTextBox.Text = textBoxDefaults.Rows(0)(sFieldName)
        ElseIf theTextBox.Text <> "" Then
            ' With Option Strict Off the text is converted to Double for these comparisons. Text
            ' that cannot be converted raises an error that jumps to ErrHand, which puts the
            ' default back.
            If theTextBox.Text < mnvalue Or theTextBox.Text > mxvalue Then
                MsgBox(sFieldName + " should be >= " & hashTabMin.Item(sFieldName) & " and <= " & hashTabMax.Item(sFieldName), MsgBoxStyle.Exclamation, "ArcSWAT")
                theTextBox.Text = textBoxDefaults.Rows(0)(sDefaultName)
            End If
        End If



        If Not theTextBox.Text = textBoxDefaults.Rows(0)(sDefaultName) Then
        End If
        saveCursor = Cursor.Current
        Exit Sub
' Any failure lands here, such as a default column missing from the table or non-numeric input,
' and the box is reset to the default found under the layered column name.
ErrHand:
        MsgBox("Error In InputValidation_Leave()" & vbNewLine & Err.Description, MsgBoxStyle.Information, "Error In Input Validation")
        theTextBox.Text = textBoxDefaults.Rows(0)(sDefaultName)
    End Sub
    ''' <summary>
    ''' Uses the same range check as InpuValidation_Leave, but falls back to the caller's
    ''' theDefValue instead of a DataTable row. Empty input, an out-of-range value and non-numeric
    ''' text all put that value back.
    ''' </summary>
    Public Sub InpuValidation_DatabaseLeave(ByRef theTextBox As TextBox, ByRef hashTabMax As Hashtable, ByRef hashTabMin As Hashtable, ByRef theDefValue As String)
        On Error GoTo ErrHand

        Dim saveCursor As Cursor
        saveCursor = Cursor.Current
        'for buttons all "theTextBox.Name" have four character e.g. BTN_BEJ
        Dim strName As String
        Dim theDbLength As Integer
        Dim mxValue As Double
        Dim mnValue As Double
        Dim Name As String
        Name = theTextBox.Name
        'Find out which one
        strName = theTextBox.Name.Substring(3)
        'get dafault valu

        mxValue = hashTabMax.Item(strName)
        ' A key missing from a hashtable gives Nothing, which converts to 0, so that bound becomes
        ' 0 instead of raising an error.
        mnValue = hashTabMin.Item(strName)
        'SWAT requires integer
        'does it have any value?
        If theTextBox.Text = "" Then
            MsgBox("You must eneter a value for this parameter.", MsgBoxStyle.Information, "ArcSWAT")
            'restore old one
            theTextBox.Text = theDefValue
            Exit Sub
        ElseIf theTextBox.Text <> "" Then
            'its a valid number within the range
            If theTextBox.Text < mnValue Or theTextBox.Text > mxValue Then
                MsgBox(strName + " should be >= " & hashTabMin.Item(strName) & " and <= " & hashTabMax.Item(strName), MsgBoxStyle.Exclamation, "ArcSWAT")
                theTextBox.Text = theDefValue
            End If
        End If
        saveCursor = Cursor.Current
        Exit Sub
ErrHand:
        MsgBox("Error In InputValidation_Leave()" & vbNewLine & Err.Description, MsgBoxStyle.Information, "Error In Input Validation")
        theTextBox.Text = theDefValue

    End Sub
    ''' <summary>
    ''' Works like InpuValidation_DatabaseLeave, but the hashtable key comes from theFieldName
    ''' rather than the control name, so controls named without the three-character prefix can be
    ''' checked too.
    ''' </summary>
    Public Sub InpuValidation_DatabaseLeaveSno(ByRef theTextBox As TextBox, ByRef hashTabMax As Hashtable, ByRef hashTabMin As Hashtable, ByRef theDefValue As String, ByRef theFieldName As String)
        On Error GoTo ErrHand

        Dim saveCursor As Cursor
        saveCursor = Cursor.Current
        'for buttons all "theTextBox.Name" have four character e.g. BTN_BEJ
        Dim strName As String
        Dim theDbLength As Integer
        Dim mxValue As Double
        Dim mnValue As Double
        Dim Name As String
        Name = theTextBox.Name

        mxValue = hashTabMax.Item(theFieldName)
        mnValue = hashTabMin.Item(theFieldName)
        'SWAT requires integer
        'does it have any value?
        If theTextBox.Text = "" Then
            MsgBox("You must eneter a value for this parameter.", MsgBoxStyle.Information, "ArcSWAT")
            'restore old one
            theTextBox.Text = theDefValue
            Exit Sub
        ElseIf theTextBox.Text <> "" Then
            'its a valid number within the range
            If theTextBox.Text < mnValue Or theTextBox.Text > mxValue Then
                MsgBox(theFieldName + " should be >= " & hashTabMin.Item(theFieldName) & " and <= " & hashTabMax.Item(theFieldName), MsgBoxStyle.Exclamation, "ArcSWAT")
                theTextBox.Text = theDefValue
            End If
        End If
        saveCursor = Cursor.Current
        Exit Sub
ErrHand:
        MsgBox("Error In InputValidation_Leave()" & vbNewLine & Err.Description, MsgBoxStyle.Information, "Error In Input Validation")
        theTextBox.Text = theDefValue
    End Sub
    Public Function AccessTableExists2(ByRef cn As OleDbConnection, ByRef strTable As String) As Boolean

        Dim i As Integer
        Try
            Dim myTable As DataTable
            myTable = cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            For i = 0 To myTable.Rows.Count - 1
                ' list table names
                If myTable.Rows(i).Item(2) = strTable Then
                    AccessTableExists2 = True
                    Exit Function
                End If
            Next

            AccessTableExists2 = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try


    End Function
    ''' <summary>
    ''' Joins every digit in the string into one number and ignores all other characters, e.g.
    ''' "sub12_a3" gives 123. A result above 2,147,483,647 overflows Integer, and the catch shows a
    ''' message and returns 0.
    ''' </summary>
    Function FindNum(ByVal SomeString As String) As Integer
        Try
            Dim chr As Char
            Dim iReturn As Integer
            For Each chr In SomeString
                If Char.IsDigit(chr) Then
                    iReturn = iReturn * 10 + Char.GetNumericValue(chr)
                End If
            Next
            FindNum = iReturn
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try

    End Function
    ''' <summary>
    ''' Works like the Sno variant but takes any Control, so any control with a Text property can be
    ''' checked.
    ''' </summary>
    Public Sub InpuValidation_DatabaseLeaveWpd(ByRef theTextBox As Control, ByRef hashTabMax As Hashtable, ByRef hashTabMin As Hashtable, ByRef theDefValue As String, ByRef theFieldName As String)
        On Error GoTo ErrHand

        Dim mxValue As Double
        Dim mnValue As Double
        Dim Name As String
        Name = theTextBox.Name

        mxValue = hashTabMax.Item(theFieldName)
        mnValue = hashTabMin.Item(theFieldName)
        'SWAT requires integer
        'does it have any value?
        If theTextBox.Text = "" Then
            MsgBox("You must eneter a value for this parameter.", MsgBoxStyle.Information, "ArcSWAT")
            'restore old one
            theTextBox.Text = theDefValue
            Exit Sub
        ElseIf theTextBox.Text <> "" Then
            'its a valid number within the range
            If theTextBox.Text < mnValue Or theTextBox.Text > mxValue Then
                MsgBox(theFieldName + " should be >= " & hashTabMin.Item(theFieldName) & " and <= " & hashTabMax.Item(theFieldName), MsgBoxStyle.Exclamation, "ArcSWAT")
                theTextBox.Text = theDefValue
            End If
        End If

        Exit Sub
ErrHand:
        MsgBox("Error In InputValidation_Leave()" & vbNewLine & Err.Description, MsgBoxStyle.Information, "Error In Input Validation")
        theTextBox.Text = theDefValue
    End Sub

    ''' <summary>
    ''' Asserts full file access to the path before deleting it through FileSystemObject. Because
    ''' force is False, read-only contents are not removed and raise an error, which goes to the
    ''' caller.
    ''' </summary>
    Public Sub DeleteFolder(ByVal filename As String)
        Dim fso As New FileSystemObjectClass
        Dim fiop As FileIOPermission

        fiop = New FileIOPermission(FileIOPermissionAccess.AllAccess, filename)
        fiop.Assert()


        fso.DeleteFolder(filename, False)
    End Sub

    ''' <summary>
    ''' Opens its own connection to the given parameter database and loads crop, urban, pest, fert,
    ''' till and SEPTWQ, each ordered by its number column, into one DataSet. It then passes each
    ''' table to its Print routine and disposes the connection in every case. All six loads come
    ''' before any Print call, so a failed query means nothing is printed.
    ''' </summary>
    Sub PrintAllDatabaseTables(ByRef m_wsnSwatGDB As String)
        Dim cn1 As OleDbConnection = Nothing
        Try
            cn1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
            cn1.Open()

            ''''''''''''''''''''''''''''''''''''''''''''
            'crops 
            Dim command16 As OleDbCommand = New OleDbCommand("SELECT * FROM crop ORDER BY ICNUM;", cn1)
            command16.CommandTimeout = 30
            Dim adapter17 As OleDbDataAdapter = New OleDbDataAdapter
            adapter17.SelectCommand = command16
            Dim myDataSet17 As DataSet = New DataSet
            adapter17.Fill(myDataSet17, "tblCrop")
            Dim theDataTable17 As DataTable
            theDataTable17 = myDataSet17.Tables("tblCrop")

            ''''''''''''''''''''''''''''''''''''''''''''
            'urban
            command16 = New OleDbCommand("SELECT * FROM urban ORDER BY IUNUM;", cn1)
            command16.CommandTimeout = 30
            ' The single adapter is reused: replacing SelectCommand before each Fill adds a new
            ' named table to the same DataSet.
            adapter17.SelectCommand = command16
            adapter17.Fill(myDataSet17, "tblUrban")
            Dim theDataTable18 As DataTable
            theDataTable18 = myDataSet17.Tables("tblUrban")

            ''''''''''''''''''''''''''''''''''''''''''''
            'pest 
            command16 = New OleDbCommand("SELECT * FROM pest ORDER BY IPNUM;", cn1)
            command16.CommandTimeout = 30
            adapter17.SelectCommand = command16
            adapter17.Fill(myDataSet17, "tblPest")
            Dim theDataTable19 As DataTable
            theDataTable19 = myDataSet17.Tables("tblPest")
            ''''''''''''''''''''''''''''''''''''''''''''
            'fert 
            command16 = New OleDbCommand("SELECT * FROM fert ORDER BY IFNUM;", cn1)
            command16.CommandTimeout = 30
            adapter17.SelectCommand = command16
            adapter17.Fill(myDataSet17, "tblFert")
            Dim theDataTable20 As DataTable
            theDataTable20 = myDataSet17.Tables("tblFert")
            ''''''''''''''''''''''''''''''''''''''''''''
            'TILL 
            command16 = New OleDbCommand("SELECT * FROM till ORDER by ITNUM;", cn1)
            command16.CommandTimeout = 30
            adapter17.SelectCommand = command16
            adapter17.Fill(myDataSet17, "tblTill")
            Dim theDataTable22 As DataTable
            theDataTable22 = myDataSet17.Tables("tblTill")

            ''''''''''''''''''''''''''''''''''''''''''''
            'SEPTWQ 
            command16 = New OleDbCommand("SELECT * FROM SEPTWQ ORDER by IST;", cn1)
            command16.CommandTimeout = 30
            adapter17.SelectCommand = command16
            adapter17.Fill(myDataSet17, "tblSeptWq")
            Dim theDataTable23 As DataTable
            theDataTable23 = myDataSet17.Tables("tblSeptWq")
            PrintCrop(theDataTable17)
            PrintUrban(theDataTable18)
            PrintPest(theDataTable19)
            PrintFert(theDataTable20)

            PrintTill(theDataTable22)
            PrintSeptWq(theDataTable23)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        Finally
            If Not cn1 Is Nothing Then cn1.Dispose()
        End Try
    End Sub

    '' <summary>
    ''  Read registry key for project
    '' </summary>
    Public Function ReadProjectKey() As String
        Try
            Dim strMDBName As String

            ' GetValue returns the supplied "" when only the value is missing, but returns Nothing
            ' when the key itself is absent. ToString then fails, so the catch shows a message and
            ' returns "ERR".
            strMDBName = Registry.GetValue("HKEY_CURRENT_USER\Software\GarteVan\ArcSWAT", "CurrentProject", "").ToString
            ReadProjectKey = strMDBName
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
            ReadProjectKey = "ERR"
        End Try
    End Function

    '' <summary>
    ''  Write registry key for project
    '' </summary>
    Public Function WriteProjectKey(ByRef sGDBPath As String) As Boolean
        Try
            ' SetValue creates the key when needed and stores the path as a string value; True is
            ' returned only when this write succeeds.
            Registry.SetValue("HKEY_CURRENT_USER\Software\GarteVan\ArcSWAT", "CurrentProject", sGDBPath)
            WriteProjectKey = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
            WriteProjectKey = False
        End Try

    End Function

End Module
