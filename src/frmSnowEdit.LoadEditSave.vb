' Shows and edits the snow parameters of one subbasin's row in the sno table. On load it confirms
' the table exists, reads the min, max and default values from bsnrng into three hashtables for
' tooltips, fills tblSno with the chosen subbasin's row, and binds 50 text boxes to it. Edit,
' Cancel and Save switch the boxes between read-only and editable through SetEditMode. Save pushes
' the edits into the DataRow and builds adpSwat.UpdateCommand, either for all 50 fields or only
' the changed ones, with a WHERE clause picked by the three subbasin check boxes. Save only builds
' the command and sets bolSubmitChanges; it does not run the update itself.
Imports System.Data.OleDb

Partial Public Class frmSnowEdit
    Inherits System.Windows.Forms.Form

    Private Sub frmSnowEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The table check comes before any connection or query. Exit Sub is needed because Close
        ' does not end this handler, and the queries below would fail on the missing table.
        If AccessTableExists2(cnSwatInput, "sno") = False Then
            MsgBox("The 'sno' table has not been created yet. Please run 'Write Sub Data' from the 'Write Input Tables' menu.", MsgBoxStyle.Information, "ArcSWAT")
            bolSubmitChanges = False
            Me.Close()
            Exit Sub
        End If

        Dim i As Integer
        ' valSub is the text of the other form's subbasin combo box. It is joined directly into
        ' the SELECT below, so it must be a bare subbasin number.
        valSub = frmEditSubInputForm.cboSub.Text
        Me.Text = "Edit Snow Parameters: Subbasin " & valSub

        ' A second connection to the parameter database, separate from cnSwatInput, used only to
        ' read the bsnrng range table.
        cnSwatParam = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_wsnSwatGDB)
        cnSwatParam.Open()

        cmdSwatGDB = New OleDbCommand("SELECT * FROM bsnrng ;", cnSwatParam)
        cmdSwatGDB.CommandTimeout = 30

        adpSwatGDB = New OleDbDataAdapter

        adpSwatGDB.SelectCommand = cmdSwatGDB

        tbRange = New DataTable
        adpSwatGDB.Fill(tbRange)

        ' Each bsnrng row is keyed by CRNAME in all three hashtables. Hashtable.Add throws on a
        ' duplicate key, so each CRNAME must be unique and the tables must not already hold these
        ' keys.
        For i = 0 To tbRange.Rows.Count - 1
            htMax.Add(tbRange.Rows(i).Item("CRNAME"), tbRange.Rows(i).Item("MAX_"))
            htMin.Add(tbRange.Rows(i).Item("CRNAME"), tbRange.Rows(i).Item("MIN_"))
            htDef.Add(tbRange.Rows(i).Item("CRNAME"), tbRange.Rows(i).Item("DEF"))
        Next

        cmdSwat = New OleDbCommand("Select * FROM sno WHERE SUBBASIN = " & valSub & ";", cnSwatInput)

        adpSwat = New OleDbDataAdapter
        ' With OverwriteChanges, the Original and Current versions of the filled row both equal
        ' the database values. CreateUpdateCommandModsOnly relies on this to find which fields
        ' changed.
        adpSwat.FillLoadOption = LoadOption.OverwriteChanges
        adpSwat.SelectCommand = cmdSwat

        dsSwat = New DataSet
        adpSwat.Fill(dsSwat, "tblSno")

        ' Every text box binds through this one BindingSource, so all of them show and edit the
        ' same current row, which is row 0 of tblSno.
        bsSno = New BindingSource(dsSwat, "tblSno")

        lstParams = New List(Of String)

        ' Each box's Text is bound to the tblSno column of the same name. A new editable field
        ' also needs a line in SetEditMode, lstParams and CreateUpdateCommand.
        txtSFTMP1.DataBindings.Add("Text", bsSno, "SFTMP1")
        txtSFTMP2.DataBindings.Add("Text", bsSno, "SFTMP2")
        txtSFTMP3.DataBindings.Add("Text", bsSno, "SFTMP3")
        txtSFTMP4.DataBindings.Add("Text", bsSno, "SFTMP4")
        txtSFTMP5.DataBindings.Add("Text", bsSno, "SFTMP5")
        txtSFTMP6.DataBindings.Add("Text", bsSno, "SFTMP6")
        txtSFTMP7.DataBindings.Add("Text", bsSno, "SFTMP7")
        txtSFTMP8.DataBindings.Add("Text", bsSno, "SFTMP8")
        txtSFTMP9.DataBindings.Add("Text", bsSno, "SFTMP9")
        txtSFTMP10.DataBindings.Add("Text", bsSno, "SFTMP10")
        txtSMTMP1.DataBindings.Add("Text", bsSno, "SMTMP1")
        txtSMTMP2.DataBindings.Add("Text", bsSno, "SMTMP2")
        txtSMTMP3.DataBindings.Add("Text", bsSno, "SMTMP3")
        txtSMTMP4.DataBindings.Add("Text", bsSno, "SMTMP4")
        txtSMTMP5.DataBindings.Add("Text", bsSno, "SMTMP5")
        txtSMTMP6.DataBindings.Add("Text", bsSno, "SMTMP6")
        txtSMTMP7.DataBindings.Add("Text", bsSno, "SMTMP7")
        txtSMTMP8.DataBindings.Add("Text", bsSno, "SMTMP8")
        txtSMTMP9.DataBindings.Add("Text", bsSno, "SMTMP9")
        txtSMTMP10.DataBindings.Add("Text", bsSno, "SMTMP10")
        txtSMFMX1.DataBindings.Add("Text", bsSno, "SMFMX1")
        txtSMFMX2.DataBindings.Add("Text", bsSno, "SMFMX2")
        txtSMFMX3.DataBindings.Add("Text", bsSno, "SMFMX3")
        txtSMFMX4.DataBindings.Add("Text", bsSno, "SMFMX4")
        txtSMFMX5.DataBindings.Add("Text", bsSno, "SMFMX5")
        txtSMFMX6.DataBindings.Add("Text", bsSno, "SMFMX6")
        txtSMFMX7.DataBindings.Add("Text", bsSno, "SMFMX7")
        txtSMFMX8.DataBindings.Add("Text", bsSno, "SMFMX8")
        txtSMFMX9.DataBindings.Add("Text", bsSno, "SMFMX9")
        txtSMFMX10.DataBindings.Add("Text", bsSno, "SMFMX10")
        txtSMFMN1.DataBindings.Add("Text", bsSno, "SMFMN1")
        txtSMFMN2.DataBindings.Add("Text", bsSno, "SMFMN2")
        txtSMFMN3.DataBindings.Add("Text", bsSno, "SMFMN3")
        txtSMFMN4.DataBindings.Add("Text", bsSno, "SMFMN4")
        txtSMFMN5.DataBindings.Add("Text", bsSno, "SMFMN5")
        txtSMFMN6.DataBindings.Add("Text", bsSno, "SMFMN6")
        txtSMFMN7.DataBindings.Add("Text", bsSno, "SMFMN7")
        txtSMFMN8.DataBindings.Add("Text", bsSno, "SMFMN8")
        txtSMFMN9.DataBindings.Add("Text", bsSno, "SMFMN9")
        txtSMFMN10.DataBindings.Add("Text", bsSno, "SMFMN10")
        txtTIMP1.DataBindings.Add("Text", bsSno, "TIMP1")
        txtTIMP2.DataBindings.Add("Text", bsSno, "TIMP2")
        txtTIMP3.DataBindings.Add("Text", bsSno, "TIMP3")
        txtTIMP4.DataBindings.Add("Text", bsSno, "TIMP4")
        txtTIMP5.DataBindings.Add("Text", bsSno, "TIMP5")
        txtTIMP6.DataBindings.Add("Text", bsSno, "TIMP6")
        txtTIMP7.DataBindings.Add("Text", bsSno, "TIMP7")
        txtTIMP8.DataBindings.Add("Text", bsSno, "TIMP8")
        txtTIMP9.DataBindings.Add("Text", bsSno, "TIMP9")
        txtTIMP10.DataBindings.Add("Text", bsSno, "TIMP10")

        ' list of field names for updating
        For i = 1 To 10
            ' For example, i = 3 adds SFTMP3. The five loops give 50 names, and
            ' CreateUpdateCommandModsOnly uses them to skip any other tblSno column, such as
            ' SUBBASIN.
            lstParams.Add("SFTMP" & i)
        Next
        For i = 1 To 10
            lstParams.Add("SMTMP" & i)
        Next
        For i = 1 To 10
            lstParams.Add("SMFMX" & i)
        Next
        For i = 1 To 10
            lstParams.Add("SMFMN" & i)
        Next
        For i = 1 To 10
            lstParams.Add("TIMP" & i)
        Next

        ' The form opens in view mode: boxes read-only, with only Edit and Exit enabled.
        Call SetEditMode(False)

    End Sub

    ''' <summary>
    ''' Enables either Edit/Exit or Cancel/Save, never both pairs, so the user cannot leave or start
    ''' another edit while one is pending. It also sets ReadOnly on all 50 bound boxes.
    ''' </summary>
    Private Sub SetEditMode(ByVal IsEdit As Boolean)

        cmdCancel.Enabled = IsEdit
        cmdSave.Enabled = IsEdit
        cmdEdit.Enabled = Not IsEdit
        cmdExit.Enabled = Not IsEdit

        txtSFTMP1.ReadOnly = Not IsEdit
        txtSFTMP2.ReadOnly = Not IsEdit
        txtSFTMP3.ReadOnly = Not IsEdit
        txtSFTMP4.ReadOnly = Not IsEdit
        txtSFTMP5.ReadOnly = Not IsEdit
        txtSFTMP6.ReadOnly = Not IsEdit
        txtSFTMP7.ReadOnly = Not IsEdit
        txtSFTMP8.ReadOnly = Not IsEdit
        txtSFTMP9.ReadOnly = Not IsEdit
        txtSFTMP10.ReadOnly = Not IsEdit
        txtSMTMP1.ReadOnly = Not IsEdit
        txtSMTMP2.ReadOnly = Not IsEdit
        txtSMTMP3.ReadOnly = Not IsEdit
        txtSMTMP4.ReadOnly = Not IsEdit
        txtSMTMP5.ReadOnly = Not IsEdit
        txtSMTMP6.ReadOnly = Not IsEdit
        txtSMTMP7.ReadOnly = Not IsEdit
        txtSMTMP8.ReadOnly = Not IsEdit
        txtSMTMP9.ReadOnly = Not IsEdit
        txtSMTMP10.ReadOnly = Not IsEdit
        txtSMFMX1.ReadOnly = Not IsEdit
        txtSMFMX2.ReadOnly = Not IsEdit
        txtSMFMX3.ReadOnly = Not IsEdit
        txtSMFMX4.ReadOnly = Not IsEdit
        txtSMFMX5.ReadOnly = Not IsEdit
        txtSMFMX6.ReadOnly = Not IsEdit
        txtSMFMX7.ReadOnly = Not IsEdit
        txtSMFMX8.ReadOnly = Not IsEdit
        txtSMFMX9.ReadOnly = Not IsEdit
        txtSMFMX10.ReadOnly = Not IsEdit
        txtSMFMN1.ReadOnly = Not IsEdit
        txtSMFMN2.ReadOnly = Not IsEdit
        txtSMFMN3.ReadOnly = Not IsEdit
        txtSMFMN4.ReadOnly = Not IsEdit
        txtSMFMN5.ReadOnly = Not IsEdit
        txtSMFMN6.ReadOnly = Not IsEdit
        txtSMFMN7.ReadOnly = Not IsEdit
        txtSMFMN8.ReadOnly = Not IsEdit
        txtSMFMN9.ReadOnly = Not IsEdit
        txtSMFMN10.ReadOnly = Not IsEdit
        txtTIMP1.ReadOnly = Not IsEdit
        txtTIMP2.ReadOnly = Not IsEdit
        txtTIMP3.ReadOnly = Not IsEdit
        txtTIMP4.ReadOnly = Not IsEdit
        txtTIMP5.ReadOnly = Not IsEdit
        txtTIMP6.ReadOnly = Not IsEdit
        txtTIMP7.ReadOnly = Not IsEdit
        txtTIMP8.ReadOnly = Not IsEdit
        txtTIMP9.ReadOnly = Not IsEdit
        txtTIMP10.ReadOnly = Not IsEdit
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Call SetEditMode(True)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Drops the uncommitted edits on the current row, so the bound boxes show the row's stored
        ' values again.
        bsSno.CancelEdit()
        Call SetEditMode(False)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmSnowEditForm.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Call SetEditMode(False)
        ' EndEdit writes the box values into the DataRow's Current version. It must run before the
        ' command builders, which read Current values and compare them with Original.
        bsSno.EndEdit()
        ' Unchecked, only fields whose value changed are written. Checked, all 50 fields are
        ' written, and CreateUpdateCommand ends by returning True, so the "no parameters changed"
        ' message is not reached in that branch.
        If chkExtendAll.Checked = False Then
            bolSubmitChanges = CreateUpdateCommandModsOnly()
        Else
            bolSubmitChanges = CreateUpdateCommand()
        End If
        If bolSubmitChanges = False Then
            MsgBox("No parameters have been changed ... database will not be updated.", MsgBoxStyle.Information, "ArcSWAT")
            Exit Sub
        Else
            MsgBox("Edits Saved!", MsgBoxStyle.Information, "ArcSWAT")
        End If
    End Sub

    Private Function CreateUpdateCommand() As Boolean
        Dim i As Integer
        Try
            ' The first field is written without a leading comma, and the loop for SFTMP starts at
            ' 2 so SFTMP1 is not repeated.
            strUpdate = "UPDATE sno SET SFTMP1 = @SFTMP1"
            ' Construct the update command.
            For i = 2 To 10
                strUpdate = strUpdate & ", SFTMP" & i & " = @SFTMP" & i
            Next
            For i = 1 To 10
                strUpdate = strUpdate & ", SMTMP" & i & " = @SMTMP" & i
            Next
            For i = 1 To 10
                strUpdate = strUpdate & ", SMFMX" & i & " = @SMFMX" & i
            Next
            For i = 1 To 10
                strUpdate = strUpdate & ", SMFMN" & i & " = @SMFMN" & i
            Next
            For i = 1 To 10
                strUpdate = strUpdate & ", TIMP" & i & " = @TIMP" & i
            Next

            ' The command is created with the SET clause only. Its CommandText is replaced after
            ' the WHERE part is chosen below.
            adpSwat.UpdateCommand = New OleDbCommand(strUpdate, cnSwatInput)

            pcUpdate = adpSwat.UpdateCommand.Parameters
            ' Size 0 with a source column name means the adapter takes each value from the
            ' matching DataRow column, using the Current version by default, when the update runs.
            pcUpdate.Add("@SFTMP1", OleDb.OleDbType.VarChar, 0, "SFTMP1")
            pcUpdate.Add("@SFTMP2", OleDb.OleDbType.VarChar, 0, "SFTMP2")
            pcUpdate.Add("@SFTMP3", OleDb.OleDbType.VarChar, 0, "SFTMP3")
            pcUpdate.Add("@SFTMP4", OleDb.OleDbType.VarChar, 0, "SFTMP4")
            pcUpdate.Add("@SFTMP5", OleDb.OleDbType.VarChar, 0, "SFTMP5")
            pcUpdate.Add("@SFTMP6", OleDb.OleDbType.VarChar, 0, "SFTMP6")
            pcUpdate.Add("@SFTMP7", OleDb.OleDbType.VarChar, 0, "SFTMP7")
            pcUpdate.Add("@SFTMP8", OleDb.OleDbType.VarChar, 0, "SFTMP8")
            pcUpdate.Add("@SFTMP9", OleDb.OleDbType.VarChar, 0, "SFTMP9")
            pcUpdate.Add("@SFTMP10", OleDb.OleDbType.VarChar, 0, "SFTMP10")
            pcUpdate.Add("@SMTMP1", OleDb.OleDbType.VarChar, 0, "SMTMP1")
            pcUpdate.Add("@SMTMP2", OleDb.OleDbType.VarChar, 0, "SMTMP2")
            pcUpdate.Add("@SMTMP3", OleDb.OleDbType.VarChar, 0, "SMTMP3")
            pcUpdate.Add("@SMTMP4", OleDb.OleDbType.VarChar, 0, "SMTMP4")
            pcUpdate.Add("@SMTMP5", OleDb.OleDbType.VarChar, 0, "SMTMP5")
            pcUpdate.Add("@SMTMP6", OleDb.OleDbType.VarChar, 0, "SMTMP6")
            pcUpdate.Add("@SMTMP7", OleDb.OleDbType.VarChar, 0, "SMTMP7")
            pcUpdate.Add("@SMTMP8", OleDb.OleDbType.VarChar, 0, "SMTMP8")
            pcUpdate.Add("@SMTMP9", OleDb.OleDbType.VarChar, 0, "SMTMP9")
            pcUpdate.Add("@SMTMP10", OleDb.OleDbType.VarChar, 0, "SMTMP10")
            pcUpdate.Add("@SMFMX1", OleDb.OleDbType.VarChar, 0, "SMFMX1")
            pcUpdate.Add("@SMFMX2", OleDb.OleDbType.VarChar, 0, "SMFMX2")
            pcUpdate.Add("@SMFMX3", OleDb.OleDbType.VarChar, 0, "SMFMX3")
            pcUpdate.Add("@SMFMX4", OleDb.OleDbType.VarChar, 0, "SMFMX4")
            pcUpdate.Add("@SMFMX5", OleDb.OleDbType.VarChar, 0, "SMFMX5")
            pcUpdate.Add("@SMFMX6", OleDb.OleDbType.VarChar, 0, "SMFMX6")
            pcUpdate.Add("@SMFMX7", OleDb.OleDbType.VarChar, 0, "SMFMX7")
            pcUpdate.Add("@SMFMX8", OleDb.OleDbType.VarChar, 0, "SMFMX8")
            pcUpdate.Add("@SMFMX9", OleDb.OleDbType.VarChar, 0, "SMFMX9")
            pcUpdate.Add("@SMFMX10", OleDb.OleDbType.VarChar, 0, "SMFMX10")
            pcUpdate.Add("@SMFMN1", OleDb.OleDbType.VarChar, 0, "SMFMN1")
            pcUpdate.Add("@SMFMN2", OleDb.OleDbType.VarChar, 0, "SMFMN2")
            pcUpdate.Add("@SMFMN3", OleDb.OleDbType.VarChar, 0, "SMFMN3")
            pcUpdate.Add("@SMFMN4", OleDb.OleDbType.VarChar, 0, "SMFMN4")
            pcUpdate.Add("@SMFMN5", OleDb.OleDbType.VarChar, 0, "SMFMN5")
            pcUpdate.Add("@SMFMN6", OleDb.OleDbType.VarChar, 0, "SMFMN6")
            pcUpdate.Add("@SMFMN7", OleDb.OleDbType.VarChar, 0, "SMFMN7")
            pcUpdate.Add("@SMFMN8", OleDb.OleDbType.VarChar, 0, "SMFMN8")
            pcUpdate.Add("@SMFMN9", OleDb.OleDbType.VarChar, 0, "SMFMN9")
            pcUpdate.Add("@SMFMN10", OleDb.OleDbType.VarChar, 0, "SMFMN10")
            pcUpdate.Add("@TIMP1", OleDb.OleDbType.VarChar, 0, "TIMP1")
            pcUpdate.Add("@TIMP2", OleDb.OleDbType.VarChar, 0, "TIMP2")
            pcUpdate.Add("@TIMP3", OleDb.OleDbType.VarChar, 0, "TIMP3")
            pcUpdate.Add("@TIMP4", OleDb.OleDbType.VarChar, 0, "TIMP4")
            pcUpdate.Add("@TIMP5", OleDb.OleDbType.VarChar, 0, "TIMP5")
            pcUpdate.Add("@TIMP6", OleDb.OleDbType.VarChar, 0, "TIMP6")
            pcUpdate.Add("@TIMP7", OleDb.OleDbType.VarChar, 0, "TIMP7")
            pcUpdate.Add("@TIMP8", OleDb.OleDbType.VarChar, 0, "TIMP8")
            pcUpdate.Add("@TIMP9", OleDb.OleDbType.VarChar, 0, "TIMP9")
            pcUpdate.Add("@TIMP10", OleDb.OleDbType.VarChar, 0, "TIMP10")

            ' The three check boxes pick the scope. Current sub matches the loaded row's SUBBASIN.
            ' All subs adds no WHERE, so every row of sno gets these values. Otherwise the shared
            ' strSQLSubWhere text is appended as it stands.
            If chkCurrentSub.Checked = True Then
                strUpdate = strUpdate & " WHERE SUBBASIN = @SUBBASIN;"
                Dim parameterSub As OleDbParameter = pcUpdate.Add("@SUBBASIN", _
                    OleDbType.Integer, 0, "SUBBASIN")
                ' Reading SUBBASIN from the Original version keeps the WHERE on the row as it was
                ' loaded.
                parameterSub.SourceVersion = DataRowVersion.Original
            ElseIf chkAllSubs.Checked = True Then
                strUpdate = strUpdate & ";"
            Else
                strUpdate = strUpdate & strSQLSubWhere
            End If
            adpSwat.UpdateCommand.CommandText = strUpdate

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try

        Return True
    End Function

    Private Function CreateUpdateCommandModsOnly() As Boolean
        Dim valSelect, i As Integer
        valSelect = 0
        Dim newval, oldval As Double
        Dim dr As DataRow
        Dim strField As String
        Dim bolModField As Boolean
        Try
            ' Obtain the "current record."
            dr = dsSwat.Tables("tblSno").Rows(0)
            ' The command starts with whatever strUpdate held before. That text is replaced at the
            ' end once the new statement is built.
            adpSwat.UpdateCommand = New OleDbCommand(strUpdate, cnSwatInput)

            pcUpdate = adpSwat.UpdateCommand.Parameters
            strUpdate = "UPDATE sno SET "
            ' Columns are walked in table order, and the SET text and the parameters are added in
            ' the same pass. This keeps the positional parameter order matching the placeholders.
            For i = 0 To dsSwat.Tables("tblSno").Columns.Count - 1
                strField = dsSwat.Tables("tblSno").Columns(i).ColumnName
                bolModField = lstParams.Contains(strField)
                If bolModField Then
                    ' Both versions are converted to Double, so the comparison is numeric. A null
                    ' in either version cannot convert; it throws, is caught below, and makes the
                    ' function return False.
                    oldval = dr(strField, DataRowVersion.Original)
                    newval = dr(strField, DataRowVersion.Current)
                    If oldval <> newval Then
                        ' valSelect counts the changed fields. Only the first one is written
                        ' without a leading comma.
                        If valSelect = 0 Then
                            strUpdate = strUpdate & strField & " = @" & strField
                            valSelect = valSelect + 1
                        Else
                            strUpdate = strUpdate & ", " & strField & " = @" & strField
                            valSelect = valSelect + 1
                        End If
                        pcUpdate.Add("@" & strField, OleDb.OleDbType.VarChar, 0, strField)
                    End If
                End If
            Next
            ' With no changed fields there is no SET list, so no command is completed. Save then
            ' shows the "no parameters changed" message.
            If valSelect = 0 Then
                Return False
            End If
            If chkCurrentSub.Checked = True Then
                strUpdate = strUpdate & " WHERE SUBBASIN = @SUBBASIN;"
                Dim parameterSub As OleDbParameter = pcUpdate.Add("@SUBBASIN", _
                    OleDbType.Integer, 0, "SUBBASIN")
                parameterSub.SourceVersion = DataRowVersion.Original
            ElseIf chkAllSubs.Checked = True Then
                strUpdate = strUpdate & ";"
            Else
                strUpdate = strUpdate & strSQLSubWhere
            End If
            adpSwat.UpdateCommand.CommandText = strUpdate
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The three scope check boxes act as an exclusive group: checking one clears the other two.
    ''' Unchecking does nothing, so all three can end up clear, which sends both builders into their
    ''' strSQLSubWhere branch.
    ''' </summary>
    Private Sub chkAllSubs_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllSubs.CheckStateChanged
        If chkAllSubs.Checked = True Then
            chkCurrentSub.Checked = False
            chkSelSubs.Checked = False
            lstSubbasins.Items.Clear()
            grpSelected.Enabled = False
        End If
    End Sub

    Private Sub chkCurrentSub_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCurrentSub.CheckStateChanged
        If chkCurrentSub.Checked = True Then
            chkAllSubs.Checked = False
            chkSelSubs.Checked = False
            lstSubbasins.Items.Clear()
            grpSelected.Enabled = False
        End If
    End Sub

    Private Sub chkSelSubs_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelSubs.CheckStateChanged
        If chkSelSubs.Checked = True Then
            chkAllSubs.Checked = False
            chkCurrentSub.Checked = False
            grpSelected.Enabled = True
            ' Picking specific subbasins enables the selection group and passes lstSubbasins to
            ' chkSelHrus_Pop.
            chkSelHrus_Pop(lstSubbasins)
        End If
    End Sub

    Private Sub lstSubbasins_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubbasins.SelectedValueChanged
        ' Both ListBox arguments are passed as Nothing. Only lstSubbasins and the file name from
        ' the other form carry values into lstSubbasins_Pop.
        Dim cboLandUse As ListBox = Nothing
        Dim cboSoil As ListBox = Nothing
        lstSubbasins_Pop(lstSubbasins, cboLandUse, cboSoil, frmEditSubInputForm.cboFile.Text)
    End Sub

    ''' <summary>
    ''' The hashtable key comes from the control name: "txtSFTMP1" minus its first three characters
    ''' is "SFTMP1", and its first five characters give "SFTMP". The tooltip reads "default: Min x
    ''' Max y". A missing key returns Nothing from the Hashtable, which adds nothing to the text.
    ''' </summary>
    Private Sub txtSFTMP1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP1.MouseEnter
        Dim strHalf As String
        strHalf = sender.Name.Substring(3)
        strHalf = Microsoft.VisualBasic.Left(strHalf, 5)
        ToolTip1.SetToolTip(sender, htDef(strHalf) & ": Min " & htMin(strHalf) _
                                            & " Max " & htMax(strHalf))
    End Sub

    ''' <summary>
    ''' Same key derivation as for txtSFTMP1. "SFTMP2" is cut to "SFTMP", so every SFTMP box shows
    ''' the same range.
    ''' </summary>
    Private Sub txtSFTMP2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP2.MouseEnter
        Dim strHalf As String
        strHalf = sender.Name.Substring(3)
        strHalf = Microsoft.VisualBasic.Left(strHalf, 5)
        ToolTip1.SetToolTip(sender, htDef(strHalf) & ": Min " & htMin(strHalf) _
                                            & " Max " & htMax(strHalf))
    End Sub

    ''' <summary>
    ''' Same as above. Only these three SFTMP boxes have a MouseEnter handler in this code, so the
    ''' other boxes get no range tooltip from it.
    ''' </summary>
    Private Sub txtSFTMP3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP3.MouseEnter
        Dim strHalf As String
        strHalf = sender.Name.Substring(3)
        strHalf = Microsoft.VisualBasic.Left(strHalf, 5)
        ToolTip1.SetToolTip(sender, htDef(strHalf) & ": Min " & htMin(strHalf) _
                                            & " Max " & htMax(strHalf))
    End Sub

End Class
