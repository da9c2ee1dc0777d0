Imports System.Data.OleDb

Partial Public Class frmResEdit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpRes As System.Windows.Forms.TabPage
    Friend WithEvents tpLwq As System.Windows.Forms.TabPage
    Friend WithEvents grpRes As System.Windows.Forms.GroupBox
    Friend WithEvents grpLwq As System.Windows.Forms.GroupBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtEVRSV As System.Windows.Forms.TextBox
    Friend WithEvents txtOFLOWMN_FPS As System.Windows.Forms.TextBox
    Friend WithEvents txtSTARG_FPS As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each column of the res row as stored (slot 0) and as edited (slot 1), by column position.
    ''' </summary>
    Private ArrayParam(98, 1) As String
    Private valMonthParam As Integer
    Private strFileName As String
    Private strFolderName As String
    Private strTableName As String
    Private cmdResInput As OleDbCommand
    Private adpResInput As OleDbDataAdapter
    Private dsResInput As DataSet
    Private cmdResModify As OleDbCommand
    Private cmdSwatGDB As OleDbCommand
    Private adpSwatGDB As OleDbDataAdapter
    Private tbRange As DataTable

    ''' <summary>
    ''' Fills res.RESID_FIG with the reservoir numbers that the routing figure gives: subbasins are
    ''' routed in the order mWriteInputFiles.fig routes them (lone subbasins first; then from each
    ''' headwater downstream until a confluence; then each confluence once all its tributaries are
    ''' routed, again walking downstream), and a subbasin with a reservoir takes the next number
    ''' when it is routed.
    ''' </summary>
    Private Sub UpdateResID()
        Dim dt As New DataTable
        Dim dtR As New DataTable
        Dim adp As New OleDbDataAdapter(New OleDbCommand("SELECT Subbasin, SubbasinR FROM Reach ORDER BY Subbasin;", cnSwatInput))
        adp.Fill(dt)
        adp = New OleDbDataAdapter(New OleDbCommand("SELECT Subbasin FROM res ORDER BY Subbasin;", cnSwatInput))
        adp.Fill(dtR)

        Dim hDown As New Hashtable
        For Each row As DataRow In dt.Rows
            hDown(CInt(row("Subbasin"))) = CInt(row("SubbasinR"))
        Next
        Dim order As New List(Of Integer)
        Dim hRouteCmdList As New Hashtable
        Dim hRouteCmdListn As New Hashtable

        'subbasins with neither upstream nor downstream subbasins
        For Each row As DataRow In dt.Rows
            If CInt(row("SubbasinR")) = 0 And dt.Select("SUBBASINR = " & row("Subbasin")).Length = 0 Then order.Add(CInt(row("Subbasin")))
        Next
        'headwater subbasins, each walked downstream until a confluence or an outlet
        For Each row As DataRow In dt.Rows
            If CInt(row("SubbasinR")) <> 0 And dt.Select("SUBBASINR = " & row("Subbasin")).Length = 0 Then
                order.Add(CInt(row("Subbasin")))
                WalkDownstream(dt, hDown, CInt(row("Subbasin")), order, hRouteCmdList)
            End If
        Next
        'confluences, once every subbasin draining into them is routed
        While hRouteCmdList.Count > 0
            For Each vVal As Object In hRouteCmdList.Keys
                Dim bReady As Boolean = True
                For Each rowUp As DataRow In dt.Select("SUBBASINR = " & vVal)
                    If Not order.Contains(CInt(rowUp("Subbasin"))) Or hRouteCmdList.ContainsKey(CInt(rowUp("Subbasin"))) Then
                        bReady = False
                        If Not hRouteCmdListn.ContainsKey(vVal) Then hRouteCmdListn.Add(vVal, 0)
                        Exit For
                    End If
                Next
                If bReady Then
                    hRouteCmdListn.Remove(vVal)
                    order.Add(CInt(vVal))
                    WalkDownstream(dt, hDown, CInt(vVal), order, hRouteCmdListn)
                End If
            Next
            hRouteCmdList = hRouteCmdListn
            hRouteCmdListn = New Hashtable
        End While

        Dim numres As Integer = 0
        Dim cmd As New OleDbCommand("UPDATE res SET RESID_FIG = ? WHERE SUBBASIN = ?;", cnSwatInput)
        For Each j As Integer In order
            If dtR.Select("Subbasin = " & j).Length > 0 Then
                numres = numres + 1
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@RESID_FIG", numres)
                cmd.Parameters.AddWithValue("@SUBBASIN", j)
                cmd.ExecuteNonQuery()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Routes the subbasins below j while each has a single subbasin draining into it; a
    ''' confluence is queued in hPending instead.
    ''' </summary>
    Private Sub WalkDownstream(ByVal dt As DataTable, ByVal hDown As Hashtable, ByVal j As Integer, ByVal order As List(Of Integer), ByVal hPending As Hashtable)
        Dim k As Integer = hDown(j)
        While k <> 0
            If dt.Select("SUBBASINR = " & k).Length > 1 Then
                If Not hPending.ContainsKey(k) Then hPending.Add(k, 0)
                Exit While
            End If
            order.Add(k)
            k = hDown(k)
        End While
    End Sub
End Class
