' One test for each job in JOBS.md, driven through galteRel's own controls and handlers.

Imports galteRel
Imports HomeSeerAPI.CAPI

''' <summary>
''' Drives galteRel end to end through the Harness module. Each xUnit test starts the program on its
''' UI thread against a newly started HsServer loaded with the sample house, acts through the
''' program's own controls and handlers, and asserts on the controls, the server, the clipboard, the
''' console or written files. StartApp resets settings to their defaults unless keepSettings is
''' passed, so a persistence test changes something, restarts with keepSettings:=True and checks
''' what came back. The last test runs galteRel.exe as a separate process, because closing the main
''' window ends the process.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so this runs after
    ''' every test; StopApp does nothing when the test has already stopped the app.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        StopApp()
    End Sub

    <Fact>
    Public Sub Start_ConnectsListsDevicesAndRestoresTheSavedState()
        ' These values are saved before the window is made, so the asserts check what the program
        ' restored. Location2 is given in upper case, yet the combo shows Upstairs and the grid
        ' holds only Fan and Lamp.
        Dim f As frmMain = StartApp(Sub(s)
                                        s.Location2 = "UPSTAIRS"
                                        s.SavedSort = "Name ASC"
                                        s.SavedDevRef = 102
                                        s.SelectedEvent = "Lights Evening"
                                        s.FormLeft = 40
                                        s.FormTop = 30
                                        s.FormWidth = 900
                                        s.FormHeight = 700
                                    End Sub)
        Assert.Equal({"galteRel 1.0", "CONNECTED", "Floor", "Room"}, FromUi(Function() {f.Text, f.lblConnected.Text, f.lblLocation2.Text, f.grdDevices.Columns(1).HeaderText}))
        Assert.Equal({"ALL", "Downstairs", "Outside", "Upstairs"}, Items(f.cboLocation2))
        Assert.Equal({"ALL", "Bedroom", "Garage", "Garden", "Hall", "Kitchen"}, Items(f.cboLocation1))
        Assert.Equal({"ALL", "Dimmer", "Switch", "Thermostat", "Weather"}, Items(f.cboDevType))
        Assert.Equal({"Fan", "Lamp"}, GridColumn(f.grdDevices, 2))
        Assert.Equal({"Upstairs", "Upstairs Bedroom Fan", "Lights Evening"}, FromUi(Function() {f.cboLocation2.Text, f.lblFullName.Text, f.cboEvents.Text}))
        Assert.Equal({"Lights All Off", "Lights Evening", "Security Lock Up"}, Items(f.cboEvents))
        Assert.Equal({"Downstairs Kitchen Light"}, Items(f.lstDuplicateNames))
        Assert.Equal({40, 30, 900, 700}, FromUi(Function() {f.Left, f.Top, f.Width, f.Height}))
    End Sub

    <Fact>
    Public Sub ConnectionFailure_ShowsTheErrorAndTheNextStartUsesTheEditedAddressAndDebug()
        Dim f As frmMain = StartApp(Sub(s) s.IpAddr = "127.0.0.2")
        Assert.True(FromUi(Function() f.txtConnectError.Visible AndAlso f.tabctrlDeviceInfo.SelectedTab Is f.TabConnect))
        Assert.StartsWith("Could not connect to HS", FromUi(Function() f.txtConnectError.Text))
        ' The test never saves these edits. StartApp reloads settings from disk before it disposes
        ' this window, so the program must already have written them when the controls changed.
        OnUi(Sub()
                 f.txtIpAddr.Text = "127.0.0.1"
                 f.chkDebug.Checked = True
             End Sub)
        f = StartApp(keepSettings:=True)
        Assert.Equal("CONNECTED", FromUi(Function() f.lblConnected.Text))
        Dim debugFile As String = GlobalState.DebugFile
        Assert.Contains(Messages, Function(m) m.Contains("Debug File Location") AndAlso m.Contains(debugFile))
        StopApp()
        Assert.Contains("galteRel Startup Complete", File.ReadAllText(debugFile))
    End Sub

    <Fact>
    Public Sub Filters_NarrowTheGridResetAndAreRestoredAtTheNextStart()
        Dim f As frmMain = StartApp()
        OnUi(Sub()
                 f.cboLocation2.SelectedItem = "Downstairs"
                 f.cboLocation1.SelectedItem = "Hall"
                 f.cboDevType.SelectedItem = "Thermostat"
             End Sub)
        Assert.Equal({"Thermostat", "Temperature", "Setpoint"}, GridColumn(f.grdDevices, 2))
        OnUi(Sub() f.txtSearch.Text = "Temp")
        ' Of Thermostat, Temperature and Setpoint, only Temperature contains Temp.
        Assert.Equal({"Temperature"}, GridColumn(f.grdDevices, 2))
        f = StartApp(keepSettings:=True)
        Assert.Equal({"Temperature"}, GridColumn(f.grdDevices, 2))
        Assert.Equal({"Downstairs", "Hall", "Thermostat", "Temp"}, FromUi(Function() {f.cboLocation2.Text, f.cboLocation1.Text, f.cboDevType.Text, f.txtSearch.Text}))
        OnUi(Sub() f.btnResetFilters.PerformClick())
        Assert.Equal(9, GridColumn(f.grdDevices, 2).Length)
    End Sub

    <Fact>
    Public Sub Sort_ByAColumnHeaderIsSavedAndRestored()
        Dim f As frmMain = StartApp()
        ' Column 2 with row -1 is the Name header. One left click sorts the names ascending, so
        ' the two Light devices end up side by side.
        Raise(f.grdDevices, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(2, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Dim byName As String() = {"Door", "Fan", "Lamp", "Light", "Light", "Setpoint", "Temperature", "Thermostat", "Weather"}
        Assert.Equal(byName, GridColumn(f.grdDevices, 2))
        f = StartApp(keepSettings:=True)
        Assert.Equal(byName, GridColumn(f.grdDevices, 2))
    End Sub

    <Fact>
    Public Sub ShowDevice_FillsTheHeaderTabsGraphicAndStringView()
        Dim f As frmMain = StartApp()
        ShowDevice(101)
        Assert.Equal({"Upstairs Bedroom Lamp", "0", "Off", "A1", "A1", "Dimmer", "images/off.png"}, FromUi(Function() {f.lblFullName.Text, f.lblTopDeviceValue.Text, f.txtTopStatus.Text, f.lblTopAddress.Text, f.lblTopCode.Text, f.lblTopDevType.Text, f.lblGraphicText.Text}))
        Assert.Equal(16, FromUi(Function() f.picStatusImage.Image.Width))
        Assert.Equal({5, 3, 1, 15, 9}, FromUi(Function() {f.lstVsPairs.Items.Count, f.grdCapi.Rows.Count, f.grdRelationships.Rows.Count, f.lvMisc.Items.Count, f.lstExtraData.Items.Count}))
        ' This changes the server directly rather than through the program, so the window keeps
        ' the old value until Refresh reads the device again; the server's status for 100 is On.
        Server.CAPIControlHandler(New CAPIControl With {.Ref = 101, .ControlValue = 100})
        OnUi(Sub() f.btnRefresh.PerformClick())
        Assert.Equal({"100", "On"}, FromUi(Function() {f.lblTopDeviceValue.Text, f.txtTopStatus.Text}))
        ShowDevice(104)
        Assert.Equal({"B2", "B2", "Bright"}, FromUi(Function() {f.lblAddress.Text, f.lblCode.Text, f.txtString.Text}))
        ShowDevice(120)
        ' The text box keeps the newline and the root-relative image path. In the web view the
        ' newline becomes <br /> and the path gets the web server address at port 8089.
        Assert.Equal("Sunny" & vbLf & "<img src='/images/sun.png'>", FromUi(Function() f.txtString.Text))
        Assert.Equal("Sunny<br /><img src='http://127.0.0.1:8089/images/sun.png'>", FromUi(Function() f.webDevString.Document.GetElementById("MainDiv").InnerHtml))
        Dim normal As Size = FromUi(Function() f.webDevString.Size)
        Raise(f.picString, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal(New Size(500, 300), FromUi(Function() f.webDevString.Size))
        Raise(f.picString, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(normal, FromUi(Function() f.webDevString.Size))
    End Sub

    <Fact>
    Public Sub HoverRow_ShowsNameCapiValueStatusAndString()
        Dim f As frmMain = StartApp()
        Raise(f.grdDevices, "OnCellMouseEnter", New DataGridViewCellEventArgs(0, RowOf(102)))
        Dim shown As String = FromUi(Function() f.rtfHoverData.Text)
        Assert.Contains("Name:Upstairs Bedroom Fan", shown)
        Assert.Contains("CapiValue:100", shown)
        Assert.Contains("CapiStatus:On", shown)
        Assert.Contains("String:Running", shown)
    End Sub

    <Fact>
    Public Sub CopyIcons_PutScriptLinesOnTheClipboardInTheChosenForm()
        Dim f As frmMain = StartApp()
        ShowDevice(101)
        OnUi(Sub()
                 f.txtHs3Object.Text = "hs3"
                 f.radUseName.Checked = True
             End Sub)
        ' With Use name chosen, the value icon copies a DeviceValueEx line that looks the device
        ' up by name, prefixed with the object name typed in txtHs3Object, and shows the same line
        ' in lblClipBoard.
        Click(f.picValue)
        Dim line As String = "hs3.DeviceValueEx(hs3.GetDeviceRefByName(""Upstairs Bedroom Lamp""))"
        Assert.Equal({line, line}, FromUi(Function() {Clipboard.GetText(), f.lblClipBoard.Text}))
        ' Only the radio button changes, with no new click, so switching to the reference form
        ' must copy the line again by itself, now with 101 in place of the name lookup.
        OnUi(Sub() f.radUseDevRef.Checked = True)
        Assert.Equal("hs3.DeviceValueEx(101)", ClipboardText())
        Raise(f.grdCapi, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
        Assert.Equal("hs3.CAPIControlHandler(hs3.CAPIGetSingleControl(101,True,""On"",False,False))", ClipboardText())
    End Sub

    <Fact>
    Public Sub ExecuteCapiControl_ChangesTheDeviceOnTheServerAndRefreshes()
        Dim f As frmMain = StartApp()
        ShowDevice(101)
        Raise(f.grdCapi, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0))
        Assert.Equal(100, Server.DeviceValueEx(101))
        Assert.Equal("On", FromUi(Function() f.txtTopStatus.Text))
        ' Row 2's control needs a value, so it opens frmSelectValue modally. The opener already
        ' runs on the UI thread through BeginInvoke, so it raises the event directly and stays
        ' blocked in the dialog until the answer clicks OK.
        WithDialog(Of frmSelectValue)(Sub() RaiseNow(f.grdCapi, "OnCellContentClick", New DataGridViewCellEventArgs(1, 2)),
                                      Sub(d)
                                          d.cboValues.SelectedItem = "50.0"
                                          d.btnOkay.PerformClick()
                                      End Sub)
        ' 50 matches no single pair, so the server's status comes from the range that holds it:
        ' prefix, then 50 with the range's decimals, then suffix, which gives Dim 50%.
        Assert.Equal(50, Server.DeviceValueEx(101))
        Assert.Equal("Dim 50%", FromUi(Function() f.txtTopStatus.Text))
        ClickAt(FromUi(Function() f.tabctrlDeviceInfo.PointToScreen(Point.Add(f.tabctrlDeviceInfo.GetTabRect(3).Location, New Size(5, 5)))))
        WaitFor(Function() f.tabctrlDeviceInfo.SelectedTab Is f.TabPairs)
    End Sub

    <Fact>
    Public Sub Relationships_DisplayShowsTheRelatedDevice()
        Dim f As frmMain = StartApp()
        ShowDevice(110)
        Raise(f.grdRelationships, "OnCellContentClick", New DataGridViewCellEventArgs(3, 1))
        Assert.Equal("Downstairs Hall Temperature", FromUi(Function() f.lblFullName.Text))
    End Sub

    <Fact>
    Public Sub TriggerEvent_RunsTheChosenEventOnTheServerAndSavesTheChoice()
        Dim f As frmMain = StartApp()
        ' The server matches the group and name joined by one space, and prints ran only on a
        ' match, so this shows the choice was sent exactly as the list shows it.
        OnUi(Sub() f.cboEvents.SelectedItem = "Security Lock Up")
        Assert.Contains("TriggerEvent: Security Lock Up ran", ConsoleOf(Sub() Click(f.btnEvent)))
        f = StartApp(keepSettings:=True)
        Assert.Equal("Security Lock Up", FromUi(Function() f.cboEvents.Text))
    End Sub

    <Fact>
    Public Sub RunScript_SendsScriptEntryPointAndParametersAndSavesThem()
        Dim f As frmMain = StartApp()
        OnUi(Sub()
                 f.txtScriptName.Text = "lights.vb"
                 f.txtScriptEntryPoint.Text = "Main"
                 f.txtScriptParms.Text = "on|50"
             End Sub)
        Assert.Contains("RunScriptFunc: lights.vb Main(on|50)", ConsoleOf(Sub() Click(f.btnRunScript)))
        f = StartApp(keepSettings:=True)
        Assert.Equal({"lights.vb", "Main", "on|50"}, FromUi(Function() {f.txtScriptName.Text, f.txtScriptEntryPoint.Text, f.txtScriptParms.Text}))
    End Sub

    <Fact>
    Public Sub SaveDevices_WritesTheGridAsCsvInTheChosenFolder()
        Dim f As frmMain = StartApp()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "galteRelCsv" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        OnUi(Sub() f.dlgCsvFolder.SelectedPath = folder)
        ' The save button opens a window other than the main one. Clicking its AcceptButton keeps
        ' the folder already set in dlgCsvFolder; the ten lines are the header and the nine
        ' devices.
        WithDialog(Of Form)(Sub() f.btnSaveDevices.PerformClick(), Sub(d) CType(d.AcceptButton, Button).PerformClick())
        Dim lines As String() = File.ReadAllLines(Path.Combine(folder, "HSdevices.csv"))
        Assert.Equal("""Floor"",""Room"",""Name"",""DevRef"",""Address"",""Code"",""DevType"",""Interface""", lines(0))
        Assert.Equal("""Upstairs"",""Bedroom"",""Lamp"",""0101"",""A1"",""A1"",""Dimmer"",""X10""", lines(1))
        Assert.Equal(10, lines.Length)
    End Sub

    <Fact>
    Public Sub DeviceArgument_ShowsThatDeviceAndResetsTheFilters()
        Dim f As frmMain = StartApp(Sub(s) s.Location2 = "UPSTAIRS")
        ' A device reference given as an argument resets the floor filter from UPSTAIRS to ALL, so
        ' all nine devices are listed and 111's row is selected.
        OnUi(Sub() f.HandleCommandLine("111"))
        Assert.Equal({"Downstairs Hall Temperature", "ALL", "0111"}, FromUi(Function() {f.lblFullName.Text, f.cboLocation2.Text, CStr(f.grdDevices.SelectedRows(0).Cells(3).Value)}))
        Assert.Equal(9, GridColumn(f.grdDevices, 2).Length)
    End Sub

    <Fact>
    Public Sub NewVersion_ButtonNamesItAndOpensTheDownloadAddress()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "galteRelDownload" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' This script, put first on PATH below, writes its argument into the file named opened.
        ' The test then waits until that file holds the download address plus echo's newline.
        Dim opener As String = Path.Combine(folder, "xdg-open")
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$1"" > " & folder & "/opened" & vbLf)
        Process.Start("chmod", "+x " & opener).WaitForExit()
        Dim previous As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Dim previousPath As String = Environment.GetEnvironmentVariable("PATH")
        Dim download As String = "http://updates.example/downloads/galteRel-2.5.zip"
        Using versions As New VersionListServer("<Products><galteRel><CurrentVersion>2.5</CurrentVersion><URL>" & download & "</URL></galteRel></Products>")
            ' Requests to non-local hosts go through this proxy at the version list server's port,
            ' so the version check receives version 2.5 and its URL.
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", versions.Port) With {.BypassProxyOnLocal = True}
            Environment.SetEnvironmentVariable("PATH", folder & ":" & previousPath)
            Try
                Dim f As frmMain = StartApp()
                Assert.Equal({"Version 2.5 is Available", "True"}, FromUi(Function() {f.btnNewVersion.Text, f.btnNewVersion.Visible.ToString}))
                OnUi(Sub() f.btnNewVersion.PerformClick())
                WaitFor(Function() File.Exists(Path.Combine(folder, "opened")) AndAlso File.ReadAllText(Path.Combine(folder, "opened")) = download & vbLf)
            Finally
                Net.WebRequest.DefaultWebProxy = previous
                Environment.SetEnvironmentVariable("PATH", previousPath)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ResizeMoveAndClose_FollowTheWindowSaveItAndDisconnect()
        Dim f As frmMain = StartApp()
        OnUi(Sub()
                 f.Width = 1000
                 f.Height = 800
                 f.Left = 60
             End Sub)
        ' The tab control ends 25 pixels short of the form's width and 50 short of its height: for
        ' 1000 by 800, its right edge lands at 975 and its bottom at 750.
        Assert.Equal({1000 - 25, 800 - 50}, FromUi(Function() {f.tabctrlDeviceInfo.Width + f.tabctrlDeviceInfo.Left, f.tabctrlDeviceInfo.Height + f.tabctrlDeviceInfo.Top}))
        Assert.Equal(FromUi(Function() f.tabctrlDeviceInfo.Width - 15), FromUi(Function() f.grdDevices.Width))
        Assert.Equal(60, Global.galteRel.My.MySettings.Default.FormLeft)
        StopApp()
        Dim home As String = Path.Combine(Path.GetTempPath(), "galteRelHome" & Guid.NewGuid().ToString("N"))
        Dim app As New ProcessStartInfo("mono", """" & Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "galteRel.exe") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        ' A fresh HOME puts the program's user.config in a new folder, so the first run starts
        ' from defaults and the file can be found and edited afterwards.
        app.EnvironmentVariables("HOME") = home
        ' The later starts show the Debug box, which Mono keeps as a form owned by the main window. The
        ' order of finalizers at exit varies, so a close after the box is tried three times.
        For Each debug As Boolean In {False, True, True, True}
            If debug Then
                ' The first run wrote exactly one user.config, which Single requires. Before each
                ' later run its Debug value is turned from False to True.
                Dim settingsFile As String = Directory.GetFiles(home, "user.config", SearchOption.AllDirectories).Single()
                File.WriteAllText(settingsFile, Text.RegularExpressions.Regex.Replace(File.ReadAllText(settingsFile), "(""Debug""[^<]*<value>)False", "$1True"))
            End If
            Using running As Process = Process.Start(app)
                Dim output As New Text.StringBuilder()
                Do
                    Dim line As String = running.StandardOutput.ReadLine()
                    output.AppendLine(line)
                    If line Is Nothing OrElse line.EndsWith("galteRel Startup Complete") Then Exit Do
                    ' This answers the debug file box, which otherwise holds start-up, by pressing
                    ' Return in the visible window whose title is exactly galteRel.
                    If line.EndsWith("Displaying Debug File Location Dialog") Then Process.Start("xdotool", "search --sync --onlyvisible --name ^galteRel$ windowfocus --sync key Return").WaitForExit()
                Loop
                Assert.False(running.HasExited)
                CloseWindow()
                ' The close must end the process within 20 seconds with exit code 0, and the
                ' output read afterwards must show the shutdown and the disconnect.
                Assert.True(running.WaitForExit(20000))
                Assert.Equal(0, running.ExitCode)
                output.Append(running.StandardOutput.ReadToEnd())
                Assert.Contains("galteRel Shutting Down", output.ToString())
                Assert.Contains("Disconnecting from HS3", output.ToString())
            End Using
        Next
        Dim saved As String = File.ReadAllText(Directory.GetFiles(home, "user.config", SearchOption.AllDirectories).Single())
        Assert.Matches("name=""FormWidth""[^<]*<value>[1-9]", saved)
    End Sub

End Class
