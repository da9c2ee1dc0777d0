' Shared helpers for an input-editing user interface: path and quote trimming, zero-padded and
' fixed-width text for input files, cascading list-box filters, table maintenance through
' ADO/ADOX, and range checks on text boxes. The filter routines form a chain: chkSelHrus_Pop fills
' the subbasin list, then lstSubbasins_Pop, lstLandUse_Pop, lstSoils_Pop and lstSlope_Pop each
' turn the current selection into a SQL condition held in a shared string. Each later query joins
' the conditions built before it, so the routines must run in that order against the open
' cnSwatInput connection. Every list gets "All" at index 0, and each routine checks for that entry
' to pick a match-everything condition.
Imports ADODB
Imports ADOX
Imports System.IO.File
Imports ADODB.DataTypeEnum
Imports System.Data.OleDb


Module mInputFileEdit_Functions


    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Long)

    ''' <summary>
    ''' Scans backward for the last backslash and returns everything before it, so "C:\a\b.txt"
    ''' gives "C:\a". With no backslash, or with one only as the first character, nothing is
    ''' assigned and the result is Nothing.
    ''' </summary>
    Function FileDir(ByRef sPath As String) As String
        On Error GoTo ErrHandler
        Dim i As Short
        Dim sChar As String


        For i = Len(sPath) To 1 Step -1
            sChar = Mid(sPath, i, 1)
            If sChar = "\" Then Exit For
        Next i

        If i > 1 Then FileDir = Mid(sPath, 1, i - 1)


ExitHere:
        Exit Function

ErrHandler:
        Resume ExitHere
    End Function
    ''' <summary>
    ''' Takes the text after the last backslash, so "C:\a\b.txt" gives "b.txt". With no backslash, i
    ''' ends at 0 and the whole string is returned. bNoExtension strips only a three-letter
    ''' extension: a "." must sit fourth from the end, so "b.txt" becomes "b", while "b.jpeg" is
    ''' left as it is.
    ''' </summary>
    Function FileName(ByVal sFilePath As String, Optional ByRef bNoExtension As Boolean = False) As String
        On Error GoTo ErrHandler
        Dim i As Short
        Dim iStart As Short
        Dim sChar As String

        ' Quotes are removed first so that a quoted path such as "C:\a\b.txt" with its quotes
        ' still ends in the real file name and not a quote mark.
        sFilePath = RemoveQuotes(sFilePath)

        For i = Len(sFilePath) To 1 Step -1
            sChar = Mid(sFilePath, i, 1)
            If sChar = "\" Then Exit For
        Next i

        iStart = i + 1
        If iStart - 1 = Len(sFilePath) Then
            FileName = Left(sFilePath, 1)
        Else
            FileName = Mid(sFilePath, iStart)
        End If
        If bNoExtension Then
            If Len(FileName) > 3 Then
                If Mid(FileName, Len(FileName) - 3, 1) = "." Then
                    If Len(FileName) > 4 Then
                        FileName = Mid(FileName, 1, Len(FileName) - 4)
                    Else
                        FileName = ""
                    End If

                End If
            End If
        End If


ExitHere:
        Exit Function

ErrHandler:
        If Len(FileName) > 0 Then Exit Function
        FileName = sFilePath
        Resume ExitHere
    End Function
    ''' <summary>
    ''' Trims the value and then drops at most one quote mark, double or single, from each end. The
    ''' two ends are checked separately, so mismatched or one-sided quotes are also removed: 'abc"
    ''' and "abc both give abc.
    ''' </summary>
    Function RemoveQuotes(ByVal sTempExp As Object) As String
        On Error GoTo ErrHandler


        sTempExp = Trim(sTempExp)
        RemoveQuotes = sTempExp


        ' A value that is only one quote character is returned as an empty string instead of being
        ' cut.
        If sTempExp <> """"c And sTempExp <> "'"c Then
            If Left(Trim(sTempExp), 1) = """" Or Left(Trim(sTempExp), 1) = "'" Or _
                Right(Trim(sTempExp), 1) = """" Or Right(Trim(sTempExp), 1) = "'" Then

                If Left(Trim(sTempExp), 1) = """" Or Left(Trim(sTempExp), 1) = "'" Then _
                    sTempExp = Mid(sTempExp, 2)

                If Right(Trim(sTempExp), 1) = """" Or Right(Trim(sTempExp), 1) = "'" Then _
                    sTempExp = Mid(sTempExp, 1, Len(sTempExp) - 1)

                RemoveQuotes = sTempExp
            Else
                RemoveQuotes = sTempExp
            End If
        Else
            RemoveQuotes = ""
        End If
ExitHere:
        Exit Function

ErrHandler:
        RemoveQuotes = sTempExp
        Resume ExitHere
    End Function


    ''' <summary>
    ''' The "All" entry added first sits at index 0, and lstSubbasins_Pop relies on that position
    ''' when it tests SelectedIndices(0).
    ''' </summary>
    Public Sub chkSelHrus_Pop(ByRef lstSubbasins As System.Windows.Forms.ListBox)
        'This procedure allows users to select a number of sub-watersheds
        'in the watershed definition form window.  Here users can delineate
        'which subbasins will be select.
        Dim dtSubbasins As DataTable
        Dim dsSub As DataSet
        Dim daSub As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim i As Integer
        cmd = New OleDbCommand("SELECT * FROM sub ORDER BY SUBBASIN;", cnSwatInput)
        cmd.CommandTimeout = 30
        daSub = New OleDbDataAdapter()
        daSub.SelectCommand = cmd


        'Fill the dataset with the subbasin numbers from the Sub column with the type "tblSub".
        dsSub = New DataSet
        daSub.Fill(dsSub, "tblSub")

        dtSubbasins = dsSub.Tables("tblSub")


        lstSubbasins.Items.Clear()
        lstSubbasins.Items.Add("All")

        For i = 0 To dtSubbasins.Rows.Count - 1
            lstSubbasins.Items.Add(dtSubbasins.Rows(i).Item("SUBBASIN"))
        Next
    End Sub


    ''' <summary>
    ''' At least one item must be selected, because SelectedIndices(0) raises on an empty selection.
    ''' Selecting 3 and 7 gives " WHERE ( SUBBASIN = 3 OR SUBBASIN = 7 )", and a selection that
    ''' includes "All" gives the SUBBASIN &gt;= 0 condition, because index 0 comes first.
    ''' strSQLSubWhere is the only fragment that carries the WHERE keyword, so the later fragments
    ''' are joined after it with AND.
    ''' </summary>
    Public Sub lstSubbasins_Pop(ByRef lstSubbasins As System.Windows.Forms.ListBox, ByRef lstLandUse As System.Windows.Forms.ListBox, ByRef lstSoils As System.Windows.Forms.ListBox, ByVal strFile As String)
        'lstSubbasin_Pop and Build strSQLSubAnd based on selected subbasins
        strSQLSubWhere = ""
        Dim cmd As OleDbCommand
        Dim daSub As OleDbDataAdapter
        Dim dsSub As DataSet
        Dim dtSub As DataTable
        Dim i As Integer
        Dim iCount As Integer
        If lstSubbasins.SelectedIndices(0) = 0 Then
            strSQLSubWhere = " WHERE ( SUBBASIN >= 0 )"
        Else
            iCount = 0
            strSQLSubWhere = " WHERE ("
            For i = 0 To lstSubbasins.SelectedItems.Count - 1
                If iCount = 0 Then
                    strSQLSubWhere = strSQLSubWhere & " SUBBASIN = " & lstSubbasins.SelectedItems.Item(i)
                Else
                    strSQLSubWhere = strSQLSubWhere & " OR SUBBASIN = " & lstSubbasins.SelectedItems.Item(i)
                End If
                iCount = iCount + 1
            Next
            strSQLSubWhere = strSQLSubWhere & " )"
        End If

        ' The land use list is rebuilt only for these seven file types, and for any other file
        ' type both lists keep their contents. The soil list is cleared here because its entries
        ' depend on the land use selection, which is now stale.
        If strFile = "Soils (.Sol)" Or strFile = "HRU (.Hru)" Or strFile = "Soil Chemical (.Chm)" Or strFile = "Groundwater (.Gw)" Or strFile = "Management (.Mgt)" Or strFile = "Operations (.Ops)" Or strFile = "Septic (.Sep)" Then
            cmd = New OleDbCommand("SELECT LANDUSE FROM hru" + strSQLSubWhere + " GROUP BY LANDUSE ORDER BY LANDUSE;", cnSwatInput)
            cmd.CommandTimeout = 30
            daSub = New OleDbDataAdapter()
            daSub.SelectCommand = cmd
            dsSub = New DataSet()
            daSub.Fill(dsSub, "tblLandUse")
            dtSub = dsSub.Tables("tblLandUse")
            lstLandUse.Items.Clear()
            lstSoils.Items.Clear()
            lstLandUse.Items.Add("All")
            For i = 0 To dtSub.Rows.Count - 1
                lstLandUse.Items.Add(dtSub.Rows(i).Item("LANDUSE"))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Needs strSQLSubWhere from lstSubbasins_Pop already set. Choosing AGRL and FRST gives
    ''' "LANDUSE IN ('AGRL','FRST')", while "All" gives a LIKE '%' condition that matches every
    ''' non-null land use.
    ''' </summary>
    Public Sub lstLandUse_Pop(ByRef lstLandUse As System.Windows.Forms.ListBox, ByRef lstSoils As System.Windows.Forms.ListBox)
        'lstLandUse_Pop and Build strSQLLuWhere based on selected land uses
        strSQLLuWhere = ""
        Dim i As Integer
        Dim cmd As OleDbCommand
        Dim daLu As OleDbDataAdapter
        Dim dsLu As DataSet
        Dim dtLu As DataTable
        Dim iCount As Integer
        If lstLandUse.SelectedIndices(0) = 0 Then
            strSQLLuWhere = "( LANDUSE Like '%' )"
        Else
            iCount = 0
            strSQLLuWhere = ""
            For i = 0 To lstLandUse.SelectedItems.Count - 1
                If iCount = 0 Then
                    strSQLLuWhere = strSQLLuWhere & "LANDUSE IN ('" & lstLandUse.SelectedItems.Item(i) & "'"
                Else
                    strSQLLuWhere = strSQLLuWhere & ",'" & lstLandUse.SelectedItems.Item(i) & "'"
                End If
                iCount = iCount + 1
            Next
            strSQLLuWhere = strSQLLuWhere & ")"
        End If
        'Pop lstSoils
        cmd = New OleDbCommand("SELECT SOIL FROM hru" & strSQLSubWhere & " AND " & strSQLLuWhere & " GROUP BY SOIL ORDER BY SOIL;", cnSwatInput)
        cmd.CommandTimeout = 30
        daLu = New OleDbDataAdapter()
        daLu.SelectCommand = cmd
        dsLu = New DataSet()
        daLu.Fill(dsLu, "tblSoil")
        dtLu = dsLu.Tables("tblSoil")
        lstSoils.Items.Clear()
        lstSoils.Items.Add("All")
        For i = 0 To dtLu.Rows.Count - 1
            lstSoils.Items.Add(dtLu.Rows(i).Item("SOIL"))
        Next
    End Sub

    ''' <summary>
    ''' Adds the soil condition to the subbasin and land use conditions built earlier, then fills
    ''' the slope list with the distinct SLOPE_CD values of HRUs that meet all three.
    ''' </summary>
    Public Sub lstSoils_Pop(ByRef lstSoils As System.Windows.Forms.ListBox, ByRef lstSlope As System.Windows.Forms.ListBox)
        'lstSoil_Pop and Build strSQLSoilWhere from selected soils
        strSQLSoilWhere = ""
        Dim i As Integer
        Dim cmd As OleDbCommand
        Dim daSoil As OleDbDataAdapter
        Dim dsSoil As DataSet
        Dim dtSoil As DataTable
        Dim iCount As Integer
        If lstSoils.SelectedIndices(0) = 0 Then
            strSQLSoilWhere = "( SOIL Like '%' )"
        Else
            iCount = 0
            strSQLSoilWhere = ""
            For i = 0 To lstSoils.SelectedItems.Count - 1
                If iCount = 0 Then
                    strSQLSoilWhere = strSQLSoilWhere & "SOIL IN ('" & lstSoils.SelectedItems.Item(i) & "'"
                Else
                    strSQLSoilWhere = strSQLSoilWhere & ",'" & lstSoils.SelectedItems.Item(i) & "'"
                End If
                iCount = iCount + 1
            Next
            strSQLSoilWhere = strSQLSoilWhere & ")"
        End If
        cmd = New OleDbCommand("SELECT SLOPE_CD FROM hru" & strSQLSubWhere & " AND " & strSQLLuWhere & " AND " & strSQLSoilWhere & " GROUP BY SLOPE_CD ORDER BY SLOPE_CD;", cnSwatInput)
        cmd.CommandTimeout = 30
        daSoil = New OleDbDataAdapter()
        daSoil.SelectCommand = cmd
        dsSoil = New DataSet()
        daSoil.Fill(dsSoil, "tblSlope")
        dtSoil = dsSoil.Tables("tblSlope")
        lstSlope.Items.Clear()
        lstSlope.Items.Add("All")
        For i = 0 To dtSoil.Rows.Count - 1
            lstSlope.Items.Add(dtSoil.Rows(i).Item("SLOPE_CD"))
        Next
    End Sub

    ''' <summary>
    ''' Only builds strSQLSlopeWhere and runs no query, because nothing further down the chain needs
    ''' to be refilled. Selecting "0-2" gives "SLOPE_CD IN('0-2')".
    ''' </summary>
    Public Sub lstSlope_Pop(ByRef lstSlope As System.Windows.Forms.ListBox)
        'lstSlope_Pop and Build strSQLSlopeWhere from selected slopes
        strSQLSlopeWhere = ""
        Dim iCount As Integer
        Dim i As Integer
        If lstSlope.SelectedIndices(0) = 0 Then
            strSQLSlopeWhere = "( SLOPE_CD Like '%' )"
        Else
            iCount = 0
            strSQLSlopeWhere = ""
            For i = 0 To lstSlope.SelectedItems.Count - 1
                If iCount = 0 Then
                    strSQLSlopeWhere = strSQLSlopeWhere & "SLOPE_CD IN('" & lstSlope.SelectedItems.Item(i) & "'"
                Else
                    strSQLSlopeWhere = strSQLSlopeWhere & ",'" & lstSlope.SelectedItems.Item(i) & "'"
                End If
                iCount = iCount + 1
            Next
            strSQLSlopeWhere = strSQLSlopeWhere & ")"
        End If
    End Sub

    ''' <summary>
    ''' Opens a second connection to the Jet 4.0 file so the ADOX catalog can drop the table.
    ''' </summary>
    Public Sub DeleteTable(ByVal strTableName As String, ByVal strDatabase As String)
        Dim cnn As Connection = New ConnectionClass()
        Dim cat As Catalog = New CatalogClass()

        ' The shared cnSwatInput stays closed while the second connection deletes the table. It is
        ' reopened at the end even when an exception occurs, and the exception is then passed on.
        cnSwatInput.Close()
        On Error GoTo ReopenInput

        cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabase, "", "", -1)
        cat.ActiveConnection = cnn
        Dim ntables As Integer = cat.Tables.Count
        ' Delete failures are ignored, so a table name that is not present leaves the database
        ' unchanged and raises nothing.
        On Error Resume Next
        cat.Tables.Delete(strTableName)
        On Error GoTo ReopenInput
        cnn.Close()
ReopenInput:
        Dim openError As Exception = Err.GetException()
        On Error GoTo 0
        cnSwatInput.Open()
        If openError IsNot Nothing Then Throw openError
    End Sub

    ''' <summary>
    ''' Returns the management edit form to a blank state: every parameter label and input is hidden
    ''' and emptied, and the combo boxes are reset to the Simple style with their item lists
    ''' cleared.
    ''' </summary>
    Public Sub ClearMgtOpParams()
        ' Clear management form operation parameters
        With frmMgtEditForm
            .lblA.Visible = False
            .cboA.Visible = False
            .cboA.Items.Clear()
            .cboA.DropDownStyle = ComboBoxStyle.Simple
            .cboA.Text = ""
            .lblB.Visible = False
            .cboB.Visible = False
            .cboB.Items.Clear()
            .cboB.DropDownStyle = ComboBoxStyle.Simple
            .cboB.Text = ""
            .lbl1.Visible = False
            .cbo1.Items.Clear()
            .cbo1.DropDownStyle = ComboBoxStyle.Simple
            .cbo1.Visible = False
            .cbo1.Text = ""
            .lbl2.Visible = False
            .txt2.Visible = False
            .txt2.Text = ""
            .lbl3.Visible = False
            .txt3.Visible = False
            .txt3.Text = ""
            .lbl4.Visible = False
            .txt4.Visible = False
            .txt4.Text = ""
            .lbl5.Visible = False
            .txt5.Visible = False
            .txt5.Text = ""
            .lbl6.Visible = False
            .txt6.Visible = False
            .txt6.Text = ""
            .lbl7.Visible = False
            .txt7.Visible = False
            .txt7.Text = ""
            .lbl8.Visible = False
            .txt8.Visible = False
            .txt8.Text = ""
        End With

    End Sub

    ''' <summary>
    ''' Pads to five digits and then appends "0000", so "23" gives "000230000", nine characters in
    ''' all. An empty string or one longer than five characters shows the error message and returns
    ''' Nothing.
    ''' </summary>
    Function sStringFname(ByVal sString As String)
        'sStringFname is used to make strings with length of 5
        '(i.e. add zeroes to the sString until the length = 5)
        'given by the sub basin number, followed by "0000".
        Dim lStrLen As Long
        lStrLen = Len(sString)
        Select Case lStrLen
            Case 1
                sStringFname = "0000" & sString
            Case 2
                sStringFname = "000" & sString
            Case 3
                sStringFname = "00" & sString
            Case 4
                sStringFname = "0" & sString
            Case 5
                sStringFname = "" & sString
            Case Else
                MsgBox("Not allowed " & sString & " subbasins", MsgBoxStyle.Critical, "ERROR")
                Exit Function
        End Select
        sStringFname = sStringFname + "0000"
    End Function
    ''' <summary>
    ''' When the text is longer than the column, the width becomes the text length plus one, so the
    ''' result keeps a single leading space, such as " Some Text Here". That space keeps adjacent
    ''' columns apart.
    ''' </summary>
    Function StringRight(ByVal sString As String, ByVal lColumnSize As Long) As String
        'StringRight is used to "pad" a string with spaces on the left
        'based on the column size
        'i.e. "1", 5  = "    1"
        'e.g. "Some Text Here", 5 = "Some Text Here"
        On Error GoTo ErrHandler
        If Len(sString) > lColumnSize Then lColumnSize = Len(sString) + 1
        StringRight = RSet(sString, lColumnSize)

ExitHere:
        Exit Function

ErrHandler:
        MsgBox(Err.Description)
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Same widening rule as StringRight, with the pad placed on the right. "Some Text Here" with
    ''' width 5 becomes "Some Text Here " with one trailing space.
    ''' </summary>
    Function StringLeft(ByVal sString As String, ByVal lColumnSize As Integer) As String
        'StringLeft is used to "pad" a string with spaces on the right
        'based on the column size
        'i.e. "Hello", 10 = "Hello     "
        'e.g. "Some Text Here", 5 = "Some Text Here"
        On Error GoTo ErrHandler
        If Len(sString) > lColumnSize Then lColumnSize = Len(sString) + 1
        StringLeft = LSet(sString, lColumnSize)

ExitHere:
        Exit Function

ErrHandler:
        MsgBox(Err.Description)
        Resume ExitHere
    End Function
    ''' <summary>
    ''' The subbasin is padded to five digits and the HRU to four, so "12" and "3" give "000120003".
    ''' A length outside 1 to 5, or 1 to 4 for the HRU, shows a message and returns Nothing.
    ''' </summary>
    Function sStringFnameHRUs(ByVal sSub As String, ByVal sHRU As String)
        'sStringFnameHRUs is used to make sub strings and hru strings with length of 5 and 4 respectively
        '(i.e. add zeroes to the sString until the length = 5 for sub and 4 for HRUs)
        'given by the sub basin number and HRU number combination.
        Dim lStrLen As Long
        Dim sSubStr As String
        Dim sHRUStr As String
        lStrLen = Len(sSub)
        Select Case lStrLen
            Case 1
                sSubStr = "0000" & sSub
            Case 2
                sSubStr = "000" & sSub
            Case 3
                sSubStr = "00" & sSub
            Case 4
                sSubStr = "0" & sSub
            Case 5
                sSubStr = "" & sSub
            Case Else
                MsgBox("Not allowed " & sSub & " subbasins", MsgBoxStyle.Critical, "ERROR")
                GoTo ExitSub
        End Select
        lStrLen = Len(sHRU)
        Select Case lStrLen
            Case 1
                sHRUStr = "000" & sHRU
            Case 2
                sHRUStr = "00" & sHRU
            Case 3
                sHRUStr = "0" & sHRU
            Case 4
                sHRUStr = "" & sHRU
            Case Else
                MsgBox("Not allowed " & sHRU & " HRUs", MsgBoxStyle.Critical, "ERROR")
                GoTo ExitSub
        End Select
        sStringFnameHRUs = sSubStr & sHRUStr
ExitSub:
    End Function
    ''' <summary>
    ''' Formats with iDec decimals, a leading zero, no parentheses and no digit grouping. Only the
    ''' first iLeft characters count toward a 16-character right-aligned field. For 3.14159 with
    ''' iDec 2 and iLeft 4, "3.14" is 4 long, so L = 12, and 12 spaces, "3.14" and nSpc spaces are
    ''' returned.
    ''' </summary>
    Function MakeString(ByVal theValue As Object, ByVal iDec As Integer, ByVal nSpc As Integer, ByVal iLeft As Integer)
        'MakeString is used to make sure that all the numbers used in the APEX input files
        '(specially land use files) will be in the right place and have enough
        'spaces in between.
        Dim strTemp As String
        Dim L As Long
        theValue = FormatNumber(theValue, iDec, TriState.True, TriState.False, TriState.False)
        L = 16 - Len(Left(theValue, iLeft))
        If L = 0 Then
            strTemp = ""
        Else
            ' If the counted part is longer than 16, L is negative and Space raises an
            ' ArgumentException.
            strTemp = Space(L)
        End If
        MakeString = strTemp + CStr(theValue) + Space(nSpc)
    End Function


    ''' <summary>
    ''' The caller owns cnn and must pass it open on the target Access file. The new table is a
    ''' link: it holds no data and points to strLinkTbl in strDBLinkTo.
    ''' </summary>
    Sub CreateLinkedAccessTable(ByVal cnn As ADODB.Connection, ByVal strDBLinkTo As String, ByVal strLinkTbl As String, ByVal strLinkTblAs As String)

        ' creates a linked Access table

        Dim cat As New Catalog
        Dim i As Integer
        cat.ActiveConnection = cnn


        Dim tbl As New Table

        ' first, delete it if it already exists
        For i = 0 To cat.Tables.Count - 1
            If cat.Tables(i).Name = strLinkTblAs Then
                cat.Tables.Delete(i)
                Exit For
            End If
        Next


        ' append the table, set properties 
        With tbl
            .Name = strLinkTblAs
            .ParentCatalog = cat
            ' These Jet provider properties make Append create a link table that points to
            ' strLinkTbl in the file strDBLinkTo, and not a new empty table.
            .Properties("Jet OLEDB:Create Link").Value = True
            .Properties("Jet OLEDB:Link Datasource").Value = strDBLinkTo
            .Properties("Jet OLEDB:Remote Table Name").Value = strLinkTbl
        End With

        ' Errors from Append are passed on to the caller.
        On Error Resume Next
        cat.Tables.Append(tbl)
        Dim appendError As Exception = Err.GetException()
        On Error GoTo 0
        If appendError IsNot Nothing Then Throw appendError

        cat = Nothing

    End Sub
    ''' <summary>
    ''' Builds the string one space at a time, so a count of zero or less returns "".
    ''' </summary>
    Function SpaceString(ByVal NumbChar As Integer) As String
        Dim i As Integer
        Dim strTemp As String = ""

        For i = 0 To NumbChar - 1
            strTemp = strTemp & " "
        Next
        Return strTemp
    End Function


    ''' <summary>
    ''' The field key is the text box name without its three-character prefix, so "txtCN2" looks up
    ''' "CN2" in both hashtables and in row 0 of textBoxDefaults. Empty text, or a value outside the
    ''' min to max range, is replaced with the default. Non-numeric text fails the conversion, goes
    ''' to the handler, and is also reset to the default.
    ''' </summary>
    Public Sub InpuValidation_Leave(ByRef theTextBox As System.Windows.Forms.TextBox, ByRef hashTabMax As Hashtable, ByRef hashTabMin As Hashtable, ByRef textBoxDefaults As DataTable)
        On Error GoTo ErrHandler

        Dim theName As String = theTextBox.Name
        Dim thefieldName As String = theTextBox.Name.Substring(3)
        ' A key missing from the hashtable gives Nothing, which becomes 0 as a Single.
        Dim iMax As Single = hashTabMax.Item(thefieldName)
        Dim iMin As Single = hashTabMin.Item(thefieldName)
        Dim iDefault As Single = textBoxDefaults.Rows(0).Item(thefieldName)

        If theTextBox.Text = "" Then
            MsgBox("You must eneter a value for this parameter.", MsgBoxStyle.Information, "ArcAPEX")
            theTextBox.Text = textBoxDefaults.Rows(0).Item(thefieldName)
        ElseIf theTextBox.Text <> "" Then
            If CType(theTextBox.Text, Single) < iMin Or CType(theTextBox.Text, Single) > iMax Then
                MsgBox(thefieldName & " should be >= " & hashTabMin.Item(thefieldName) & " and <= " & hashTabMax.Item(thefieldName), MsgBoxStyle.Exclamation, "ArcAPEX")
                theTextBox.Text = textBoxDefaults.Rows(0).Item(thefieldName)
            End If
        End If
        If theTextBox.Text <> textBoxDefaults.Rows(0).Item(thefieldName) Then
        End If
        Exit Sub
ErrHandler:
        MsgBox("Error In mInputFileEdit_Functions.InputValidation_Leave()" & vbCrLf & Err.Description, MsgBoxStyle.Information, "Error In Input Validation")
        theTextBox.Text = textBoxDefaults.Rows(0).Item(thefieldName)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Works like InpuValidation_Leave but compares as Double and takes the default value as an
    ''' argument instead of reading it from a table.
    ''' </summary>
    Public Sub InpuValidation_DatabaseLeave(ByRef theTextBox As System.Windows.Forms.TextBox, ByRef hashTabMax As Hashtable, ByRef hashTabMin As Hashtable, ByRef theDefValue As String)
        On Error GoTo ErrHandler

        Dim theName As String = theTextBox.Name
        Dim thefieldName As String = theTextBox.Name.Substring(3)
        Dim iMax As Double = hashTabMax.Item(thefieldName)
        Dim iMin As Double = hashTabMin.Item(thefieldName)

        If theTextBox.Text = "" Then
            MsgBox("You must eneter a value for this parameter.", MsgBoxStyle.Information, "ArcSWAT")
            theTextBox.Text = theDefValue
        ElseIf theTextBox.Text <> "" Then
            If CType(theTextBox.Text, Double) < iMin Or CType(theTextBox.Text, Double) > iMax Then
                MsgBox(thefieldName & " should be >= " & hashTabMin.Item(thefieldName) & " and <= " & hashTabMax.Item(thefieldName), MsgBoxStyle.Exclamation, "ArcSWAT")
                theTextBox.Text = theDefValue
            End If
        End If

        Exit Sub
ErrHandler:
        MsgBox("Error In mInputFileEdit_Functions.InputValidation_Leave()" & vbCrLf & Err.Description, MsgBoxStyle.Information, "Error In Input Validation")
        theTextBox.Text = theDefValue
        Exit Sub
    End Sub

    ''' <summary>
    ''' Works like InpuValidation_DatabaseLeave, except that the caller supplies the field key, so
    ''' the text box name does not need to follow the prefix pattern.
    ''' </summary>
    Public Sub InpuValidation_DatabaseLeaveSno(ByRef theTextBox As System.Windows.Forms.TextBox, ByRef hashTabMax As Hashtable, ByRef hashTabMin As Hashtable, ByRef theDefValue As String, ByRef theFieldName As String)
        On Error GoTo ErrHandler

        Dim theName As String = theTextBox.Name
        Dim iMax As Double = hashTabMax.Item(theFieldName)
        Dim iMin As Double = hashTabMin.Item(theFieldName)

        If theTextBox.Text = "" Then
            MsgBox("You must eneter a value for this parameter.", MsgBoxStyle.Information, "ArcSWAT")
            theTextBox.Text = theDefValue
        ElseIf theTextBox.Text <> "" Then
            If CType(theTextBox.Text, Double) < iMin Or CType(theTextBox.Text, Double) > iMax Then
                MsgBox(theFieldName & " should be >= " & hashTabMin.Item(theFieldName) & " and <= " & hashTabMax.Item(theFieldName), MsgBoxStyle.Exclamation, "ArcSWAT")
                theTextBox.Text = theDefValue
            End If
        End If


        Exit Sub
ErrHandler:
        MsgBox("Error In mInputFileEdit_Functions.InputValidation_Leave()" & vbCrLf & Err.Description, MsgBoxStyle.Information, "Error In Input Validation")
        theTextBox.Text = theDefValue
        Exit Sub
    End Sub

    'Used to verify if a Table exists
    'in a Data Base
    Public Function AccessTableExists2(ByRef cn As OleDbConnection, ByRef strTable As String) As Boolean
        Dim schemaTable As DataTable
        Dim currRowValue As Integer


        ' The restriction array filters on TABLE_TYPE, the fourth restriction, so only user tables
        ' are listed and views and system tables are left out.
        schemaTable = cn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

        For currRowValue = 0 To schemaTable.Rows.Count - 1

            ' Column 2 of the Tables schema rowset is TABLE_NAME. The loop returns True on the
            ' first match and False once all rows are checked.
            If schemaTable.Rows(currRowValue).Item(2) = strTable Then
                Return True
            End If
        Next
        Return False
    End Function
End Module
