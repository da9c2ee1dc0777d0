' Validates monthly weather-generator values typed into the May and June text boxes when focus
' leaves them. The parameter chosen in cboWeather sets the allowed range. A value outside that
' range is replaced by the stored value from the first row of tbWgn, and a message box shows the
' range. Text that cannot be read as a number jumps to an error handler, which warns and restores
' the stored value the same way. Both handlers build the stored column name from the parameter
' name plus the month number, with an underscore between them only for PR_W1 and PR_W2.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Data
Imports Config = System.Configuration.ConfigurationSettings
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmWgnEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when txtMay loses focus. The comparisons below convert the box's string to a number
    ''' implicitly, so blank or non-numeric text raises a conversion error that On Error sends to
    ''' ErrHand instead of to a range check.
    ''' </summary>
    Private Sub txtMay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMay.Leave
        'check to make sure input value is a number
        On Error GoTo ErrHand
        Dim msg As String
        ' Month number appended to parameter names to build tbWgn column names, so "TMPMX" becomes
        ' column "TMPMX5" for May.
        Dim numOfMay As String = "5"

        ' A parameter name not listed here matches no case, so the box keeps whatever was typed,
        ' with no check and no message.
        Select Case cboWeather.Text
            Case "TMPMX"
                msg = "TMPMX range is: Min -10 Max 42"
                ' Bounds are inclusive: "42" passes, while "42.5" or "-10.1" fails and the box is
                ' reset from column TMPMX5. Or evaluates both sides, and each side converts the
                ' text again.
                If txtMay.Text < -10 Or txtMay.Text > 42 Then
                    ' The stored value is written back before the message box appears, so the user
                    ' sees the restored value while reading the allowed range.
                    txtMay.Text = tbWgn.Rows(0).Item("TMPMX" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPMN"
                msg = "TMPMN range is: Min -30 Max 30"
                If txtMay.Text < -30 Or txtMay.Text > 30 Then
                    txtMay.Text = tbWgn.Rows(0).Item("TMPMN" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMX"
                msg = "TMPSTDMX range is: Min 1.0 Max 15.0"
                If txtMay.Text < 1 Or txtMay.Text > 15 Then
                    txtMay.Text = tbWgn.Rows(0).Item("TMPSTDMX" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMN"
                msg = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If txtMay.Text < 1 Or txtMay.Text > 15 Then
                    txtMay.Text = tbWgn.Rows(0).Item("TMPSTDMN" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPMM"
                msg = "PCPMM range is: Min 0.0 Max 500.0"
                If txtMay.Text < 0 Or txtMay.Text > 500 Then
                    txtMay.Text = tbWgn.Rows(0).Item("PCPMM" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSTD"
                msg = "PCPSTD range is: Min 0.0 Max 50.0"
                If txtMay.Text < 0 Or txtMay.Text > 50 Then
                    txtMay.Text = tbWgn.Rows(0).Item("PCPSTD" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSKW"
                msg = "PCPSKW range is: Min 0.0 Max 7.0"
                If txtMay.Text < 0 Or txtMay.Text > 7 Then
                    txtMay.Text = tbWgn.Rows(0).Item("PCPSKW" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W1"
                msg = "PR_W1 range is: Min 0.0 Max 0.95"
                ' The upper bound here is fractional, so "0.95" passes and "0.96" or "1" is
                ' rejected.
                If txtMay.Text < 0 Or txtMay.Text > 0.95 Then
                    ' The two PR_W columns carry an underscore before the month, giving "PR_W1_5"
                    ' rather than "PR_W15".
                    txtMay.Text = tbWgn.Rows(0).Item("PR_W1_" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W2"
                msg = "PR_W2 range is: Min 0.0 Max 0.95"
                If txtMay.Text < 0 Or txtMay.Text > 0.95 Then
                    txtMay.Text = tbWgn.Rows(0).Item("PR_W2_" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPD"
                ' The message shows -0.0, which is the same as the 0 lower bound; anything below
                ' 0, such as "-0.5", is reset from column PCPD5.
                msg = "PCPD range is: Min -0.0 Max 31"
                If txtMay.Text < 0 Or txtMay.Text > 31 Then
                    txtMay.Text = tbWgn.Rows(0).Item("PCPD" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "RAINHHMX"
                msg = "RAINHHMX range is: Min 0.0 Max 125.0"
                If txtMay.Text < 0 Or txtMay.Text > 125 Then
                    txtMay.Text = tbWgn.Rows(0).Item("RAINHHMX" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "SOLARAV"
                msg = "SOLARAV range is: Min 0.0 Max 100.0"
                If txtMay.Text < 0 Or txtMay.Text > 100 Then
                    txtMay.Text = tbWgn.Rows(0).Item("SOLARAV" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "DEWPT"
                msg = "DEWPT range is: Min 0.0 Max 25.0"
                If txtMay.Text < 0 Or txtMay.Text > 25 Then
                    txtMay.Text = tbWgn.Rows(0).Item("DEWPT" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "WNDAV"
                msg = "WNDAV range is: Min 0.0 Max 100.0"
                If txtMay.Text < 0 Or txtMay.Text > 100 Then
                    txtMay.Text = tbWgn.Rows(0).Item("WNDAV" & numOfMay)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
        End Select


        ' Leaves before ErrHand, so a value that passed or was restored does not also get the
        ' numeric warning.
        Exit Sub
' Reached when the text cannot be converted, for example "abc" or an empty box.
ErrHand:
        VB.MsgBox("Item must contain a numeric value.", MsgBoxStyle.Exclamation, "ArcSWAT")
        ' Rebuilds the column name from the combo text with the same underscore rule as the range
        ' checks. With PR_W2 selected and "x" typed, the box is reset from column PR_W2_5; with
        ' DEWPT selected it is reset from DEWPT5.
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            txtMay.Text = tbWgn.Rows(0).Item(cboWeather.Text & "_" & numOfMay)
        Else
            txtMay.Text = tbWgn.Rows(0).Item(cboWeather.Text & numOfMay)
        End If

    End Sub

    ''' <summary>
    ''' Applies the same checks and ranges as txtMay_Leave to txtJun, using month number 6. A change
    ''' to a range or a column rule has to be made in both handlers to keep them matching.
    ''' </summary>
    Private Sub txtJun_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJun.Leave
        'check to make sure input value is a number
        On Error GoTo ErrHand
        Dim msg As String
        ' Gives June columns such as "WNDAV6" and "PR_W1_6".
        Dim numOfJun As String = "6"

        Select Case cboWeather.Text
            Case "TMPMX"
                msg = "TMPMX range is: Min -10 Max 42"
                ' With TMPMX selected, "-11" fails, and the box is reset from column TMPMX6 before
                ' the message shows.
                If txtJun.Text < -10 Or txtJun.Text > 42 Then
                    txtJun.Text = tbWgn.Rows(0).Item("TMPMX" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPMN"
                msg = "TMPMN range is: Min -30 Max 30"
                If txtJun.Text < -30 Or txtJun.Text > 30 Then
                    txtJun.Text = tbWgn.Rows(0).Item("TMPMN" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMX"
                msg = "TMPSTDMX range is: Min 1.0 Max 15.0"
                If txtJun.Text < 1 Or txtJun.Text > 15 Then
                    txtJun.Text = tbWgn.Rows(0).Item("TMPSTDMX" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMN"
                msg = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If txtJun.Text < 1 Or txtJun.Text > 15 Then
                    txtJun.Text = tbWgn.Rows(0).Item("TMPSTDMN" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPMM"
                msg = "PCPMM range is: Min 0.0 Max 500.0"
                If txtJun.Text < 0 Or txtJun.Text > 500 Then
                    txtJun.Text = tbWgn.Rows(0).Item("PCPMM" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSTD"
                msg = "PCPSTD range is: Min 0.0 Max 50.0"
                If txtJun.Text < 0 Or txtJun.Text > 50 Then
                    txtJun.Text = tbWgn.Rows(0).Item("PCPSTD" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSKW"
                msg = "PCPSKW range is: Min 0.0 Max 7.0"
                If txtJun.Text < 0 Or txtJun.Text > 7 Then
                    txtJun.Text = tbWgn.Rows(0).Item("PCPSKW" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W1"
                msg = "PR_W1 range is: Min 0.0 Max 0.95"
                If txtJun.Text < 0 Or txtJun.Text > 0.95 Then
                    txtJun.Text = tbWgn.Rows(0).Item("PR_W1_" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W2"
                msg = "PR_W2 range is: Min 0.0 Max 0.95"
                If txtJun.Text < 0 Or txtJun.Text > 0.95 Then
                    txtJun.Text = tbWgn.Rows(0).Item("PR_W2_" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPD"
                msg = "PCPD range is: Min -0.0 Max 31"
                If txtJun.Text < 0 Or txtJun.Text > 31 Then
                    txtJun.Text = tbWgn.Rows(0).Item("PCPD" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "RAINHHMX"
                msg = "RAINHHMX range is: Min 0.0 Max 125.0"
                If txtJun.Text < 0 Or txtJun.Text > 125 Then
                    txtJun.Text = tbWgn.Rows(0).Item("RAINHHMX" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "SOLARAV"
                msg = "SOLARAV range is: Min 0.0 Max 100.0"
                If txtJun.Text < 0 Or txtJun.Text > 100 Then
                    txtJun.Text = tbWgn.Rows(0).Item("SOLARAV" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "DEWPT"
                msg = "DEWPT range is: Min 0.0 Max 25.0"
                If txtJun.Text < 0 Or txtJun.Text > 25 Then
                    txtJun.Text = tbWgn.Rows(0).Item("DEWPT" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "WNDAV"
                msg = "WNDAV range is: Min 0.0 Max 100.0"
                If txtJun.Text < 0 Or txtJun.Text > 100 Then
                    txtJun.Text = tbWgn.Rows(0).Item("WNDAV" & numOfJun)
                    VB.MsgBox(msg, MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
        End Select

        ' Skips the handler once the range check has finished, whether or not the value was reset.
        Exit Sub
ErrHand:
        VB.MsgBox("Item must contain a numeric value.", MsgBoxStyle.Exclamation, "ArcSWAT")
        ' As in the May handler, only PR_W1 and PR_W2 need the underscore, so "abc" under PR_W1
        ' restores from column PR_W1_6.
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            txtJun.Text = tbWgn.Rows(0).Item(cboWeather.Text & "_" & numOfJun)
        Else
            txtJun.Text = tbWgn.Rows(0).Item(cboWeather.Text & numOfJun)
        End If

    End Sub
End Class
