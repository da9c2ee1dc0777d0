Partial Public Class frmSnowEdit
    Inherits System.Windows.Forms.Form

#Region "Database Meta Data File"
    'INITIALIZE MAX HASH TABLE
    'INITIALIZE MIN HASH TABLE
#End Region

    '## Temperature Box 9 LEAVE ()
    Private Sub txtSMTMP9_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMTMP9.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        ' Name is read late-bound on Object, so this needs Option Strict Off. Dropping the
        ' three-character prefix turns "txtSMTMP9" into "SMTMP9".
        key = sender.Name.Substring(3)
        ' Keeping five characters drops the box number, so all SMTMP boxes share one entry in
        ' htMax and htMin. This works only while each parameter name is exactly five characters.
        key = Microsoft.VisualBasic.Left(key, 5)
        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        ' If no row is current, rowView is Nothing and the Item call below throws.
        rowView = DirectCast(bsSno.Current, DataRowView)
        ' The full name, number included, selects this box's own column. The stored value is
        ' converted to String, so the column must not hold DBNull.
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        ' Only TextBox controls may be attached to this handler, or the cast throws
        ' InvalidCastException.
        tbx3 = DirectCast(sender, TextBox)
        ' The numbered column's stored value and the shared five-character key are passed
        ' separately. The range lookup uses the key, not the column name.
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    '## Temperature Box 10 LEAVE ()
    Private Sub txtSMTMP10_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMTMP10.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        ' "txtSMTMP10" gives "SMTMP10" here, and Left still yields "SMTMP".
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        ' The same column rule applies: "SMTMP10" must exist in the current row and must not be
        ' DBNull.
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX1.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        ' "txtSMFMX1" becomes "SMFMX1" here and "SMFMX" after Left. All melt-factor maximum boxes
        ' therefore check against one range.
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        ' The current row must contain a non-null "SMFMX1" column.
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX2.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX3.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX4.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX5.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        ' If the binding source is empty, rowView is Nothing here and the next line throws.
        rowView = DirectCast(bsSno.Current, DataRowView)

        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX6.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX7_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX7.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX8_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX8.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX9_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX9.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMX10_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMX10.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        ' "txtSMFMX10" becomes "SMFMX10", and Left cuts it to "SMFMX". Two-digit box numbers share
        ' the key just as one-digit numbers do.
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        ' This reads the "SMFMX10" column, not "SMFMX1". The full suffix is kept for the column
        ' lookup.
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMN1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMN1.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        ' "txtSMFMN1" gives the key "SMFMN". That key is distinct from "SMFMX", so minimum-factor
        ' boxes take their own range.
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)

        ' The current row must contain a non-null "SMFMN1" column.
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMN2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMN2.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)

        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMN3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMN3.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)

        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

    Private Sub txtSMFMN4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMFMN4.Leave

        ''GETTING MAXMIN KEY FOR PERFORMING INPUT VALIDATION
        Dim key As String
        ' Renaming a box changes both its range key and its column. The first five characters
        ' after "txt" must still match a key in htMax and htMin.
        key = sender.Name.Substring(3)
        key = Microsoft.VisualBasic.Left(key, 5)

        'Stores the Database name into a variable for passing it as reference further.
        Dim rowView As DataRowView
        Dim dtbname As String
        rowView = DirectCast(bsSno.Current, DataRowView)
        dtbname = rowView.Item(sender.Name.Substring(3))
        'Call to validation procedure for performing input validation
        Dim tbx3 As TextBox
        tbx3 = DirectCast(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(tbx3, htMax, htMin, dtbname, key)
        sender = tbx3
    End Sub

End Class
