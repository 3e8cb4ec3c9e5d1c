' Event handlers and helpers of the main form that connect to a HomeSeer server through the hs
' object, load its devices and events into the shared GlobalState collections, and let the user
' browse one device and copy script snippets about it. Selecting a device anywhere follows one
' order: set GlobalState.CurrentDevRef first, then call DisplayDeviceInfo, which shows that
' reference. Most clipboard handlers read the trimmed full name from lblFullName and the current
' reference, build ClipName (device found by name) and ClipDevRef (device found by reference
' number), then call UpdateClipboard. Handlers that call hs depend on ConnectToHs having assigned
' it, and many inputs are written to My.Settings on every change.
Imports HomeSeerAPI
Imports HSCF.Communication.Scs.Communication.EndPoints.Tcp
Imports HSCF.Communication.ScsServices.Client
Imports HSCF.Communication.ScsServices.Service
Imports System.Reflection
Imports System.Text
Imports Scheduler
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "EventForm"
    'This code will display the input Value Range form.
    'It also populates it based on the Minimum and Maximim values from ControlUse.datacontrolitem
    Private Function GetRange(cc As HomeSeerAPI.CAPI.CAPIControl) As Double
        ' Fills the dialog's list with every whole step from RangeStart to RangeEnd and returns
        ' the entry the user picked. For a range of 0 to 3 the list is "0.0", "1.0", "2.0", "3.0".
        ' The loop steps by 1, so for 0 to 2.5 the last entry is "2.0" and 2.5 is never offered.
        Dim min, max As Double

        ' Cleared first so entries from an earlier call do not pile up in the shared dialog.
        SelectValueform.cboValues.Items.Clear()
        min = cc.Range.RangeStart
        max = cc.Range.RangeEnd
        Dim x As Double

        For x = min To max
            SelectValueform.cboValues.Items.Add(Format(x, "0.0"))
        Next
        ' Preselects the first entry, so closing the dialog without a choice returns RangeStart.
        SelectValueform.cboValues.SelectedIndex = 0
        SelectValueform.ShowDialog(Me)
        ' The chosen text is converted back with CType, so "2.0" comes back as 2.0.
        Return CType(SelectValueform.cboValues.Items(SelectValueform.cboValues.SelectedIndex), Double)
    End Function

#End Region

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Rebuilds the display from GlobalState.CurrentDevRef without changing which device is
        ' selected.
        DisplayDeviceInfo()
    End Sub

