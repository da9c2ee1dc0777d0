' Loads a crop's default values from tbCropDef into the editor's text boxes and ArrayParam, shows
' a shared help window through the form's context menu, and bulk-inserts plant records from a text
' file into the plant table. cmdDefault_Click matches on the code in txtCPNM, fills the controls
' by column position, then copies those same controls into ArrayParam column 1. The crop-type code
' becomes a combo label on the way in and is turned back into a code on the way out.
' cmdImportCrop_Click reads plant.dat in groups of five lines and executes one parameterized
' insert per group.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Data.OleDb
Imports System.Globalization

Partial Public Class frmCropEdit
    Inherits System.Windows.Forms.Form

#Region "Help pane variables"
    ''' <summary>
    ''' Context-menu label text, reassigned on every mouse entry into the form.
    ''' </summary>
    Private m_strHelpItem As String
    ''' <summary>
    ''' Help section key, reassigned on every mouse entry.
    ''' </summary>
    Private m_HelpItemLoc As String
#End Region

    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        Dim dr() As DataRow
        ' Apostrophes are doubled so the code is matched literally inside the filter; for example,
        ' A'B becomes 'A''B'.
        dr = tbCropDef.Select("CPNM = '" & Replace(txtCPNM.Text, "'", "''") & "'")
        ' When no row matches, the form is left untouched. When several rows match, only the first
        ' is used.
        If dr Is Nothing Or dr.Length = 0 Then Exit Sub

        ' Columns are read by position, so these indexes must follow tbCropDef's column order.
        txtCROPNAME.Text = dr(0).Item(4)
        txtCPNM.Text = dr(0).Item(2)

        ' Column 3 holds the numeric type code, which is shown as a combo label. A code outside
        ' 1–7 leaves the combo text as it was. The same mapping is reversed further down.
        If dr(0).Item(3) = 4 Then
            cboIDC.Text = "Warm season annual"
        ElseIf dr(0).Item(3) = 3 Then
            cboIDC.Text = "Perennial legume"
        ElseIf dr(0).Item(3) = 6 Then
            cboIDC.Text = "Perennial"
        ElseIf dr(0).Item(3) = 7 Then
            cboIDC.Text = "Trees"
        ElseIf dr(0).Item(3) = 5 Then
            cboIDC.Text = "Cold season annual"
        ElseIf dr(0).Item(3) = 1 Then
            cboIDC.Text = "Warm season annual legume"
        ElseIf dr(0).Item(3) = 2 Then
            cboIDC.Text = "Cold season annual legume"
        End If

        txtBIO_E.Text = dr(0).Item(5)
        txtHVSTI.Text = dr(0).Item(6)
        txtBLAI.Text = dr(0).Item(7)
        txtFRGRW1.Text = dr(0).Item(8)
        txtLAIMX1.Text = dr(0).Item(9)
        txtFRGRW2.Text = dr(0).Item(10)
        txtLAIMX2.Text = dr(0).Item(11)
        txtDLAI.Text = dr(0).Item(12)
        txtCHTMX.Text = dr(0).Item(13)
        txtRDMX.Text = dr(0).Item(14)
        txtT_OPT.Text = dr(0).Item(15)
        txtT_BASE.Text = dr(0).Item(16)
        txtCNYLD.Text = dr(0).Item(17)
        txtCPYLD.Text = dr(0).Item(18)
        txtBN1.Text = dr(0).Item(19)
        txtBN2.Text = dr(0).Item(20)
        txtBN3.Text = dr(0).Item(21)
        txtBP1.Text = dr(0).Item(22)
        txtBP2.Text = dr(0).Item(23)
        txtBP3.Text = dr(0).Item(24)
        txtWSYF.Text = dr(0).Item(25)
        txtUSLE_C.Text = dr(0).Item(26)
        txtGSI.Text = dr(0).Item(27)
        txtVPDFR.Text = dr(0).Item(28)
        txtFRGMAX.Text = dr(0).Item(29)
        txtWAVP.Text = dr(0).Item(30)
        txtCO2HI.Text = dr(0).Item(31)
        txtBIOEHI.Text = dr(0).Item(32)
        txtRSDCO_PL.Text = dr(0).Item(33)

        ' Column 39 is the fertilizer flag and is read out of order. Only a value of 1 checks the
        ' box.
        If dr(0).Item(39) = 1 Then
            chkFert.Checked = True
        Else
            chkFert.Checked = False
        End If

        ' Reading resumes at column 34 after the out-of-order flag.
        txtOV_N.Text = dr(0).Item(34)
        txtCN2A.Text = dr(0).Item(35)
        txtCN2B.Text = dr(0).Item(36)
        txtCN2C.Text = dr(0).Item(37)
        txtCN2D.Text = dr(0).Item(38)
        txtALAI_MIN.Text = dr(0).Item(40)
        txtBIO_LEAF.Text = dr(0).Item(41)
        txtMAT_YRS.Text = dr(0).Item(42)
        txtBMX_TREES.Text = dr(0).Item(43)
        txtEXT_COEF.Text = dr(0).Item(44)

        txtBM_DIEOFF.Text = dr(0).Item(45)
        txtOpSchedule.Text = dr(0).Item(46)

        ' Each ArrayParam row index equals the source column minus 3. For example, row 2 takes
        ' BIO_E from column 5, and row 43 takes OpSchedule from column 46. Values come from the
        ' text boxes just filled, so the array matches what the form shows.
        ArrayParam(0, 1) = 9
        ArrayParam(2, 1) = txtBIO_E.Text
        ArrayParam(3, 1) = txtHVSTI.Text
        ArrayParam(4, 1) = txtBLAI.Text
        ArrayParam(5, 1) = txtFRGRW1.Text
        ArrayParam(6, 1) = txtLAIMX1.Text
        ArrayParam(7, 1) = txtFRGRW2.Text
        ArrayParam(8, 1) = txtLAIMX2.Text
        ArrayParam(9, 1) = txtDLAI.Text
        ArrayParam(10, 1) = txtCHTMX.Text
        ArrayParam(11, 1) = txtRDMX.Text
        ArrayParam(12, 1) = txtT_OPT.Text
        ArrayParam(13, 1) = txtT_BASE.Text
        ArrayParam(14, 1) = txtCNYLD.Text
        ArrayParam(15, 1) = txtCPYLD.Text
        ArrayParam(16, 1) = txtBN1.Text
        ArrayParam(17, 1) = txtBN2.Text
        ArrayParam(18, 1) = txtBN3.Text
        ArrayParam(19, 1) = txtBP1.Text
        ArrayParam(20, 1) = txtBP2.Text
        ArrayParam(21, 1) = txtBP3.Text
        ArrayParam(22, 1) = txtWSYF.Text
        ArrayParam(23, 1) = txtUSLE_C.Text
        ArrayParam(24, 1) = txtGSI.Text
        ArrayParam(25, 1) = txtVPDFR.Text
        ArrayParam(26, 1) = txtFRGMAX.Text
        ArrayParam(27, 1) = txtWAVP.Text
        ArrayParam(28, 1) = txtCO2HI.Text
        ArrayParam(29, 1) = txtBIOEHI.Text
        ArrayParam(30, 1) = txtRSDCO_PL.Text
        ArrayParam(31, 1) = txtOV_N.Text
        ArrayParam(32, 1) = txtCN2A.Text
        ArrayParam(33, 1) = txtCN2B.Text
        ArrayParam(34, 1) = txtCN2C.Text
        ArrayParam(35, 1) = txtCN2D.Text
        ArrayParam(37, 1) = txtALAI_MIN.Text
        ArrayParam(38, 1) = txtBIO_LEAF.Text
        ArrayParam(39, 1) = txtMAT_YRS.Text
        ArrayParam(40, 1) = txtBMX_TREES.Text
        ArrayParam(41, 1) = txtEXT_COEF.Text
        ArrayParam(42, 1) = txtBM_DIEOFF.Text
        ArrayParam(43, 1) = txtOpSchedule.Text

        ' Row 36 holds the fertilizer flag as 1 or 0, matching column 39 above.
        If chkFert.Checked = True Then
            ArrayParam(36, 1) = 1
        Else
            ArrayParam(36, 1) = 0
        End If

        ' Turns the combo label back into its type code. If the text matches none of these labels,
        ' row 1 keeps its previous value.
        If cboIDC.Text = "Warm season annual" Then
            ArrayParam(1, 1) = 4
        ElseIf cboIDC.Text = "Perennial legume" Then
            ArrayParam(1, 1) = 3
        ElseIf cboIDC.Text = "Perennial" Then
            ArrayParam(1, 1) = 6
        ElseIf cboIDC.Text = "Trees" Then
            ArrayParam(1, 1) = 7
        ElseIf cboIDC.Text = "Cold season annual" Then
            ArrayParam(1, 1) = 5
        ElseIf cboIDC.Text = "Warm season annual legume" Then
            ArrayParam(1, 1) = 1
        ElseIf cboIDC.Text = "Cold season annual legume" Then
            ArrayParam(1, 1) = 2
        End If

    End Sub

    Private Sub m_HelpItem_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' A new help window is created when none exists or when the existing one's noclose is
        ' False; otherwise the current window is reused.
        If EditorGlobals.helpwin Is Nothing Then
            EditorGlobals.helpwin = New frmHelpMain
        Else
            If EditorGlobals.helpwin.noclose = False Then
                EditorGlobals.helpwin = New frmHelpMain
            End If
        End If
        EditorGlobals.helpwin.BringToFront()
        EditorGlobals.helpwin.Show()
        ' The help window is always opened at page 1.
        EditorGlobals.helpwin.ASPDF_WD.setCurrentPage(1)
    End Sub

    Private Sub frmCropEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        ' Clearing first stops repeated mouse entries from stacking duplicate help items.
        Me.ContextMenu1.MenuItems.Clear()

        m_strHelpItem = "Get Help: Land Cover / Plant Growth Editing"
        m_HelpItem.Text = m_strHelpItem
        m_HelpItemLoc = "SECTION_15_02"
        Me.ContextMenu1.MenuItems.Add(m_HelpItem)
    End Sub

    Private Sub cmdImportCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportCrop.Click

        ' Opens the database at m_wsnSwatGDB through the Jet OLE DB provider.
        Dim ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
        m_wsnSwatGDB

        Dim Sqlcommand As OleDbCommand

        Dim Connection As OleDbConnection = _
        New OleDbConnection(ConnectionString)

        Dim InsertString As String = ""
        Dim ICrop As Integer
        Dim i As Integer

        Dim strm As System.IO.StreamReader = Nothing
        Dim FileName As String
        Dim strInLine As String
        Dim strArray() As String
        Dim strColumns As String

        Dim InsertHeader As String = ""

        strColumns = ""
        InsertHeader = ""

        ' The command starts with empty text; each record sets its own INSERT text before
        ' executing.
        Sqlcommand = New OleDbCommand(InsertString, Connection)
        Connection.Open()
        Try

        ' The first record's opening line is read before the loop starts.
        FileName = m_wsnTextInOut & "\plant.dat"
        strm = New StreamReader(FileName)
        strInLine = strm.ReadLine

        strColumns = "ICNUM, CPNM, IDC, BIO_E, HVSTI, BLAI, FRGRW1, LAIMX1, FRGRW2, LAIMX2, DLAI, CHTMX, RDMX, T_OPT, T_BASE, CNYLD, CPYLD, BN1, BN2, BN3, BP1, BP2, BP3, WSYF, USLE_C, GSI, VPDFR, FRGMAX, WAVP, CO2HI, BIOEHI, RSDCO_PL, ALAI_MIN, BIO_LEAF, MAT_YRS, BMX_TREES, EXT_COEF, BM_DIEOFF"

        ' The loop stops at the first blank line. At end of file ReadLine returns Nothing, which
        ' VB compares as equal to "", so the loop also ends there.
        Do Until strInLine = ""
            ' Split with no delimiter splits on single spaces, so runs of spaces leave empty
            ' entries. For example, "1  AGRL 5" gives {"1","","AGRL","5"}, which the compaction
            ' below shifts to {"1","AGRL","5"}.
            strArray = Split(VB.LTrim(strInLine))

            Dim iNonNullIndex As Integer = -1
            For ICrop = 0 To strArray.Length - 1
                If strArray(ICrop) <> "" Then
                    iNonNullIndex = iNonNullIndex + 1
                    strArray(iNonNullIndex) = strArray(ICrop)
                End If
            Next
            ' Trims the array to the count of non-empty tokens.
            ReDim Preserve strArray(iNonNullIndex)

            Sqlcommand.Parameters.Clear()
            ' The first line supplies ICNUM, CPNM and IDC. The name stays text; the number and
            ' type are parsed.
            InsertHeader = "?, ?, ?"
            Sqlcommand.Parameters.AddWithValue("?", ParsePlantNumber(strArray(0)))
            Sqlcommand.Parameters.AddWithValue("?", strArray(1))
            Sqlcommand.Parameters.AddWithValue("?", ParsePlantNumber(strArray(2)))

            For i = 2 To 5
                strInLine = strm.ReadLine
                strArray = Split(VB.LTrim(strInLine))

                iNonNullIndex = -1
                For ICrop = 0 To strArray.Length - 1
                    If strArray(ICrop) <> "" Then
                        iNonNullIndex = iNonNullIndex + 1
                        strArray(iNonNullIndex) = strArray(ICrop)
                    End If
                Next
                ReDim Preserve strArray(iNonNullIndex)

                For ICrop = 0 To strArray.Length - 1
                    InsertHeader = InsertHeader & ", ?"
                    Sqlcommand.Parameters.AddWithValue("?", ParsePlantNumber(strArray(ICrop)))
                Next

            Next

            ' The column list is fixed, while the placeholder count grows with the tokens read.
            InsertString = "INSERT INTO plant (" & strColumns & ") VALUES (" & InsertHeader & ");"
            Sqlcommand.CommandText = InsertString
            Sqlcommand.ExecuteNonQuery()

            ' Reads the first line of the next record, or the end-of-data marker.
            strInLine = strm.ReadLine
        Loop

        Finally
            ' Runs even when a parse or insert throws. Rows already inserted stay in the table.
            If strm IsNot Nothing Then strm.Close()
            Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The invariant culture makes "." the decimal separator whatever the system locale, so "0.45"
    ''' parses as 0.45. Float also accepts a sign, exponent and surrounding whitespace. A
    ''' non-numeric token throws FormatException.
    ''' </summary>
    Private Shared Function ParsePlantNumber(ByVal strValue As String) As Double
        Return Double.Parse(strValue, NumberStyles.Float, CultureInfo.InvariantCulture)
    End Function
End Class
