' Checks the July and August cells of the weather-generator editor when focus leaves them. Each
' handler reads the parameter chosen in cboWeather, converts the cell text with CDbl and compares
' it with a fixed inclusive range for that parameter. A value outside the range is replaced by the
' stored value from the first row of tbWgn, in the column built from the parameter name and the
' month digit, and then the range message is shown. Text that CDbl cannot convert sends control to
' ErrHandler, which shows a numeric-value message and restores the same stored column. Both
' handlers need tbWgn to hold at least one row.
Imports System.Data.OleDb
Partial Public Class frmWgnEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on txtJul.Leave, so the check fires each time focus moves off the July cell, even when
    ''' the text was not changed. The month suffix is fixed at "7", so every column read here ends
    ''' in 7, for example TMPMX7 or PR_W1_7.
    ''' </summary>
    Private Sub txtJul_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJul.Leave
        ' Any runtime error below, such as CDbl throwing on "abc" or on an empty cell, moves
        ' control to ErrHandler instead of surfacing to the caller.
        On Error GoTo ErrHandler
        Dim cMes2 As String
        Dim cMonth As String = "7"
        ' The match is on the exact combo text. A parameter not listed here falls through the
        ' Select with no check, so the cell keeps whatever was typed.
        Select Case cboWeather.Text
            Case "TMPMX"
                cMes2 = "TMPMX range is: Min -10 Max 42"
                ' Bounds are inclusive: 42 passes, while 42.5 fails and the cell is reset to the
                ' stored TMPMX7 value before the message appears. CDbl follows the current
                ' culture, so the decimal separator typed must match it.
                If CDbl(txtJul.Text) < -10 Or CDbl(txtJul.Text) > 42 Then
                    ' Only row 0 is read. The stored value overwrites the user's entry, so the
                    ' rejected text is lost.
                    txtJul.Text = tbWgn.Rows(0).Item("TMPMX" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPMN"
                cMes2 = "TMPMN range is: Min -30 Max 30"
                If CDbl(txtJul.Text) < -30 Or CDbl(txtJul.Text) > 30 Then
                    txtJul.Text = tbWgn.Rows(0).Item("TMPMN" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMX"
                cMes2 = "TMPSTDMX range is: Min 1.0 Max 15.0"
                If CDbl(txtJul.Text) < 1.0 Or CDbl(txtJul.Text) > 15.0 Then
                    txtJul.Text = tbWgn.Rows(0).Item("TMPSTDMX" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMN"
                cMes2 = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If CDbl(txtJul.Text) < 1.0 Or CDbl(txtJul.Text) > 15.0 Then
                    txtJul.Text = tbWgn.Rows(0).Item("TMPSTDMN" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPMM"
                cMes2 = "PCPMM range is: Min 0.0 Max 500.0"
                ' Worked case: typing 600 gives 600 > 500, so the cell is overwritten with PCPMM7
                ' from the first table row and then the message is shown.
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 500 Then
                    txtJul.Text = tbWgn.Rows(0).Item("PCPMM" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSTD"
                cMes2 = "PCPSTD range is: Min 0.0 Max 50.0"
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 50 Then
                    txtJul.Text = tbWgn.Rows(0).Item("PCPSTD" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSKW"
                cMes2 = "PCPSKW range is: Min 0.0 Max 7.0"
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 7 Then
                    txtJul.Text = tbWgn.Rows(0).Item("PCPSKW" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W1"
                cMes2 = "PR_W1 range is: Min 0.0 Max 0.95"
                ' The probability columns carry an extra underscore before the month, so the
                ' lookup key here is "PR_W1_7", not "PR_W17".
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 0.95 Then
                    txtJul.Text = tbWgn.Rows(0).Item("PR_W1_" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W2"
                cMes2 = "PR_W2 range is: Min 0.0 Max 0.95"
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 0.95 Then
                    txtJul.Text = tbWgn.Rows(0).Item("PR_W2_" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPD"
                cMes2 = "PCPD range is: Min -0.0 Max 31"
                ' Accepts 0 through 31 inclusive. A negative entry such as -1 restores PCPD7.
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 31 Then
                    txtJul.Text = tbWgn.Rows(0).Item("PCPD" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "RAINHHMX"
                cMes2 = "RAINHHMX range is: Min 0.0 Max 125.0"
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 125 Then
                    txtJul.Text = tbWgn.Rows(0).Item("RAINHHMX" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "SOLARAV"
                cMes2 = "SOLARAV range is: Min 0.0 Max 100.0"
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 100 Then
                    txtJul.Text = tbWgn.Rows(0).Item("SOLARAV" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "DEWPT"
                cMes2 = "DEWPT range is: Min 0.0 Max 25.0"
                ' The dew-point check allows 0 to 25 only, so an entry such as -2 is replaced with
                ' DEWPT7.
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 25.0 Then
                    txtJul.Text = tbWgn.Rows(0).Item("DEWPT" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "WNDAV"
                cMes2 = "WNDAV range is: Min 0.0 Max 100.0"
                If CDbl(txtJul.Text) < 0.0 Or CDbl(txtJul.Text) > 100.0 Then
                    txtJul.Text = tbWgn.Rows(0).Item("WNDAV" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
        End Select
        ' Stops normal flow from running into the error block, so a valid entry never shows the
        ' numeric-value message.
        Exit Sub
ErrHandler:
        ' Reached only through On Error. Here the message comes before the stored value is written
        ' back, the reverse of the order used in the range checks.
        MsgBox("Item must contain a numeric value.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
        ' Rebuilds the column key from the combo text and cMonth rather than a per-case literal,
        ' giving the same key the matched case would have used.
        If (cboWeather.Text = "PR_W1") Or (cboWeather.Text = "PR_W2") Then
            txtJul.Text = tbWgn.Rows(0).Item(cboWeather.Text & "_" & cMonth)
        Else
            txtJul.Text = tbWgn.Rows(0).Item(cboWeather.Text & cMonth)
        End If
    End Sub


    ''' <summary>
    ''' Same checks as the July handler, applied to txtAug with month suffix "8". Ranges and column
    ''' patterns match case for case, so a change to one handler's limits needs the same change in
    ''' the other.
    ''' </summary>
    Private Sub txtAug_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAug.Leave
        On Error GoTo ErrHandler
        Dim cMes2 As String
        Dim cMonth As String = "8"
        Select Case cboWeather.Text
            Case "TMPMX"
                cMes2 = "TMPMX range is: Min -10 Max 42"
                ' Example: -12 for TMPMX is below -10, so TMPMX8 is read from row 0 and put back
                ' into the cell.
                If CDbl(txtAug.Text) < -10 Or CDbl(txtAug.Text) > 42 Then
                    txtAug.Text = tbWgn.Rows(0).Item("TMPMX" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPMN"
                cMes2 = "TMPMN range is: Min -30 Max 30"
                If CDbl(txtAug.Text) < -30 Or CDbl(txtAug.Text) > 30 Then
                    txtAug.Text = tbWgn.Rows(0).Item("TMPMN" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMX"
                cMes2 = "TMPSTDMX range is: Min 1.0 Max 15.0"
                If CDbl(txtAug.Text) < 1.0 Or CDbl(txtAug.Text) > 15.0 Then
                    txtAug.Text = tbWgn.Rows(0).Item("TMPSTDMX" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMN"
                cMes2 = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If CDbl(txtAug.Text) < 1.0 Or CDbl(txtAug.Text) > 15.0 Then
                    txtAug.Text = tbWgn.Rows(0).Item("TMPSTDMN" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPMM"
                cMes2 = "PCPMM range is: Min 0.0 Max 500.0"
                ' Worked case: 500 itself passes, while 500.1 fails and restores PCPMM8.
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 500.0 Then
                    txtAug.Text = tbWgn.Rows(0).Item("PCPMM" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSTD"
                cMes2 = "PCPSTD range is: Min 0.0 Max 50.0"
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 50 Then
                    txtAug.Text = tbWgn.Rows(0).Item("PCPSTD" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSKW"
                cMes2 = "PCPSKW range is: Min 0.0 Max 7.0"
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 7.0 Then
                    txtAug.Text = tbWgn.Rows(0).Item("PCPSKW" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W1"
                cMes2 = "PR_W1 range is: Min 0.0 Max 0.95"
                ' 0.95 itself passes. 0.96 fails and restores PR_W1_8.
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 0.95 Then
                    txtAug.Text = tbWgn.Rows(0).Item("PR_W1_" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W2"
                cMes2 = "PR_W2 range is: Min 0.0 Max 0.95"
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 0.95 Then
                    txtAug.Text = tbWgn.Rows(0).Item("PR_W2_" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPD"
                cMes2 = "PCPD range is: Min -0.0 Max 31"
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 31 Then
                    txtAug.Text = tbWgn.Rows(0).Item("PCPD" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "RAINHHMX"
                cMes2 = "RAINHHMX range is: Min 0.0 Max 125.0"
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 125 Then
                    txtAug.Text = tbWgn.Rows(0).Item("RAINHHMX" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "SOLARAV"
                cMes2 = "SOLARAV range is: Min 0.0 Max 100.0"
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 100 Then
                    txtAug.Text = tbWgn.Rows(0).Item("SOLARAV" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "DEWPT"
                cMes2 = "DEWPT range is: Min 0.0 Max 25.0"
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 25.0 Then
                    txtAug.Text = tbWgn.Rows(0).Item("DEWPT" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "WNDAV"
                cMes2 = "WNDAV range is: Min 0.0 Max 100.0"
                ' Wind speed is held to 0 through 100. An entry of 120 restores WNDAV8.
                If CDbl(txtAug.Text) < 0.0 Or CDbl(txtAug.Text) > 100.0 Then
                    txtAug.Text = tbWgn.Rows(0).Item("WNDAV" & cMonth)
                    MsgBox(cMes2, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
        End Select
        Exit Sub
ErrHandler:
        ' Shown for any error caught in the block above, so the wording treats every failure as a
        ' non-numeric entry.
        MsgBox("Item must contain a numeric value.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
        ' The underscore form, "PR_W1_8" or "PR_W2_8", is the one the range checks above read.
        If (cboWeather.Text = "PR_W1") Or (cboWeather.Text = "PR_W2") Then
            txtAug.Text = tbWgn.Rows(0).Item(cboWeather.Text & "_" & cMonth)
        Else
            ' For every other parameter the key is the plain name plus "8", for example DEWPT8.
            txtAug.Text = tbWgn.Rows(0).Item(cboWeather.Text & cMonth)
        End If
    End Sub
End Class
