' Lets the user edit one reservoir's parameters, held in row 0 of tbRes, and write the changes
' back to the res table over cnSwatInput. ArrayParam is the shared state: for each tbRes column
' index i, ArrayParam(i, 0) keeps the value as loaded and ArrayParam(i, 1) keeps the value as
' edited. Cancel and a successful Save reload both entries from the table. The month combo swaps
' one 12-column block in and out of the twelve month boxes. Save copies the controls into the
' edited entries and builds an UPDATE from only the columns whose two entries differ. When outflow
' option 1 or 3 is chosen, Save first replaces the reservoir's TimeSeries rows from the file
' picked through cmdFile.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class frmResEdit
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the shared input connection before the form, so no handler here can still use it
    ''' after exit.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        cnSwatInput.Close()
        Me.Close()
    End Sub

    'this sub activates basic reservoir information editing
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Save and Cancel stay unusable until this runs, so editing always starts here.
        grpRes.Enabled = True
        grpMang.Enabled = True
        grpMonth.Enabled = True
        grpLwq.Enabled = True
        cmdSave.Enabled = True
        cmdCancel.Enabled = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Restores every control from tbRes row 0 by fixed column index, using the same index map
        ' that Save writes back through. MORES and IRESCO store the combo index itself. IFLOD1R,
        ' IFLOD2R, IRES1 and IRES2 are stored 1-based, so a stored 1 selects index 0.
        cboMORES.SelectedIndex = tbRes.Rows(0).Item(2)
        txtIYRES.Text = tbRes.Rows(0).Item(3)
        txtRES_ESA.Text = tbRes.Rows(0).Item(4)
        txtRES_EVOL.Text = tbRes.Rows(0).Item(5)
        txtRES_PSA.Text = tbRes.Rows(0).Item(6)
        txtRES_PVOL.Text = tbRes.Rows(0).Item(7)
        txtRES_VOL.Text = tbRes.Rows(0).Item(8)
        txtRES_SED.Text = tbRes.Rows(0).Item(9)
        txtRES_NSED.Text = tbRes.Rows(0).Item(10)
        txtRES_D50.Text = tbRes.Rows(0).Item(93)
        txtRES_K.Text = tbRes.Rows(0).Item(11)
        txtEVRSV.Text = tbRes.Rows(0).Item(95)
        cboIRESCO.SelectedIndex = tbRes.Rows(0).Item(12)
        txtRES_RR.Text = tbRes.Rows(0).Item(37)
        cboIFLOD1R.SelectedIndex = tbRes.Rows(0).Item(39) - 1
        cboIFLOD2R.SelectedIndex = tbRes.Rows(0).Item(40) - 1
        txtNDTARGR.Text = tbRes.Rows(0).Item(41)


        ' An IRESCO value of 1 shows column 38 and a value of 3 shows column 54. Any other value
        ' leaves the label and txtRESDAYO as they were.
        If tbRes.Rows(0).Item(12) = 1 Then
            lblResOut.Text = "RESMONO Table"
            txtRESDAYO.Text = tbRes.Rows(0).Item(38)
        ElseIf tbRes.Rows(0).Item(12) = 3 Then
            lblResOut.Text = "RESDAYO Table"
            txtRESDAYO.Text = tbRes.Rows(0).Item(54)
        End If

        'edit from file input
        txtWURTNF.Text = tbRes.Rows(0).Item(67)

        'edit from file input
        txtOFLOWMN_FPS.Text = tbRes.Rows(0).Item(96)

        'edit from file input
        txtSTARG_FPS.Text = tbRes.Rows(0).Item(97)

        ' If this changes the index, the change handler first stores the month boxes into the
        ' previously selected block and then loads block 0. The lines below overwrite the boxes
        ' with columns 13 to 24 regardless, and the loop further down resets ArrayParam.
        cboMonthParam.SelectedIndex = 0 'CMONTH SELECTION UNDER MONTHLY PARAMETERS START AS 0

        ' Jan to Dec come from columns 13 to 24, the block that month option 0 maps to.
        txtJan.Text = tbRes.Rows(0).Item(13)
        txtFeb.Text = tbRes.Rows(0).Item(14)
        txtMar.Text = tbRes.Rows(0).Item(15)
        txtApr.Text = tbRes.Rows(0).Item(16)
        txtMay.Text = tbRes.Rows(0).Item(17)
        txtJun.Text = tbRes.Rows(0).Item(18)
        txtJul.Text = tbRes.Rows(0).Item(19)
        txtAug.Text = tbRes.Rows(0).Item(20)
        txtSep.Text = tbRes.Rows(0).Item(21)
        txtOct.Text = tbRes.Rows(0).Item(22)
        txtNov.Text = tbRes.Rows(0).Item(23)
        txtDec.Text = tbRes.Rows(0).Item(24)

        cboIRES1.SelectedIndex = tbRes.Rows(0).Item(68) - 1
        cboIRES2.SelectedIndex = tbRes.Rows(0).Item(69) - 1
        txtPSETLR1.Text = tbRes.Rows(0).Item(70)
        txtPSETLR2.Text = tbRes.Rows(0).Item(71)
        txtNSETLR1.Text = tbRes.Rows(0).Item(72)
        txtNSETLR2.Text = tbRes.Rows(0).Item(73)
        txtCHLAR.Text = tbRes.Rows(0).Item(74)
        txtSECCIR.Text = tbRes.Rows(0).Item(75)
        txtRES_ORGP.Text = tbRes.Rows(0).Item(76)
        txtRES_SOLP.Text = tbRes.Rows(0).Item(77)
        txtRES_ORGN.Text = tbRes.Rows(0).Item(78)
        txtRES_NO3.Text = tbRes.Rows(0).Item(79)
        txtRES_NH3.Text = tbRes.Rows(0).Item(80)
        txtRES_NO2.Text = tbRes.Rows(0).Item(81)
        txtLKPST_CONC.Text = tbRes.Rows(0).Item(82)
        txtLKPST_REA.Text = tbRes.Rows(0).Item(83)
        txtLKPST_VOL.Text = tbRes.Rows(0).Item(84)
        txtLKPST_KOC.Text = tbRes.Rows(0).Item(85)
        txtLKPST_STL.Text = tbRes.Rows(0).Item(86)
        txtLKPST_RSP.Text = tbRes.Rows(0).Item(87)
        txtLKPST_MIX.Text = tbRes.Rows(0).Item(88)
        txtLKSPSTCONC.Text = tbRes.Rows(0).Item(89)
        txtLKSPST_REA.Text = tbRes.Rows(0).Item(90)
        txtLKSPST_BRY.Text = tbRes.Rows(0).Item(91)
        txtLKSPST_ACT.Text = tbRes.Rows(0).Item(92)

        ' Rebuilds the snapshot so that both entries of every column are equal, which means Save
        ' sees no edits until a control changes. The TextBox only turns each cell into text
        ' through its Text property.
        Dim control As Control
        Dim txt As New TextBox
        Dim i As Integer
        i = 0
        For i = 0 To tbRes.Columns.Count - 1

            ' A null cell becomes an empty string, so a null column compares equal to an empty
            ' control.
            If Not tbRes.Rows(0).Item(i) Is System.DBNull.Value Then
                txt.Text = tbRes.Rows(0).Item(i)
            Else
                txt.Text = ""
            End If

            ArrayParam(i, 0) = txt.Text
            ArrayParam(i, 1) = txt.Text

        Next i

    End Sub

    'this sub controls monthly parameters. To track all parameters
    Private Sub cboMonthParam_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonthParam.SelectedValueChanged
        ' valMonth is the first tbRes column of a 12-month block. Option 0 maps to 13 to 24,
        ' option 1 to 25 to 36, option 2 to 42 to 53 and option 3 to 55 to 66. The single fields
        ' 37 to 41 and 54 lie between these blocks.
        Dim valMonth As Integer

        ' valMonthParam still holds the previous selection at this point, so this first lookup
        ' finds where the boxes currently shown must be stored.
        If valMonthParam = 0 Then 'RESMONTH(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
            valMonth = 13
        ElseIf valMonthParam = 1 Then 'RESEVOL(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
            valMonth = 25
        ElseIf valMonthParam = 2 Then 'RESPVOL(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
            valMonth = 42
        ElseIf valMonthParam = 3 Then 'RATING CURVE PARAMETERS
            valMonth = 55
        End If

        ' For example, leaving option 1 stores Jan in ArrayParam(25, 1) and Dec in ArrayParam(36,
        ' 1), so unsaved month edits survive a switch.
        ArrayParam(valMonth + 0, 1) = txtJan.Text
        ArrayParam(valMonth + 1, 1) = txtFeb.Text
        ArrayParam(valMonth + 2, 1) = txtMar.Text
        ArrayParam(valMonth + 3, 1) = txtApr.Text
        ArrayParam(valMonth + 4, 1) = txtMay.Text
        ArrayParam(valMonth + 5, 1) = txtJun.Text
        ArrayParam(valMonth + 6, 1) = txtJul.Text
        ArrayParam(valMonth + 7, 1) = txtAug.Text
        ArrayParam(valMonth + 8, 1) = txtSep.Text
        ArrayParam(valMonth + 9, 1) = txtOct.Text
        ArrayParam(valMonth + 10, 1) = txtNov.Text
        ArrayParam(valMonth + 11, 1) = txtDec.Text

        ' Updating the index before the second lookup is what makes that lookup point at the new
        ' block.
        valMonthParam = cboMonthParam.SelectedIndex 'set new index value

        If valMonthParam = 0 Then 'RESMONTH(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
            valMonth = 13
        ElseIf valMonthParam = 1 Then 'RESEVOL(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
            valMonth = 25
        ElseIf valMonthParam = 2 Then 'RESPVOL(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
            valMonth = 42
        ElseIf valMonthParam = 3 Then 'RATING CURVE PARAMETERS
            valMonth = 55
        End If

        ' Reads from the edited entries rather than the loaded ones, so any earlier unsaved edits
        ' to this block reappear.
        txtJan.Text = ArrayParam(valMonth + 0, 1)
        txtFeb.Text = ArrayParam(valMonth + 1, 1)
        txtMar.Text = ArrayParam(valMonth + 2, 1)
        txtApr.Text = ArrayParam(valMonth + 3, 1)
        txtMay.Text = ArrayParam(valMonth + 4, 1)
        txtJun.Text = ArrayParam(valMonth + 5, 1)
        txtJul.Text = ArrayParam(valMonth + 6, 1)
        txtAug.Text = ArrayParam(valMonth + 7, 1)
        txtSep.Text = ArrayParam(valMonth + 8, 1)
        txtOct.Text = ArrayParam(valMonth + 9, 1)
        txtNov.Text = ArrayParam(valMonth + 10, 1)
        txtDec.Text = ArrayParam(valMonth + 11, 1)

    End Sub

    'this sub saves edited data to the input tables (mon-special operation)
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sqlCmd1 As OleDbCommand 'used for finding data in MonitoringPoint
        Dim cmdInsert As OleDbCommand
        Dim i, j As Integer 'counters
        Dim sqlTxt As String
        Dim sqlSet As String 'used to store the edited columns
        Dim valMonth As Integer 'used to store monthly rch value (to loop through months)
        Dim newValue, hydroID, valYear, valMonth1 As Integer
        Dim sqlTxt1 As String
        Dim valDate As Date

        Dim dbConnection As OleDbConnection
        Dim adpRes_Sim As OleDbDataAdapter 'adapter for the sim table
        Dim cmdRes_Tbl As OleDbCommand
        Dim dsRes_Sim As DataSet
        Dim strTbl As String 'used to store a table name
        Dim tbRes_Sim As DataTable
        Dim tbMonPt As DataTable

        ' The one command on cnSwatInput is reused for the TimeSeries delete, each insert and the
        ' final UPDATE. CommandText is set and the parameters cleared before each use.
        cmdInsert = New OleDbCommand(sqlTxt, cnSwatInput)

        Try

            ' Reverses the index map used by Cancel, adding 1 back for the 1-based combos.
            ArrayParam(2, 1) = cboMORES.SelectedIndex
            ArrayParam(3, 1) = txtIYRES.Text
            ArrayParam(4, 1) = txtRES_ESA.Text
            ArrayParam(5, 1) = txtRES_EVOL.Text
            ArrayParam(6, 1) = txtRES_PSA.Text
            ArrayParam(7, 1) = txtRES_PVOL.Text
            ArrayParam(8, 1) = txtRES_VOL.Text
            ArrayParam(9, 1) = txtRES_SED.Text
            ArrayParam(10, 1) = txtRES_NSED.Text
            ArrayParam(93, 1) = txtRES_D50.Text
            ArrayParam(11, 1) = txtRES_K.Text
            ArrayParam(95, 1) = txtEVRSV.Text
            ArrayParam(12, 1) = cboIRESCO.SelectedIndex
            ArrayParam(37, 1) = txtRES_RR.Text
            ArrayParam(39, 1) = cboIFLOD1R.SelectedIndex + 1
            ArrayParam(40, 1) = cboIFLOD2R.SelectedIndex + 1
            ArrayParam(41, 1) = txtNDTARGR.Text

            ' Only the RESDAYO column that matches the chosen outflow option receives the file
            ' text.
            If cboIRESCO.SelectedIndex = 1 Then
                ArrayParam(38, 1) = txtRESDAYO.Text
            ElseIf cboIRESCO.SelectedIndex = 3 Then
                ArrayParam(54, 1) = txtRESDAYO.Text
            End If

            ArrayParam(67, 1) = txtWURTNF.Text
            ArrayParam(96, 1) = txtOFLOWMN_FPS.Text
            ArrayParam(97, 1) = txtSTARG_FPS.Text

            ' The month block on screen is not yet in ArrayParam, because the change handler
            ' stores it only on a switch, so it is copied here.
            If valMonthParam = 0 Then 'RESMONTH(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
                valMonth = 13
            ElseIf valMonthParam = 1 Then 'RESEVOL(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
                valMonth = 25
            ElseIf valMonthParam = 2 Then 'RESPVOL(I,1) CALLS CMONTH(M)=1 THRU 12, THIS OPTION CALL TABLE FROM JAN-DEC
                valMonth = 42
            ElseIf valMonthParam = 3 Then 'RATING CURVE PARAMETERS
                valMonth = 55
            End If

            ArrayParam(valMonth + 0, 1) = txtJan.Text
            ArrayParam(valMonth + 1, 1) = txtFeb.Text
            ArrayParam(valMonth + 2, 1) = txtMar.Text
            ArrayParam(valMonth + 3, 1) = txtApr.Text
            ArrayParam(valMonth + 4, 1) = txtMay.Text
            ArrayParam(valMonth + 5, 1) = txtJun.Text
            ArrayParam(valMonth + 6, 1) = txtJul.Text
            ArrayParam(valMonth + 7, 1) = txtAug.Text
            ArrayParam(valMonth + 8, 1) = txtSep.Text
            ArrayParam(valMonth + 9, 1) = txtOct.Text
            ArrayParam(valMonth + 10, 1) = txtNov.Text
            ArrayParam(valMonth + 11, 1) = txtDec.Text

            ArrayParam(68, 1) = cboIRES1.SelectedIndex + 1
            ArrayParam(69, 1) = cboIRES2.SelectedIndex + 1
            ArrayParam(70, 1) = txtPSETLR1.Text
            ArrayParam(71, 1) = txtPSETLR2.Text
            ArrayParam(72, 1) = txtNSETLR1.Text
            ArrayParam(73, 1) = txtNSETLR2.Text
            ArrayParam(74, 1) = txtCHLAR.Text
            ArrayParam(75, 1) = txtSECCIR.Text
            ArrayParam(76, 1) = txtRES_ORGP.Text
            ArrayParam(77, 1) = txtRES_SOLP.Text
            ArrayParam(78, 1) = txtRES_ORGN.Text
            ArrayParam(79, 1) = txtRES_NO3.Text
            ArrayParam(80, 1) = txtRES_NH3.Text
            ArrayParam(81, 1) = txtRES_NO2.Text
            ArrayParam(82, 1) = txtLKPST_CONC.Text
            ArrayParam(83, 1) = txtLKPST_REA.Text
            ArrayParam(84, 1) = txtLKPST_VOL.Text
            ArrayParam(85, 1) = txtLKPST_KOC.Text
            ArrayParam(86, 1) = txtLKPST_STL.Text
            ArrayParam(87, 1) = txtLKPST_RSP.Text
            ArrayParam(88, 1) = txtLKPST_MIX.Text
            ArrayParam(89, 1) = txtLKSPSTCONC.Text
            ArrayParam(90, 1) = txtLKSPST_REA.Text
            ArrayParam(91, 1) = txtLKSPST_BRY.Text
            ArrayParam(92, 1) = txtLKSPST_ACT.Text

            ' Measured outflow data is imported only for options 1 and 3. This runs before the
            ' UPDATE, so a failure here skips the parameter save.
            If cboIRESCO.SelectedIndex = 1 Or cboIRESCO.SelectedIndex = 3 Then
                ' The file extension chooses the connection. For dbf and txt, the folder is the
                ' data source and the file name is the table. For mdb, the file itself is opened
                ' and the table name is the one the user typed in cmdFile_Click.
                If Microsoft.VisualBasic.Right(strFileName, 3) = "dbf" Then
                    dbConnection = New OleDb.OleDbConnection( _
                       "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strFolderName & ";" & _
                       "Extended Properties=dBase IV")
                ElseIf Microsoft.VisualBasic.Right(strFileName, 3) = "txt" Then
                    dbConnection = New OleDb.OleDbConnection( _
                       "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strFolderName & ";" & _
                       "Extended Properties=""text;HDR=Yes;FMT=Delimited""")
                ElseIf Microsoft.VisualBasic.Right(strFileName, 3) = "mdb" Then
                    dbConnection = New OleDb.OleDbConnection( _
                       "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strFileName)
                End If


                ' QuoteTableName wraps the file or table name in brackets so that names with
                ' spaces or dots still form valid SQL.
                cmdRes_Tbl = New OleDb.OleDbCommand("SELECT * FROM " + QuoteTableName(strTableName) + ";", dbConnection)
                cmdRes_Tbl.CommandTimeout = 30
                adpRes_Sim = New OleDbDataAdapter
                adpRes_Sim.SelectCommand = cmdRes_Tbl
                dsRes_Sim = New DataSet
                ' Fill opens and closes the connection itself when it is closed, so the whole file
                ' is in tbRes_Sim before any insert runs.
                adpRes_Sim.Fill(dsRes_Sim, "tblTs")
                tbRes_Sim = dsRes_Sim.Tables("tblTs")

                'delete existing records
                sqlCmd1 = New OleDb.OleDbCommand("SELECT * FROM MonitoringPoint WHERE SUBBASIN = " & valCurrRes & " AND Type = 'R';", cnSwatInput)
                ' The MonitoringPoint row for this subbasin with Type 'R' supplies the HydroID
                ' that keys the reservoir's TimeSeries rows.
                sqlCmd1.CommandTimeout = 30
                adpResInput.SelectCommand = sqlCmd1
                ' Fill adds to any tblMonPt rows already in dsResInput from earlier saves, and
                ' only the first row is read below.
                adpResInput.Fill(dsResInput, "tblMonPt")
                tbMonPt = dsResInput.Tables("tblMonPt")

                ' With no matching row this throws, and the catch shows the message, so neither
                ' TimeSeries nor res is changed.
                hydroID = tbMonPt.Rows(0)("HydroID")

                ' Removes the reservoir's existing series first, so importing the same file twice
                ' does not leave two copies.
                sqlTxt1 = "DELETE FeatureID FROM TimeSeries WHERE FeatureID = " & hydroID & ";"
                cmdInsert.CommandText = sqlTxt1
                cmdInsert.ExecuteNonQuery()

                ' Daily data gives one record per file row, taken from its DATE and RESOUTFLOW
                ' columns.
                If cboIRESCO.SelectedIndex = 3 Then 'reservoir outflow uses daily measured data
                    For j = 0 To tbRes_Sim.Rows.Count - 1
                        sqlTxt1 = "INSERT INTO TimeSeries (FeatureID, TSTypeID, TSDateTime, TSValue) " & _
                            "Values(" & hydroID & ", 0, ?, ?);"
                        cmdInsert.CommandText = sqlTxt1
                        ' OLE DB binds each ? by position, in the order parameters are added, and
                        ' the names are ignored. Clearing on each row keeps exactly two
                        ' parameters.
                        cmdInsert.Parameters.Clear()
                        cmdInsert.Parameters.AddWithValue("@TSDateTime", tbRes_Sim.Rows(j)("DATE"))
                        cmdInsert.Parameters.AddWithValue("@TSValue", tbRes_Sim.Rows(j)("RESOUTFLOW"))
                        cmdInsert.ExecuteNonQuery()
                    Next
                Else
                    'reservoir volume uses monthly measured data
                    For j = 0 To tbRes_Sim.Rows.Count - 1
                        ' Monthly data has one row per year and reads the twelve values by column
                        ' position 1 to 12. For example, a row for year Y yields twelve records
                        ' dated the first of each month, with position 1 as January and position
                        ' 12 as December.
                        valYear = tbRes_Sim.Rows(j)("YEAR")

                        For valMonth1 = 1 To 12
                            valDate = New Date(valYear, valMonth1, 1)
                            sqlTxt1 = "INSERT INTO TimeSeries (FeatureID, TSTypeID, TSDateTime, TSValue) " & _
                               "Values(" & hydroID & ", 0, ?, ?);"
                            cmdInsert.CommandText = sqlTxt1
                            cmdInsert.Parameters.Clear()
                            cmdInsert.Parameters.AddWithValue("@TSDateTime", valDate)
                            cmdInsert.Parameters.AddWithValue("@TSValue", tbRes_Sim.Rows(j)(valMonth1))
                            cmdInsert.ExecuteNonQuery()
                        Next
                    Next
                End If

                dbConnection.Close()
            End If



            'THIS CONDITION LOOP CHECKS IF USERS MADE ANY EDITS. SUB EXIST IF USERS 
            'DID NOT EDIT ANY PARAMETERS, ELSE CREATE SQL STRUCTURE
            Dim fld As Integer = 0 'uses to count number of edits
            ' Removes the parameters left from the last insert, because the UPDATE's ? markers
            ' must match only the parameters added in this loop.
            cmdInsert.Parameters.Clear()
            ' Compares the loaded and edited text of each column. For example, if only the columns
            ' at indexes 3 and 11 differ, sqlSet becomes "name3 = ?, name11 = ?" and exactly two
            ' parameters are added in that order.
            For newValue = 0 To tbRes.Columns.Count - 1 'loop through all parameters

                If Not ArrayParam(newValue, 0) = ArrayParam(newValue, 1) Then

                    ' The first changed column starts the list without a leading comma, and every
                    ' later one appends ", name = ?".
                    If fld = 0 Then 'if 1st param has been edited


                        ' Both branches emit the same SET text. Strings are bound as typed, and
                        ' other types are converted to the column type using the current culture,
                        ' the one the values were loaded as text with. An emptied numeric field
                        ' fails conversion, which stops the save at the message box.
                        If tbRes.Columns(newValue).DataType.ToString = "System.String" Then
                            sqlSet = tbRes.Columns(newValue).ColumnName & " = ?"
                            cmdInsert.Parameters.AddWithValue("@" & tbRes.Columns(newValue).ColumnName, ArrayParam(newValue, 1))
                        Else
                            sqlSet = tbRes.Columns(newValue).ColumnName & " = ?"
                            cmdInsert.Parameters.AddWithValue("@" & tbRes.Columns(newValue).ColumnName, _
                                Convert.ChangeType(ArrayParam(newValue, 1), tbRes.Columns(newValue).DataType, System.Globalization.CultureInfo.CurrentCulture))
                        End If

                        fld += 1

                    Else

                        If tbRes.Columns(newValue).DataType.ToString = "System.String" Then
                            sqlSet = sqlSet & ", " & tbRes.Columns(newValue).ColumnName & " = ?"
                            cmdInsert.Parameters.AddWithValue("@" & tbRes.Columns(newValue).ColumnName, ArrayParam(newValue, 1))
                        Else
                            sqlSet = sqlSet & ", " & tbRes.Columns(newValue).ColumnName & " = ?"
                            cmdInsert.Parameters.AddWithValue("@" & tbRes.Columns(newValue).ColumnName, _
                                Convert.ChangeType(ArrayParam(newValue, 1), tbRes.Columns(newValue).DataType, System.Globalization.CultureInfo.CurrentCulture))
                        End If

                        fld += 1

                    End If

                End If

            Next newValue

            ' With no edits, sqlSet is still Nothing. VB treats Nothing as equal to "", so no
            ' UPDATE is built and sqlTxt stays Nothing as well.
            If sqlSet <> "" Then
                ' The row is chosen by the SUBBASIN value in valCurrRes, concatenated into the
                ' text, while the changed values go through parameters.
                sqlTxt = "UPDATE res SET " & sqlSet & " WHERE SUBBASIN = " & valCurrRes & ";"
            End If

            If sqlTxt <> "" Then
                cmdInsert.CommandText = sqlTxt
                cmdInsert.ExecuteNonQuery()
            End If

            'Re-populate dataset with edited values
            adpResInput.SelectCommand = cmdResInput 'this line assign an OleDbCommand to the dataAdapter
            ' Clearing before Fill stops the reloaded row being added after the old one, so row 0
            ' is the stored record as the database now holds it.
            dsResInput.Tables("tblRes").Clear()
            adpResInput.Fill(dsResInput, "tblRes") 'this line populates the the created dataset
            tbRes = dsResInput.Tables("tblRes")


            'Code that saves values into values array
            Dim control As Control
            Dim txt As New TextBox
            i = 0
            ' The snapshot is reset exactly as Cancel does, so the next Save sends only changes
            ' made after this one.
            For i = 0 To tbRes.Columns.Count - 1

                If Not tbRes.Rows(0).Item(i) Is System.DBNull.Value Then
                    txt.Text = tbRes.Rows(0).Item(i)
                Else
                    txt.Text = ""
                End If

                ArrayParam(i, 0) = txt.Text
                ArrayParam(i, 1) = txt.Text

            Next i


            MsgBox("Edits Saved!", MsgBoxStyle.Information, "ArcSWAT")

        Catch ex As Exception
            ' Every failure lands here, whether a conversion, a missing monitoring point or a
            ' database error. Commands already executed, such as a replaced TimeSeries, are not
            ' rolled back.
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")


        End Try
    End Sub

    ''' <summary>
    ''' Doubles any closing bracket before wrapping, so "a]b" becomes "[a]]b]". Nothing becomes
    ''' "[]".
    ''' </summary>
    Private Shared Function QuoteTableName(ByVal name As String) As String
        If name Is Nothing Then name = ""
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

    'the sub open the file open dialog box
    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        With OpenFileDialog1
            .InitialDirectory = "c:\"
            .Filter = "txt files (*.txt)|*.txt|dBase files (*.dbf)|*.dbf|Access files (*.mdb)|*.mdb"
            ' FilterIndex is 1-based, so 3 preselects the Access filter.
            .FilterIndex = 3
            .RestoreDirectory = True


            ' Only options 1 and 3 set a title, and any other index keeps the dialog's previous
            ' title.
            Select Case cboIRESCO.SelectedIndex
                Case 1
                    .Title = "Open Measured Monthly Outflow File"
                Case 3
                    .Title = "Open Measured Daily Outflow File"
            End Select


            ' On Cancel, strFileName keeps its earlier value, and the lines after End With still
            ' run on it, so an mdb file asks for its table name again.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                strFileName = .FileName.Replace("/", "\")

            End If

        End With

        ' The folder keeps its trailing backslash. For example, "C:\data\out.txt" gives the folder
        ' "C:\data\" and, below, the table "out.txt".
        strFolderName = Microsoft.VisualBasic.Left(strFileName, InStrRev(strFileName, "\"))


        If Microsoft.VisualBasic.Right(strFileName, 3) = "mdb" Then
            ' An Access file holds many tables, so the name is asked for. txtRESDAYO shows
            ' file\table, and Save later stores that text in column 38 or 54.
            strTableName = InputBox("Enter Access Table Name: ", "Table Name")
            txtRESDAYO.Text = strFileName + "\" + strTableName
        Else
            ' For dbf and txt, the text after the last backslash is the table name that the folder
            ' connection in cmdSave_Click selects from.
            strTableName = Microsoft.VisualBasic.Right(strFileName, Len(strFileName) - InStrRev(strFileName, "\"))
            txtRESDAYO.Text = strFileName
        End If
    End Sub


    ''' <summary>
    ''' Each Leave handler from here on passes its own text box, together with htMax, htMin, tbRes
    ''' and an empty string, to InpuValidation_Leave. A new box needs one more handler of the same
    ''' shape.
    ''' </summary>
    Private Sub txtIYRES_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIYRES.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_ESA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_ESA.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_EVOL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_EVOL.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_PSA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_PSA.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_PVOL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_PVOL.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_VOL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_VOL.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_SED_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_SED.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_NSED_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_NSED.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtRES_K_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRES_K.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtNDTARGR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNDTARGR.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtWURTNF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWURTNF.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtPSETLR1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPSETLR1.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub

    Private Sub txtPSETLR2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPSETLR2.Leave
        InpuValidation_Leave(CType(sender, System.Windows.Forms.TextBox), htMax, htMin, tbRes, "")
    End Sub
End Class
