' Partial form class that gives the snow-parameter text boxes range tooltips and checks one group
' of fields when focus leaves them. Each MouseEnter handler removes the three-character control
' prefix and cuts the rest down to a base parameter key. It uses that key to look up a description
' in htDef and limits in htMin and htMax, then shows them in ToolTip1. The Leave handlers build
' the same kind of key. They read the field's value from the current row of bsSno and pass both,
' with the limit tables, to mSwatFunctions.InpuValidation_DatabaseLeaveSno.
Partial Public Class frmSnowEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binding source whose Current item the Leave handlers read as a DataRowView. It must point at
    ''' a row before focus leaves an SFTMP box, because those handlers use its Current item without
    ''' checking it.
    ''' </summary>
    Private bsSno As BindingSource

    ''' <summary>
    ''' Every numbered SMFMX and SMFMN box uses the same lookup code, so all ten boxes in a group
    ''' show the same tooltip.
    ''' </summary>
    Private Sub txtSMFMX9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX9.MouseEnter
        Dim strName As String
        ' sender is typed Object, so .Name is resolved at run time. Removing the first three
        ' characters assumes every control name starts with a three-letter prefix such as "txt".
        strName = sender.Name.Substring(3)

        ' Cutting to five characters drops the layer number, so "SMFMX9" becomes "SMFMX".
        ' Strings.Left returns the whole string when it is shorter than the requested length.
        strName = Strings.Left(strName, 5)
        ' The tooltip reads "definition: Min x Max y". A key missing from a Hashtable gives
        ' Nothing, and & joins Nothing as an empty string, so a missing entry leaves a blank part
        ' of the text instead of raising an error.
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    ''' <summary>
    ''' For "txtSMFMX10" the remainder is "SMFMX10", and the five-character cut still yields
    ''' "SMFMX". Two-digit suffixes therefore map to the same key as single-digit ones.
    ''' </summary>
    Private Sub txtSMFMX10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX10.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    ''' <summary>
    ''' The minimum-melt boxes use the key "SMFMN" in the same way, so the three tables must hold
    ''' that exact five-letter key.
    ''' </summary>
    Private Sub txtSMFMN1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN1.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtSMFMN2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN2.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtSMFMN3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN3.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtSMFMN4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN4.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtSMFMN5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN5.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtSMFMN6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN6.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtSMFMN7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN7.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtSMFMN8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN8.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtSMFMN9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN9.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    ''' <summary>
    ''' "txtSMFMN10" gives "SMFMN10" and then "SMFMN", the same key used for boxes one through nine.
    ''' </summary>
    Private Sub txtSMFMN10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMN10.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    ''' <summary>
    ''' The TIMP family has a four-letter base name, so these handlers cut to four characters
    ''' instead of five.
    ''' </summary>
    Private Sub txtTIMP1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP1.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        ' "txtTIMP1" gives "TIMP1", and the four-character cut gives "TIMP". Cutting to five here
        ' would keep the digit and miss the table key.
        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtTIMP2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP2.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtTIMP3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP3.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtTIMP4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP4.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtTIMP5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP5.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtTIMP6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP6.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtTIMP7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP7.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtTIMP8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP8.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    Private Sub txtTIMP9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP9.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub

    ''' <summary>
    ''' "txtTIMP10" gives "TIMP10" and then "TIMP", so the two-digit box still finds the shared
    ''' entry.
    ''' </summary>
    Private Sub txtTIMP10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIMP10.MouseEnter
        Dim strName As String
        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 4)
        ToolTip1.SetToolTip(sender, htDef.Item(strName) & ": Min " & htMin.Item(strName) & " Max " & htMax.Item(strName))

    End Sub
    ''' <summary>
    ''' Leave validation for the first SFTMP box. It pairs the base key, used for the limit lookup,
    ''' with the stored value of this particular column.
    ''' </summary>
    Private Sub txtSFTMP1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP1.Leave
        Dim strName As String
        Dim strValue As String
        Dim row As System.Data.DataRowView

        strName = sender.Name.Substring(3)
        ' "txtSFTMP1" gives "SFTMP1" and then "SFTMP", the key whose limits apply to every
        ' numbered SFTMP field.
        strName = Strings.Left(strName, 5)

        row = bsSno.Current
        ' The column is chosen by the full suffix "SFTMP1", not the cut key, so each box reads its
        ' own column of the current row.
        strValue = row.Item(sender.Name.Substring(3))

        ' The value passed here comes from the data row, not from the control's text. The
        ' validation routine also receives the control itself, the max table before the min table,
        ' and the base key.
        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strValue, strName)

    End Sub


    ''' <summary>
    ''' Same steps as the first SFTMP handler. Only the control, and so the column read, differs.
    ''' </summary>
    Private Sub txtSFTMP2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP2.Leave
        Dim strName As String
        Dim strValue As String
        Dim row As System.Data.DataRowView

        strName = sender.Name.Substring(3)

        strName = Strings.Left(strName, 5)


        row = bsSno.Current
        ' "SFTMP2" selects the second column, while the limit key is still "SFTMP".
        strValue = row.Item(sender.Name.Substring(3))

        ' Argument order must match the first handler: max table, then min table, then the value,
        ' then the key.
        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strValue, strName)

    End Sub

End Class
