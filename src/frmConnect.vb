' Connects to an HS3 server at the address typed in the form, then loads its devices and events
' into shared state and into the main window's drop-down lists. The connect handler opens the
' connection through the main window and stores it in hs. It then fills GlobalState.colDevices,
' keyed by a combined location-and-name string, with an eight-field array for each device.
' Distinct Location2 values and sorted event names fill the combo boxes, and the saved event is
' selected again. Address and debug choices are written to My.Settings as soon as they change and
' read back when the form loads.
Option Explicit On
Imports System.IO
Imports System.Collections.Generic

Public Class frmConnect
    Private Sub chkDebug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDebug.CheckedChanged
        My.Settings.Debug = chkDebug.Checked
        My.Settings.Save()
    End Sub
    Private Sub txtIpAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIpAddr.TextChanged
        My.Settings.IpAddr = txtIpAddr.Text
        ' Saved at once, so the address persists without a separate save step; this runs on every
        ' keystroke.
        My.Settings.Save()
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Dim ary(4) As String
        Dim en As Scheduler.Classes.clsDeviceEnumeration
        Dim dv As Scheduler.Classes.DeviceClass
        Dim dvName As String

        Dim dictEvents As New SortedList(Of String, String)

        GlobalState.MainWindow.Log("Attempting to connect to: " & txtIpAddr.Text.Trim)
        lblConnected.Text = "Connecting"
        Me.Refresh()

        ' hs is shared beyond this form, and every later call in this method uses the connection
        ' made here.
        hs = GlobalState.MainWindow.OpenHsConnection(txtIpAddr.Text.Trim)

        If IsNothing(hs) Then
            MsgBox("Could not connect to HS3" & vbNewLine & vbNewLine & "Restart galteRel", MsgBoxStyle.OkOnly, "galteRel")
            GlobalState.MainWindow.Log("hs Nothing, connection failed.  Terminating")

            ' On failure the form is hidden rather than closed, and HsConnected is left unchanged.
            Me.Hide()
            Exit Sub
        End If

        hs.WriteLog("galteRel", "Connected successfully")
        hs.WriteLog("galteRel", "Debug file located at: " & GlobalState.DebugFile)
        GlobalState.MainWindow.Log("HS3 connection successful")

        GlobalState.MainWindow.Log("HS version: " & hs.Version())
        GlobalState.HsConnected = True

        lblConnected.Text = "Retrieving HS3 Devices"
        GlobalState.MainWindow.Log("Retrieving HS3 Devices")
        ' Cleared so a repeat connect starts empty, because Add throws on a key that already
        ' exists.
        GlobalState.colDevices.Clear()

        Try

            GlobalState.MainWindow.Log("Getting Enumerator")
            en = hs.GetDeviceEnumerator

            ' Without an enumerator the End statement stops the whole process and nothing below
            ' runs.
            If IsNothing(en) Then
                GlobalState.MainWindow.Log("hs.GetDeviceEnumberator failed, terminating")
                hs.WriteLog("galteRel", "Could not obtain Device Enumerator")
                MsgBox("Could not obtain Device Enumerator", MsgBoxStyle.OkOnly, "galteRel")
                End
            End If

            GlobalState.MainWindow.Log("GetDeviceEnumerator Successful")

            ' Because Loop Until tests Finished after each pass, Continue Do on a missing device
            ' jumps to that test and moves on.
            Do
                GlobalState.MainWindow.Log("Going to do EN.GetNext")

                dv = en.GetNext
                If IsNothing(dv) Then
                    GlobalState.MainWindow.Log("Failed to retrieve Device from HS3, continuing")
                    Continue Do
                End If

                GlobalState.MainWindow.Log("Good EN.GetNext")
                lblConnected.Text = dv.Name(Nothing)
                lblConnected.Refresh()

                ' ReDim gives each pass a fresh eight-element array; reusing one array would leave
                ' every dictionary entry sharing the last device's values.
                ReDim ary(7)

                GlobalState.MainWindow.Log("Ready to build full Device Name")

                GlobalState.MainWindow.Log("Processing Device with Address:" & dv.Address(Nothing))
                ' For Location2 "Upstairs", Location "Kitchen" and Name "Lamp" the key is
                ' "Upstairs Kitchen Lamp"; Trim removes the outer space left when a part is blank.
                dvName = (dv.Location2(Nothing) & " " & dv.Location(Nothing) & " " & dv.Name(Nothing)).Trim
                GlobalState.MainWindow.Log("Full Device Name:" & dvName)

                If IsNothing(GlobalState.colDevices.Keys) Then
                    GlobalState.MainWindow.Log("For some reason, colDevices.Keys is nothing")
                End If

                ' The first device with a given combined name is kept, and later ones are logged
                ' and skipped, so colDevices holds one entry per name.
                If GlobalState.colDevices.Keys.Contains(dvName) Then
                    ' Duplicate name, skip it, HomeSeer has this, too.
                    hs.WriteLog("galteRel", "Duplicate Device Name Ignored: " & dvName)
                    GlobalState.MainWindow.Log("**********************Duplicate Device Name found and ignored: " & dvName & "**************")
                    Continue Do
                End If

                ' Element 1 holds Location2, which the drop-down code below reads.
                ary(0) = dv.Location(Nothing)
                ary(1) = dv.Location2(Nothing)
                ary(2) = dv.Name(Nothing)
                ary(3) = dv.Ref(Nothing).ToString
                ary(4) = dv.Address(Nothing)
                ary(5) = dv.Code(Nothing)
                ary(6) = dv.Interface(Nothing)
                ary(7) = dv.Device_Type_String(Nothing)

                GlobalState.colDevices.Add(dvName, ary)
                GlobalState.MainWindow.Log("Retrieved Device: " & dvName)

            Loop Until en.Finished

        Catch ex As Exception
            ' Any exception during enumeration is logged, shown in a message box, and then ends
            ' the process.
            GlobalState.MainWindow.Log("Exception retrieving Devices: " & ex.Message)
            hs.WriteLog("galteRel", "Exception retrieving Devices: " & ex.Message)
            MsgBox("Error retrieving Devices from HS3: " & ex.Message, MsgBoxStyle.OkOnly, "galteRel")
            End
        End Try


        lblConnected.Text = ""

        ' Each distinct Location2 value is added once, in stored order, and the first one is
        ' selected.
        GlobalState.MainWindow.cboLocation2.Items.Clear()
        For Each kvp As KeyValuePair(Of Integer, String()) In GlobalState.colDevices
            If GlobalState.MainWindow.cboLocation2.Items.Contains(kvp.Value(1)) Then
            Else
                GlobalState.MainWindow.cboLocation2.Items.Add(kvp.Value(1))

            End If
        Next

        ' With no devices the list is empty and nothing is selected.
        If GlobalState.MainWindow.cboLocation2.Items.Count > 0 Then GlobalState.MainWindow.cboLocation2.SelectedIndex = 0
        GlobalState.MainWindow.Log("Location2 Dropdown list populated")

        GlobalState.HsEvents = hs.Event_Info_All

        GlobalState.MainWindow.Log("Events Retrieved from HS3: " & GlobalState.HsEvents.Count.ToString)
        dictEvents.Clear()

        For Each evt As HomeSeerAPI.strEventData In GlobalState.HsEvents
            ' SortedList orders the keys so the event list shows alphabetically; the values are
            ' unused, and two events that share group and name are listed once.
            dictEvents(evt.GroupName & " " & evt.Event_Name) = ""
        Next

        GlobalState.MainWindow.cboEvents.Items.Clear()
        For Each dName As String In dictEvents.Keys
            GlobalState.MainWindow.cboEvents.Items.Add(dName)
        Next

        Try
            ' FindStringExact returns -1 when the saved name is absent, which clears the selection
            ' instead of throwing.
            GlobalState.MainWindow.cboEvents.SelectedIndex = GlobalState.MainWindow.cboEvents.FindStringExact(My.Settings.SelectedEvent)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


        GlobalState.MainWindow.cboEvents.Refresh()

        ' Both location labels are read from the HS3 INI settings, with an empty default.
        GlobalState.MainWindow.lblLocation2.Text = hs.GetINISetting("Settings", "gLocLabel2", "", "")

        GlobalState.MainWindow.lblLocation.Text = hs.GetINISetting("Settings", "gLocLabel", "", "")

        Me.Close()

    End Sub

    ''' <summary>
    ''' Setting these controls can raise the TextChanged and CheckedChanged handlers above, which
    ''' save the same values straight back.
    ''' </summary>
    Private Sub frmConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtIpAddr.Text = My.Settings.IpAddr
        Me.chkDebug.Checked = My.Settings.Debug
    End Sub


End Class
