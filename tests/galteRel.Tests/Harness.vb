' Test harness: one UI thread hosts galteRel's windows, as Application.Run does in the program,
' and each start gets the stand-in HS3 server afresh on the sample house.

Imports System.Reflection
Imports galteRel

Friend Module Harness

    Friend ReadOnly Root As String = FindRoot(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location))
    Friend Server As HsServer.HsApplication
    Friend Form As frmMain
    ''' <summary>The texts of the message boxes answered while waiting.</summary>
    Friend ReadOnly Messages As New List(Of String)
    Private Host As Control

    ''' <summary>The UI thread's marshalling control, made with that thread on first use.</summary>
    Private Function Ui() As Control
        If Host IsNot Nothing Then Return Host
        Dim ready As New ManualResetEventSlim()
        Dim created As Control = Nothing
        Dim thread As New Thread(Sub()
                                     created = New Control()
                                     created.CreateControl()
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.Wait()
        Host = created
        Return Host
    End Function

    Private Function FindRoot(folder As String) As String
        Do Until Directory.Exists(Path.Combine(folder, "stubs"))
            folder = Path.GetDirectoryName(folder.TrimEnd("/"c))
        Loop
        Return folder
    End Function

    Friend Sub OnUi(action As Action)
        Ui().Invoke(action)
    End Sub

    Friend Function FromUi(Of T)(read As Func(Of T)) As T
        Return CType(Ui().Invoke(read), T)
    End Function

    ''' <summary>
    ''' Starts galteRel as the program does: settings at their defaults but for what prepare
    ''' sets (or as the last run left them), a fresh server, a new main window shown; then waits
    ''' until the start has ended, connected or not.
    ''' </summary>
    Friend Function StartApp(Optional prepare As Action(Of Global.galteRel.My.MySettings) = Nothing, Optional keepSettings As Boolean = False) As frmMain
        Dim settings As Global.galteRel.My.MySettings = Global.galteRel.My.MySettings.Default
        If keepSettings Then
            settings.Reload()
        Else
            For Each setting As Configuration.SettingsProperty In settings.Properties
                settings(setting.Name) = Convert.ChangeType(setting.DefaultValue, setting.PropertyType)
            Next
        End If
        prepare?.Invoke(settings)
        settings.Save()
        StopApp()
        StartServer()
        Messages.Clear()
        OnUi(Sub()
                 GlobalState.ProgramStartingUp = True
                 GlobalState.LastMiscFieldSelected = 0
                 Form = New frmMain
                 GlobalState.MainWindow = Form
                 Form.Show()
             End Sub)
        WaitFor(Function() Not GlobalState.ProgramStartingUp OrElse Form.txtConnectError.Visible)
        Return Form
    End Function

    ''' <summary>Leaves the last window without closing it (closing ends the process).</summary>
    Friend Sub StopApp()
        If Form Is Nothing Then Exit Sub
        OnUi(Sub()
                 Form.client?.Dispose()
                 Form.Dispose()
                 GlobalState.DebugWriter?.Close()
             End Sub)
        Form = Nothing
    End Sub

    ''' <summary>Starts the stand-in HS3 server afresh on the sample house.</summary>
    Friend Sub StartServer()
        Server?.Stop()
        Server = HsServer.HsApplication.Start(Path.Combine(Root, "stubs", "HsServer", "house.xml"))
    End Sub

    ''' <summary>Waits for a condition read on the UI thread, answering message boxes.</summary>
    Friend Sub WaitFor(condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(30)
        Do Until FromUi(condition)
            AnswerMessageBox()
            If Date.Now > deadline Then Throw New TimeoutException()
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Closes an open message box, keeping its text in Messages.</summary>
    Friend Sub AnswerMessageBox()
        OnUi(Sub()
                 Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                 If box Is Nothing Then Exit Sub
                 Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                 box.Close()
             End Sub)
    End Sub

    ''' <summary>Runs a step that opens a modal window, then answers that window.</summary>
    Friend Sub WithDialog(Of T As Form)(opener As Action, answer As Action(Of T))
        Dim done As IAsyncResult = Ui().BeginInvoke(opener)
        Dim dialog As T = Nothing
        WaitFor(Function()
                    dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso f IsNot Form)
                    Return dialog IsNot Nothing
                End Function)
        OnUi(Sub() answer(dialog))
        Ui().EndInvoke(done)
    End Sub

    ''' <summary>Runs a step that shows a message box, and gives the box's text.</summary>
    Friend Function MessageOf(action As Action) As String
        Messages.Clear()
        Dim done As IAsyncResult = Ui().BeginInvoke(action)
        WaitFor(Function() Messages.Count > 0)
        Ui().EndInvoke(done)
        Return Messages(0)
    End Function

    ''' <summary>Raises a control's event the way a user's action does, through its On... method.</summary>
    Friend Sub Raise(target As Control, method As String, e As EventArgs)
        OnUi(Sub() RaiseNow(target, method, e))
    End Sub

    Friend Sub RaiseNow(target As Control, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Friend Sub Click(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    Friend Function RowOf(devRef As Integer) As Integer
        Return FromUi(Function() Form.grdDevices.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(3).Value) = devRef.ToString("0000")).Index)
    End Function

    ''' <summary>Clicks the device's row in the device grid.</summary>
    Friend Sub ShowDevice(devRef As Integer)
        Raise(Form.grdDevices, "OnCellClick", New DataGridViewCellEventArgs(0, RowOf(devRef)))
    End Sub

    Friend Function GridColumn(grid As DataGridView, column As Integer) As String()
        Return FromUi(Function() grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(column).Value)).ToArray())
    End Function

    Friend Function Items(list As Object) As String()
        Return FromUi(Function() CType(CallByName(list, "Items", CallType.Get), IEnumerable).Cast(Of Object)().Select(Function(i) If(TypeOf i Is ListViewItem, CType(i, ListViewItem).Text, CStr(i))).ToArray())
    End Function

    Friend Function ClipboardText() As String
        Return FromUi(Function() Clipboard.GetText())
    End Function

    ''' <summary>What the server and the program print on the console while a step runs.</summary>
    Friend Function ConsoleOf(action As Action) As String
        Dim output As New StringWriter()
        Dim previous As TextWriter = Console.Out
        Console.SetOut(output)
        Try
            action()
        Finally
            Console.SetOut(previous)
        End Try
        Return output.ToString()
    End Function

End Module
