Imports System.Threading
Imports System.Reflection
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on the one thread that owns every window, opens a fresh copy of the sample
''' project through the program's start, and answers the program's message boxes: each box shown
''' is recorded in Messages and answered with the next of Answers ("OK" when none is queued).
''' </summary>
Public Module TestSupport
    Private ReadOnly workQueue As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)
    ''' <summary>The tests' folder, beside the program and its shipped data.</summary>
    Public ReadOnly TestDir As String = IO.Path.GetDirectoryName(GetType(TestSupport).Assembly.Location)

    Public Sub OnUi(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(AddressOf UiLoop)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim err As Exception = Nothing
        Using done As New ManualResetEventSlim
            workQueue.Add(Sub()
                              Try
                                  body()
                              Catch ex As Exception
                                  err = ex
                              End Try
                              done.Set()
                          End Sub)
            done.Wait()
        End Using
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Private Sub UiLoop()
        Dim answerTimer As New System.Windows.Forms.Timer
        answerTimer.Interval = 50
        AddHandler answerTimer.Tick, AddressOf AnswerMessageBoxes
        answerTimer.Start()
        For Each work As Action In workQueue.GetConsumingEnumerable()
            work()
        Next
    End Sub

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType().Name <> "MessageBoxForm" OrElse Not frm.Visible Then Continue For
            Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            Messages.Add(CStr(frm.GetType().GetField("msgbox_text", flags).GetValue(frm)))
            Dim answer As String = If(Answers.Count > 0, Answers.Dequeue(), "OK")
            Dim buttons() As Button = frm.GetType().GetField("buttons", flags).GetValue(frm)
            Dim chosen As Button = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = answer)
            If chosen Is Nothing Then chosen = buttons.First(Function(b) b IsNot Nothing)
            chosen.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Copies the sample project and the parameter database to a new folder, points the project
    ''' at that copy and opens it through the program's start. Returns the project database path.
    ''' </summary>
    Public Function OpenSampleProject(Optional ByVal open As Boolean = True) As String
        Dim strBase As String = TestDir
        ' The windows an earlier test left open go first, and their finalizers run now, while no
        ' window draws: Mono's drawing library is not safe against the finalizer thread.
        OnUi(Sub()
                 For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                     frm.Dispose()
                 Next
                 helpwin = Nothing
             End Sub)
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "swatedit-" & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(strBase, "SampleProject"), strDir)
        IO.File.Copy(IO.Path.Combine(strBase, "Databases", "Parameters.mdb"), IO.Path.Combine(strDir, "Parameters.mdb"))
        Dim strProject As String = IO.Path.Combine(strDir, "Sample.mdb")
        Query("UPDATE MasterProgress SET SwatGDB = '" & IO.Path.Combine(strDir, "Parameters.mdb").Replace("/", "\") & "';", strProject)
        Messages.Clear()
        Answers.Clear()
        If open Then OnUi(Sub() Assert.True(mStart.OpenProject(strProject), String.Join(" | ", Messages)))
        Return strProject
    End Function

    ''' <summary>
    ''' Opens the main window and, through its Subbasin inputs, the editor of the input chosen
    ''' (on the window thread).
    ''' </summary>
    Public Sub OpenSubInput(ByVal strFile As String, Optional ByVal strSub As String = Nothing, Optional ByVal strLu As String = Nothing, Optional ByVal strSoil As String = Nothing, Optional ByVal strSlope As String = Nothing)
        Dim main As New frmMain
        main.Show()
        main.cmdSubInput.PerformClick()
        With frmEditSubInputForm
            .cboFile.SelectedItem = strFile
            If strSub IsNot Nothing Then .cboSub.SelectedItem = strSub
            If strLu IsNot Nothing Then .cboLu.SelectedItem = strLu
            If strSoil IsNot Nothing Then .cboSoil.SelectedItem = strSoil
            If strSlope IsNot Nothing Then .cboSlope.SelectedItem = strSlope
            .cmdOK.PerformClick()
        End With
        Pump()
    End Sub

    ''' <summary>Runs SQL on the project database (or another) through the program's DBHelper.</summary>
    Public Function Query(ByVal strSQL As String, Optional ByVal strDB As String = Nothing) As DataTable
        Dim helper As New DBHelper
        helper.DBPath = If(strDB, m_wsnOutGDB)
        If Not strSQL.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
            helper.GetScalar(strSQL)
            Return Nothing
        End If
        Return helper.GetDataTable(strSQL)
    End Function

    ''' <summary>Answers the next file dialog that dlg shows with the file at strPath.</summary>
    Public Sub PickFile(ByVal dlg As FileDialog, ByVal strPath As String)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim frm As Form = GetType(CommonDialog).GetField("form", flags).GetValue(dlg)
                                   If frm Is Nothing OrElse Not frm.Visible Then Return
                                   timer.Stop()
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = strPath
                                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Raises a control's Leave and then Validating events, as moving the focus off it does (the
    ''' data bindings write the box into its row on Validating).
    ''' </summary>
    Public Sub LeaveControl(ByVal ctl As Control)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(Control).GetMethod("OnLeave", flags).Invoke(ctl, New Object() {EventArgs.Empty})
        GetType(Control).GetMethod("OnValidating", flags).Invoke(ctl, New Object() {New ComponentModel.CancelEventArgs})
    End Sub

    ''' <summary>Types a value into a box and moves the focus off it.</summary>
    Public Sub TypeInto(ByVal txt As TextBox, ByVal strValue As String)
        txt.Text = strValue
        LeaveControl(txt)
    End Sub

    ''' <summary>Lets queued window messages run.</summary>
    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub
End Module
