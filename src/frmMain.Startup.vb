' Builds the main window's startup, device grid, HTML preview and connection handling. The Load
' handler hides the form and starts a timer. The timer tick does the heavy work in order: it
' restores settings and opens the debug log, connects through OpenHsConnection, prepares the blank
' HTML page, and loads colDevices into a DataTable behind a DataView. It then fills the dropdowns,
' restores the saved filters, sort and device, and clears ProgramStartingUp. FilterDeviceGrid and
' ScrollToCurrentDevice work on that shared dvDevices/grdDevices pair. FormClosing,
' CloseHsConnection and client_Disconnected release the client and end the process.
#Region "Imports"
Imports System.IO
Imports System.Xml
Imports HomeSeerAPI

#End Region

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so client_Disconnected is hooked to whichever client instance is
    ''' currently assigned; setting it to Nothing unhooks the handler.
    ''' </summary>
    Public WithEvents client As HSCF.Communication.ScsServices.Client.IScsServiceClient(Of IHSApplication)

    Private MaxWidth As Integer = 600

    Private ClipName As String = " "
    Private ClipDevRef As String = " "

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only does a cheap setup and hands the real startup to tmrStartup, so that work runs after
    ''' Load returns and the message loop is already pumping, which the DoEvents wait in the tick
    ''' handler needs.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'We shouldn't have to do this, but some of the designer updates that I did earlier messed things up when the above property box is set
        'to False. 
        StartupStopWatch.Start()

        ' Hidden with zero opacity so the form is not seen at its designer size before the tick
        ' handler applies the saved position and size.
        Me.Hide()
        Me.Opacity = 0

        ' Counts running processes with this executable's name; a count above 1 means another copy
        ' is running. Application.Exit raises FormClosing with ApplicationExitCall, which that
        ' handler ends at once without touching the connection.
        Dim CurrentProcess As String = System.Diagnostics.Process.GetCurrentProcess.MainModule.ModuleName
        Dim AppName As String = System.IO.Path.GetFileNameWithoutExtension(CurrentProcess)

        'Application already running, so exit this new instance.
        If System.Diagnostics.Process.GetProcessesByName(AppName).Length > 1 Then Application.Exit()

        ' Stays True from here until the last step of tmrStartup_Tick, across the timer delay.
        ProgramStartingUp = True

        btnNewVersion.Hide()

        tmrStartup.Start()


    End Sub

    Private Sub tmrStartup_Tick(sender As System.Object, e As System.EventArgs) Handles tmrStartup.Tick
        Dim HomeDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        Dim DllLocation As String = My.Application.Info.DirectoryPath
        Dim TextFile As String
        Dim LocationLabel As String

        Dim ToolTip1 As New ToolTip()
        Dim ToolTip2 As New ToolTip()


        ' Stopped first so the startup sequence runs exactly once.
        tmrStartup.Stop()
        Me.Hide()

        Call lblLoading.Show()
        ' When UpgradeSettings is True, settings are copied from the prior version and the flag is
        ' saved as False, so the copy happens once per new version. This Log call reaches only the
        ' console because DebugWriter is not opened yet.
        If My.Settings.UpgradeSettings Then
            My.Settings.Upgrade()
            My.Settings.UpgradeSettings = False
            My.Settings.Save()
            Call Log("New Version Detected.  Settings copied from prior version.")
        End If

        Try

            DebugFile = Application.UserAppDataPath & "\galteRelDEBUG.txt"
            ' Opening the StreamWriter on a path overwrites the previous run's debug file. Before
            ' this line, Log skips the file.
            DebugWriter = New System.IO.StreamWriter(DebugFile)
            Call Log("galteRel started")

            ' Records the full path of galteRel.exe in a text file in the user's Documents folder.
            File.WriteAllText(HomeDir & "\galteRelLocation.txt", DllLocation & "\galteRel.exe")

        Catch ex As Exception
            Call Log("Error getting and saving file locations")
            Call Log("  Ex: " & ex.Message)
        End Try

        chkDebug.Checked = My.Settings.Debug

        ' Saved coordinates are clamped: a negative top or left becomes 0, and a height or width
        ' below MinFormHeight/MinFormWidth becomes that minimum.
        If My.Settings.FormTop < 0 Then
            Me.Top = 0
        Else
            Me.Top = My.Settings.FormTop
        End If
        If My.Settings.FormLeft < 0 Then
            Me.Left = 0
        Else
            Me.Left = My.Settings.FormLeft
        End If
        If My.Settings.FormHeight < MinFormHeight Then
            Me.Height = MinFormHeight
        Else
            Me.Height = My.Settings.FormHeight
        End If
        ' Nudging the height down and back up produces two real size changes even when the saved
        ' height equals the current one, so size-dependent layout runs.
        Me.Height = Me.Height - 1
        Me.Height = Me.Height + 1

        If My.Settings.FormWidth < MinFormWidth Then
            Me.Width = MinFormWidth
        Else
            Me.Width = My.Settings.FormWidth
        End If
        Me.Width = Me.Width - 1
        Me.Width = Me.Width + 1

        Me.Show()
        Me.Opacity = 1

        txtIpAddr.Text = My.Settings.IpAddr

        HsConnected = False

        tabctrlDeviceInfo.SelectedTab = TabConnect
        Me.Refresh()
        Call ConnectToHs()

        ' If ConnectToHs leaves HsConnected False, startup stops here. The Connect tab stays
        ' selected, lblLoading stays visible and ProgramStartingUp stays True.
        If Not HsConnected Then Exit Sub

        lvMisc.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        tabctrlDeviceInfo.SelectedTab = tabSelectDevice
        Me.Refresh()

        If My.Settings.Debug Then
            Call Log("Displaying Debug File Location Dialog")
            MsgBox("Debugging Enabled" & vbCrLf & vbCrLf & "Debug File Location: " & vbCrLf & vbCrLf & DebugFile, MsgBoxStyle.OkOnly, "galteRel")
            Call Log("Debug Dialog Closed")
        End If


        Call Log("Initializing Device String Web Control")


        ' BaseUrl is the server's web address. The port is read from the gWebSvrPort INI setting
        ' and falls back to "80". UpdateStringDisplay uses BaseUrl to make image paths absolute.
        BaseUrl = "http://" & My.Settings.IpAddr & ":" & hs.GetINISetting("Settings", "gWebSvrPort", "80", "")

        Dim HTMLString As String
        ' The page holds the empty MainDiv that UpdateStringDisplay later fills, and disables the
        ' browser's right-click menu.
        HTMLString = "<HTML><HEAD>" & _
            "<STYLE>td {border: 1px solid black;}" & _
            "body {border: 5px solid blue;}" & _
            "</STYLE></HEAD><BODY   bgcolor='#ffffff' oncontextmenu='return false;'>" & _
            "<DIV id='MainDiv'></DIV></BODY></HTML>"

        TextFile = Application.UserAppDataPath & "\galteRelBlankPage.html"
        Try
            File.WriteAllText(TextFile, HTMLString)

        Catch ex As Exception
            Call Log("Error writing html file")
            Call Log("  Ex:  " & ex.Message)
        End Try

        ' The flag is cleared before Navigate. The loop then pumps messages with DoEvents until
        ' DocumentLoaded turns True, so the browser can finish loading while this handler is still
        ' running.
        DocumentLoaded = False
        Call Log("Start Navigate")
        webDevString.Navigate(TextFile)
        Call Log("End Navigate")

        Do Until DocumentLoaded
            Application.DoEvents()
        Loop
        Call Log("Documented Loaded Complete")

        WebControlHeight = webDevString.Height
        WebControlWidth = webDevString.Width
        Call Log("Device String Web Control Initialized")

        Dim VerSite() As String
        Dim ProgramVersion As String
        Try
            ' The two version strings are compared as numbers, for example "3.2" > "3.1". If the
            ' download fails, GetCurrentVersion returns "0", so no button appears. A value that
            ' CDbl cannot parse is caught and logged.
            VerSite = GetCurrentVersion("galteRel")

            ProgramVersion = Version()
            If CDbl(VerSite(0)) > CDbl(ProgramVersion) Then
                btnNewVersion.Text = "Version " & VerSite(0).Trim & " is Available"
                btnNewVersion.Show()

            End If
        Catch ex As Exception
            Call Log("Error comparing program version to current version")
            Call Log("  Ex: " & ex.Message)
        End Try

        Me.Text = "galteRel " & Version()
        txtScriptName.Text = My.Settings.ScriptName
        txtScriptParms.Text = My.Settings.ScriptParms
        txtScriptEntryPoint.Text = My.Settings.ScriptEntryPoint
        If My.Settings.UseDevRef Then
            radUseDevRef.Checked = True
        Else
            radUseName.Checked = True
        End If

        txtHs3Object.Text = My.Settings.HsObject.ToString

        SelectValueform = New frmSelectValue
        SelectValueform.MainForm = Me
        SelectValueform.Hide()
        ToolTip1.SetToolTip(Me.btnResetFilters, "Reset Device Filters")
        ToolTip2.SetToolTip(Me.btnSaveDevices, "Save Device Listing to CSV File")

        Console.WriteLine("d BigSW= " & StartupStopWatch.ElapsedMilliseconds.ToString)

        Call Log("Ready to Load Devices Grid")
        ' The order matters: the table is built from colDevices, the DataView wraps it, and the
        ' grid is bound to the view. FilterDeviceGrid and ScrollToCurrentDevice rely on all three
        ' existing.
        dtDevices = LoadDevicesTable()
        Call Log("Devices Table Loaded")

        dvDevices = New DataView(dtDevices)
        Call Log("Devices Table View Created")
        txtSearch.Text = My.Settings.SearchString
        Console.WriteLine("e BigSW= " & StartupStopWatch.ElapsedMilliseconds.ToString)
        Call DataViewToGrid()
        Call Log("Initial View to Grid Completed")
        Console.WriteLine("f BigSW= " & StartupStopWatch.ElapsedMilliseconds.ToString)

        ' LoadDropDowns resets every combo to "ALL". Each loop below then selects the item equal
        ' to the saved setting, compared trimmed and upper-cased. If no item matches, the combo
        ' stays at index 0 ("ALL").
        Call LoadDropDowns()
        Call Log("DropDowns Populated")

        cboLocation2.SelectedIndex = 0
        For cnt As Integer = 0 To cboLocation2.Items.Count - 1
            If cboLocation2.Items(cnt).trim.toupper = My.Settings.Location2.Trim.ToUpper Then
                cboLocation2.SelectedIndex = cnt
                Exit For
            End If

        Next
        cboLocation1.SelectedIndex = 0
        For cnt As Integer = 0 To cboLocation1.Items.Count - 1
            If cboLocation1.Items(cnt).trim.toupper = My.Settings.Location1.Trim.ToUpper Then
                cboLocation1.SelectedIndex = cnt
                Exit For
            End If

        Next

        cboDevType.SelectedIndex = 0
        For cnt As Integer = 0 To cboDevType.Items.Count - 1
            If cboDevType.Items(cnt).trim.toupper = My.Settings.DevType.Trim.ToUpper Then
                cboDevType.SelectedIndex = cnt
                Exit For
            End If

        Next
        Call Log("Dropdown Initial Selections Set")

        ' The saved sort string is applied before filtering, so the first filtered view is already
        ' in the user's last order.
        dvDevices.Sort = My.Settings.SavedSort

        Call FilterDeviceGrid()
        Call Log("Initial Filter of Grid Completed")

        ' CurrentDevRef must be in the same four-digit padded form as the grid's DevRef column,
        ' for example "0057", for ScrollToCurrentDevice to find the row.
        CurrentDevRef = My.Settings.SavedDevRef
        Call ScrollToCurrentDevice()

        Call Log("Saved Device Scrolled to in Devices Grid")


        Call DisplayDeviceInfo()
        Call Log("Initial Device Information Populated on all Tabs")

        LocationLabel = hs.GetINISetting("Settings", "gLocLabel2", "", "")
        ' Grid column 0 is Location2 and column 1 is Location1, following the column order in
        ' LoadDevicesTable. Each gets the matching server label setting.
        grdDevices.Columns(0).HeaderText = LocationLabel
        LblLocation2Alias.Text = LocationLabel

        LocationLabel = hs.GetINISetting("Settings", "gLocLabel", "", "")
        grdDevices.Columns(1).HeaderText = LocationLabel
        lblLocationAlias.Text = LocationLabel

        For Each key As String In GlobalState.DuplicateNames.Keys
            lstDuplicateNames.Items.Add(key)
        Next

        Dim args As String() = System.Environment.GetCommandLineArgs()

        ' Only the first argument after the executable path is acted on, and only once the grid,
        ' filters and device display are ready.
        If args.Length > 1 Then
            Call HandleCommandLine(args(1))
        End If

        Call Log("galteRel Startup Complete")
        ProgramStartingUp = False
        lblLoading.Hide()

        StartupStopWatch.Stop()


    End Sub
    Private Sub DataViewToGrid()

        Dim tSw As New Stopwatch()
        tSw.Restart()
        'assign to data grid
        grdDevices.DataSource = dvDevices
        Console.WriteLine("DataViewToGrid Elapsed time= " & tSw.ElapsedMilliseconds.ToString)
        tSw.Stop()

    End Sub

    ''' <summary>
    ''' Each colDevices value is an indexed array of strings. Items 1 and 0 go to Location2 and
    ''' Location1, and item 7 goes to DevType before item 6 (Interface). DevRef is zero-padded to
    ''' four digits, so 57 becomes "0057". CInt throws on a non-numeric reference.
    ''' </summary>
    Private Function LoadDevicesTable() As DataTable
        'loads the collection of devices from the dev collection into a datable
        'which is returned to the calling function
        Dim dt As DataTable
        dt = New DataTable("Devices")

        dt.Columns.Add("Location2", GetType(String))
        dt.Columns.Add("Location1", GetType(String))

        dt.Columns.Add("Name", GetType(String))

        dt.Columns.Add("DevRef", GetType(String))
        dt.Columns.Add("Address", GetType(String))
        dt.Columns.Add("Code", GetType(String))
        dt.Columns.Add("DevType", GetType(String))
        dt.Columns.Add("Interface", GetType(String))


        For Each kvp In colDevices
            dt.Rows.Add(kvp.Value(1).Trim, _
                        kvp.Value(0).Trim, _
                        kvp.Value(2).Trim, _
                        Format(CInt(kvp.Value(3)), "0000").Trim, _
                        kvp.Value(4).trim, _
                        kvp.Value(5).Trim, _
                        kvp.Value(7).trim, _
                        kvp.Value(6).Trim)

        Next

        Return dt

    End Function

    Private Sub LoadDropDowns()
        'Populate location and type drop downs
        cboLocation1.Items.Clear()
        cboLocation2.Items.Clear()
        cboDevType.Items.Clear()

        ' Contains keeps each distinct location and type once, compared exactly as stored (no
        ' trimming), while the table holds trimmed values.
        For Each kvp In colDevices
            If Not cboLocation2.Items.Contains(kvp.Value(1)) Then
                cboLocation2.Items.Add(kvp.Value(1))
            End If
            If Not cboLocation1.Items.Contains(kvp.Value(0)) Then
                cboLocation1.Items.Add(kvp.Value(0))
            End If
            If Not cboDevType.Items.Contains(kvp.Value(7)) Then
                cboDevType.Items.Add(kvp.Value(7))
            End If

        Next

        ' Setting Sorted to True sorts the collected items. Turning it off again keeps that order
        ' but lets "ALL" be inserted at index 0 instead of being sorted in among the real values.
        cboLocation2.Sorted = True
        cboLocation1.Sorted = True
        cboDevType.Sorted = True
        cboLocation2.Sorted = False
        cboLocation1.Sorted = False
        cboDevType.Sorted = False

        cboLocation1.Items.Insert(0, "ALL")
        cboLocation2.Items.Insert(0, "ALL")
        cboDevType.Items.Insert(0, "ALL")

        cboLocation2.SelectedIndex = 0
        cboLocation1.SelectedIndex = 0
        cboDevType.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Builds a RowFilter string. The search text is matched anywhere in Name, Location1 or
    ''' Location2, with quotes doubled. Each combo that is not "ALL" adds an equality clause, and
    ''' the clauses are joined with AND. For example, search "lamp" with Location2 "Kitchen" gives
    ''' (Name LIKE '*lamp*' OR Location1 LIKE '*lamp*' OR Location2 LIKE '*lamp*') AND Location2 =
    ''' 'KITCHEN'.
    ''' </summary>
    Friend Sub FilterDeviceGrid()
        'Filters the Devices grid based on the search text and the selected locations and type.
        Dim SearchCriteria, Loc2, Loc1, DType As String
        Dim FilterString As String

        SearchCriteria = "(Name LIKE '*" & txtSearch.Text.Replace("'", "''") & "*'"
        SearchCriteria += " OR Location1 LIKE '*" & txtSearch.Text.Replace("'", "''") & "*'"
        SearchCriteria += " OR Location2 LIKE '*" & txtSearch.Text.Replace("'", "''") & "*')"

        If cboLocation2.Text.Trim.ToUpper <> "ALL" Then
            ' The value is upper-cased, yet it still matches mixed-case data because a standalone
            ' DataTable compares strings case-insensitively by default.
            Loc2 = "Location2 = '" & cboLocation2.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Else : Loc2 = ""
        End If

        If cboLocation1.Text.Trim.ToUpper <> "ALL" Then
            Loc1 = "Location1 = '" & cboLocation1.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Else : Loc1 = ""
        End If

        If cboDevType.Text.Trim.ToUpper <> "ALL" Then
            DType = "DevType = '" & cboDevType.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Else : DType = ""
        End If
        FilterString = ""
        ' Any non-empty clause is far longer than 2 characters, so these length checks act as
        ' "clause present" tests.
        If Loc2.length > 2 Then
            FilterString = Loc2
        End If
        If Loc1.length > 2 Then
            If FilterString.length > 2 Then FilterString = FilterString & " AND "
            FilterString = FilterString & Loc1
        End If
        If DType.length > 2 Then
            If FilterString.length > 2 Then FilterString = FilterString & " AND "
            FilterString = FilterString & DType
        End If
        If FilterString.length > 2 Then
            SearchCriteria = SearchCriteria & " AND " & FilterString
        End If

        dvDevices.RowFilter = SearchCriteria
        Call DataViewToGrid()
        ' Rebinding can select a row, so the selection is cleared. ScrollToCurrentDevice can then
        ' select the intended device.
        grdDevices.ClearSelection()
    End Sub

    Friend Sub ScrollToCurrentDevice()

        For Each drow As DataGridViewRow In grdDevices.Rows

            ' Cells(3) is the DevRef column. The first matching row is selected and scrolled so
            ' one row shows above it when possible. If no row matches, for example because the
            ' device is filtered out, the selection is cleared.
            If drow.Cells(3).Value = CurrentDevRef Then
                drow.Selected = True

                If drow.Index > 0 Then
                    grdDevices.FirstDisplayedScrollingRowIndex = drow.Index - 1
                Else
                    grdDevices.FirstDisplayedScrollingRowIndex = drow.Index
                End If
                Exit Sub
            End If

        Next

        grdDevices.ClearSelection()

    End Sub

    ''' <summary>
    ''' Returns a two-element array: index 0 is the product's CurrentVersion text, defaulting to
    ''' "0", and index 1 is its URL text, left Nothing if absent. A download or parse failure
    ''' returns the defaults. Only the first matching node's first child is read.
    ''' </summary>
    Private Function GetCurrentVersion(ByVal theProduct As String) As String()
        Dim xmlURL As String = "http://updates.example/products/ProductVersions.xml"

        Dim doc As XmlDocument = New XmlDocument()
        Dim nodeList As XmlNodeList
        Dim node As XmlNode
        Dim CV As String
        Dim DU As String
        Dim RetValue(1) As String


        RetValue(0) = "0"

        Try
            Dim settings As New XmlReaderSettings()
            ' DTDs in the downloaded file are ignored rather than processed.
            settings.DtdProcessing = DtdProcessing.Ignore
            Using reader As XmlReader = XmlReader.Create(xmlURL, settings)
                doc.Load(reader)
            End Using

        Catch Ex As Exception
            Call Log("GetCurrentVersion Failed to retrieve " & xmlURL)
            Return RetValue
        End Try


        nodeList = (doc.DocumentElement.SelectNodes("/Products/" & theProduct & "/CurrentVersion"))
        If nodeList.Count > 0 Then
            node = nodeList.Item(0)
            CV = node.FirstChild.InnerText
            RetValue(0) = CV
        End If
        nodeList = (doc.DocumentElement.SelectNodes("/Products/" & theProduct & "/URL"))
        If nodeList.Count > 0 Then
            node = nodeList.Item(0)
            DU = node.FirstChild.InnerText
            RetValue(1) = DU
        End If

        Return RetValue

    End Function

    ''' <summary>
    ''' Expects the blank page from startup to be loaded, since it needs MainDiv. Relative image
    ''' sources, quoted with " or ' and starting with / or image, are rewritten against BaseUrl. For
    ''' example, src="/images/a.png" becomes src="&lt;BaseUrl&gt;/images/a.png".
    ''' </summary>
    Friend Sub UpdateStringDisplay(ByVal DevString As String)
        Dim docHTML As HtmlDocument = webDevString.Document
        Dim div As HtmlElement
        Dim ViewContents As String = DevString

        div = docHTML.GetElementById("MainDiv")

        ViewContents = ViewContents.Replace("src=" & Chr(34) _
            & "/", "src=" & Chr(34) & BaseUrl & "/")
        ViewContents = ViewContents.Replace("src='/", "src='" & BaseUrl & "/")
        ViewContents = ViewContents.Replace("src=" & Chr(34) _
            & "image", "src=" & Chr(34) & BaseUrl & "/image")
        ViewContents = ViewContents.Replace("src='image", "src='" & BaseUrl & "/image")

        'Check for IMAGES in device string that do not have the src tag.  Add if found
        If ViewContents.Length > 6 Then
            If ViewContents.Substring(0, 7).ToUpper = "/IMAGES" Then
                ViewContents = ViewContents & "<img src=" & Chr(34) _
                    & BaseUrl & ViewContents & Chr(34) & ">"
            End If
        End If

        ' Line feeds in the device string become HTML line breaks so multi-line strings keep their
        ' layout.
        ViewContents = ViewContents.Replace(vbLf, "<br />")

        div.InnerHtml = ViewContents

    End Sub

    ''' <summary>
    ''' Every message is prefixed with the startup stopwatch's milliseconds and written to the
    ''' console. It reaches the debug file only when the writer exists and the Debug setting is on.
    ''' Each line is flushed so the file is complete even after an abrupt End. Any write failure is
    ''' swallowed.
    ''' </summary>
    Friend Sub Log(ByVal ss As String)
        Dim fullString As String = StartupStopWatch.ElapsedMilliseconds.ToString & " " & ss
        Console.WriteLine(fullString)

        If DebugWriter Is Nothing Then
            Console.WriteLine("Skipping Log Call, DebugWriter not initialized yet")
            Exit Sub
        End If

        Try
            If My.Settings.Debug Then
                DebugWriter.WriteLine(DateTime.Now.ToString & " | " & fullString)
                Call DebugWriter.Flush()
            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' The size is saved before the close reason is checked, so it is stored on every path,
    ''' including a duplicate instance exiting from Load. Owned forms such as SelectValueform are
    ''' disposed first. Each branch finishes with End, which terminates the process.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.FormHeight = Me.Height
        My.Settings.FormWidth = Me.Width
        My.Settings.Save()
        For Each ownedForm As Form In Me.OwnedForms
            ownedForm.Dispose()
        Next

        ' An Application.Exit close and a Windows shutdown end at once, without logging shutdown
        ' or disconnecting from the server.
        If e.CloseReason = CloseReason.ApplicationExitCall Then End
        Call Log("Shutdown request: " & e.CloseReason.ToString)

        If e.CloseReason = CloseReason.WindowsShutDown Then
            End
        End If

        If e.CloseReason = CloseReason.UserClosing Then

            e.Cancel = False
            Call Log("galteRel Shutting Down")
            Call CloseHsConnection()
            End

        Else
            e.Cancel = False
            Call Log("galteRel Shutting Down")
            Call CloseHsConnection()
            End

        End If
    End Sub

    ''' <summary>
    ''' Connects over TCP to port 10400 and tries up to five times. A timeout message retries unless
    ''' it came on the fifth attempt; any other exception disposes the client and returns Nothing.
    ''' Reading APIVersion proves the proxy works. A Nothing proxy makes that read throw, which is
    ''' treated as a non-timeout failure.
    ''' </summary>
    Friend Function OpenHsConnection(ipAddress As String) As IHSApplication
        Dim tryCount As Integer

        Log("OpenHsConnection called with: " & ipAddress)

        client = HSCF.Communication.ScsServices.Client.ScsServiceClientBuilder.CreateClient(Of IHSApplication)(New HSCF.Communication.Scs.Communication.EndPoints.Tcp.ScsTcpEndPoint(ipAddress, 10400), Nothing)

        If IsNothing(client) Then
            Log("CreateClient Failed")
            Return Nothing
        End If

        Log("CreateClient successful, CommunicationState: " & client.CommunicationState.ToString)
        Dim host As IHSApplication
        Dim hs_temp As IHSApplication
        For tryCount = 1 To 5
            Log("Attempting to Connect, this is attempt number: " & tryCount.ToString)

            Try
                client.Connect()
                Log("client.Connect attempted, CommunicationState: " & client.CommunicationState.ToString)
                host = client.ServiceProxy
                If IsNothing(host) Then
                    Log("host is nothing, did not retrieve ServiceProxy")
                Else
                    Log("host should now be good ServiceProxy")
                End If
                Log("Attempting to get APIVersion through Proxy")
                Dim v As Double = host.APIVersion
                Log("Successfully retrieved APIVersion through the host Proxy: " & v.ToString)
            Catch ex As Exception
                Log("Exception in OpenHsConnection: " & ex.Message)
                If ex.Message.ToLower.Contains("timeout occurred.") AndAlso tryCount < 5 Then
                    Log("   Exception is a timeout, so keep trying")
                    Continue For
                End If
                If client IsNot Nothing Then
                    client.Dispose()
                    client = Nothing
                End If
                Return Nothing
            End Try
            ' Reached only when the connection and the APIVersion read succeeded, so no further
            ' attempts are made.
            Exit For
        Next

        Try
            Log("Now trying: hs=host")
            hs_temp = host

        Catch ex As Exception
            Log("Exception hs = host: " & ex.Message)
            Return Nothing
        End Try

        Log("OpenHsConnection appears to have completed successfuly")
        Return hs_temp

    End Function

    ''' <summary>
    ''' Does nothing when HsConnected is False. Otherwise it disconnects and releases the client.
    ''' The Finally block closes the debug file even if disconnecting throws, and End then stops the
    ''' process, so callers never continue after this call.
    ''' </summary>
    Friend Sub CloseHsConnection()
        If Not HsConnected Then Exit Sub
        Try
            Log("Disconnecting from HS3")
            client.Disconnect()

            If client IsNot Nothing Then
                client.Dispose()
                client = Nothing
            End If

        Catch e As Exception
            Log("Exception in CloseHsConnection: " & e.Message)
        Finally
            DebugWriter.Close()
        End Try
        End
    End Sub

    ''' <summary>
    ''' Runs when the connection drops. Releasing the client here lets CloseHsConnection and a later
    ''' OpenHsConnection start from a fresh client.
    ''' </summary>
    Private Sub client_Disconnected(ByVal sender As Object, ByVal e As System.EventArgs) Handles client.Disconnected
        If client IsNot Nothing Then
            client.Dispose()
            client = Nothing
        End If
        Log("client_Disconnected Event")
    End Sub


#Region " Windows Form Designer generated code "

#End Region

End Class
