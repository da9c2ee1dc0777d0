' Validates the snow parameter text boxes as focus leaves them, with one Leave handler per box for
' the SFTMP and SMTMP series. Each handler removes the three-character control prefix to get a
' column name and reads that column from the row currently selected in bsSno. It also cuts the
' name to five characters to get a shared field key. It then passes the box, htMax, htMin, the
' stored value and the key to mSwatFunctions.InpuValidation_DatabaseLeaveSno. Option Strict Off is
' what lets sender.Name be called on a value typed as Object, resolved by late binding at run
' time.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports mdlSwatUIRoutines
Imports mdlSwatCodeProject
Imports System.Collections
Imports SwatDatabaseAccess

Partial Public Class frmSnowEdit
    Inherits System.Windows.Forms.Form

#Region "snow Form (Input Variables) Validation"
#Region "Multiple line text boxes"


    ''' <summary>
    ''' For txtSFTMP3 the column name is SFTMP3 and the key is SFTMP. Every SFTMP box therefore
    ''' checks against the same htMax and htMin entries while reading its own column.
    ''' </summary>
    Private Sub txtSFTMP3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP3.Leave
        Dim strDatatype, strField As String
        Dim drvSno As DataRowView

        ' Substring(3) assumes the control name starts with a three-letter prefix such as txt.
        ' VB.Left then keeps at most five characters, so the trailing digit is always dropped from
        ' the key.
        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        ' The cast needs bsSno.Current to be a DataRowView. If the binding source has no current
        ' item, drvSno becomes Nothing and the Item call below fails.
        drvSno = CType(bsSno.Current, DataRowView)

        ' Despite its name, strDatatype holds the stored value of this box's own column in the
        ' current row. CStr throws if that column holds DBNull.
        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        ' The sender is passed rather than a fixed control, so the shared routine acts on
        ' whichever box raised Leave.
        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)
    End Sub
    ''' <summary>
    ''' Same steps as txtSFTMP3_Leave; only the column read, SFTMP4, differs.
    ''' </summary>
    Private Sub txtSFTMP4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP4.Leave
        Dim strDatatype, strField As String
        Dim drvSno As DataRowView

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSFTMP5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP5.Leave
        Dim strDatatype, strField As String
        Dim drvSno As DataRowView

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSFTMP6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP6.Leave
        Dim strDatatype, strField As String
        Dim drvSno As DataRowView

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSFTMP7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP7.Leave
        Dim strDatatype, strField As String
        Dim drvSno As DataRowView

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSFTMP8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP8.Leave
        Dim strDatatype, strField As String
        Dim drvSno As DataRowView

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    ''' <summary>
    ''' Each handler is wired through its Handles clause. A new SFTMP box needs its own handler, or
    ''' its Leave event must be added to one of these clauses, to be validated at all.
    ''' </summary>
    Private Sub txtSFTMP9_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP9.Leave
        Dim strDatatype, strField As String
        Dim drvSno As DataRowView

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    ''' <summary>
    ''' Worked example for a two-digit name: txtSFTMP10 gives SFTMP10 after Substring(3), which is
    ''' seven characters. Left(…, 5) still yields SFTMP, so column SFTMP10 is read while the key
    ''' stays shared.
    ''' </summary>
    Private Sub txtSFTMP10_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFTMP10.Leave
        Dim strDatatype, strField As String
        Dim drvSno As DataRowView

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
#End Region

#Region "Single line text boxes"

    ''' <summary>
    ''' The SMTMP boxes follow the same steps, with SMTMP as the shared key for the htMax and htMin
    ''' lookups.
    ''' </summary>
    Private Sub txtSMTMP1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP1.Leave
        Dim drvSno As DataRowView
        Dim strDatatype, strField As String

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSMTMP2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP2.Leave
        Dim drvSno As DataRowView
        Dim strDatatype, strField As String


        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSMTMP3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP3.Leave
        Dim drvSno As DataRowView
        Dim strDatatype, strField As String

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

        ' Only this handler rebuilds its tooltip after validation. The text is the htDef entry,
        ' then ": Min ", the htMin entry, " Max " and the htMax entry, all looked up under the key
        ' SMTMP.
        ToolTip1.SetToolTip(sender, Me.htDef.Item(strField) & ": Min " & Me.htMin.Item(strField) & " Max " & Me.htMax.Item(strField))
    End Sub
    Private Sub txtSMTMP4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP4.Leave
        Dim drvSno As DataRowView
        Dim strDatatype, strField As String

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSMTMP5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP5.Leave
        Dim drvSno As DataRowView
        Dim strDatatype, strField As String

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSMTMP6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP6.Leave
        Dim drvSno As DataRowView
        Dim strDatatype, strField As String

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSMTMP7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP7.Leave
        Dim drvSno As DataRowView
        Dim strDatatype, strField As String

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
    Private Sub txtSMTMP8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTMP8.Leave
        Dim drvSno As DataRowView
        Dim strDatatype, strField As String

        strField = VB.Left(CStr(sender.Name.Substring(3)), 5)

        drvSno = CType(bsSno.Current, DataRowView)

        ' As in every handler here, the full control suffix must match a column of the bound
        ' table, or the Item lookup throws. Renaming a control therefore requires renaming the
        ' column to match.
        strDatatype = CStr(drvSno.Item(sender.Name.Substring(3)))

        ' The key passed here is SMTMP, not SMTMP8, so the limits applied are the ones shared with
        ' the other SMTMP boxes.
        mSwatFunctions.InpuValidation_DatabaseLeaveSno(sender, htMax, htMin, strDatatype, strField)

    End Sub
#End Region
#End Region

End Class