#Region "DropDown events"

    ''' <summary>
    ''' Runs once per Start because it stops itself first. It selects Location2, then Location1,
    ''' then the third filter, with a 100 ms pause between them. FindStringExact returns -1 when no
    ''' entry matches, which leaves that combo with no selection.
    ''' </summary>
    Private Sub tmrChangeDevice_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrChangeDevice.Tick
        tmrChangeDevice.Stop()
        cboLocation2.SelectedIndex = cboLocation2.FindStringExact(ChangeToDevice.Location2(Nothing).Trim)
        Threading.Thread.Sleep(100)
        cboLocation1.SelectedIndex = cboLocation1.FindStringExact(ChangeToDevice.Location(Nothing).Trim)
        Threading.Thread.Sleep(100)
        cboDevType.SelectedIndex = cboDevType.FindStringExact(ChangeToDevice.Name(Nothing).Trim)
    End Sub
#End Region

#Region "Relationships"


    Private Sub grdRelationships_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRelationships.CellContentClick
        ' Only column 3 acts as a link. Cell 1 of the same row holds the reference of the related
        ' device, and that device becomes the current one.
        If e.ColumnIndex = 3 Then
            GlobalState.CurrentDevRef = CInt(grdRelationships.Rows(e.RowIndex).Cells(1).Value)
            DisplayDeviceInfo()
            ' Run after DisplayDeviceInfo so the device grid scrolls to the device that was just
            ' chosen.
            ScrollToCurrentDevice()
        End If
    End Sub
#End Region


    ' populated in ConnectToHS
#Region "Events"
    'Trigger event
    Private Sub cboEvents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEvents.SelectedIndexChanged
        ' Stores the event text so ConnectToHs can select it again on the next connection.
        My.Settings.SelectedEvent = cboEvents.Items(cboEvents.SelectedIndex).ToString()
        My.Settings.Save()
    End Sub

    Private Sub btnEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvent.Click
        ' The combo text is the "GroupName EventName" key built in ConnectToHs, and it is passed
        ' to TriggerEvent as it stands.
        Log("Event Button Triggering: " & cboEvents.Items(cboEvents.SelectedIndex).ToString)
        hs.TriggerEvent(cboEvents.Items(cboEvents.SelectedIndex).ToString)
    End Sub
#End Region

#Region "Run Script"
    Private Sub txtScriptName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScriptName.TextChanged
        ' Saved on every keystroke, so the last text typed is restored on the next start.
        My.Settings.ScriptName = txtScriptName.Text
        My.Settings.Save()
    End Sub

    Private Sub txtScriptParms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScriptParms.TextChanged
        My.Settings.ScriptParms = txtScriptParms.Text
        My.Settings.Save()
    End Sub

    Private Sub btnRunScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunScript.Click
        ' The tab control is hidden while the script runs. DisplayDeviceInfo then reloads the
        ' current device, so values the script changed appear before the tabs are shown again.
        tabctrlDeviceInfo.Hide()
        hs.RunScriptFunc(txtScriptName.Text, txtScriptEntryPoint.Text, txtScriptParms.Text, True, True)
        DisplayDeviceInfo()
        tabctrlDeviceInfo.Show()
    End Sub

    Private Sub txtScriptEntryPoint_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScriptEntryPoint.TextChanged
        My.Settings.ScriptEntryPoint = txtScriptEntryPoint.Text
        My.Settings.Save()
    End Sub
#End Region

#Region "AboutTab"
    Public Function Version() As String
        Dim a As FileVersionInfo = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location)
        Return a.FileMajorPart & "." & a.FileMinorPart
    End Function

#End Region

#Region "Pic boxes"
    Private Sub picMisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMisc.Click
        ' Uses only the first selected row. Its index picks the flag, and it is stored in
        ' GlobalState.LastMiscFieldSelected even when no case matches it.
        Dim q As ListView.SelectedListViewItemCollection = lvMisc.SelectedItems
        If q.Count = 0 Then Exit Sub
        Dim val As Integer = q(0).Index
        GlobalState.LastMiscFieldSelected = val
        ' The case number is the row index in lvMisc, so the row order of that list must match
        ' these cases. With no row selected nothing is copied.
        Select Case val
            Case 0
                ' Rows 0 to 12 differ only in this flag. The enum member's ToString gives its
                ' name, for example "HomeSeerAPI.Enums.dvMisc.HIDDEN" for row 2. ClipName wraps
                ' the device lookup by quoted full name, and ClipDevRef wraps the lookup by
                ' number. Both put the flag test in an If block whose body is the line XXXX, and
                ' both keep the @@ markers.
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.AUTO_VOICE_COMMAND.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 1
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.CONTROL_POPUP.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 2
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.HIDDEN.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 3
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.INCLUDE_POWERFAIL.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 4
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.MYHS_DEVICE_CHANGE_NOTIFY.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 5
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.NO_GRAPHICS_DISPLAY.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 6
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.NO_LOG.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 7
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.NO_STATUS_DISPLAY.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 8
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.NO_STATUS_TRIGGER.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 9
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.SET_DOES_NOT_CHANGE_LAST_CHANGE.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 10
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.SHOW_VALUES.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 11
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.STATUS_ONLY.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 12
                Dim MiscFlag As String = "HomeSeerAPI.Enums.dvMisc." & HomeSeerAPI.Enums.dvMISC.VOICE_COMMAND_CONFIRM.ToString
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).MISC_Check(@@," & MiscFlag & ") Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 13
                ' Rows 13 and 14 test Status_Support and Can_Dim instead of a MISC flag. Otherwise
                ' the snippets have the same If block shape.
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Status_Support(@@) Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).Status_Support(@@) Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case 14
                Dim FullName As String = lblFullName.Text.Trim
                Dim DevReference As Integer = GlobalState.CurrentDevRef
                ClipName = "If CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Can_Dim(@@) Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                ClipDevRef = "If CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).Can_Dim(@@) Then" & vbCrLf & _
                "    XXXX" & vbCrLf & "End If"
                UpdateClipboard()
            Case Else
                ' Reached for any row index above 14. ClipName and ClipDevRef keep their earlier
                ' text, and UpdateClipboard is not called.
                Log("picMisc_Click   Invalid value returned from GetMiscField: " + (val).ToString)
        End Select
    End Sub

    Private Sub picControlUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picControlUse.Click
        Dim CUString As String
        ' With nothing selected, the user is told and the clipboard text stays as it was.
        If lstControlUse.SelectedIndex < 0 Then
            MsgBox("You Must Select a CAPI ControlUse item", MsgBoxStyle.OkOnly, "galteRel")
            Exit Sub
        End If
        ' List entries have the form "UseName=...", and only the part before the first '=' is
        ' used. "_Dim=..." gives "ePairControlUse._Dim".
        Dim ItemParts() As String = lstControlUse.SelectedItem.ToString.Split("="c)
        Dim UseName As String = ItemParts(0)
        CUString = "ePairControlUse." & UseName
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ClipDevRef = "Dim cc As CAPIControl = @@.CAPIGetSingleControlByUse(" & DevReference.ToString & ", " & CUString & ")"
        ' Only the _Dim use gets two extra lines: one sets ControlValue to 50 and one passes the
        ' control to CAPIControlHandler. Every other use produces only the line that fetches the
        ' control.
        If UseName = "_Dim" Then
            ClipDevRef &= vbCrLf & "cc.ControlValue = 50"
            ClipDevRef &= vbCrLf & "Dim cr as CAPIControlResponse = @@.CAPIControlHandler(cc)"
        End If
        ClipName = "Dim cc As CAPIControl = @@.CAPIGetSingleControlByUse(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & "), " & CUString & ")"
        If UseName = "_Dim" Then
            ClipName &= vbCrLf & "cc.ControlValue = 50"
            ClipName &= vbCrLf & "Dim cr as CAPIControlResponse = @@.CAPIControlHandler(cc)"
        End If
        UpdateClipboard()
    End Sub

#End Region

#Region "start from click on a HS device"
    ''' <summary>
    ''' s must hold a device reference number. CInt throws on text that is not numeric, before any
    ''' state is changed.
    ''' </summary>
    Friend Sub HandleCommandLine(ByVal s As String)
        'do not use If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal

        GlobalState.CurrentDevRef = CInt(s)
        DisplayDeviceInfo()
        ' Runs after DisplayDeviceInfo, and its own ScrollToCurrentDevice brings the new device
        ' into view once the filters are cleared.
        ResetFilters()

        Me.WindowState = FormWindowState.Normal 'so the form comes to the front if already started and an icon is dblClicked in HS

    End Sub
#End Region

    Private Sub picString_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picString.MouseEnter
        ' Enlarges the string viewer to 500 by 300 while the pointer is over the icon. MouseLeave
        ' restores the size kept in GlobalState.
        webDevString.Width = 500
        webDevString.Height = 300

    End Sub

    Private Sub picString_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picString.MouseLeave

        ' GlobalState.WebControlHeight and WebControlWidth hold the normal size the viewer returns
        ' to.
        webDevString.Height = GlobalState.WebControlHeight
        webDevString.Width = GlobalState.WebControlWidth

    End Sub

    Private Sub btnNewVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewVersion.Click
        ' Element 1 of the GetCurrentVersion result is passed to Process.Start as the thing to
        ' open.
        Dim s As String = GetCurrentVersion("galteRel")(1)
        Try
            Process.Start(s)
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono does not hand a web address to the desktop's opener; xdg-open does.
            Process.Start("xdg-open", s)
        End Try
    End Sub

    Private Sub picCAPIValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCAPIValue.Click
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ' Both snippets read the Value of the CAPIGetStatus result, one using the reference number
        ' and one using the name lookup.
        ClipDevRef = "@@.CAPIGetStatus(" & DevReference.ToString & ").Value"
        ClipName = "@@.CAPIGetStatus(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")).Value"
        UpdateClipboard()
    End Sub

#Region "datagrid"

    Private Sub grdDevices_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDevices.CellClick
        ' A row index below zero means the header row was clicked, which carries no device.
        If e.RowIndex < 0 Then Exit Sub
        ' Cell 3 holds the device reference; header case 3 below sorts on DevRef for the same
        ' reason.
        GlobalState.CurrentDevRef = CInt(grdDevices.Rows(e.RowIndex).Cells(3).Value)
        DisplayDeviceInfo()
    End Sub

    Private Sub btnSaveDevices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDevices.Click
        Dim s As String
        Try
            ' Cancelling the folder dialog ends the handler without writing anything.
            If dlgCsvFolder.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim newfolder As String = dlgCsvFolder.SelectedPath
            ' Opens HSdevices.csv in the chosen folder. The False argument means an existing file
            ' is overwritten rather than appended to.
            Dim w As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(newfolder & "\HSdevices.csv", False)
            s = ""
            Dim column As DataGridViewColumn

            For Each column In grdDevices.Columns
                ' Every header is wrapped in double quotes and followed by a comma.
                s &= Chr(34) & column.HeaderText & Chr(34) & ","
            Next
            ' Removes the trailing comma, so three columns give "A","B","C".
            s = s.Substring(0, s.Length - 1)
            w.WriteLine(s)

            For Each row As DataGridViewRow In grdDevices.Rows
                s = ""
                For Each cell As DataGridViewCell In row.Cells
                    ' Cell values are quoted the same way as the headers, one line per grid row.
                    s &= Chr(34) & cell.Value & Chr(34) & ","
                Next
                s = s.Substring(0, s.Length - 1)
                w.WriteLine(s)
            Next
            w.Close()

        Catch ex As Exception
            ' Any failure while opening or writing is reported in a message box, and the handler
            ' then ends.
            MsgBox("Exception writing CSV file." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "galteRel")
        End Try
    End Sub

    Private Sub grdDevices_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdDevices.ColumnHeaderMouseClick
        ' Maps the clicked column to a sort on the shared DataView. Column 0 sorts by Location2,
        ' then Location1, then Name, so devices group by the outer location.
        Select Case e.ColumnIndex
            Case 0
                GlobalState.dvDevices.Sort = "Location2 ASC,Location1 ASC,Name ASC"
            Case 1
                GlobalState.dvDevices.Sort = "Location1 ASC,Name ASC"
            Case 2
                GlobalState.dvDevices.Sort = "Name ASC"
            Case 3
                GlobalState.dvDevices.Sort = "DevRef ASC"
            Case 4
                GlobalState.dvDevices.Sort = "Address ASC"
            Case 5
                GlobalState.dvDevices.Sort = "Code ASC"
            Case 6
                GlobalState.dvDevices.Sort = "DevType ASC"
            Case 7
                GlobalState.dvDevices.Sort = "Interface ASC"
            Case Else
                Log("Device Table Header Click Error. ColumnIndex= " & e.ColumnIndex.ToString)
                ' Unknown columns are logged and fall back to the DevRef sort, so the grid always
                ' gets a valid sort string.
                GlobalState.dvDevices.Sort = "DevRef ASC"
        End Select
        ' The grid is rebuilt from the view after Sort changes. The sort string is then saved to
        ' My.Settings.SavedSort for the next session.
        DataViewToGrid()
        GlobalState.CurrentSort = GlobalState.dvDevices.Sort
        My.Settings.SavedSort = GlobalState.CurrentSort
        My.Settings.Save()
        ' Re-sorting moves rows, so the grid is scrolled back to the current device.
        ScrollToCurrentDevice()
        ' Clears the column's sort arrow because the order comes from the DataView, not from the
        ' grid.
        Me.grdDevices.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = SortOrder.None
    End Sub
    
    
    Private Sub ResetFilters()
        ' Selects the first entry of each filter combo and clears the search text, then scrolls to
        ' the current device.
        cboLocation1.SelectedIndex = 0
        cboLocation2.SelectedIndex = 0
        cboDevType.SelectedIndex = 0
        txtSearch.Text = ""
        ScrollToCurrentDevice()
    End Sub
#End Region

#Region "Connect Tab"
    ''' <summary>
    ''' The End statement stops the whole program at once.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        End
    End Sub

    ''' Connect to HS3
    Friend Sub ConnectToHs()
        ' Opens the connection, loads every device into GlobalState.colDevices keyed by reference,
        ' records full names seen more than once, and fills the event combo. If the connection
        ' fails, it logs, shows txtConnectError and returns, and GlobalState.HsConnected keeps its
        ' previous value. A failure while listing devices ends the program.
        Dim dv As Scheduler.Classes.DeviceClass
        Dim de As Scheduler.Classes.clsDeviceEnumeration
        Dim CurrentDevice(4) As String

        Dim sl As New System.Collections.Generic.SortedList(Of String, String)
        Log("Attempting to connect to: " & txtIpAddr.Text.Trim)
        lblConnected.Text = "Connecting"

        ' Repaints the form so "Connecting" shows before OpenHsConnection blocks.
        Refresh()
        hs = OpenHsConnection(txtIpAddr.Text.Trim)

        If IsNothing(hs) Then
            Log("hs Nothing, connection failed.  ")
            txtConnectError.Show()
            Exit Sub
        End If
        hs.WriteLog("galteRel", "Connected successfully")
        hs.WriteLog("galteRel", "Debug file located at: " & GlobalState.DebugFile)

        Log("HS3 connection successful")
        Log("HS version: " & hs.Version())
        GlobalState.HsConnected = True
        lblConnected.Text = "Retrieving HS3 Devices"
        Log("Retrieving HS3 Devices")

        ' All three collections are emptied first, so a reconnect does not report devices from an
        ' earlier load as duplicates.
        GlobalState.colDevices.Clear()
        GlobalState.AllFullNames.Clear()
        GlobalState.DuplicateNames.Clear()
        Try
            Log("Getting Enumerator")
            de = CType(hs.GetDeviceEnumerator, Scheduler.Classes.clsDeviceEnumeration)
            If IsNothing(de) Then
                Log("hs.GetDeviceEnumberator failed, terminating")
                hs.WriteLog("galteRel", "Could not obtain Device Enumerator")
                MsgBox("Could not obtain Device Enumerator", MsgBoxStyle.OkOnly, "galteRel")
                End
            End If
            Log("GetDeviceEnumerator Successful")
            Do
                dv = de.GetNext
                If IsNothing(dv) Then
                    Log("Failed to retrieve Device from HS3, continuing")
                    ' In a Do...Loop Until, Continue Do jumps to the de.Finished test. A missing
                    ' device is skipped without ending the loop early.
                    Continue Do
                End If
                lblConnected.Text = dv.Name(Nothing)
                ' The label is repainted for each device so progress shows while the loop keeps
                ' the form busy.
                lblConnected.Refresh()
                ' ReDim gives each device a new nine-element array. Without it every dictionary
                ' entry would hold the same array and show the last device's data. Layout: 0
                ' Location, 1 Location2, 2 Name, 3 Ref as text, 4 Address, 5 Code, 6 Interface, 7
                ' type string, 8 Ref again.
                ReDim CurrentDevice(8)
                ' The full name joins Location2, Location and Name, then trims. An empty Location2
                ' with "Kitchen" and "Light" gives "Kitchen Light".
                Dim devname As String = (dv.Location2(Nothing) & " " & dv.Location(Nothing) & " " & dv.Name(Nothing)).Trim
                If IsNothing(GlobalState.colDevices.Keys) Then Log("For some reason, colDevices.Keys is nothing")
                If Not GlobalState.colDevices.Keys.Contains(dv.Ref(Nothing)) Then
                    CurrentDevice(0) = dv.Location(Nothing)
                    CurrentDevice(1) = dv.Location2(Nothing)
                    CurrentDevice(2) = dv.Name(Nothing)
                    CurrentDevice(3) = dv.Ref(Nothing).ToString
                    CurrentDevice(4) = dv.Address(Nothing)
                    CurrentDevice(5) = dv.Code(Nothing)
                    CurrentDevice(6) = dv.Interface(Nothing)
                    CurrentDevice(7) = dv.Device_Type_String(Nothing)
                    CurrentDevice(8) = CStr(dv.Ref(Nothing))
                    GlobalState.colDevices.Add(dv.Ref(Nothing), CurrentDevice)
                Else
                    ' The first device seen with a reference is kept, and later ones with the same
                    ' reference are only logged.
                    hs.WriteLog("galteRel", "Duplicate Device DevRef Ignored: " & dv.Ref(Nothing))
                    Log("**********************Duplicate Device Ref found and ignored: " & dv.Ref(Nothing) & "**************")
                End If
                ' AllFullNames keeps the first time each name is seen. DuplicateNames gets a name
                ' on its second sighting and is not added to again on later ones.
                If GlobalState.AllFullNames.Keys.Contains(devname) Then
                    If GlobalState.DuplicateNames.Keys.Contains(devname) Then

                    Else
                        GlobalState.DuplicateNames.Add(devname, "")
                        Log("Duplicate Name Found: " & devname)
                    End If
                Else
                    GlobalState.AllFullNames.Add(devname, "")
                End If
            Loop Until de.Finished
        Catch ex As Exception
            Log("Exception retrieving Devices: " & ex.Message)
            hs.WriteLog("galteRel", "Exception retrieving Devices: " & ex.Message)
            MsgBox("Error retrieving Devices from HS3: " & ex.Message, MsgBoxStyle.OkOnly, "galteRel")
            End
        End Try

        lblConnected.Text = "CONNECTED"

        ' The event list is optional. When hs returns nothing, the combo keeps its old items.
        GlobalState.HsEvents = CType(hs.Event_Info_All, strEventData())
        If Not IsNothing(GlobalState.HsEvents) Then
            Log("Events Retrieved from HS3: " & GlobalState.HsEvents.Count.ToString)
            sl.Clear()
            For Each ev As HomeSeerAPI.strEventData In GlobalState.HsEvents
                ' The SortedList removes repeated "GroupName EventName" keys and returns them in
                ' order, so the combo is filled alphabetically.
                sl(ev.GroupName & " " & ev.Event_Name) = ""
            Next
            cboEvents.Items.Clear()
            For Each group As String In sl.Keys
                cboEvents.Items.Add(group)
            Next
            Dim q As Integer
            Try
                q = cboEvents.FindStringExact(My.Settings.SelectedEvent)
                ' FindStringExact returns -1 when the saved event is missing, and that becomes 0,
                ' the first event. Any exception while selecting is shown in a message box instead
                ' of stopping the connection.
                If q < 1 Then q = 0
                cboEvents.SelectedIndex = q
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            cboEvents.Refresh()
        End If
        ' The location captions come from the gLocLabel2 and gLocLabel INI settings, with an empty
        ' default when they are not set.
        lblLocation2.Text = hs.GetINISetting("Settings", "gLocLabel2", "", "")

        lblLocation.Text = hs.GetINISetting("Settings", "gLocLabel", "", "")

    End Sub

