Imports System.Data.OleDb
''' <summary>
''' Chooses the subbasin input to edit: the input type (cboFile), the subbasin (cboSub) and, for
''' HRU inputs, the land use, soil and slope of the HRU. OK opens that input's editor.
''' </summary>
Public Class frmEditSubInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Land use, soil and slope are enabled only for the HRU and Operations inputs; the other
    ''' inputs need only a subbasin.
    ''' </summary>
    Friend WithEvents cboFile As System.Windows.Forms.ComboBox
    Friend WithEvents cboSub As System.Windows.Forms.ComboBox
    Friend WithEvents cboLu As System.Windows.Forms.ComboBox
    Friend WithEvents cboSoil As System.Windows.Forms.ComboBox
    Friend WithEvents cboSlope As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.cboFile = New System.Windows.Forms.ComboBox
        Me.cboSub = New System.Windows.Forms.ComboBox
        Me.cboLu = New System.Windows.Forms.ComboBox
        Me.cboSoil = New System.Windows.Forms.ComboBox
        Me.cboSlope = New System.Windows.Forms.ComboBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Dim arrCombos() As System.Windows.Forms.ComboBox = {Me.cboFile, Me.cboSub, Me.cboLu, Me.cboSoil, Me.cboSlope}
        Dim arrLabels() As String = {"Input file", "Subbasin", "Land use", "Soil", "Slope"}
        For i As Integer = 0 To 4
            Dim lbl As New System.Windows.Forms.Label
            lbl.Text = arrLabels(i)
            lbl.Location = New System.Drawing.Point(12, 15 + 30 * i)
            lbl.Size = New System.Drawing.Size(80, 20)
            arrCombos(i).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            arrCombos(i).Location = New System.Drawing.Point(95, 12 + 30 * i)
            arrCombos(i).Size = New System.Drawing.Size(180, 21)
            Me.Controls.Add(lbl)
            Me.Controls.Add(arrCombos(i))
        Next
        Me.cboFile.Items.AddRange(New Object() {"HRU (.Hru)", "Operations (.Ops)", "Weather Generator (.Wgn)", "Snow / Elevation Bands (.Sno)", "Reservoir (.Res)"})
        Me.cmdOK.Location = New System.Drawing.Point(95, 165)
        Me.cmdOK.Text = "OK"
        Me.cmdCancel.Location = New System.Drawing.Point(200, 165)
        Me.cmdCancel.Text = "Cancel"
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(290, 200)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Text = "Edit Subbasin Inputs"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Fills a combo with the distinct values of one column, sorted; the first is selected.
    ''' </summary>
    Private Sub FillCombo(ByVal cbo As System.Windows.Forms.ComboBox, ByVal strSQL As String, ByVal ParamArray values() As Object)
        ' The shared connection is opened if closed and is left open afterwards. OLE DB binds each
        ' ? by position, so the @P names are ignored and the values must come in the same order as
        ' their placeholders.
        If cnSwatInput.State = ConnectionState.Closed Then cnSwatInput.Open()
        Dim cmd As New OleDbCommand(strSQL, cnSwatInput)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@P" & i, values(i))
        Next
        Dim dt As New DataTable
        Dim adp As New OleDbDataAdapter(cmd)
        adp.Fill(dt)
        cbo.Items.Clear()
        For Each row As DataRow In dt.Rows
            ' Only the first column of each row is read, as text.
            cbo.Items.Add(CStr(row(0)))
        Next
        ' Selecting the first item raises this combo's SelectedIndexChanged, which fills the next
        ' combo in turn: subbasin, then land use, soil and slope. With no rows nothing is
        ' selected, and the chain stops there.
        If cbo.Items.Count > 0 Then cbo.SelectedIndex = 0
    End Sub

    Private Sub frmEditSubInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This selection starts the whole chain of fills.
        cboFile.SelectedIndex = 0
    End Sub

    Private Sub cboFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFile.SelectedIndexChanged
        Dim bolHru As Boolean = cboFile.Text = "HRU (.Hru)" Or cboFile.Text = "Operations (.Ops)"
        cboLu.Enabled = bolHru
        cboSoil.Enabled = bolHru
        cboSlope.Enabled = bolHru
        ' Reservoirs take their subbasins from the res table, so only subbasins listed there can
        ' be chosen.
        If cboFile.Text = "Reservoir (.Res)" Then
            FillCombo(cboSub, "SELECT DISTINCT SUBBASIN FROM res ORDER BY SUBBASIN;")
        Else
            FillCombo(cboSub, "SELECT DISTINCT SUBBASIN FROM sub ORDER BY SUBBASIN;")
        End If
    End Sub

    Private Sub cboSub_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSub.SelectedIndexChanged
        ' This runs for every input type, so the land use, soil and slope combos are filled even
        ' while they are disabled.
        FillCombo(cboLu, "SELECT DISTINCT LANDUSE FROM hru WHERE SUBBASIN = ? ORDER BY LANDUSE;", CInt(cboSub.Text))
    End Sub

    Private Sub cboLu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLu.SelectedIndexChanged
        ' Subbasin comes before land use, matching the order of their placeholders; for example,
        ' subbasin 3 and one land use give the soils of that pair.
        FillCombo(cboSoil, "SELECT DISTINCT SOIL FROM hru WHERE SUBBASIN = ? AND LANDUSE = ? ORDER BY SOIL;", CInt(cboSub.Text), cboLu.Text)
    End Sub

    Private Sub cboSoil_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSoil.SelectedIndexChanged
        FillCombo(cboSlope, "SELECT DISTINCT SLOPE_CD FROM hru WHERE SUBBASIN = ? AND LANDUSE = ? AND SOIL = ? ORDER BY SLOPE_CD;", CInt(cboSub.Text), cboLu.Text, cboSoil.Text)
    End Sub

    ''' <summary>
    ''' Opens the editor of the chosen input; the editors read the choice from this form.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' An empty subbasin, as when the query returned no rows, opens no editor.
        If cboSub.Text = "" Then Exit Sub
        If cnSwatInput.State = ConnectionState.Closed Then cnSwatInput.Open()
        Select Case cboFile.Text
            Case "HRU (.Hru)"
                ' Each choice puts a new editor in its shared variable, so pressing OK again opens
                ' another window.
                frmHruEditForm = New frmHruEdit
                frmHruEditForm.Show()
            Case "Operations (.Ops)"
                frmOpsEditForm = New frmOpsEdit
                frmOpsEditForm.Show()
            Case "Weather Generator (.Wgn)"
                frmWgnEditForm = New frmWgnEdit
                frmWgnEditForm.Show()
            Case "Snow / Elevation Bands (.Sno)"
                frmSnowEditForm = New frmSnowEdit
                frmSnowEditForm.Show()
            Case "Reservoir (.Res)"
                ' Only the reservoir case stores the chosen subbasin, in valCurrRes, before its
                ' editor is created.
                valCurrRes = CInt(cboSub.Text)
                frmResEditForm = New frmResEdit
                frmResEditForm.Show()
        End Select
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
