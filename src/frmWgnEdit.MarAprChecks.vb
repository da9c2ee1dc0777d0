' Range checks for the March and April boxes of the weather-generator editing form, run when each
' box loses focus. Both handlers read the parameter selected in cboWeather, compare the typed
' value with a fixed minimum and maximum, and on failure restore the stored value from the first
' row of tbWgn and warn the user. The stored value sits in a column named from the parameter and
' the month number, so the two handlers differ only in their text box and the month suffix.
Partial Public Class frmWgnEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the March box on Leave. Text that CDbl cannot convert, including an empty box,
    ''' raises an error that the On Error line sends to NotNumeric; an out-of-range number is
    ''' handled inside its case, so the user always gets a message and the box gets the saved value
    ''' back.
    ''' </summary>
    Private Sub txtMar_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMar.Leave

        'check that input is a number
        On Error GoTo NotNumeric

        ' sMsg is only assigned inside a matching case and is only shown from that same case.
        Dim sMsg As String
        ' Month suffix for the column name, e.g. "TMPMX" & "3" gives "TMPMX3".
        Dim Mon As String = "3"
        ' The selected parameter decides which range applies; a name that matches no case leaves
        ' the box unchecked and the sub simply exits.
        Select Case cboWeather.Text
            Case "TMPMX"
                sMsg = "TMPMX range is: Min -10 Max 42"
                ' Both bounds are inclusive: 42 is kept, while 42.5 or -10.1 is replaced.
                If CDbl(txtMar.Text) < -10.0 Or CDbl(txtMar.Text) > 42.0 Then
                    ' The saved value from row 0 is written back before the message box, so the
                    ' invalid text is gone by the time the warning appears.
                    txtMar.Text = tbWgn.Rows(0).Item("TMPMX" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPMN"
                sMsg = "TMPMN range is: Min -30 Max 30"
                If CDbl(txtMar.Text) < -30.0 Or CDbl(txtMar.Text) > 30.0 Then
                    txtMar.Text = tbWgn.Rows(0).Item("TMPMN" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMX"
                sMsg = "TMPSTDMX range is: Min 1.0 Max 15.0"
                ' Standard-deviation parameters have a floor of 1.0, so 0.5 is rejected even
                ' though it is positive.
                If CDbl(txtMar.Text) < 1.0 Or CDbl(txtMar.Text) > 15.0 Then
                    txtMar.Text = tbWgn.Rows(0).Item("TMPSTDMX" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMN"
                sMsg = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If CDbl(txtMar.Text) < 1.0 Or CDbl(txtMar.Text) > 15.0 Then
                    txtMar.Text = tbWgn.Rows(0).Item("TMPSTDMN" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPMM"
                sMsg = "PCPMM range is: Min 0.0 Max 500.0"
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 500.0 Then
                    txtMar.Text = tbWgn.Rows(0).Item("PCPMM" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSTD"
                sMsg = "PCPSTD range is: Min 0.0 Max 50.0"
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 50.0 Then
                    txtMar.Text = tbWgn.Rows(0).Item("PCPSTD" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSKW"
                sMsg = "PCPSKW range is: Min 0.0 Max 7.0"
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 7.0 Then
                    txtMar.Text = tbWgn.Rows(0).Item("PCPSKW" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W1"
                sMsg = "PR_W1 range is: Min 0.0 Max 0.95"
                ' Probabilities are capped at 0.95: 0.95 passes, 0.96 is reset. These two columns
                ' carry an extra underscore, "PR_W1_3".
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 0.95 Then
                    txtMar.Text = tbWgn.Rows(0).Item("PR_W1_" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W2"
                sMsg = "PR_W2 range is: Min 0.0 Max 0.95"
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 0.95 Then
                    txtMar.Text = tbWgn.Rows(0).Item("PR_W2_" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPD"
                sMsg = "PCPD range is: Min -0.0 Max 31"
                ' Accepts whole-month day counts from 0 to 31; fractional values such as 12.5 also
                ' pass because only the bounds are tested.
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 31.0 Then
                    txtMar.Text = tbWgn.Rows(0).Item("PCPD" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "RAINHHMX"
                sMsg = "RAINHHMX range is: Min 0.0 Max 125.0"
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 125 Then
                    txtMar.Text = tbWgn.Rows(0).Item("RAINHHMX" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "SOLARAV"
                sMsg = "SOLARAV range is: Min 0.0 Max 100.0"
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 100 Then
                    txtMar.Text = tbWgn.Rows(0).Item("SOLARAV" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "DEWPT"
                sMsg = "DEWPT range is: Min 0.0 Max 25.0"
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 25 Then
                    txtMar.Text = tbWgn.Rows(0).Item("DEWPT" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "WNDAV"
                sMsg = "WNDAV range is: Min 0.0 Max 100.0"
                If CDbl(txtMar.Text) < 0.0 Or CDbl(txtMar.Text) > 100 Then
                    txtMar.Text = tbWgn.Rows(0).Item("WNDAV" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
        End Select

        ' Without this exit, a successful check would fall through into the error handler and
        ' overwrite the valid entry.
        Exit Sub
' Reached by any runtime error in the Select block, not only a failed CDbl, e.g. "abc" or "" in
' the box.
NotNumeric:
        MsgBox("Item must contain a numeric value.", MsgBoxStyle.Exclamation, "ArcSWAT")
        ' Rebuilds the column name from the combo text; PR_W1 and PR_W2 need the underscore before
        ' the month, giving "PR_W2_3", while the rest append the month directly.
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            txtMar.Text = tbWgn.Rows(0).Item(cboWeather.Text & "_" & Mon)
        Else
            txtMar.Text = tbWgn.Rows(0).Item(cboWeather.Text & Mon)
        End If

    End Sub

    ''' <summary>
    ''' April version of the March handler, with the same cases, bounds and restore path; a change
    ''' to one range must be made in both handlers.
    ''' </summary>
    Private Sub txtApr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApr.Leave


        'check that input is a number
        On Error GoTo NotNumeric

        Dim sMsg As String
        ' Month suffix 4 selects the April columns, e.g. "PCPMM4".
        Dim Mon As String = "4"
        Select Case cboWeather.Text
            Case "TMPMX"
                sMsg = "TMPMX range is: Min -10 Max 42"
                ' Example: 43 is above 42, so the box is reset to the TMPMX4 value and the range
                ' message appears.
                If CDbl(txtApr.Text) < -10.0 Or CDbl(txtApr.Text) > 42.0 Then
                    txtApr.Text = tbWgn.Rows(0).Item("TMPMX" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPMN"
                sMsg = "TMPMN range is: Min -30 Max 30"
                If CDbl(txtApr.Text) < -30.0 Or CDbl(txtApr.Text) > 30.0 Then
                    txtApr.Text = tbWgn.Rows(0).Item("TMPMN" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMX"
                sMsg = "TMPSTDMX range is: Min 1.0 Max 15.0"
                If CDbl(txtApr.Text) < 1.0 Or CDbl(txtApr.Text) > 15.0 Then
                    txtApr.Text = tbWgn.Rows(0).Item("TMPSTDMX" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMN"
                sMsg = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If CDbl(txtApr.Text) < 1.0 Or CDbl(txtApr.Text) > 15.0 Then
                    txtApr.Text = tbWgn.Rows(0).Item("TMPSTDMN" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPMM"
                sMsg = "PCPMM range is: Min 0.0 Max 500.0"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 500.0 Then
                    txtApr.Text = tbWgn.Rows(0).Item("PCPMM" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSTD"
                sMsg = "PCPSTD range is: Min 0.0 Max 50.0"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 50.0 Then
                    txtApr.Text = tbWgn.Rows(0).Item("PCPSTD" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSKW"
                sMsg = "PCPSKW range is: Min 0.0 Max 7.0"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 7.0 Then
                    txtApr.Text = tbWgn.Rows(0).Item("PCPSKW" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W1"
                sMsg = "PR_W1 range is: Min 0.0 Max 0.95"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 0.95 Then
                    ' Restores from "PR_W1_4", matching the underscore form the error handler also
                    ' builds.
                    txtApr.Text = tbWgn.Rows(0).Item("PR_W1_" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W2"
                sMsg = "PR_W2 range is: Min 0.0 Max 0.95"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 0.95 Then
                    txtApr.Text = tbWgn.Rows(0).Item("PR_W2_" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPD"
                sMsg = "PCPD range is: Min -0.0 Max 31"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 31.0 Then
                    txtApr.Text = tbWgn.Rows(0).Item("PCPD" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "RAINHHMX"
                sMsg = "RAINHHMX range is: Min 0.0 Max 125.0"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 125 Then
                    txtApr.Text = tbWgn.Rows(0).Item("RAINHHMX" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "SOLARAV"
                sMsg = "SOLARAV range is: Min 0.0 Max 100.0"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 100 Then
                    txtApr.Text = tbWgn.Rows(0).Item("SOLARAV" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "DEWPT"
                sMsg = "DEWPT range is: Min 0.0 Max 25.0"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 25 Then
                    txtApr.Text = tbWgn.Rows(0).Item("DEWPT" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "WNDAV"
                sMsg = "WNDAV range is: Min 0.0 Max 100.0"
                If CDbl(txtApr.Text) < 0.0 Or CDbl(txtApr.Text) > 100 Then
                    txtApr.Text = tbWgn.Rows(0).Item("WNDAV" & Mon)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
        End Select

        ' Stops successful April checks from entering the NotNumeric block below.
        Exit Sub
' Same recovery as for March: warn, then reload the April value for the selected parameter.
NotNumeric:
        MsgBox("Item must contain a numeric value.", MsgBoxStyle.Exclamation, "ArcSWAT")
        ' The combo text must exactly match a column prefix here, since the name is built directly
        ' from it.
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            txtApr.Text = tbWgn.Rows(0).Item(cboWeather.Text & "_" & Mon)
        Else
            txtApr.Text = tbWgn.Rows(0).Item(cboWeather.Text & Mon)
        End If
    End Sub

End Class