#End Region

#Region "IPAddress and Debug Checkbox"

    Private Sub txtIpAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIpAddr.TextChanged
        ' Saved on every keystroke, so a partly typed address is what is stored if the program
        ' closes mid-edit.
        My.Settings.IpAddr = txtIpAddr.Text
        My.Settings.Save()
    End Sub

    Private Sub chkDebug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDebug.CheckedChanged
        My.Settings.Debug = chkDebug.Checked
        My.Settings.Save()
    End Sub

#End Region

#Region "clipboard buttons"
    Private Sub picLocation2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLocation2.Click
        ' This handler and the next four share one pattern. They build a lookup by quoted full
        ' name and a lookup by reference number, and wrap the DeviceClass accessor call with @@ as
        ' the argument.
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ClipName = "(CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Location2(@@))"
        ClipDevRef = "(CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).Location2(@@))"
        UpdateClipboard()
    End Sub

    Private Sub picLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLocation.Click
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ClipName = "(CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Location(@@))"
        ClipDevRef = "(CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).Location(@@))"
        UpdateClipboard()
    End Sub
    Private Sub picName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picName.Click
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ClipName = "(CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Name(@@))"
        ClipDevRef = "(CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).Name(@@))"
        UpdateClipboard()
    End Sub

    Private Sub picLocation2Alias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLocation2Alias.Click
        ' The INI lookup does not depend on the device, so both snippet variants are the same
        ' text.
        ClipName = "@@.GetINISetting(" & Chr(34) & "Settings" & Chr(34) & ", " & Chr(34) & "gLocLabel2" & Chr(34) & ", " & Chr(34) & Chr(34) & ")"
        ClipDevRef = "@@.GetINISetting(" & Chr(34) & "Settings" & Chr(34) & ", " & Chr(34) & "gLocLabel2" & Chr(34) & ", " & Chr(34) & Chr(34) & ")"
        UpdateClipboard()
    End Sub
    Private Sub picLocationAlias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLocationAlias.Click
        ' Same as the Location2 alias button but reads gLocLabel. Both variants are identical for
        ' the same reason.
        ClipName = "@@.GetINISetting(" & Chr(34) & "Settings" & Chr(34) & ", " & Chr(34) & "gLocLabel" & Chr(34) & ", " & Chr(34) & Chr(34) & ")"
        ClipDevRef = "@@.GetINISetting(" & Chr(34) & "Settings" & Chr(34) & ", " & Chr(34) & "gLocLabel" & Chr(34) & ", " & Chr(34) & Chr(34) & ")"
        UpdateClipboard()

    End Sub
    
    Private Sub picInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picInterface.Click
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ClipName = "(CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Interface(@@))"
        ClipDevRef = "(CType(@@.GetDeviceByRef(" & DevReference.ToString & "),Scheduler.Classes.DeviceClass).Interface(@@))"
        UpdateClipboard()
    End Sub


    Private Sub picDeviceInfoAPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeviceInfoAPI.Click
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ' The next three handlers produce a full "dim s as string" statement that reads one
        ' description field from DeviceType_Get. The reference version is built in two steps to
        ' place the number in the middle.
        ClipName = "dim s as string = CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).DeviceType_Get(@@).Device_API_Description"
        ClipDevRef = "dim s as string = CType(@@.GetDeviceByRef("
        ClipDevRef &= DevReference.ToString & "),Scheduler.Classes.DeviceClass).DeviceType_Get(@@).Device_API_Description"
        UpdateClipboard()
    End Sub
    Private Sub picDeviceInfoType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeviceInfoType.Click
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ClipName = "dim s as string = CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).DeviceType_Get(@@).Device_Type_Description"
        ClipDevRef = "dim s as string = CType(@@.GetDeviceByRef("
        ClipDevRef &= DevReference.ToString & "),Scheduler.Classes.DeviceClass).DeviceType_Get(@@).Device_Type_Description"
        UpdateClipboard()

    End Sub
    Private Sub picDeviceInfoSubType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeviceInfoSubType.Click
        Dim FullName As String = lblFullName.Text.Trim
        Dim DevReference As Integer = GlobalState.CurrentDevRef
        ClipName = "dim s as string = CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).DeviceType_Get(@@).Device_SubType_Description"
        ClipDevRef = "dim s as string = CType(@@.GetDeviceByRef("
        ClipDevRef &= DevReference.ToString & "),Scheduler.Classes.DeviceClass).DeviceType_Get(@@).Device_SubType_Description"
        UpdateClipboard()
    End Sub

