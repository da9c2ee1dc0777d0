Partial Public Class frmWgnEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when focus leaves the September box and checks its text against the bounds of the
    ''' weather-generator variable currently shown in cboWeather. A number outside the range is
    ''' replaced by the stored value from the first row of tbWgn, and the user is told the allowed
    ''' range. A number inside the range stays in the box as typed. Bounds are inclusive, so for
    ''' TMPMX both -10 and 42 pass, while 42.1 is reverted.
    ''' </summary>
    Private Sub txtSep_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSep.Leave
        ' CDbl raises an error for text that is not a number, including an empty box, and this
        ' sends that case to ErrHand instead of through the range checks.
        On Error GoTo ErrHand
        Dim msg As String
        ' This is appended to the variable name to form the tbWgn column name, so TMPMX here reads
        ' the column "TMPMX9".
        Dim month As String = "9"

        ' Only the thirteen names listed below are checked; any other text in cboWeather matches
        ' no case, and the entry is kept without validation.
        Select Case cboWeather.Text
            Case "TMPMX"
                ' msg is set before the test but is shown only when the value is rejected.
                msg = "TMPMX range is: Min -10 Max 42"
                If CDbl(txtSep.Text) < -10 Or CDbl(txtSep.Text) > 42 Then
                    ' The box is reset before the message box is raised. Example: typing 50 for
                    ' TMPMX gives 50 > 42, so the box goes back to the stored TMPMX9 value and the
                    ' range message follows.
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("TMPMX" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "TMPMN"
                msg = "TMPMN range is: Min -30 Max 30"
                ' Both ends are tested; for example, -35 is below -30 and is reverted, while -30
                ' itself is accepted.
                If CDbl(txtSep.Text) < -30 Or CDbl(txtSep.Text) > 30 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("TMPMN" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "TMPSTDMX"
                msg = "TMPSTDMX range is: Min 1.0 Max 15.0"
                ' The standard-deviation bounds start at 1, so 0 or 0.5 is rejected even though
                ' neither is negative.
                If CDbl(txtSep.Text) < 1 Or CDbl(txtSep.Text) > 15 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("TMPSTDMX" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "TMPSTDMN"
                msg = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If CDbl(txtSep.Text) < 1 Or CDbl(txtSep.Text) > 15 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("TMPSTDMN" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PCPMM"
                msg = "PCPMM range is: Min 0.0 Max 500.0"
                ' Zero is allowed here; only negative values or values above 500 are reverted.
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 500 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("PCPMM" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PCPSTD"
                msg = "PCPSTD range is: Min 0.0 Max 50.0"
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 50 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("PCPSTD" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PCPSKW"
                msg = "PCPSKW range is: Min 0.0 Max 7.0"
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 7 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("PCPSKW" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PR_W1"
                msg = "PR_W1 range is: Min 0.0 Max 0.95"
                ' The upper bound is 0.95, so an entry of 1 is rejected and 0.95 itself passes.
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 0.95 Then
                    ' The PR_W columns carry an underscore before the month, giving "PR_W1_9"
                    ' rather than "PR_W19".
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("PR_W1_" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PR_W2"
                msg = "PR_W2 range is: Min 0.0 Max 0.95"
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 0.95 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("PR_W2_" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PCPD"
                msg = "PCPD range is: Min -0.0 Max 31"
                ' The limit of 31 is compared as a double, so a fractional entry such as 12.5
                ' passes.
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 31 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("PCPD" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "RAINHHMX"
                msg = "RAINHHMX range is: Min 0.0 Max 125.0"
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 125 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("RAINHHMX" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "SOLARAV"
                msg = "SOLARAV range is: Min 0.0 Max 100.0"
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 100 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("SOLARAV" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "DEWPT"
                msg = "DEWPT range is: Min 0.0 Max 25.0"
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 25 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("DEWPT" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "WNDAV"
                msg = "WNDAV range is: Min 0.0 Max 100.0"
                If CDbl(txtSep.Text) < 0 Or CDbl(txtSep.Text) > 100 Then
                    txtSep.Text = CStr(tbWgn.Rows(0).Item("WNDAV" & month))
                    ' In this last case End Select follows directly, so leaving out Exit Select
                    ' gives the same flow as in the other cases.
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If

        End Select

      ' This is reached after a valid entry or after an out-of-range revert, and it keeps normal
      ' flow from falling into ErrHand.
      Exit Sub
' This is entered when a conversion or lookup above raised an error. The warning is shown first,
' then the box is refilled from tbWgn for whatever variable is selected, using the same column
' naming as the checks.
ErrHand:      MsgBox("Item must contain a numeric value.", MsgBoxStyle.Exclamation, "ArcSWAT")
        ' For PR_W1 and PR_W2 this path puts an underscore before the month, giving for example
        ' "PR_W1_9", as the range check above does.
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            txtSep.Text = CStr(tbWgn.Rows(0).Item(cboWeather.Text & "_" & month))
        Else
            ' For every name other than the two PR_W ones, the column is the name followed
            ' directly by the month, for example "DEWPT9".
            txtSep.Text = CStr(tbWgn.Rows(0).Item(cboWeather.Text & month))
        End If
    End Sub


    ''' <summary>
    ''' Applies the same validation as the September handler to the October box. Both handlers read
    ''' cboWeather to choose the bounds and restore from row 0 of tbWgn. They differ only in the
    ''' text box they touch and the month suffix.
    ''' </summary>
    Private Sub txtOct_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOct.Leave
        On Error GoTo ErrHand
        Dim msg As String
        ' The month is two digits here, so column names read like "TMPMX10" and "PR_W1_10".
        Dim month As String = "10"

        ' As for September, a variable name not listed here leaves the October entry unchecked.
        Select Case cboWeather.Text
            Case "TMPMX"
                msg = "TMPMX range is: Min -10 Max 42"
                ' Example: 42 passes, while 42.5 is replaced by the stored TMPMX10 value before
                ' the warning appears.
                If CDbl(txtOct.Text) < -10 Or CDbl(txtOct.Text) > 42 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("TMPMX" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "TMPMN"
                msg = "TMPMN range is: Min -30 Max 30"
                If CDbl(txtOct.Text) < -30 Or CDbl(txtOct.Text) > 30 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("TMPMN" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "TMPSTDMX"
                msg = "TMPSTDMX range is: Min 1.0 Max 15.0"
                ' A standard deviation below 1 or above 15 is reverted; 1 and 15 are kept.
                If CDbl(txtOct.Text) < 1 Or CDbl(txtOct.Text) > 15 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("TMPSTDMX" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "TMPSTDMN"
                msg = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If CDbl(txtOct.Text) < 1 Or CDbl(txtOct.Text) > 15 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("TMPSTDMN" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PCPMM"
                msg = "PCPMM range is: Min 0.0 Max 500.0"
                ' Rainfall here may be 0 up to 500 inclusive; 500.5 would be reverted to PCPMM10.
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 500 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("PCPMM" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PCPSTD"
                msg = "PCPSTD range is: Min 0.0 Max 50.0"
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 50 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("PCPSTD" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PCPSKW"
                msg = "PCPSKW range is: Min 0.0 Max 7.0"
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 7 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("PCPSKW" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PR_W1"
                msg = "PR_W1 range is: Min 0.0 Max 0.95"
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 0.95 Then
                    ' This uses the underscore form "PR_W1_10", matching the column naming in the
                    ' error path below.
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("PR_W1_" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PR_W2"
                msg = "PR_W2 range is: Min 0.0 Max 0.95"
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 0.95 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("PR_W2_" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "PCPD"
                msg = "PCPD range is: Min -0.0 Max 31"
                ' PCPD accepts 0 through 31; a negative count is reverted to PCPD10.
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 31 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("PCPD" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "RAINHHMX"
                msg = "RAINHHMX range is: Min 0.0 Max 125.0"
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 125 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("RAINHHMX" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "SOLARAV"
                msg = "SOLARAV range is: Min 0.0 Max 100.0"
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 100 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("SOLARAV" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "DEWPT"
                msg = "DEWPT range is: Min 0.0 Max 25.0"
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 25 Then
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("DEWPT" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                    Exit Select
                End If
            Case "WNDAV"
                msg = "WNDAV range is: Min 0.0 Max 100.0"
                If CDbl(txtOct.Text) < 0 Or CDbl(txtOct.Text) > 100 Then
                    ' A wind value of 100 is kept, and 100.01 is reverted to WNDAV10.
                    txtOct.Text = CStr(tbWgn.Rows(0).Item("WNDAV" & month))
                    MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If

        End Select
      ' Ends normal processing so that control does not run into the error handler.
      Exit Sub
' Non-numeric or empty October text lands here, so the message is shown and the box is then reset
' to the stored value.
ErrHand:      MsgBox("Item must contain a numeric value.", MsgBoxStyle.Exclamation, "ArcSWAT")
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            ' Builds "PR_W2_10" when PR_W2 is selected, with the same underscore as the range
            ' check uses.
            txtOct.Text = CStr(tbWgn.Rows(0).Item(cboWeather.Text & "_" & month))
        Else
            ' For other names the month follows directly, for example "WNDAV10".
            txtOct.Text = CStr(tbWgn.Rows(0).Item(cboWeather.Text & month))
        End If
    End Sub

End Class
