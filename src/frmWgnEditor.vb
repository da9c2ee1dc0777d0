Option Strict Off
Option Explicit On
Imports System.Collections
Imports System.Data.OleDb
Imports System.Globalization

Partial Public Class frmWgnEdit
    Inherits System.Windows.Forms.Form

    Public valSub As Integer 'current subbasin value

    'Declare datasets for all tables in the Weather gen table
    Public dsWgnInput As DataSet
    Public adpWgnInput As OleDbDataAdapter
    Public cmdWgnInput As OleDbCommand

    'form wide variables
    Public ArrayParam(,) As String 'Populate array for original values of control text
    ''' <summary>
    ''' Slots 0-4 hold the station-level boxes and slots 5-16 hold the twelve month boxes. The month
    ''' boxes are shared by every weather parameter.
    ''' </summary>
    Public ArrayTextBox(16) As TextBox 'Populate array for control's text
    Public valWeather As Integer

    Public adpSwatGDB As OleDbDataAdapter
    Public cmdSwatGDB As OleDbCommand
    Public tbRange As DataTable

    Private htMax As New Hashtable
    Private htMin As New Hashtable

    Private Sub frmWgnEdit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'Get current subbasin number from global variable (configuration form)
        valSub = frmEditSubInputForm.cboSub.Text

        'Set form caption
        Me.Text = "Edit Weather Generator Data: Subbasin " & valSub

        ' Add menu item.
        m_HelpItem.Text = "Help"
        Me.ContextMenu1.MenuItems.Add(Me.m_HelpItem)

        ' add handler for Help menu
        AddHandler m_HelpItem.Click, AddressOf Me.m_HelpItem_Click

        '----------Find the upper and lower bounds for parameters in this form-------------
        cnSwatParam = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
        cnSwatParam.Open()

        cmdSwatGDB = New OleDbCommand("SELECT * FROM wgnrng ;", cnSwatParam)
        cmdSwatGDB.CommandTimeout = 30

        adpSwatGDB = New OleDbDataAdapter()
        adpSwatGDB.SelectCommand = cmdSwatGDB

        tbRange = New DataTable
        adpSwatGDB.Fill(tbRange)

        ' Hash tables to store the max and min values for different parameters used in the form
        For fRow As Integer = 0 To tbRange.Rows.Count - 1
            ' Hashtable.Add throws on a repeated key, so each CRNAME in wgnrng must be unique.
            ' These ranges feed both the tooltips and the Leave validation.
            htMax.Add(tbRange.Rows(fRow)("CRNAME"), tbRange.Rows(fRow)("MAX_"))
            htMin.Add(tbRange.Rows(fRow)("CRNAME"), tbRange.Rows(fRow)("MIN_"))
        Next
        '-------------------------------------------------------------------------------------

        Dim fCol As Integer = 0

        'Initialize SQL string for Weather Gen File table
        Dim nsqlWgn As String = "SELECT * FROM wgn WHERE SUBBASIN = " & valSub & ";"

        'Open connection to weather generator table
        cmdWgnInput = New OleDbCommand(nsqlWgn, cnSwatInput)

        'Set command timeout
        cmdWgnInput.CommandTimeout = 30

        'Open adapter to weather generator data
        adpWgnInput = New OleDbDataAdapter()
        adpWgnInput.SelectCommand = cmdWgnInput

        'Create new dataset
        dsWgnInput = New DataSet()

        'Fill dataset with weather generator table
        adpWgnInput.Fill(dsWgnInput, "tblWgn")

        'Create data table
        tbWgn = dsWgnInput.Tables("tblWgn")

        'Assign subbasin-level value to text boxes
        txtSTATION.Text = CStr(tbWgn.Rows(0).Item(2))
        txtWLATITUDE.Text = CStr(tbWgn.Rows(0).Item(3))
        txtWLONGITUDE.Text = CStr(tbWgn.Rows(0).Item(4))
        txtWELEV.Text = CStr(tbWgn.Rows(0).Item(5))
        txtRAIN_YRS.Text = CStr(tbWgn.Rows(0).Item(6))
        ' Columns 7-18 are the TMPMX block, which is why valWeather starts at 1 below.
        txtJan.Text = CStr(tbWgn.Rows(0).Item(7))
        txtFeb.Text = CStr(tbWgn.Rows(0).Item(8))
        txtMar.Text = CStr(tbWgn.Rows(0).Item(9))
        txtApr.Text = CStr(tbWgn.Rows(0).Item(10))
        txtMay.Text = CStr(tbWgn.Rows(0).Item(11))
        txtJun.Text = CStr(tbWgn.Rows(0).Item(12))
        txtJul.Text = CStr(tbWgn.Rows(0).Item(13))
        txtAug.Text = CStr(tbWgn.Rows(0).Item(14))
        txtSep.Text = CStr(tbWgn.Rows(0).Item(15))
        txtOct.Text = CStr(tbWgn.Rows(0).Item(16))
        txtNov.Text = CStr(tbWgn.Rows(0).Item(17))
        txtDec.Text = CStr(tbWgn.Rows(0).Item(18))

        'Assign January to control array (variables that change by weather parameter)
        valWeather = 1

        'Populate array for easier coding/updating
        ArrayTextBox(0) = txtSTATION
        ArrayTextBox(1) = txtWLATITUDE
        ArrayTextBox(2) = txtWLONGITUDE
        ArrayTextBox(3) = txtWELEV
        ArrayTextBox(4) = txtRAIN_YRS
        ArrayTextBox(5) = txtJan
        ArrayTextBox(6) = txtFeb
        ArrayTextBox(7) = txtMar
        ArrayTextBox(8) = txtApr
        ArrayTextBox(9) = txtMay
        ArrayTextBox(10) = txtJun
        ArrayTextBox(11) = txtJul
        ArrayTextBox(12) = txtAug
        ArrayTextBox(13) = txtSep
        ArrayTextBox(14) = txtOct
        ArrayTextBox(15) = txtNov
        ArrayTextBox(16) = txtDec

        'Create temp control to store parameter names so they can be accessed from array.
        Dim fCont As New System.Windows.Forms.TextBox

        'Load array values for original state
        ReDim ArrayParam(tbWgn.Columns.Count - 3, 1)
        For fCol = 2 To tbWgn.Columns.Count - 1
            ' The value is passed through a TextBox so that it is stored as text, in the same form
            ' the edit boxes hold, allowing old and new values to be compared as strings.
            fCont.Text = tbWgn.Rows(0).Item(fCol)
            ArrayParam(fCol - 2, 0) = fCont.Text 'old
            ArrayParam(fCol - 2, 1) = fCont.Text 'new
        Next
        cboWeather.Text = "TMPMX"

        'Add text boxes to tool tips
        Me.ToolTip1.SetToolTip(Me.txtSTATION, "Weather Station name.")
        Me.ToolTip1.SetToolTip(Me.txtWLATITUDE, "[OPTIONAL] Latitude of weather station used to create statistical parameters. Min " & htMin.Item("WLATITUDE") & " Max " & htMax.Item("WLATITUDE"))
        Me.ToolTip1.SetToolTip(Me.txtWLONGITUDE, "[OPTIONAL] Longitude of weather station. Min " & htMin.Item("WLONGITUDE") & " Max " & htMax.Item("WLONGITUDE"))
        Me.ToolTip1.SetToolTip(Me.txtWELEV, "[OPTIONAL] Elevation of weather station. Min " & htMin.Item("WELEV") & " Max " & htMax.Item("WELEV"))
        Me.ToolTip1.SetToolTip(Me.txtRAIN_YRS, "The number of years of maximum monthly 0.5 h rainfall data. Min " & htMin.Item("RAIN_YRS") & " Max " & htMax.Item("RAIN_YRS"))

    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As System.EventArgs) Handles cmdEdit.Click
        'This button click enables the editing controls
        'Enable controls
        grpWeather.Enabled = True
        grpParams.Enabled = True
        cmdSave.Enabled = True
        cmdCancel.Enabled = True

        ' This tooltip is for TMPMX, the parameter shown when the form loads. The month tooltips
        ' change only when cboWeather changes.
        Dim strTip As String = "Average or mean daily maximum air temperature for month (ºC). Min -10 Max 42"

        Me.ToolTip1.SetToolTip(Me.txtJan, strTip)
        Me.ToolTip1.SetToolTip(Me.txtFeb, strTip)
        Me.ToolTip1.SetToolTip(Me.txtMar, strTip)
        Me.ToolTip1.SetToolTip(Me.txtApr, strTip)
        Me.ToolTip1.SetToolTip(Me.txtMay, strTip)
        Me.ToolTip1.SetToolTip(Me.txtJun, strTip)
        Me.ToolTip1.SetToolTip(Me.txtJul, strTip)
        Me.ToolTip1.SetToolTip(Me.txtAug, strTip)
        Me.ToolTip1.SetToolTip(Me.txtSep, strTip)
        Me.ToolTip1.SetToolTip(Me.txtOct, strTip)
        Me.ToolTip1.SetToolTip(Me.txtNov, strTip)
        Me.ToolTip1.SetToolTip(Me.txtDec, strTip)

    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()

    End Sub

    Private Sub chkAllSubs_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAllSubs.CheckedChanged
        If chkAllSubs.Checked = True Then
            ' Clearing the other boxes fires their handlers again, but those handlers act only
            ' when Checked is True, so the calls do not repeat endlessly.
            chkCurrentSub.Checked = False
            chkSelSubs.Checked = False
            lstSubbasins.Items.Clear()
            grpSelected.Enabled = False
        End If

    End Sub

    Private Sub chkCurrentSub_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkCurrentSub.CheckStateChanged
        If chkCurrentSub.Checked = True Then
            chkAllSubs.Checked = False
            chkSelSubs.Checked = False
            lstSubbasins.Items.Clear()
            grpSelected.Enabled = False
        End If

    End Sub

    Private Sub chkSelSubs_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkSelSubs.CheckStateChanged
        If chkSelSubs.Checked = True Then
            chkAllSubs.Checked = False
            chkCurrentSub.Checked = False
            grpSelected.Enabled = True
            ' The list is filled only when selected-subbasin mode is turned on. The other two
            ' modes clear it and disable the group.
            chkSelHrus_Pop(Me.lstSubbasins) ' fills the listbox
        End If

    End Sub

    Private Sub lstSubbasins_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubbasins.SelectedValueChanged
        lstSubbasins_Pop(Me.lstSubbasins, Nothing, Nothing, frmEditSubInputForm.cboFile.Text)

    End Sub

    Private Sub cboWeather_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWeather.SelectedValueChanged
        'This code sets the variable valWeather, the numeric index for the controls after all values updated
        'First stores last changes to array, then updated text box values from array, then updates valWeather.

        Dim i As Integer    'counter
        Dim fWeather As Integer 'variable for storing new weather selection

        'Assign numerical value for text box index in array
        Select Case cboWeather.Text
            Case "TMPMX"
                fWeather = 1
            Case "TMPMN"
                fWeather = 2
            Case "TMPSTDMX"
                fWeather = 3
            Case "TMPSTDMN"
                fWeather = 4
            Case "PCPMM"
                fWeather = 5
            Case "PCPSTD"
                fWeather = 6
            Case "PCPSKW"
                fWeather = 7
            Case "PR_W1"
                fWeather = 8
            Case "PR_W2"
                fWeather = 9
            Case "PCPD"
                fWeather = 10
            Case "RAINHHMX"
                fWeather = 11
            Case "SOLARAV"
                fWeather = 12
            Case "DEWPT"
                fWeather = 13
            Case "WNDAV"
                fWeather = 14
        End Select

        'Enable all text boxes
        txtJan.Enabled = True
        txtFeb.Enabled = True
        txtMar.Enabled = True
        txtApr.Enabled = True
        txtMay.Enabled = True
        txtJun.Enabled = True
        txtJul.Enabled = True
        txtAug.Enabled = True
        txtSep.Enabled = True
        txtOct.Enabled = True
        txtNov.Enabled = True
        txtDec.Enabled = True

        'Set tips for weather values
        SetToolTips(Me.cboWeather.Text)

        'store old values to array 
        For i = 5 To 16
            ' The current month boxes are saved into the block of the previously shown parameter
            ' before the new block is loaded, and valWeather changes only afterwards. Reversing
            ' these steps would drop the edits or write them into the wrong parameter. Example:
            ' going from TMPMX (1) to PCPMM (5), January is first stored at row 5 and then read
            ' from row (5-1)*12+5 = 53.
            ArrayParam(((valWeather - 1) * 12) + i, 1) = ArrayTextBox(i).Text
        Next i

        'Fill text boxes with new values from array
        For i = 5 To 16
            ArrayTextBox(i).Text = ArrayParam((fWeather - 1) * 12 + i, 1)
        Next
        'update valWeather and other variables
        valWeather = fWeather

    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        'This option will roll back any text boxes to their last saved state
        Dim i As Integer
        'Restore weather data for all months
        For i = 0 To 4
            ' The boxes are restored from tbWgn, which holds the last loaded or saved row, and not
            ' from the array. Only the parameter block currently shown is restored. Edits kept in
            ' the array for other parameters are left untouched.
            ArrayTextBox(i).Text = tbWgn.Rows(0).Item(i + 2) 'rows record.field
        Next i
        For i = 5 To 16
            ' The table offset is the array row + 2. Example: PCPMM (5) for March (i=7) reads
            ' column (5-1)*12 + 9 = 57.
            ArrayTextBox(i).Text = tbWgn.Rows(0).Item(((valWeather - 1) * 12) + (i + 2))
        Next i
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        'This subroutine updates All instances of weather data in Wgn table 
        Dim i As Integer
        Dim execCmd As OleDbCommand
        Dim execString As String
        ' The command is created before its text is known so that parameters can be added while
        ' the SET list is being built. CommandText is assigned just before execution.
        execCmd = New OleDbCommand(execString, cnSwatInput)

        'Populate old array with updated values
        'Write updated values to array
        For i = 0 To 4
            ArrayParam(i, 1) = ArrayTextBox(i).Text
        Next i
        For i = 5 To 16
            ArrayParam(((valWeather - 1) * 12) + i, 1) = ArrayTextBox(i).Text
        Next i

        Dim strChange As String         'variable to store change string
        If chkExtendAll.Checked = False Then
            Dim ctrVal As Integer = 0       'counter variable
            For i = 2 To tbWgn.Columns.Count - 1
                'only operate on parameters that have changed
                If ArrayParam(i - 2, 0) <> ArrayParam(i - 2, 1) Then
                    If ctrVal = 0 Then
                        strChange = tbWgn.Columns(i).ColumnName & " = ?"
                        ctrVal = ctrVal + 1
                    Else
                        strChange = strChange & ", " & tbWgn.Columns(i).ColumnName & " = ?"
                        ctrVal = ctrVal + 1
                    End If
                    If tbWgn.Columns(i).DataType.ToString = "System.String" Then
                        ' OleDb binds "?" placeholders by position, not by name. Parameters must
                        ' therefore be added in the same order as their "?" in strChange.
                        execCmd.Parameters.AddWithValue("p" & ctrVal, ArrayParam(i - 2, 1))
                    Else
                        ' Numeric columns are parsed with the current culture, the same culture
                        ' the values were loaded as text with. Text that cannot be parsed throws
                        ' here, before anything is written.
                        execCmd.Parameters.AddWithValue("p" & ctrVal, Double.Parse(ArrayParam(i - 2, 1), CultureInfo.CurrentCulture))
                    End If
                End If
            Next

            'check if any parameters were changed
            If strChange = "" Then
                execString = ""
                MsgBox("No parameters were edited since last save!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")
                Exit Sub
            End If
            'format change string
            If chkCurrentSub.Checked = True Then
                execString = "UPDATE Wgn SET " & strChange & " WHERE SUBBASIN = " & valSub & ";"
            ElseIf chkAllSubs.Checked = True Then
                execString = "UPDATE Wgn SET " & strChange & ";"
            ElseIf chkSelSubs.Checked = True Then
                Dim whereStr As Object
                ' strSQLSubWhere is added directly after the SET list, so it has to supply its own
                ' WHERE clause.
                whereStr = strSQLSubWhere
                execString = "UPDATE Wgn SET " & strChange & whereStr & ";"
            End If
        Else
            'populate change string with all parameters without the checks
            Dim ctrVal As Integer = 0       'counter variable
            ' Every value column is written whether or not it changed, so there is one "?" and one
            ' parameter per column from 2 onward.
            For i = 2 To tbWgn.Columns.Count - 1
                If ctrVal = 0 Then
                    strChange = tbWgn.Columns(i).ColumnName & " = ?"
                    ctrVal = ctrVal + 1
                Else
                    strChange = strChange & ", " & tbWgn.Columns(i).ColumnName & " = ?"
                    ctrVal = ctrVal + 1
                End If
                If tbWgn.Columns(i).DataType.ToString = "System.String" Then
                    execCmd.Parameters.AddWithValue("p" & ctrVal, ArrayParam(i - 2, 1))
                Else
                    execCmd.Parameters.AddWithValue("p" & ctrVal, Double.Parse(ArrayParam(i - 2, 1), CultureInfo.CurrentCulture))
                End If
            Next

            'format change string
            If chkCurrentSub.Checked = True Then
                execString = "UPDATE Wgn SET " & strChange & " WHERE SUBBASIN = " & valSub & ";"
            ElseIf chkAllSubs.Checked = True Then
                execString = "UPDATE Wgn SET " & strChange & ";"
            ElseIf chkSelSubs.Checked = True Then
                Dim whereStr As Object
                whereStr = strSQLSubWhere
                execString = "UPDATE Wgn SET " & strChange & whereStr & ";"
            End If
        End If

        If execString = "" Then
            MsgBox("Please select the subbasins to update.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")
            Exit Sub
        End If

        'Update table values
        execCmd.CommandText = execString
        execCmd.ExecuteNonQuery()

        'Reload data table
        dsWgnInput.Tables("tblWgn").Clear()
        adpWgnInput.Fill(dsWgnInput, "tblWgn")
        tbWgn = dsWgnInput.Tables("tblWgn")

        'Reload array values for original state
        Dim fCont As New System.Windows.Forms.TextBox

        'Reload array values for original state and enable control if in groups
        For i = 2 To tbWgn.Columns.Count - 1
            fCont.Text = tbWgn.Rows(0).Item(i)
            ' Old and new are both reset to the stored values, so the next save compares against
            ' what was just written.
            ArrayParam(i - 2, 0) = fCont.Text 'old
            ArrayParam(i - 2, 1) = fCont.Text 'new
        Next

        MsgBox("Edits Saved!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ArcSWAT")
    End Sub

