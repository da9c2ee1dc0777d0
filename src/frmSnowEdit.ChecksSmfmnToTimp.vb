Option Explicit On
Option Infer Off

Partial Public Class frmSnowEdit
    Inherits System.Windows.Forms.Form

    'Beginning of hashtable variables
    'End of hashtable variables

    Private Sub txtSMFMN5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN5.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        ' This drops the three-letter control prefix, so "txtSMFMN5" becomes "SMFMN5". sender is
        ' late bound here, so the control must expose Name and its name must keep that prefix.
        strDatabaseColumnName = sender.Name.Substring(3)
        ' Cutting to five characters strips the index, so "SMFMN5" and "SMFMN10" both give "SMFMN"
        ' and share one min/max pair.
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 5)

        ' With an empty binding source Current is Nothing, and the column lookup below then fails.
        ' A record must be current whenever these fields can lose focus.
        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        ' The full suffix ("SMFMN5") names the column, so each field reads its own stored value
        ' while the range stays shared. A DBNull in that column cannot be converted to String by
        ' CType and throws.
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        ' Every control wired to these handlers must be a TextBox, or this cast throws.
        myTextBox = CType(sender, TextBox)
        ' The record's stored value and the base key are passed separately: the value comes from
        ' the column "SMFMN5", and the key "SMFMN" selects the min/max entries.
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtSMFMN5_Leave. The five-character cut turns "SMFMN6" into "SMFMN".
    ''' </summary>
    Private Sub txtSMFMN6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN6.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 5)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtSMFMN5_Leave. "SMFMN7" is cut to "SMFMN" for the range lookup.
    ''' </summary>
    Private Sub txtSMFMN7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN7.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 5)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtSMFMN5_Leave. "SMFMN8" is cut to "SMFMN" for the range lookup.
    ''' </summary>
    Private Sub txtSMFMN8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN8.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 5)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtSMFMN5_Leave. "SMFMN9" is cut to "SMFMN" for the range lookup.
    ''' </summary>
    Private Sub txtSMFMN9_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN9.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 5)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' The two-digit index is dropped as well: "SMFMN10" cut to five characters is still "SMFMN".
    ''' The column read stays "SMFMN10".
    ''' </summary>
    Private Sub txtSMFMN10_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN10.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 5)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub

    ''' <summary>
    ''' The TIMP handlers cut to four characters instead of five, so "TIMP1" through "TIMP10" all
    ''' use the "TIMP" range entries.
    ''' </summary>
    Private Sub txtTIMP1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP1.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        ' "TIMP1" cut to four characters gives "TIMP". A cut of five would keep the index and miss
        ' the shared key.
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtTIMP1_Leave. "TIMP2" maps to the "TIMP" range.
    ''' </summary>
    Private Sub txtTIMP2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP2.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtTIMP1_Leave. "TIMP3" maps to the "TIMP" range.
    ''' </summary>
    Private Sub txtTIMP3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP3.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtTIMP1_Leave. "TIMP4" maps to the "TIMP" range.
    ''' </summary>
    Private Sub txtTIMP4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP4.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtTIMP1_Leave. "TIMP5" maps to the "TIMP" range.
    ''' </summary>
    Private Sub txtTIMP5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP5.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtTIMP1_Leave. "TIMP6" maps to the "TIMP" range.
    ''' </summary>
    Private Sub txtTIMP6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP6.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtTIMP1_Leave. "TIMP7" maps to the "TIMP" range.
    ''' </summary>
    Private Sub txtTIMP7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP7.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' Same steps as txtTIMP1_Leave. "TIMP8" maps to the "TIMP" range.
    ''' </summary>
    Private Sub txtTIMP8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP8.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub
    ''' <summary>
    ''' This is the one handler that also sets a tooltip, after the range check has run.
    ''' </summary>
    Private Sub txtTIMP9_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP9.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
        ' The text is built from the tables under "TIMP", not from the typed value. A key missing
        ' from a Hashtable returns Nothing, which & turns into an empty string, so a missing entry
        ' gives text like ": Min  Max " rather than an error. With entries "lag", 0 and 1 it reads
        ' "lag: Min 0 Max 1".
        ToolTip1.SetToolTip(sender, CStr(htDef(strDatabaseColumnName) & ": Min " & htMin(strDatabaseColumnName) & " Max " & htMax(strDatabaseColumnName)))
    End Sub
    ''' <summary>
    ''' "TIMP10" cut to four characters is "TIMP", the same key as the other TIMP fields. No tooltip
    ''' is set here.
    ''' </summary>
    Private Sub txtTIMP10_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP10.Leave
        'This variable holds the data row for the current form item
        Dim siRowView As DataRowView
        'These are are strings that phold
        Dim strTextBoxName As String, strDatabaseColumnName As String
        'Get the control
        Dim myTextBox As TextBox
        strDatabaseColumnName = sender.Name.Substring(3)
        strDatabaseColumnName = Microsoft.VisualBasic.Left(strDatabaseColumnName, 4)

        siRowView = CType(bsSno.Current, System.Data.DataRowView)
        strTextBoxName = CType(siRowView.Item(sender.Name.Substring(3)), String)
        myTextBox = CType(sender, TextBox)
        InpuValidation_DatabaseLeaveSno(myTextBox, htMax, htMin, strTextBoxName, strDatabaseColumnName)
        'This sets the myContorl back to the original sender so it can be passed correctly
        sender = CType(myTextBox, Object)
    End Sub

End Class
