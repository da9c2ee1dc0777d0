' Builds the fig routing file in the scenario's TxtInOut folder from the project database. First
' it refreshes and writes the point-source and inlet tables and the reservoir table, asking before
' rewriting any that already exist. It then reads the reach topology and writes one subbasin
' command per subbasin. Next it gives each later command a rising hydrograph number from the
' shared counter cmd, working through isolated subbasins, then chains that start at headwaters and
' run down to the first confluence, then rounds of confluences whose upstream routes are all
' numbered. Finally it sorts every command by number, writes them, and closes the file with
' saveconc and finish.
Imports System.Data.OleDb

Partial Public Module mWriteInputFiles

    ''' <summary>
    ''' Needs subbasins numbered 1 to n with no gaps, because subbasin j is always looked up as
    ''' subFig(j - 1) and its subbasin command takes hydrograph number j. Side effects: it writes
    ''' fig.fig, sets res.RESID_FIG for each reservoir it numbers, and sets EditorGlobals.bFig once
    ''' the main Try block has finished without an exception escaping.
    ''' </summary>
    Public Sub fig()
        Dim da As OleDbDataAdapter
        Dim ct As OleDbCommand
        Dim ct1 As OleDbCommand

        Dim sStr As String
        Dim k As Integer
        Dim i As Integer
        Dim j As Integer
        Dim s As Integer
        Dim t As Integer
        Dim u As Integer
        Dim v As Integer
        Dim w As Integer
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim reach00 As Integer
        Dim reach1 As Integer
        Dim reach2 As Integer
        Dim reach3 As Integer
        Dim reach4 As Integer
        Dim reach5 As Integer
        Dim reach6 As Integer
        Dim reach7 As Integer
        Dim reach8 As Integer
        Dim numsub1 As Integer
        Dim numsub2 As Integer
        Dim bReadWriteFig As Boolean
        Dim bWriteFig As Boolean
        ' Work array holding one command for dicSorted, laid out as command code, first argument,
        ' second argument and subbasin number.
        Dim g() As Integer
        Dim breach As Boolean
        Dim iCmd As Integer
        Dim dStartDate As Date
        Dim dEndDate As Date
        ' hData maps a subbasin number to the Type of its pp row. hDataI does the same for ppi
        ' rows, and hRes holds the subbasins that have a reservoir, with a dummy value.
        Dim hData As Hashtable
        Dim hDataI As Hashtable
        Dim hRes As Hashtable

        Dim drRes() As DataRow
        Dim dt As DataTable
        Dim dtR As DataTable
        Dim dtO As DataTable
        Dim dtOi As DataTable
        Dim dRow As DataRowView
        Dim _res As Integer
        ' One entry per Reach row, in ascending Subbasin order. It collects the route, add, record
        ' and reservoir command numbers given to that subbasin.
        Dim subFig() As SubbasinFig
        ' Confluence subbasins, meaning those fed by more than one upstream subbasin, found during
        ' the chain walks. Each must wait until all of its upstream subbasins have route numbers.
        Dim hRouteCmdList As Hashtable
        ' Running hydrograph number. Each new command takes cmd + 1, so numbers stay unique and
        ' rise in the order the commands are created.
        Dim cmd As Integer
        ' Separate id counters per record type: inletid for 6, iPUproj for 7, resid for 8, Outid
        ' for 10, and v for 11. The pp and ppi tables share these counters, so ids for one type
        ' run on across both tables.
        Dim iPUproj As Integer
        Dim Outid As Integer
        Dim inletid As Integer
        Dim resid As Integer

        ' Keyed by hydrograph number, so iterating the keys gives the commands in execution order
        ' whatever order they were created in.
        Dim dicSorted As SortedList(Of Integer, Integer())
        Dim oCmd() As Integer

        ' Counters start at 0 and are incremented before use, so the first id of each type is 1.
        resid = 0
        iPUproj = 0
        Outid = 0
        inletid = 0
        ' Counts reservoir commands, so the first reservoir is given number 1. The same number is
        ' written to res.RESID_FIG.
        Dim numresCommand As Integer = 0

        i = 0
        j = 0
        k = 0
        s = 0
        t = 0
        u = 0
        v = 0
        w = 0
        reach00 = 0
        reach1 = 0
        reach2 = 0
        reach3 = 0
        reach4 = 0
        reach5 = 0
        reach6 = 0
        reach7 = 0
        reach8 = 0
        numsub1 = 0
        numsub2 = 0
        ct = New OleDbCommand
        ct1 = New OleDbCommand
        bWriteFig = False
        ' The project folder comes from the database path via FileDir. The text input folder under
        ' Scenarios\Default is where fig.fig is written.
        EditorGlobals.m_wsnProject = FileDir(EditorGlobals.m_wsnOutGDB)
        EditorGlobals.m_wsnTextInOut = EditorGlobals.m_wsnProject & "\Scenarios\Default\TxtInOut"

        ' Shared global connection opened with the Jet 4.0 OLE DB provider on the database file.
        ' The queries and the RESID_FIG updates below all run through it, and the Finally block
        ' closes it.
        EditorGlobals.cnSwatInput = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & EditorGlobals.m_wsnOutGDB)
        EditorGlobals.cnSwatInput.Open()
        Try

        ' Date literals are always read as month/day/year, whatever the regional date order.
        dStartDate = #1/1/1000#
        ' These wide bounds are only passed on to the two WritePP calls below.
        dEndDate = #12/31/3000#
        'point sources
        If AccessTableExists2(EditorGlobals.cnSwatInput, "pp") Then
            Dim myResult = MsgBox("Do you want to re-write the exiting 'pp' (point source) information?", MsgBoxStyle.YesNo, "ArcSWAT")
            ' 6 is the Yes result of MsgBox. Any other answer keeps the existing table.
            If myResult = 6 Then
                pp()
                ' Reopened if it was left closed after pp(), because WritePP and the queries below
                ' need it open.
                If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                    EditorGlobals.cnSwatInput.Open()
                End If
            End If
            WritePP(dStartDate, dEndDate, "pp", EditorGlobals.cnSwatInput)
        Else
            pp()
            If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                EditorGlobals.cnSwatInput.Open()
            End If
            WritePP(dStartDate, dEndDate, "pp", EditorGlobals.cnSwatInput)
        End If

        'inlets
        If AccessTableExists2(EditorGlobals.cnSwatInput, "ppi") Then
            Dim myResult = MsgBox("Do you want to re-write the exiting 'ppi' (inletr) information?", MsgBoxStyle.YesNo, "ArcSWAT")
            If myResult = 6 Then
                ppi()
                If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                    EditorGlobals.cnSwatInput.Open()
                End If
            End If
            WritePP(dStartDate, dEndDate, "ppi", EditorGlobals.cnSwatInput)
        Else
            ppi()
            If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                EditorGlobals.cnSwatInput.Open()
            End If
            WritePP(dStartDate, dEndDate, "ppi", EditorGlobals.cnSwatInput)
        End If

        'reservoirs
        If AccessTableExists2(EditorGlobals.cnSwatInput, "res") Then
            Dim myResult = MsgBox("Do you want to re-write the exiting 'res' (reservoir) information?", MsgBoxStyle.YesNo, "ArcSWAT")
            If myResult = 6 Then 'Yes = 6, No = 7
                res()
                If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                    EditorGlobals.cnSwatInput.Open()
                End If
            End If
        Else
            res()
            If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                EditorGlobals.cnSwatInput.Open()
            End If
        End If

        ' Reach gives each subbasin and the subbasin it drains into (SubbasinR), where 0 means no
        ' downstream subbasin. The chain walks below rely on that meaning.
        ct.CommandText = "SELECT Subbasin, SubbasinR FROM Reach ORDER BY Subbasin;"
        ct.Connection = EditorGlobals.cnSwatInput
        da = New OleDbDataAdapter
        da.SelectCommand = ct
        dt = New DataTable

        da.Fill(dt)

        ' Subbasins with a reservoir. Only membership is used, to build hRes.
        ct.CommandText = "SELECT Subbasin FROM res ORDER BY Subbasin;"
        ct.Connection = EditorGlobals.cnSwatInput
        da = New OleDbDataAdapter
        da.SelectCommand = ct
        dtR = New DataTable

        da.Fill(dtR)

        ' Point sources with their Type, which later becomes the record command code: 6, 7, 8, 10
        ' or 11.
        ct.CommandText = "SELECT Subbasin, Type FROM pp ORDER BY Subbasin;"
        ct.Connection = EditorGlobals.cnSwatInput
        da = New OleDbDataAdapter
        da.SelectCommand = ct
        dtO = New DataTable
        da.Fill(dtO)
        'points 
        ct.CommandText = "SELECT Subbasin, Type FROM ppi ORDER BY Subbasin;"
        ' Inlets with their Type, used the same way as the pp Type.
        ct.Connection = EditorGlobals.cnSwatInput
        da = New OleDbDataAdapter
        da.SelectCommand = ct
        dtOi = New DataTable
        da.Fill(dtOi)

        ' Duplicate Subbasin rows collapse to a single key, so a subbasin gets at most one
        ' reservoir command.
        hRes = New Hashtable
        For s = 0 To dtR.Rows.Count - 1
            If Not hRes.ContainsKey(CInt(dtR.Rows(s)("Subbasin"))) Then
                hRes.Add(CInt(dtR.Rows(s)("Subbasin")), 0)
            End If
        Next
        ' If a subbasin has several pp rows, the first one in Subbasin order sets its Type and the
        ' rest are ignored.
        hData = New Hashtable
        For s = 0 To dtO.Rows.Count - 1
            If Not hData.ContainsKey(CInt(dtO.Rows(s)("Subbasin"))) Then
                hData.Add(CInt(dtO.Rows(s)("Subbasin")), CInt(dtO.Rows(s)("Type")))
            End If
        Next
        ' Same first-row-wins rule as hData, applied to inlets.
        hDataI = New Hashtable
        For s = 0 To dtOi.Rows.Count - 1
            If Not hDataI.ContainsKey(CInt(dtOi.Rows(s)("Subbasin"))) Then
                hDataI.Add(CInt(dtOi.Rows(s)("Subbasin")), CInt(dtOi.Rows(s)("Type")))
            End If
        Next

        ' Sized to the Reach row count. Because of the 1..n numbering rule, subFig(s) describes
        ' subbasin s + 1.
        ReDim subFig(dt.Rows.Count - 1)
        Try
            For s = 0 To dt.Rows.Count - 1
                subFig(s) = New SubbasinFig
                subFig(s).Subbasin = dt.Rows(s)("Subbasin")
                subFig(s).SubbasinR = dt.Rows(s)("SubbasinR")
                ' Selects the rows that drain into this subbasin, that is, its upstream subbasins.
                ' For example, if subbasins 2 and 3 both have SubbasinR = 4, then for subbasin 4
                ' drRes.Length is 2.
                drRes = dt.Select("SUBBASINR = " & subFig(s).Subbasin)
                ' The type decides which pass numbers this subbasin. 1 is isolated (no downstream,
                ' no upstream), 2 is a headwater that drains elsewhere, 3 has both upstream and
                ' downstream subbasins, and 4 is an outlet that receives upstream flow.
                If subFig(s).SubbasinR = 0 And drRes.Length = 0 Then ' no upstream subbasin and no downstream subbasin
                    '1 means no routing cmd is generated 
                    subFig(s).SubType = 1
                ElseIf subFig(s).SubbasinR <> 0 And drRes.Length = 0 Then ' 1 ussbbasin and  no downstream subbasin
                    '2 means one add cmd will be generated not rout cmd is generated 
                    subFig(s).SubType = 2
                ElseIf subFig(s).SubbasinR <> 0 And drRes.Length > 0 Then ' has downstream subbasin 
                    ' 3 means add cmd and rute cmd will be generated 
                    subFig(s).SubType = 3
                Else
                    ' Reached only when SubbasinR is 0 and at least one subbasin drains in. The
                    ' downstream walks stop at such an outlet.
                    subFig(s).SubType = 4
                End If
            Next

        Catch ex As Exception
            ' An error here leaves later subFig entries Nothing, and the passes below would then
            ' fail inside their own Try blocks.
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try

        sStr = EditorGlobals.m_wsnTextInOut & "\" & "fig" & ".fig"
        ' File number 1 stays open for the whole routine. It is closed after the finish line is
        ' written and again in Finally.
        FileOpen(1, sStr, OpenMode.Output)

        'write the subbasin lines of the file
        For s = 0 To dt.Rows.Count - 1
            j = CInt(dt.Rows(s)("SUBBASIN"))
            ' Subbasin command, code 1. Both the hydrograph number and the subbasin number are j,
            ' so subbasin 7 produces hydrograph 7. This is why the counter cmd later starts at the
            ' subbasin count.
            PrintLine(1, "subbasin       1" + StringRight(Str(j), 6) + StringRight(Str(j), 6) + StrDup(30, " ") + "Subbasin:" + Str(j))
            ' Second line of the command, naming the subbasin's .sub file built by sStringFname
            ' from the subbasin number.
            PrintLine(1, StringRight(sStringFname(Trim(Str(j))) & ".sub", 23))
        Next
        'here we must add the commadn lines for reservoirs and ppi and pp

        cmd = subFig.Length
        'Initialize the command to the number of subbasins you have 
        Try
            ' Pass 1 handles isolated subbasins only (SubType 1). Each one gets optional inlet and
            ' point-source records, add commands to merge them, a route command and an optional
            ' reservoir, all numbered from cmd.
            For s = 0 To subFig.Length - 1
                If subFig(s).SubType = 1 Then
                    t = 0
                    j = subFig(s).Subbasin
                    ' does not generate rout command (if ppi exist add a commadn line , if ppi exist add a comaand line ) 
                    If hDataI.ContainsKey(subFig(s).Subbasin) Then 'ppi
                        ' The inlet record takes the next hydrograph number. Its id comes from the
                        ' counter for its Type.
                        cmd = cmd + 1
                        iCmd = CInt(hDataI.Item(subFig(s).Subbasin))
                        ' A Type outside 6, 7, 8, 10 and 11 still uses up a hydrograph number, but
                        ' no record command is stored for it.
                        Select Case iCmd
                            Case 6
                                inletid = inletid + 1
                                subFig(s).AddPPI(iCmd, cmd, inletid)
                            Case 7
                                iPUproj = iPUproj + 1
                                subFig(s).AddPPI(iCmd, cmd, iPUproj)
                            Case 8
                                resid = resid + 1
                                subFig(s).AddPPI(iCmd, cmd, resid)
                            Case 10
                                Outid = Outid + 1
                                subFig(s).AddPPI(iCmd, cmd, Outid)
                            Case 11
                                v = v + 1
                                subFig(s).AddPPI(iCmd, cmd, v)
                        End Select
                    End If

                    ' The point-source record takes the number after the inlet, when there is one.
                    ' Ids are shared with inlets by type.
                    If hData.ContainsKey(subFig(s).Subbasin) Then 'pp (outlet)
                        cmd = cmd + 1
                        iCmd = CInt(hData.Item(subFig(s).Subbasin))
                        Select Case iCmd
                            Case 6
                                inletid = inletid + 1
                                subFig(s).AddPP(iCmd, cmd, inletid)
                            Case 7
                                iPUproj = iPUproj + 1
                                subFig(s).AddPP(iCmd, cmd, iPUproj)
                            Case 8
                                resid = resid + 1
                                subFig(s).AddPP(iCmd, cmd, resid)
                            Case 10
                                Outid = Outid + 1
                                subFig(s).AddPP(iCmd, cmd, Outid)
                            Case 11
                                v = v + 1
                                subFig(s).AddPP(iCmd, cmd, v)
                        End Select
                    End If
                    ' With both records present, two adds are chained. For example, with subbasin
                    ' 3, inlet 6 and point source 7, add 8 = 3 + 6 and then add 9 = 7 + 8.
                    If hDataI.ContainsKey(subFig(s).Subbasin) And hData.ContainsKey(subFig(s).Subbasin) Then ' inlet and outlet both  
                        cmd = cmd + 1
                        numsub1 = j
                        numsub2 = cmd - 2
                        subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                        subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                        subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                        t = t + 1
                        cmd = cmd + 1
                        numsub1 = cmd - 2
                        numsub2 = cmd - 1
                        subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                        subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                        subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                        t = t + 1
                    ElseIf hDataI.ContainsKey(subFig(s).Subbasin) Or hData.ContainsKey(subFig(s).Subbasin) Then 'either inlet orr outlets
                        cmd = cmd + 1
                        numsub1 = j
                        numsub2 = cmd - 1
                        subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                        subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                        subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                        t = t + 1
                    End If

                    ' The route command takes the next number. Its input is the last add when
                    ' records exist, and otherwise the subbasin's own hydrograph j.
                    cmd = cmd + 1
                    subFig(s).RouteCommand(0) = cmd
                    subFig(s).RouteCommand(1) = subFig(s).Subbasin

                    If hDataI.ContainsKey(subFig(s).Subbasin) Or hData.ContainsKey(subFig(s).Subbasin) Then
                        subFig(s).RouteCommand(2) = cmd - 1
                    Else
                        subFig(s).RouteCommand(2) = subFig(s).Subbasin
                    End If

                    ' A reservoir is added only once per subbasin, and only while no reservoir
                    ' command exists yet. It takes the route output (cmd - 1) as input and the
                    ' next reservoir number.
                    If hRes.ContainsKey(CInt(subFig(s).Subbasin)) And subFig(j - 1).mResCommand(0) = 0 Then
                        cmd = cmd + 1
                        numresCommand = numresCommand + 1
                        subFig(s).AddRes(cmd, numresCommand, cmd - 1)
                        ' update the res.RESID_FIG field
                        If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                            EditorGlobals.cnSwatInput.Open()
                        End If

                        ' Stores the reservoir's sequence number in the database row for this
                        ' subbasin, so later steps can match the table to the routres command.
                        ct.CommandText = "UPDATE res SET RESID_FIG = " & numresCommand & " WHERE Subbasin = " & subFig(j - 1).Subbasin & ";"
                        ct.CommandTimeout = 30
                        ct.ExecuteNonQuery()
                    End If

                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try

        'next subbasin is not outlet and no upstream subbasin 

        breach = False
        'for the subbasin which has no upstream , start counting 
        hRouteCmdList = New Hashtable
        Try
            ' Pass 2 starts at each headwater (SubType 2). It numbers the headwater the same way
            ' as pass 1, then follows SubbasinR downstream until it reaches a confluence or an
            ' outlet.
            For s = 0 To subFig.Length - 1
                If subFig(s).SubType = 2 Then 'here we will loop for all subbasin which has one upstream and does not have a downstream
                    j = subFig(s).Subbasin
                    k = subFig(s).SubbasinR
                    t = 0
                    ' After this point the headwater is addressed as subFig(j - 1), which is the
                    ' same entry as subFig(s) under the 1..n numbering rule.
                    If hDataI.ContainsKey(subFig(s).Subbasin) Then 'ppi
                        'adds inlet point so adds rout commNnad 
                        cmd = cmd + 1
                        iCmd = CInt(hDataI.Item(subFig(j - 1).Subbasin))
                        Select Case iCmd
                            Case 6
                                inletid = inletid + 1
                                subFig(j - 1).AddPPI(iCmd, cmd, inletid)
                            Case 7
                                iPUproj = iPUproj + 1
                                subFig(j - 1).AddPPI(iCmd, cmd, iPUproj)
                            Case 8
                                resid = resid + 1
                                subFig(j - 1).AddPPI(iCmd, cmd, resid)
                            Case 10
                                Outid = Outid + 1
                                subFig(j - 1).AddPPI(iCmd, cmd, Outid)
                            Case 11
                                v = v + 1
                                subFig(j - 1).AddPPI(iCmd, cmd, v)
                        End Select
                    End If

                    If hData.ContainsKey(subFig(j - 1).Subbasin) Then 'pp
                        cmd = cmd + 1
                        iCmd = CInt(hData.Item(subFig(j - 1).Subbasin))
                        Select Case iCmd
                            Case 6
                                inletid = inletid + 1
                                subFig(j - 1).AddPP(iCmd, cmd, inletid)
                            Case 7
                                iPUproj = iPUproj + 1
                                subFig(j - 1).AddPP(iCmd, cmd, iPUproj)
                            Case 8
                                resid = resid + 1
                                subFig(j - 1).AddPP(iCmd, cmd, resid)
                            Case 10
                                Outid = Outid + 1
                                subFig(j - 1).AddPP(iCmd, cmd, Outid)
                            Case 11
                                v = v + 1
                                subFig(j - 1).AddPP(iCmd, cmd, v)
                        End Select
                    End If

                    ' Same add arithmetic as in pass 1: the subbasin hydrograph j plus the inlet,
                    ' then the point source plus that sum.
                    If hDataI.ContainsKey(subFig(j - 1).Subbasin) And hData.ContainsKey(subFig(j - 1).Subbasin) Then ' inlet and outlet both  
                        cmd = cmd + 1
                        numsub1 = j
                        numsub2 = cmd - 2
                        subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                        subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                        subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                        t = t + 1
                        cmd = cmd + 1
                        numsub1 = cmd - 2
                        numsub2 = cmd - 1
                        subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                        subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                        subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                        t = t + 1
                    ElseIf hDataI.ContainsKey(subFig(j - 1).Subbasin) Or hData.ContainsKey(subFig(j - 1).Subbasin) Then 'either inlet orr outlets
                        cmd = cmd + 1
                        numsub1 = j
                        numsub2 = cmd - 1
                        subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                        subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                        subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                        t = t + 1
                    End If
                    'add a route command

                    cmd = cmd + 1
                    ' The headwater's route input is the last add when it has records, and
                    ' otherwise its own subbasin hydrograph.
                    subFig(j - 1).RouteCommand(0) = cmd
                    subFig(j - 1).RouteCommand(1) = j
                    If hDataI.ContainsKey(subFig(s).Subbasin) Or hData.ContainsKey(subFig(s).Subbasin) Then
                        subFig(j - 1).RouteCommand(2) = cmd - 1
                    Else
                        subFig(j - 1).RouteCommand(2) = j
                    End If

                    ' A reservoir on the headwater follows its route command and takes the route
                    ' output as input.
                    If hRes.ContainsKey(CInt(subFig(j - 1).Subbasin)) And subFig(j - 1).mResCommand(0) = 0 Then
                        cmd = cmd + 1
                        numresCommand = numresCommand + 1
                        subFig(j - 1).AddRes(cmd, numresCommand, cmd - 1)
                        If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                            EditorGlobals.cnSwatInput.Open()
                        End If
                        ct.CommandText = "UPDATE res SET RESID_FIG = " & numresCommand & " WHERE Subbasin = " & subFig(j - 1).Subbasin & ";"
                        ct.CommandTimeout = 30
                        ct.ExecuteNonQuery()
                    End If
                    ' The walk starts at j. k is the subbasin that j drains into, and cmd - 1 is
                    ' always j's final output (its route or reservoir) when each step begins.
                    breach = False
                    t = 0
                    ' Stops once the current subbasin is an outlet (SubType 4). At that point
                    ' SubbasinR is 0, so a downstream lookup on 0 never happens.
                    While (breach = False And subFig(j - 1).SubType <> 4)

                        'Select the downstream subbasin 
                        drRes = dt.Select("SUBBASINR = " & k)
                        ' More than one subbasin drains into k, so k cannot be numbered until all
                        ' of them are routed. It is queued for pass 3 and this walk ends.
                        If drRes.Length > 1 Then ' there are more than one subbasin draing in it 
                            If Not hRouteCmdList.ContainsKey(k) Then
                                ' set the key to the subbasin number and updaye it later 
                                hRouteCmdList.Add(k, 0)
                                'updated when the commann number is generated
                            End If
                            breach = True
                        Else
                            t = 0
                            ' k has a single upstream, which is the subbasin just numbered, so the
                            ' walk moves down to k and reads k's own downstream subbasin next.
                            j = k
                            k = subFig(j - 1).SubbasinR

                            ' The add merges the new subbasin's hydrograph j with the upstream
                            ' output cmd - 1. For example, if the upstream route was 12, subbasin
                            ' 5 gives add 13 = 5 + 12.
                            cmd = cmd + 1
                            numsub1 = j
                            numsub2 = cmd - 1
                            subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                            subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                            subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                            ' increment the counter 
                            t = t + 1

                            ' The records for the walked subbasin come after its upstream add, so
                            ' they merge into that add rather than into the bare subbasin.
                            If hDataI.ContainsKey(subFig(j - 1).Subbasin) Then 'ppi
                                cmd = cmd + 1
                                iCmd = CInt(hDataI.Item(subFig(j - 1).Subbasin))
                                Select Case iCmd
                                    Case 6
                                        inletid = inletid + 1
                                        subFig(j - 1).AddPPI(iCmd, cmd, inletid)
                                    Case 7
                                        iPUproj = iPUproj + 1
                                        subFig(j - 1).AddPPI(iCmd, cmd, iPUproj)
                                    Case 8
                                        resid = resid + 1
                                        subFig(j - 1).AddPPI(iCmd, cmd, resid)
                                    Case 10
                                        Outid = Outid + 1
                                        subFig(j - 1).AddPPI(iCmd, cmd, Outid)
                                    Case 11
                                        v = v + 1
                                        subFig(j - 1).AddPPI(iCmd, cmd, v)
                                End Select
                            End If
                            If hData.ContainsKey(subFig(j - 1).Subbasin) Then 'pp
                                cmd = cmd + 1
                                iCmd = CInt(hData.Item(subFig(j - 1).Subbasin))
                                Select Case iCmd
                                    Case 6
                                        inletid = inletid + 1
                                        subFig(j - 1).AddPP(iCmd, cmd, inletid)
                                    Case 7
                                        iPUproj = iPUproj + 1
                                        subFig(j - 1).AddPP(iCmd, cmd, iPUproj)
                                    Case 8
                                        resid = resid + 1
                                        subFig(j - 1).AddPP(iCmd, cmd, resid)
                                    Case 10
                                        Outid = Outid + 1
                                        subFig(j - 1).AddPP(iCmd, cmd, Outid)
                                    Case 11
                                        v = v + 1
                                        subFig(j - 1).AddPP(iCmd, cmd, v)
                                End Select
                            End If

                            ' The offsets shift by one compared with pass 1, because add A comes
                            ' first. With inlet A+1 and point source A+2, add A+3 = A + (A+1) and
                            ' add A+4 = (A+2) + (A+3).
                            If hDataI.ContainsKey(subFig(j - 1).Subbasin) And hData.ContainsKey(subFig(j - 1).Subbasin) Then ' inlet and outlet both  
                                cmd = cmd + 1
                                numsub1 = cmd - 3
                                numsub2 = cmd - 2
                                subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                                subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                                subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                                t = t + 1
                                cmd = cmd + 1
                                numsub1 = cmd - 2
                                numsub2 = cmd - 1
                                subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                                subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                                subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                                t = t + 1
                            ElseIf hDataI.ContainsKey(subFig(j - 1).Subbasin) Or hData.ContainsKey(subFig(j - 1).Subbasin) Then 'either inlet orr outlets
                                ' With a single record at A+1 after add A, add A+2 = A + (A+1).
                                cmd = cmd + 1
                                numsub1 = cmd - 2
                                numsub2 = cmd - 1
                                subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                                subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                                subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                                t = t + 1
                            End If
                            'add a route command

                            cmd = cmd + 1
                            ' In a walk the route input is always cmd - 1, because at least the
                            ' upstream add was created for this subbasin.
                            subFig(j - 1).RouteCommand(0) = cmd
                            subFig(j - 1).RouteCommand(1) = j
                            subFig(j - 1).RouteCommand(2) = cmd - 1

                            ' A reservoir here makes the next walk step merge the reservoir
                            ' output, because that output is now cmd - 1.
                            If hRes.ContainsKey(CInt(subFig(j - 1).Subbasin)) And subFig(j - 1).mResCommand(0) = 0 Then
                                cmd = cmd + 1
                                numresCommand = numresCommand + 1
                                subFig(j - 1).AddRes(cmd, numresCommand, cmd - 1)
                                If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                                    EditorGlobals.cnSwatInput.Open()
                                End If

                                ct.CommandText = "UPDATE res SET RESID_FIG = " & numresCommand & " WHERE Subbasin = " & subFig(j - 1).Subbasin & ";"
                                ct.CommandTimeout = 30
                                ct.ExecuteNonQuery()
                            End If

                        End If
                    End While

                End If
            Next s
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try

        'we have all the nodes with a subbasin has only one subbasin draining to it
        'now we will traverse for all hose nodes:

        Dim hRouteCmdListn As Hashtable

        hRouteCmdListn = New Hashtable
        ' Pass 3 processes confluences in rounds. A confluence is numbered only once every
        ' upstream subbasin has a route number, and anything not yet ready is carried into the
        ' next round through hRouteCmdListn.
        Try
            bWriteFig = True
            ' Rounds repeat while the previous round queued any confluence, whether it was
            ' deferred or newly found by a walk.
            While bWriteFig
                ' New keys go to hRouteCmdListn and not to hRouteCmdList, because adding to a
                ' Hashtable while enumerating its Keys would throw.
                For Each vVal As Object In hRouteCmdList.Keys
                    ' j is the confluence subbasin and k is the subbasin it drains into, used if
                    ' the walk continues below it.
                    j = subFig(CInt(vVal - 1)).Subbasin
                    k = subFig(CInt(vVal - 1)).SubbasinR
                    ' All subbasins that drain into the confluence. They are merged one by one
                    ' into the confluence's hydrograph.
                    drRes = dt.Select("SUBBASINR = " & j)
                    bReadWriteFig = True
                    For i = 0 To drRes.Length - 1
                        ' The confluence is not ready if any upstream subbasin still has no route
                        ' number, or is itself queued in this round. In that case it is deferred
                        ' to the next round.
                        If subFig(CInt(drRes(i)("Subbasin") - 1)).RouteCommand(0) = 0 Or hRouteCmdList.ContainsKey(drRes(i)("Subbasin")) Then
                            bReadWriteFig = False
                            If Not hRouteCmdListn.ContainsKey(j) Then
                                hRouteCmdListn.Add(j, 0)
                            End If
                            Exit For
                        End If
                    Next
                    If bReadWriteFig Then
                        ' Clears any entry for j added earlier in this round, so the ppi and pp
                        ' checks below do not skip j.
                        hRouteCmdListn.Remove(j)
                        t = 0
                        reach2 = 0
                        ' Chains one add per upstream subbasin. For example, for confluence 4 with
                        ' cmd = 20, upstream 2 routed at 12 and upstream 3 with reservoir 15: add
                        ' 21 = 4 + 12, then add 22 = 21 + 15.
                        For i = 0 To drRes.Length - 1
                            If i = 0 Then
                                numsub1 = j
                                ' An upstream reservoir, when present, replaces the upstream route
                                ' as the flow passed on, because the reservoir is the last command
                                ' on that branch.
                                If subFig(drRes(i)("Subbasin") - 1).ResCommand(0) > 0 Then
                                    numsub2 = subFig(drRes(i)("Subbasin") - 1).ResCommand(0)
                                Else
                                    numsub2 = subFig(drRes(i)("Subbasin") - 1).RouteCommand(0)
                                End If
                                cmd = cmd + 1
                            Else
                                ' Later adds take the previous add (the current cmd) as their
                                ' first input, so each upstream branch accumulates in turn.
                                numsub1 = cmd
                                If subFig(drRes(i)("Subbasin") - 1).ResCommand(0) > 0 Then
                                    numsub2 = subFig(drRes(i)("Subbasin") - 1).ResCommand(0)
                                Else
                                    numsub2 = subFig(drRes(i)("Subbasin") - 1).RouteCommand(0)
                                End If
                                cmd = cmd + 1
                            End If
                            subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                            subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                            subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                            t = t + 1
                        Next i
                        ' The records for the confluence merge into the last upstream add. The
                        ' check on hRouteCmdListn skips a subbasin that has been queued again in
                        ' this round.
                        If hDataI.ContainsKey(subFig(j - 1).Subbasin) And Not hRouteCmdListn.ContainsKey(subFig(j - 1).Subbasin) Then 'ppi
                            cmd = cmd + 1
                            iCmd = CInt(hDataI.Item(subFig(j - 1).Subbasin))
                            Select Case iCmd
                                Case 6
                                    inletid = inletid + 1
                                    subFig(j - 1).AddPPI(iCmd, cmd, inletid)
                                Case 7
                                    iPUproj = iPUproj + 1
                                    subFig(j - 1).AddPPI(iCmd, cmd, iPUproj)
                                Case 8
                                    resid = resid + 1
                                    subFig(j - 1).AddPPI(iCmd, cmd, resid)
                                Case 10
                                    Outid = Outid + 1
                                    subFig(j - 1).AddPPI(iCmd, cmd, Outid)
                                Case 11
                                    v = v + 1
                                    subFig(j - 1).AddPPI(iCmd, cmd, v)
                            End Select
                        End If
                        If hData.ContainsKey(subFig(j - 1).Subbasin) And Not hRouteCmdListn.ContainsKey(subFig(j - 1).Subbasin) Then 'pp
                            cmd = cmd + 1
                            iCmd = CInt(hData.Item(subFig(j - 1).Subbasin))
                            Select Case iCmd
                                Case 6
                                    inletid = inletid + 1
                                    subFig(j - 1).AddPP(iCmd, cmd, inletid)
                                Case 7
                                    iPUproj = iPUproj + 1
                                    subFig(j - 1).AddPP(iCmd, cmd, iPUproj)
                                Case 8
                                    resid = resid + 1
                                    subFig(j - 1).AddPP(iCmd, cmd, resid)
                                Case 10
                                    Outid = Outid + 1
                                    subFig(j - 1).AddPP(iCmd, cmd, Outid)
                                Case 11
                                    v = v + 1
                                    subFig(j - 1).AddPP(iCmd, cmd, v)
                            End Select
                        End If

                        ' Same offsets as in the pass 2 walk: with last add A, inlet A+1 and point
                        ' source A+2, adds are A+3 = A + (A+1) and A+4 = (A+2) + (A+3).
                        If hDataI.ContainsKey(subFig(j - 1).Subbasin) And hData.ContainsKey(subFig(j - 1).Subbasin) And Not hRouteCmdListn.ContainsKey(subFig(j - 1).Subbasin) Then ' inlet and outlet both  
                            cmd = cmd + 1
                            numsub1 = cmd - 3
                            numsub2 = cmd - 2
                            subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                            subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                            subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                            t = t + 1
                            cmd = cmd + 1
                            numsub1 = cmd - 2
                            numsub2 = cmd - 1
                            subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                            subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                            subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                            t = t + 1
                        ElseIf (hDataI.ContainsKey(subFig(j - 1).Subbasin) Or hData.ContainsKey(subFig(j - 1).Subbasin)) And Not hRouteCmdListn.ContainsKey(subFig(j - 1).Subbasin) Then 'either inlet orr outlets
                            cmd = cmd + 1
                            numsub1 = cmd - 2
                            numsub2 = cmd - 1
                            subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                            subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                            subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                            t = t + 1
                        End If
                        'here you check all it's upstream and it has an upstream 

                        cmd = cmd + 1
                        ' Giving the confluence a route number is what lets its downstream
                        ' confluences pass the readiness check in a later round.
                        subFig(j - 1).RouteCommand(0) = cmd
                        subFig(j - 1).RouteCommand(1) = j
                        subFig(j - 1).RouteCommand(2) = cmd - 1

                        ' Same once-per-subbasin reservoir rule as in the earlier passes, with
                        ' RESID_FIG updated to match.
                        If hRes.ContainsKey(CInt(subFig(j - 1).Subbasin)) And subFig(j - 1).mResCommand(0) = 0 Then
                            cmd = cmd + 1
                            numresCommand = numresCommand + 1
                            subFig(j - 1).AddRes(cmd, numresCommand, cmd - 1)

                            If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                                EditorGlobals.cnSwatInput.Open()
                            End If

                            ct.CommandText = "UPDATE res SET RESID_FIG = " & numresCommand & " WHERE Subbasin = " & subFig(j - 1).Subbasin & ";"
                            ct.CommandTimeout = 30
                            ct.ExecuteNonQuery()
                        End If
                        breach = False
                        t = 0
                        ' Continues downstream from the confluence exactly as the pass 2 walk
                        ' does. Any further confluence it reaches goes into next round's list.
                        While (breach = False And subFig(j - 1).SubType <> 4)
                            drRes = dt.Select("SUBBASINR = " & k)
                            ' A confluence reached here is queued for the next round, whether or
                            ' not it already waits there.
                            If drRes.Length > 1 Then
                                If Not hRouteCmdListn.ContainsKey(k) Then
                                    hRouteCmdListn.Add(k, 0)
                                End If
                                breach = True
                            Else
                                t = 0
                                j = k
                                ' Moves down to k, which has this subbasin as its only upstream,
                                ' and reads k's own downstream subbasin.
                                k = subFig(j - 1).SubbasinR

                                cmd = cmd + 1
                                numsub1 = j
                                numsub2 = cmd - 1
                                subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                                subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                                subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                                t = t + 1

                                ' The records of a walked subbasin are skipped while that subbasin
                                ' is queued for the next round.
                                If hDataI.ContainsKey(subFig(j - 1).Subbasin) And Not hRouteCmdListn.ContainsKey(subFig(j - 1).Subbasin) Then 'ppi
                                    cmd = cmd + 1
                                    iCmd = CInt(hDataI.Item(subFig(j - 1).Subbasin))
                                    Select Case iCmd
                                        Case 6
                                            inletid = inletid + 1
                                            subFig(j - 1).AddPPI(iCmd, cmd, inletid)
                                        Case 7
                                            iPUproj = iPUproj + 1
                                            subFig(j - 1).AddPPI(iCmd, cmd, iPUproj)
                                        Case 8
                                            resid = resid + 1
                                            subFig(j - 1).AddPPI(iCmd, cmd, resid)
                                        Case 10
                                            Outid = Outid + 1
                                            subFig(j - 1).AddPPI(iCmd, cmd, Outid)
                                        Case 11
                                            v = v + 1
                                            subFig(j - 1).AddPPI(iCmd, cmd, v)
                                    End Select
                                End If
                                If hData.ContainsKey(subFig(j - 1).Subbasin) And Not hRouteCmdListn.ContainsKey(subFig(j - 1).Subbasin) Then 'pp
                                    cmd = cmd + 1
                                    iCmd = CInt(hData.Item(subFig(j - 1).Subbasin))
                                    Select Case iCmd
                                        Case 6
                                            inletid = inletid + 1
                                            subFig(j - 1).AddPP(iCmd, cmd, inletid)
                                        Case 7
                                            iPUproj = iPUproj + 1
                                            subFig(j - 1).AddPP(iCmd, cmd, iPUproj)
                                        Case 8
                                            resid = resid + 1
                                            subFig(j - 1).AddPP(iCmd, cmd, resid)
                                        Case 10
                                            Outid = Outid + 1
                                            subFig(j - 1).AddPP(iCmd, cmd, Outid)
                                        Case 11
                                            v = v + 1
                                            subFig(j - 1).AddPP(iCmd, cmd, v)
                                    End Select
                                End If

                                If hDataI.ContainsKey(subFig(j - 1).Subbasin) And hData.ContainsKey(subFig(j - 1).Subbasin) And Not hRouteCmdListn.ContainsKey(subFig(j - 1).Subbasin) Then ' inlet and outlet both  
                                    cmd = cmd + 1
                                    numsub1 = cmd - 3
                                    numsub2 = cmd - 2
                                    subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                                    subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                                    subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                                    t = t + 1
                                    cmd = cmd + 1
                                    numsub1 = cmd - 2
                                    numsub2 = cmd - 1
                                    subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                                    subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                                    subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                                    t = t + 1
                                ElseIf (hDataI.ContainsKey(subFig(j - 1).Subbasin) Or hData.ContainsKey(subFig(j - 1).Subbasin)) And Not hRouteCmdListn.ContainsKey(subFig(j - 1).Subbasin) Then 'either inlet orr outlets
                                    cmd = cmd + 1
                                    numsub1 = cmd - 2
                                    numsub2 = cmd - 1
                                    subFig(j - 1).AddCommandList(t).Hyd_Stor = cmd
                                    subFig(j - 1).AddCommandList(t).Hyd_Num1 = numsub1
                                    subFig(j - 1).AddCommandList(t).Hyd_Num2 = numsub2
                                    t = t + 1
                                End If
                                'add a route command

                                cmd = cmd + 1
                                subFig(j - 1).RouteCommand(0) = cmd
                                subFig(j - 1).RouteCommand(1) = j
                                subFig(j - 1).RouteCommand(2) = cmd - 1
                                If hRes.ContainsKey(CInt(subFig(j - 1).Subbasin)) And subFig(j - 1).mResCommand(0) = 0 Then
                                    cmd = cmd + 1
                                    numresCommand = numresCommand + 1
                                    subFig(j - 1).AddRes(cmd, numresCommand, cmd - 1)

                                    If EditorGlobals.cnSwatInput.State = ConnectionState.Closed Then
                                        EditorGlobals.cnSwatInput.Open()
                                    End If

                                    ct.CommandText = "UPDATE res SET RESID_FIG = " & numresCommand & " WHERE Subbasin = " & subFig(j - 1).Subbasin & ";"
                                    ct.CommandTimeout = 30
                                    ct.ExecuteNonQuery()
                                End If
                            End If
                        End While
                    End If   'bReadWriteFig
                Next
                ' Swaps the lists so that the next round processes only the confluences queued in
                ' this one. An empty list ends pass 3.
                If hRouteCmdListn.Count > 0 Then
                    hRouteCmdList = hRouteCmdListn
                    hRouteCmdListn = New Hashtable
                Else
                    bWriteFig = False
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try

        'sort all commands by their sequence number

        dicSorted = New SortedList(Of Integer, Integer())
        ' Each command is stored as four integers: command code, first argument, second argument
        ' and subbasin number.
        ReDim g(3)
        Try
            ' Moves every command from every subbasin into dicSorted, keyed by its hydrograph
            ' number.
            For s = 0 To subFig.Length - 1
                g(0) = 2
                g(1) = subFig(s).RouteCommand(1)
                g(2) = subFig(s).RouteCommand(2)
                g(3) = subFig(s).Subbasin
                ' Route entry, code 2, with the subbasin and its input hydrograph. Adding a key
                ' that already exists throws ArgumentException, which ends this loop through the
                ' Catch.
                dicSorted.Add(subFig(s).RouteCommand(0), g)
                ' A new array is needed after each Add because the SortedList keeps the array
                ' reference. Reusing g would make every entry share one array.
                g = Nothing
                g = New Integer() {0, 0, 0, 0}

                Dim countm As Integer
                countm = 0
                ' Reads the add list until it finds an entry whose Hyd_Stor is 0. That zero marks
                ' the end of the adds used by this subbasin.
                While subFig(s).AddCommandList(countm).Hyd_Stor <> 0
                    g(0) = 5
                    g(1) = subFig(s).AddCommandList(countm).Hyd_Num1
                    g(2) = subFig(s).AddCommandList(countm).Hyd_Num2
                    g(3) = subFig(s).Subbasin
                    dicSorted.Add(subFig(s).AddCommandList(countm).Hyd_Stor, g)
                    g = Nothing
                    g = New Integer() {0, 0, 0, 0}
                    countm = countm + 1
                End While
                ' Record entry whose code is the stored Type (6, 7, 8, 10 or 11) and whose first
                ' argument is its id. The second argument 0 marks it as an inlet for the writer.
                If subFig(s).mPPICommand(0) > 0 Then
                    g(0) = subFig(s).PPICommand(0)
                    g(1) = subFig(s).PPICommand(2)
                    g(2) = 0
                    g(3) = subFig(s).Subbasin
                    dicSorted.Add(subFig(s).PPICommand(1), g)
                    g = Nothing
                    g = New Integer() {0, 0, 0, 0}
                End If

                ' The second argument 1 marks a point source, so the writer names a p.dat file
                ' instead of i.dat.
                If subFig(s).mPPCommand(0) > 0 Then
                    g(0) = subFig(s).PPCommand(0)
                    g(1) = subFig(s).PPCommand(2)
                    g(2) = 1
                    g(3) = subFig(s).Subbasin
                    dicSorted.Add(subFig(s).PPCommand(1), g)
                    g = Nothing
                    g = New Integer() {0, 0, 0, 0}
                End If
                ' Reservoir entry, code 3, with the reservoir number and the input hydrograph that
                ' came from the route.
                If subFig(s).mResCommand(0) > 0 Then
                    g(0) = 3
                    g(1) = subFig(s).ResCommand(1) 'ResNum
                    g(2) = subFig(s).ResCommand(2)
                    g(3) = subFig(s).Subbasin
                    dicSorted.Add(subFig(s).ResCommand(0), g)
                    g = Nothing
                    g = New Integer() {0, 0, 0, 0}
                End If

            Next s
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try

        'write the commands in sequence order
        Try
            ' Keys come out in ascending order, so each command appears after the commands whose
            ' outputs it uses.
            For Each m As Object In dicSorted.Keys
                oCmd = dicSorted(CInt(m))
                ' The code in oCmd(0) selects the command name and layout. m is the hydrograph
                ' number written in the first numeric field.
                If oCmd(0) = 2 Then
                    sStr = "route          2" + StringRight(Str(m), 6) + StringRight(Str(oCmd(1)), 6) + StringRight(Str(oCmd(2)), 6)
                    PrintLine(1, sStr)
                    ' The route's second line names the .rte and .swq files built from the routed
                    ' subbasin number.
                    sStr = StringRight(sStringFname(Trim(Str(oCmd(1)))) & ".rte" & sStringFname(Trim(Str(oCmd(1)))) & ".swq", 36)
                    PrintLine(1, sStr)
                ElseIf oCmd(0) = 3 Then
                    sStr = "routres        3" + StringRight(Str(m), 6) + StringRight(Str(oCmd(1)), 6) + StringRight(Str(oCmd(2)), 6)
                    PrintLine(1, sStr)
                    ' The reservoir's file names come from the subbasin number in oCmd(3), not
                    ' from the reservoir number.
                    sStr = StrDup(10, " ") + sStringFname(oCmd(3)) + ".res" + sStringFname(oCmd(3)) + ".lwq"
                    PrintLine(1, sStr)
                ElseIf oCmd(0) = 5 Then
                    ' An add command has a single line: output number m plus its two input
                    ' hydrographs.
                    sStr = "add            5" + StringRight(Str(m), 6) + StringRight(Str(oCmd(1)), 6) + StringRight(Str(oCmd(2)), 6)
                    PrintLine(1, sStr)
                ElseIf oCmd(0) = 6 Then
                    ' Record commands write the output number and the record id. The file named on
                    ' the next line depends on whether the record came from an inlet or a point
                    ' source.
                    sStr = "rechour        6" + StringRight(Str(m), 6) + StringRight(Str(oCmd(1)), 6)
                    PrintLine(1, sStr)
                    If oCmd(2) = 0 Then
                        ' The data file name is built from the subbasin number oCmd(3), while the
                        ' id stays in the command line. For example, subbasin 12 gives a name
                        ' ending in 12i.dat.
                        sStr = "Wat. Inlet" + StringRight(Str(oCmd(3)) & "i.dat", 13)
                    Else
                        sStr = "Pnt.Source" + StringRight(Str(oCmd(3)) & "p.dat", 13)
                    End If
                    PrintLine(1, sStr)
                ElseIf oCmd(0) = 7 Then
                    sStr = "recmon         7" + StringRight(Str(m), 6) + StringRight(Str(oCmd(1)), 6)
                    PrintLine(1, sStr)
                    If oCmd(2) = 0 Then
                        sStr = "Wat. Inlet" + StringRight(Str(oCmd(3)) & "i.dat", 13)
                    Else
                        sStr = "Pnt.Source" + StringRight(Str(oCmd(3)) & "p.dat", 13)
                    End If
                    PrintLine(1, sStr)
                ElseIf oCmd(0) = 8 Then
                    sStr = "recyear        8" + StringRight(Str(m), 6) + StringRight(Str(oCmd(1)), 6)
                    PrintLine(1, sStr)
                    If oCmd(2) = 0 Then
                        sStr = "Wat. Inlet" + StringRight(Str(oCmd(3)) & "i.dat", 13)
                    Else
                        sStr = "Pnt.Source" + StringRight(Str(oCmd(3)) & "p.dat", 13)
                    End If
                    PrintLine(1, sStr)
                ElseIf oCmd(0) = 10 Then
                    ' Code 10 is two digits, so the name is padded with one less space to keep the
                    ' fields aligned with the other commands.
                    sStr = "recday        10" + StringRight(Str(m), 6) + StringRight(Str(oCmd(1)), 6)
                    PrintLine(1, sStr)
                    If oCmd(2) = 0 Then
                        sStr = "Wat. Inlet" + StringRight(Str(oCmd(3)) & "i.dat", 13)
                    Else
                        sStr = "Pnt.Source" + StringRight(Str(oCmd(3)) & "p.dat", 13)
                    End If
                    PrintLine(1, sStr)
                ElseIf oCmd(0) = 11 Then
                    sStr = "reccnst       11" + StringRight(Str(m), 6) + StringRight(Str(oCmd(1)), 6)
                    PrintLine(1, sStr)
                    If oCmd(2) = 0 Then
                        sStr = "Wat. Inlet" + StringRight(Str(oCmd(3)) & "i.dat", 13)
                    Else
                        sStr = "Pnt.Source" + StringRight(Str(oCmd(3)) & "p.dat", 13)
                    End If
                    PrintLine(1, sStr)
                End If
                ' After the loop, cmd holds the highest hydrograph number written. If nothing was
                ' sorted, it keeps its value from the passes above.
                cmd = CInt(m)
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
        Try
            ' saveconc, code 14, saves the highest-numbered hydrograph, which is the last command
            ' written, to the file named on the next line.
            sStr = "saveconc      14" + StringRight(Str(cmd), 6) + StringRight("1", 6) + StringRight("0", 6)
            PrintLine(1, sStr)
            sStr = StrDup(10, " ") + "watout.dat"
            PrintLine(1, sStr)
            ' The finish line closes the command list.
            sStr = "finish         0"
            PrintLine(1, sStr)
            ' Closing file number 1 here writes all lines to disk before the connection is closed.
            FileClose(1)
            GC.Collect()
            EditorGlobals.cnSwatInput.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "ArcSWAT")
        End Try
        Finally
            ' Runs even when an error escapes from pp(), ppi(), res(), WritePP or the queries, so
            ' neither the file nor the shared connection is left open.
            FileClose(1)
            EditorGlobals.cnSwatInput.Close()
        End Try
        ' Set only when no exception escaped the main Try block. Errors caught and shown by the
        ' inner MsgBox handlers still allow it to be set.
        EditorGlobals.bFig = True
    End Sub

End Module
