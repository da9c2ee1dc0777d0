' Hovering over any of the numbered SFTMP, SMTMP or SMFMX text boxes shows a tooltip built from
' three shared hashtables. Each handler strips the three-character "txt" prefix from the control's
' name and keeps the next five characters as a lookup key. It then writes the htDef value,
' followed by the htMin and htMax values for that key, into ToolTip1. No handler here fills the
' tables, so they must already hold the key before the pointer reaches a box. The tooltip is reset
' on every hover, so later changes to the tables show up the next time a box is entered.
Option Strict Off
Option Explicit On
Partial Public Class frmSnowEdit
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' All three tables are indexed by the same five-character key, so one entry in each serves
    ''' every numbered box that shares that prefix. A key absent from a table returns Nothing, which
    ''' the &amp; operator turns into an empty string. The result is text such as ": Min  Max "
    ''' rather than an error.
    ''' </summary>
    Dim htMax As New Hashtable, htMin As New Hashtable, htDef As New Hashtable

    ''' <summary>
    ''' Every handler below follows this pattern. Option Strict Off lets sender.Name resolve at run
    ''' time, so a sender without a Name member fails only when hovered.
    ''' </summary>
    Private Sub txtSFTMP4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP4.MouseEnter
        ' The "txt" prefix is three characters long, so Substring(3) starts at the variable code;
        ' "txtSFTMP4" gives "SFTMP4".
        Dim var As String = sender.Name.Substring(3)
        ' Keeping five characters drops the trailing digits, whether there are one or two of them:
        ' "SFTMP4" becomes "SFTMP". If the remainder were shorter than five characters, Left would
        ' return all of it instead of failing.
        var = Microsoft.VisualBasic.Left(var, 5)
        ' The text always puts the htDef value first, then the minimum, then the maximum. With
        ' Option Strict Off, the & operator converts non-string table values to text.
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    ''' <summary>
    ''' As with txtSFTMP4, the key is "SFTMP", so this box shows exactly the same text as the rest
    ''' of its group.
    ''' </summary>
    Private Sub txtSFTMP5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP5.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSFTMP6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP6.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSFTMP7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP7.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    ''' <summary>
    ''' Because the key is shared, editing one entry in a table changes the tooltip of all seven
    ''' SFTMP boxes handled here, 4 through 10.
    ''' </summary>
    Private Sub txtSFTMP8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP8.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSFTMP9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP9.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    ''' <summary>
    ''' A two-digit suffix is cut the same way as a single digit: "txtSFTMP10" becomes "SFTMP10"
    ''' after Substring(3), then "SFTMP" after Left.
    ''' </summary>
    Private Sub txtSFTMP10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP10.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    ''' <summary>
    ''' The SMTMP group starts here: "txtSMTMP1" becomes "SMTMP1", then "SMTMP". This key is
    ''' separate from "SFTMP", so the two groups can show different limits.
    ''' </summary>
    Private Sub txtSMTMP1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP1.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMTMP2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP2.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMTMP3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP3.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMTMP4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP4.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMTMP5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP5.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMTMP6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP6.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMTMP7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP7.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMTMP8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP8.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMTMP9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP9.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    ''' <summary>
    ''' "txtSMTMP10" also reduces to "SMTMP", so all ten SMTMP boxes, 1 through 10, read the same
    ''' entries.
    ''' </summary>
    Private Sub txtSMTMP10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP10.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    ''' <summary>
    ''' The SMFMX group uses the key "SMFMX": "txtSMFMX1" becomes "SMFMX1", then "SMFMX". This group
    ''' runs from 1 through 8 only.
    ''' </summary>
    Private Sub txtSMFMX1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX1.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMFMX2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX2.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMFMX3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX3.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMFMX4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX4.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMFMX5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX5.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMFMX6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX6.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    Private Sub txtSMFMX7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX7.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

    ''' <summary>
    ''' A box added to any group gets no tooltip until it is wired to this logic, through its own
    ''' Sub or an extra Handles entry. A new prefix also needs a matching key in all three tables,
    ''' or its tooltip shows blank values.
    ''' </summary>
    Private Sub txtSMFMX8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMFMX8.MouseEnter
        Dim var As String = sender.Name.Substring(3)
        var = Microsoft.VisualBasic.Left(var, 5)
        ToolTip1.SetToolTip(sender, htDef.Item(var) & ": Min " & htMin.Item(var) & " Max " & htMax.Item(var))
    End Sub

End Class
