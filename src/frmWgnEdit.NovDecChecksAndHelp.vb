Partial Public Class frmWgnEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the November and December boxes of the weather generator editor and adds a help
    ''' entry to the form's context menu. Each Leave handler reads the statistic chosen in
    ''' cboWeather, converts the box text with CDbl and compares it to that statistic's inclusive
    ''' limits. A rejected or unparsable entry is overwritten from the first row of tbWgn, in the
    ''' column named by the statistic plus the month digits. Mouse entry rebuilds ContextMenu1
    ''' around m_HelpItem, the click handler opens or reuses the shared help window in
    ''' EditorGlobals.helpwin, and closing this form clears that window's noclose flag and closes
    ''' it.
    ''' </summary>
    Private m_strHelpItem As String
    ''' <summary>
    ''' Created with the form, so the same MenuItem instance is re-added to ContextMenu1 on every
    ''' mouse entry instead of a new item each time.
    ''' </summary>
    Private m_HelpItem As New MenuItem
    Private m_HelpItemLoc As String


    ''' <summary>
    ''' Checks the November value for the statistic chosen in cboWeather. A rejected entry is
    ''' replaced by the stored value, and then a warning is shown.
    ''' </summary>
    Private Sub txtNov_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNov.Leave
        ' CDbl raises an error on empty or non-numeric text. That error lands in ErrHand instead
        ' of the range checks.
        On Error GoTo ErrHand
        ' Holds the limits text for the chosen statistic, which is shown only when the value is
        ' rejected.
        Dim strLims As String
        ' Appended to the statistic name to form the column key, so "11" selects the November
        ' columns.
        Dim sexmlcolumn As String = "11"

        ' A statistic not listed here gets no check, and the text is kept as typed.
        Select Case cboWeather.Text
            ' Each case has the same pattern: convert, compare against two literals, and on
            ' failure restore and warn. Changing a limit means editing both the numbers in the If
            ' and the text in strLims, and doing the same in txtDec_Leave and the other months'
            ' handlers.
            Case "TMPMX"
                strLims = "TMPMX range is: Min -10 Max 42"
                ' Both bounds are inclusive. -10 and 42 pass, while 42.1 is replaced by the stored
                ' TMPMX11 value.
                If CDbl(txtNov.Text) < -10 Or CDbl(txtNov.Text) > 42 Then
                    ' The stored value is put back before the warning, so the field already shows
                    ' an accepted number while the message box is open.
                    txtNov.Text = tbWgn.Rows(0)("TMPMX" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    ' Leaving here skips the shared Exit Sub below. The effect is the same, since
                    ' nothing but that Exit Sub runs after End Select.
                    Exit Sub
                Else
                End If

            Case "TMPMN"
                strLims = "TMPMN range is: Min -30 Max 30"
                ' Negatives are allowed down to -30, so -30 passes and -30.5 is replaced from
                ' TMPMN11.
                If CDbl(txtNov.Text) < -30 Or CDbl(txtNov.Text) > 30 Then
                    txtNov.Text = tbWgn.Rows(0)("TMPMN" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "TMPSTDMX"
                strLims = "TMPSTDMX range is: Min 1.0 Max 15.0"
                ' The standard deviations start at 1.0, not 0, so 0.5 is rejected even though it
                ' is positive.
                If CDbl(txtNov.Text) < 1.0 Or CDbl(txtNov.Text) > 15.0 Then
                    txtNov.Text = tbWgn.Rows(0)("TMPSTDMX" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "TMPSTDMN"
                strLims = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If CDbl(txtNov.Text) < 1.0 Or CDbl(txtNov.Text) > 15.0 Then
                    txtNov.Text = tbWgn.Rows(0)("TMPSTDMN" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PCPMM"
                strLims = "PCPMM range is: Min 0.0 Max 500.0"
                ' The lower limit is 0, so any negative entry, such as -1, is replaced from
                ' PCPMM11.
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 500.0 Then
                    txtNov.Text = tbWgn.Rows(0)("PCPMM" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PCPSTD"
                strLims = "PCPSTD range is: Min 0.0 Max 50.0"
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 50.0 Then
                    txtNov.Text = tbWgn.Rows(0)("PCPSTD" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PCPSKW"
                strLims = "PCPSKW range is: Min 0.0 Max 7.0"
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 7.0 Then
                    txtNov.Text = tbWgn.Rows(0)("PCPSKW" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PR_W1"
                strLims = "PR_W1 range is: Min 0.0 Max 0.95"
                ' Probabilities are capped at 0.95, so 0.95 passes and 0.96 is replaced.
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 0.95 Then
                    ' The probability columns take an underscore before the month, giving PR_W1_11
                    ' here. Every other statistic in this method uses the bare digits, as in
                    ' TMPMX11.
                    txtNov.Text = tbWgn.Rows(0)("PR_W1_" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PR_W2"
                strLims = "PR_W2 range is: Min 0.0 Max 0.95"
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 0.95 Then
                    txtNov.Text = tbWgn.Rows(0)("PR_W2_" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PCPD"
                ' The message shows -0.0 as the minimum, but the test compares against 0.0. Since
                ' -0.0 equals 0.0 as a Double, both describe the same bound.
                strLims = "PCPD range is: Min -0.0 Max 31"
                ' Any number from 0 to 31 passes, including fractions such as 2.5.
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 31 Then
                    txtNov.Text = tbWgn.Rows(0)("PCPD" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "RAINHHMX"
                strLims = "RAINHHMX range is: Min 0.0 Max 125.0"
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 125.0 Then
                    txtNov.Text = tbWgn.Rows(0)("RAINHHMX" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "SOLARAV"
                strLims = "SOLARAV range is: Min 0.0 Max 100.0"
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 100.0 Then
                    txtNov.Text = tbWgn.Rows(0)("SOLARAV" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "DEWPT"
                strLims = "DEWPT range is: Min 0.0 Max 25.0"
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 25.0 Then
                    txtNov.Text = tbWgn.Rows(0)("DEWPT" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "WNDAV"
                strLims = "WNDAV range is: Min 0.0 Max 100.0"
                If CDbl(txtNov.Text) < 0.0 Or CDbl(txtNov.Text) > 100.0 Then
                    txtNov.Text = tbWgn.Rows(0)("WNDAV" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If
        End Select

        ' Keeps an in-range value from falling through into the error handler below.
        Exit Sub

' Reached by a conversion or lookup error. Here the warning comes first and the field is refilled
' afterwards, unlike the range cases.
ErrHand:
        ' MsgBoxStyle.OkOnly has the value 0, so adding it leaves the style the same as
        ' Exclamation alone.
        MsgBox("Item must contain a numeric value.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
        ' The column name is rebuilt from the combo text, so one lookup serves every statistic.
        ' This underscore rule must stay in step with the PR_W1 and PR_W2 cases above: PR_W2 gives
        ' PR_W2_11 and DEWPT gives DEWPT11.
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            txtNov.Text = tbWgn.Rows(0)(cboWeather.Text & "_" & sexmlcolumn)
        Else
            txtNov.Text = tbWgn.Rows(0)(cboWeather.Text & sexmlcolumn)
        End If

    End Sub
    ''' <summary>
    ''' Same limits as txtNov_Leave, applied to the December columns.
    ''' </summary>
    Private Sub txtDec_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDec.Leave
        On Error GoTo ErrHand
        Dim strLims As String
        ' "12" selects the December columns, such as PCPMM12.
        Dim sexmlcolumn As String = "12"

        ' The case list and limits match txtNov_Leave, and only the suffix "12" differs. A limit
        ' changed in one method must be changed in the other.
        Select Case cboWeather.Text
            Case "TMPMX"
                strLims = "TMPMX range is: Min -10 Max 42"
                ' For example, 43 is rejected and the box then shows the stored TMPMX12 value,
                ' while 41.9 passes untouched.
                If CDbl(txtDec.Text) < -10 Or CDbl(txtDec.Text) > 42 Then
                    txtDec.Text = tbWgn.Rows(0)("TMPMX" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "TMPMN"
                strLims = "TMPMN range is: Min -30 Max 30"
                If CDbl(txtDec.Text) < -30 Or CDbl(txtDec.Text) > 30 Then
                    txtDec.Text = tbWgn.Rows(0)("TMPMN" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "TMPSTDMX"
                strLims = "TMPSTDMX range is: Min 1.0 Max 15.0"
                ' Both standard-deviation statistics share the 1.0 to 15.0 range, so 15 passes and
                ' 15.01 is replaced.
                If CDbl(txtDec.Text) < 1.0 Or CDbl(txtDec.Text) > 15.0 Then
                    txtDec.Text = tbWgn.Rows(0)("TMPSTDMX" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "TMPSTDMN"
                strLims = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If CDbl(txtDec.Text) < 1.0 Or CDbl(txtDec.Text) > 15.0 Then
                    txtDec.Text = tbWgn.Rows(0)("TMPSTDMN" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PCPMM"
                strLims = "PCPMM range is: Min 0.0 Max 500.0"
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 500.0 Then
                    txtDec.Text = tbWgn.Rows(0)("PCPMM" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PCPSTD"
                strLims = "PCPSTD range is: Min 0.0 Max 50.0"
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 50.0 Then
                    txtDec.Text = tbWgn.Rows(0)("PCPSTD" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PCPSKW"
                strLims = "PCPSKW range is: Min 0.0 Max 7.0"
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 7.0 Then
                    txtDec.Text = tbWgn.Rows(0)("PCPSKW" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PR_W1"
                strLims = "PR_W1 range is: Min 0.0 Max 0.95"
                ' Probabilities stop at 0.95, so an entry of 1 is rejected and the restore reads
                ' PR_W1_12.
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 0.95 Then
                    txtDec.Text = tbWgn.Rows(0)("PR_W1_" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PR_W2"
                strLims = "PR_W2 range is: Min 0.0 Max 0.95"
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 0.95 Then
                    txtDec.Text = tbWgn.Rows(0)("PR_W2_" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "PCPD"
                strLims = "PCPD range is: Min -0.0 Max 31"
                ' Fractions pass, so 30.5 is accepted, while 31.5 is replaced from PCPD12.
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 31 Then
                    txtDec.Text = tbWgn.Rows(0)("PCPD" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "RAINHHMX"
                strLims = "RAINHHMX range is: Min 0.0 Max 125.0"
                ' Both ends are inclusive, so 125 passes and 126 is replaced from RAINHHMX12.
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 125.0 Then
                    txtDec.Text = tbWgn.Rows(0)("RAINHHMX" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "SOLARAV"
                strLims = "SOLARAV range is: Min 0.0 Max 100.0"
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 100.0 Then
                    txtDec.Text = tbWgn.Rows(0)("SOLARAV" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "DEWPT"
                strLims = "DEWPT range is: Min 0.0 Max 25.0"
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 25.0 Then
                    txtDec.Text = tbWgn.Rows(0)("DEWPT" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If

            Case "WNDAV"
                strLims = "WNDAV range is: Min 0.0 Max 100.0"
                If CDbl(txtDec.Text) < 0.0 Or CDbl(txtDec.Text) > 100.0 Then
                    txtDec.Text = tbWgn.Rows(0)("WNDAV" & sexmlcolumn)
                    MsgBox(strLims, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
                    Exit Sub
                Else
                End If
        End Select

        ' Valid December input ends here, so the warning and restore below run only after an
        ' error.
        Exit Sub
ErrHand:
        ' The warning is shown before the box is refilled, so the rejected text is still in the
        ' box while the message is open.
        MsgBox("Item must contain a numeric value.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ArcSWAT")
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            ' For PR_W1 and PR_W2 this builds PR_W1_12 or PR_W2_12. For the other statistics the
            ' digits follow the name directly, as in SOLARAV12.
            txtDec.Text = tbWgn.Rows(0)(cboWeather.Text & "_" & sexmlcolumn)
        Else
            txtDec.Text = tbWgn.Rows(0)(cboWeather.Text & sexmlcolumn)
        End If
    End Sub
    ''' <summary>
    ''' Only an existing help window whose noclose is True is reused. When there is none, or noclose
    ''' is False, a new one is made.
    ''' </summary>
    Private Sub m_HelpItem_Click(ByVal sender As System.Object, ByVal e As EventArgs)

        ' EditorGlobals.helpwin is shared state, so it may already hold a window made earlier. A
        ' missing window is always created, and an existing one is kept only while its noclose
        ' flag is True.
        If EditorGlobals.helpwin Is Nothing Then
            EditorGlobals.helpwin = New frmHelpMain
        ElseIf EditorGlobals.helpwin.noclose = False Then
            EditorGlobals.helpwin = New frmHelpMain
        End If
        ' BringToFront runs before Show, so a window that is already visible is raised, and Show
        ' then displays a newly made one.
        EditorGlobals.helpwin.BringToFront()
        EditorGlobals.helpwin.Show()

        ' Always opens page 1 of the help document.
        EditorGlobals.helpwin.ASPDF_WD.setCurrentPage(1)
    End Sub

    ''' <summary>
    ''' This runs on every mouse entry, so the help label and section key are set again each time
    ''' rather than once at load.
    ''' </summary>
    Private Sub frmWgnEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        ' Clearing first keeps the menu to this single help item however often the mouse enters.
        ContextMenu1.MenuItems.Clear()

        m_strHelpItem = "Get Help: Weather Generator Inputs"
        ' m_HelpItem must already be created, since its Text is set here.
        m_HelpItem.Text = m_strHelpItem
        m_HelpItemLoc = "SECTION_12_02"
        ' After each entry, ContextMenu1 holds exactly this one item.
        ContextMenu1.MenuItems.Add(m_HelpItem)
    End Sub

    Private Sub frmWgnEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' With no help window there is nothing to close, so the empty branch lets the form close
        ' normally.
        If EditorGlobals.helpwin Is Nothing Then
        Else
            ' Clearing noclose makes the next help click build a new window instead of reusing the
            ' closed one.
            EditorGlobals.helpwin.noclose = False
            ' e.Cancel is not set here, so this method does not hold the form open.
            EditorGlobals.helpwin.Close()
        End If
    End Sub
End Class