#End Region

#Region "Mouse over Device Data"

    ''' <summary>
    ''' Builds the hover box text as hand-written RTF. Colour 1 is black for labels and colour 2 is
    ''' RGB 30,144,255 for values. Font 0 is Microsoft Sans Serif and font 1 is Courier New. A
    ''' header row clears the box. Each hover queries hs three times for the row's reference.
    ''' </summary>
    Private Sub grdDevices_CellMouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDevices.CellMouseEnter
        Dim sb As New StringBuilder
        If e.RowIndex < 0 Then
            Me.rtfHoverData.Rtf = ""
            Exit Sub
        End If
        ' Cell 3 holds the reference and cells 0 to 2 hold the name parts, matching the grid's
        ' column order.
        Dim devref As Integer = CInt(grdDevices.Rows(e.RowIndex).Cells(3).Value)
        Dim ccv As Double = hs.CAPIGetStatus(devref).Value
        Dim ccs As String = hs.CAPIGetStatus(devref).Status
        Dim sstr As String = hs.DeviceString(devref)
        Dim devname As String = grdDevices.Rows(e.RowIndex).Cells(0).Value & " " & grdDevices.Rows(e.RowIndex).Cells(1).Value _
                & " " & grdDevices.Rows(e.RowIndex).Cells(2).Value
        sb.Append("{\rtf1\ansi\deff0")
        sb.Append("{\colortbl;\red0\green0\blue0;\red30\green144\blue255;}")
        sb.Append("{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}{\f1\fnil\fcharset0 Courier New;}}")
        sb.Append("\f0\fs20")
        sb.Append("\cf1 Name:")
        sb.Append("\cf2 " & devname)

        ' Over the three name columns the box shows value, status and device string. Over any
        ' other column it shows only the string, in Courier New.
        If e.ColumnIndex < 3 Then
            Me.rtfHoverData.Height = 71
            sb.Append("\line")
            sb.Append("\cf1 CapiValue:")
            sb.Append("\cf2 " & ccv.ToString)
            sb.Append("\cf1    CapiStatus:")
            sb.Append("\cf2\fs16 " & ccs)
            sb.Append("\line")
            sb.Append("\cf1\fs20 String:")
            sb.Append("\cf2\fs16 " & sstr)
        Else
            Me.rtfHoverData.Height = 71
            sb.Append("\cf1\fs20  String:\line")
            sb.Append("\cf2\f1\fs16 " & sstr)
        End If
        ' Closes the group opened by \rtf1; without it the RichTextBox rejects the text.
        sb.Append("}")
        Me.rtfHoverData.Rtf = sb.ToString
    End Sub

    Private Sub grdDevices_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdDevices.MouseEnter
        ' While the pointer is over the grid, the hover box replaces Panel1 and the label reads
        ' "Device:". MouseLeave reverses both changes.
        rtfHoverData.Show()
        lblClipLabel.Text = "   Device:"

        Panel1.Hide()
    End Sub
    Private Sub grdDevices_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdDevices.MouseLeave
        rtfHoverData.Hide()
        lblClipLabel.Text = "Clipboard:"

        Panel1.Show()
    End Sub

#End Region


End Class
