' Validates the January and February entries of the weather-parameter editor when each text box
' loses focus. Both handlers take the parameter from cboWeather.Text and check the typed value
' against that parameter's fixed, inclusive range. A value outside the range is replaced with the
' stored value from the first row of tbWgn, then the range is shown to the user. Input that cannot
' be read as a number is handled by the error label in the same way. The stored column is named as
' the parameter plus the month number, with an underscore between them only for PR_W1 and PR_W2.
' Option Strict Off is what lets the string Text be compared directly with numbers.
Option Strict Off
Option Explicit On


Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic


Partial Public Class frmWgnEdit
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Only row 0 is ever read, and it must already be loaded before either text box can lose
    ''' focus. It holds the saved value for each parameter and month, in columns such as TMPMX1 or
    ''' PR_W1_2, and it is the value an invalid entry falls back to.
    ''' </summary>
    Public tbWgn As DataTable
#End Region

    ''' <summary>
    ''' The month is written into each column name here ("TMPMX1", "PR_W1_1"), while txtFeb_Leave
    ''' builds the same names from i_dm. A change to the table's column naming must be made in both
    ''' places.
    ''' </summary>
    Private Sub txtJan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJan.Leave

        Dim bounds As String

        ' Any failure from here on, mainly a Text that cannot be converted to a number, jumps to
        ' ErrHand instead of raising an exception.
        On Error GoTo ErrHand

        ' A parameter that matches none of the cases leaves the entry as it is, with no check and
        ' no message.
        Select Case cboWeather.Text
            Case "TMPMX"
                bounds = "TMPMX range is: Min -10 Max 42"
                ' Text is converted to a number for each comparison. Or does not short-circuit, so
                ' both conversions run, and empty or non-numeric text throws and goes to ErrHand.
                ' The bounds are inclusive: entering 42 passes, 42.5 fails, and -10 passes.
                If txtJan.Text < -10 Or txtJan.Text > 42 Then
                    ' The field is restored before the message box appears, so the user sees the
                    ' saved value while reading the allowed range. For example, entering 45 for
                    ' TMPMX puts back tbWgn.Rows(0)("TMPMX1").
                    txtJan.Text = tbWgn.Rows(0)("TMPMX1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPMN"
                bounds = "TMPMN range is: Min -30 Max 30"
                If txtJan.Text < -30 Or txtJan.Text > 30 Then
                    txtJan.Text = tbWgn.Rows(0)("TMPMN1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMX"
                bounds = "TMPSTDMX range is: Min 1.0 Max 15.0"
                If txtJan.Text < 1 Or txtJan.Text > 15 Then
                    txtJan.Text = tbWgn.Rows(0)("TMPSTDMX1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMN"
                bounds = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If txtJan.Text < 1 Or txtJan.Text > 15 Then
                    txtJan.Text = tbWgn.Rows(0)("TMPSTDMN1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPMM"
                bounds = "PCPMM range is: Min 0.0 Max 500.0"
                If txtJan.Text < 0 Or txtJan.Text > 500 Then
                    txtJan.Text = tbWgn.Rows(0)("PCPMM1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSTD"
                bounds = "PCPSTD range is: Min 0.0 Max 50.0"
                If txtJan.Text < 0 Or txtJan.Text > 50 Then
                    txtJan.Text = tbWgn.Rows(0)("PCPSTD1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSKW"
                bounds = "PCPSKW range is: Min 0.0 Max 7.0"
                If txtJan.Text < 0 Or txtJan.Text > 7 Then
                    txtJan.Text = tbWgn.Rows(0)("PCPSKW1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W1"
                bounds = "PR_W1 range is: Min 0.0 Max 0.95"
                ' The limit is fractional, so 0.95 is accepted and 0.96 is rejected and replaced
                ' from PR_W1_1.
                If txtJan.Text < 0 Or txtJan.Text > 0.95 Then
                    txtJan.Text = tbWgn.Rows(0)("PR_W1_1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W2"
                bounds = "PR_W2 range is: Min 0.0 Max 0.95"
                If txtJan.Text < 0 Or txtJan.Text > 0.95 Then
                    txtJan.Text = tbWgn.Rows(0)("PR_W2_1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPD"
                bounds = "PCPD range is: Min 0.0 Max 31"
                If txtJan.Text < 0 Or txtJan.Text > 31 Then
                    txtJan.Text = tbWgn.Rows(0)("PCPD1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "RAINHHMX"
                bounds = "RAINHHMX range is: Min 0.0 Max 125.0"
                If txtJan.Text < 0 Or txtJan.Text > 125 Then
                    txtJan.Text = tbWgn.Rows(0)("RAINHHMX1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "SOLARAV"
                bounds = "SOLARAV range is: Min 0.0 Max 100.0"
                If txtJan.Text < 0 Or txtJan.Text > 100 Then
                    txtJan.Text = tbWgn.Rows(0)("SOLARAV1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "DEWPT"
                bounds = "DEWPT range is: Min 0.0 Max 25.0"
                If txtJan.Text < 0 Or txtJan.Text > 25 Then
                    txtJan.Text = tbWgn.Rows(0)("DEWPT1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "WNDAV"
                bounds = "WNDAV range is: Min 0.0 Max 100.0"
                If txtJan.Text < 0 Or txtJan.Text > 100 Then
                    txtJan.Text = tbWgn.Rows(0)("WNDAV1")
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
        End Select
        ' This exit stops the normal path from falling through into the error handler's message
        ' and restore.
        Exit Sub
' It is reached for text such as "abc" or an empty box. The column to restore from is built from
' the combo text instead of the case-by-case names above.
ErrHand:
        MsgBox("Item must contain a numeric value.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
        ' Only the two PR_W parameters have an underscore before the month number, so the column
        ' name is built differently for them. "PR_W1" becomes "PR_W1_1", and "DEWPT" becomes
        ' "DEWPT1".
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            txtJan.Text = tbWgn.Rows(0)(cboWeather.Text & "_1")
        Else
            txtJan.Text = tbWgn.Rows(0)(cboWeather.Text & "1")
        End If

    End Sub
    ''' <summary>
    ''' Mirrors txtJan_Leave with the same cases and bounds, but builds each column name from the
    ''' month suffix i_dm rather than a literal.
    ''' </summary>
    Private Sub txtFeb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeb.Leave
        ' i_dm is the month number appended to every column name in this handler. Keeping it in
        ' one variable means the cases and the error path always read the same month's column.
        Dim i_dm As String = "2"
        Dim bounds As String
        ' As in January, a failed numeric conversion anywhere below lands on ErrHand.
        On Error GoTo ErrHand

        Select Case cboWeather.Text
            Case "TMPMX"
                bounds = "TMPMX range is: Min -10 Max 42"
                ' Same inclusive check as January. For example, "-11" fails and brings back
                ' tbWgn.Rows(0)("TMPMX2").
                If txtFeb.Text < -10 Or txtFeb.Text > 42 Then
                    txtFeb.Text = tbWgn.Rows(0)("TMPMX" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPMN"
                bounds = "TMPMN range is: Min -30 Max 30"
                If txtFeb.Text < -30 Or txtFeb.Text > 30 Then
                    txtFeb.Text = tbWgn.Rows(0)("TMPMN" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMX"
                bounds = "TMPSTDMX range is: Min 1.0 Max 15.0"
                If txtFeb.Text < 1 Or txtFeb.Text > 15 Then
                    txtFeb.Text = tbWgn.Rows(0)("TMPSTDMX" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "TMPSTDMN"
                bounds = "TMPSTDMN range is: Min 1.0 Max 15.0"
                If txtFeb.Text < 1 Or txtFeb.Text > 15 Then
                    txtFeb.Text = tbWgn.Rows(0)("TMPSTDMN" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPMM"
                bounds = "PCPMM range is: Min 0.0 Max 500.0"
                If txtFeb.Text < 0 Or txtFeb.Text > 500 Then
                    txtFeb.Text = tbWgn.Rows(0)("PCPMM" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSTD"
                bounds = "PCPSTD range is: Min 0.0 Max 50.0"
                If txtFeb.Text < 0 Or txtFeb.Text > 50 Then
                    txtFeb.Text = tbWgn.Rows(0)("PCPSTD" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPSKW"
                bounds = "PCPSKW range is: Min 0.0 Max 7.0"
                If txtFeb.Text < 0 Or txtFeb.Text > 7 Then
                    txtFeb.Text = tbWgn.Rows(0)("PCPSKW" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W1"
                bounds = "PR_W1 range is: Min 0.0 Max 0.95"
                ' An entry of 1 for PR_W1 in February is over 0.95, so the text reverts to the
                ' PR_W1_2 column and the range message is shown.
                If txtFeb.Text < 0 Or txtFeb.Text > 0.95 Then
                    txtFeb.Text = tbWgn.Rows(0)("PR_W1_" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PR_W2"
                bounds = "PR_W2 range is: Min 0.0 Max 0.95"
                If txtFeb.Text < 0 Or txtFeb.Text > 0.95 Then
                    txtFeb.Text = tbWgn.Rows(0)("PR_W2_" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "PCPD"
                ' The condition below rejects values under 0, whatever the message text shows.
                bounds = "PCPD range is: Min -0.0 Max 31"
                If txtFeb.Text < 0 Or txtFeb.Text > 31 Then
                    txtFeb.Text = tbWgn.Rows(0)("PCPD" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "RAINHHMX"
                bounds = "RAINHHMX range is: Min 0.0 Max 125.0"
                If txtFeb.Text < 0 Or txtFeb.Text > 125 Then
                    txtFeb.Text = tbWgn.Rows(0)("RAINHHMX" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "SOLARAV"
                bounds = "SOLARAV range is: Min 0.0 Max 100.0"
                If txtFeb.Text < 0 Or txtFeb.Text > 100 Then
                    txtFeb.Text = tbWgn.Rows(0)("SOLARAV" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "DEWPT"
                bounds = "DEWPT range is: Min 0.0 Max 25.0"
                If txtFeb.Text < 0 Or txtFeb.Text > 25 Then
                    txtFeb.Text = tbWgn.Rows(0)("DEWPT" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
            Case "WNDAV"
                bounds = "WNDAV range is: Min 0.0 Max 100.0"
                If txtFeb.Text < 0 Or txtFeb.Text > 100 Then
                    txtFeb.Text = tbWgn.Rows(0)("WNDAV" & i_dm)
                    MsgBox(bounds, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
                End If
        End Select
        ' This exit keeps a valid entry from also triggering the non-numeric message.
        Exit Sub
' Non-numeric February input is restored from the stored February value, built from the combo text
' and i_dm.
ErrHand:
        MsgBox("Item must contain a numeric value.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "ArcSWAT")
        ' This reproduces the underscore rule from the PR_W cases. "PR_W2" becomes "PR_W2_2", and
        ' every other parameter simply gets "2" appended.
        If cboWeather.Text = "PR_W1" Or cboWeather.Text = "PR_W2" Then
            txtFeb.Text = tbWgn.Rows(0)(cboWeather.Text & "_" & i_dm)
        Else
            txtFeb.Text = tbWgn.Rows(0)(cboWeather.Text & i_dm)
        End If

    End Sub
End Class