#Region "Validation"

    Private Sub txtWLATITUDE_Leave(sender As Object, e As System.EventArgs) Handles txtWLATITUDE.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbWgn, "")

    End Sub

    Private Sub txtWELEV_Leave(sender As Object, e As System.EventArgs) Handles txtWELEV.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbWgn, "")

    End Sub

    Private Sub txtRAIN_YRS_Leave(sender As Object, e As System.EventArgs) Handles txtRAIN_YRS.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbWgn, "")

    End Sub

    Private Sub txtWLONGITUDE_Leave(sender As Object, e As System.EventArgs) Handles txtWLONGITUDE.Leave
        InpuValidation_Leave(sender, htMax, htMin, tbWgn, "")

    End Sub

#End Region

    ''' <summary>
    ''' These ranges are fixed text and are not read from wgnrng. Editing limits in the database
    ''' does not change these tooltips.
    ''' </summary>
    Private Sub SetToolTips(ByVal strWeather As String)
        Dim strTip As String

        Select Case strWeather
            Case "TMPMX"
                strTip = "Average or mean daily maximum air temperature for month (ºC). Min -10 Max 42"
            Case "TMPMN"
                strTip = "Average or mean daily minimum air temperature for month (ºC). Min -30 Max 30"
            Case "TMPSTDMX"
                strTip = "Standard deviation for daily maximum air temperature in month (ºC). Min 1.0 Max 15.0"
            Case "TMPSTDMN"
                strTip = "Standard deviation for daily minimum air temperature in month (ºC). Min 1.0 Max 15.0"
            Case "PCPMM"
                strTip = "Average or mean total monthly precipitation (mm H2O). Min 0.0 Max 500.0"
            Case "PCPSTD"
                strTip = "Standard deviation for daily precipitation in month (mm H2O/day ). Min 0.0 Max 50.0"
            Case "PCPSKW"
                strTip = "Skew coefficient for daily precipitation in month. Min 0.0 Max 7.0"
            Case "PR_W1"
                strTip = "Probability of a wet day following a dry day in the month. Min 0.0 Max 0.95"
            Case "PR_W2"
                strTip = "Probability of a wet day following a wet day in the month. Min 0.0 Max 0.95"
            Case "PCPD"
                strTip = "Average number of days of precipitation in month. Min -0.0 Max 31"
            Case "RAINHHMX"
                strTip = "Maximum 0.5 hour rainfall in entire period of record for month (mm H2O). Min 0.0 Max 125.0"
            Case "SOLARAV"
                strTip = "Average daily solar radiation for month (MJ/m2/day). Min 0.0 Max 100.0"
            Case "DEWPT"
                strTip = "Average daily dew point temperature in month (ºC). Min 0.0 Max 25.0"
            Case "WNDAV"
                strTip = "Average daily wind speed in month (m/s). Min 0.0 Max 100.0"

        End Select

        'Set tips
        Me.ToolTip1.SetToolTip(Me.txtJan, strTip)
        Me.ToolTip1.SetToolTip(Me.txtFeb, strTip)
        Me.ToolTip1.SetToolTip(Me.txtMar, strTip)
        Me.ToolTip1.SetToolTip(Me.txtApr, strTip)
        Me.ToolTip1.SetToolTip(Me.txtMay, strTip)
        Me.ToolTip1.SetToolTip(Me.txtJun, strTip)
        Me.ToolTip1.SetToolTip(Me.txtJul, strTip)
        Me.ToolTip1.SetToolTip(Me.txtAug, strTip)
        Me.ToolTip1.SetToolTip(Me.txtSep, strTip)
        Me.ToolTip1.SetToolTip(Me.txtOct, strTip)
        Me.ToolTip1.SetToolTip(Me.txtNov, strTip)
        Me.ToolTip1.SetToolTip(Me.txtDec, strTip)

    End Sub

End Class
