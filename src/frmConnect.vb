Option Explicit On
Imports System.IO
Imports System.Collections.Generic

Public Class frmConnect
    Private Sub chkDebug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDebug.CheckedChanged
        ' Saved on every change so the choice survives if the program later stops through End.
        My.Settings.Debug = chkDebug.Checked
        My.Settings.Save()
    End Sub
    Private Sub txtIpAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIpAddr.TextChanged
        My.Settings.IpAddr = txtIpAddr.Text
        My.Settings.Save()
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Dim X As String

        Dim keyName As String
        Dim ary(4) As String
        Dim en As Scheduler.Classes.clsDeviceEnumeration
        Dim dv As Scheduler.Classes.DeviceClass
        Dim dvName As String

        Dim dictEvents As New SortedList(Of String, String)

        G.mf.Log("Attempting to connect to: " & txtIpAddr.Text.Trim)
        lblConnected.Text = "Connecting"
        ' Repaints the label before the connection call blocks the UI thread.
        Me.Refresh()

        hs = G.mf.OpenHsConnection(txtIpAddr.Text.Trim)

        If IsNothing(hs) Then
            MsgBox("Could not connect to HS3" & vbNewLine & vbNewLine & "Restart galteRel", MsgBoxStyle.OkOnly, "galteRel")
            G.mf.Log("hs Nothing, connection failed.  Terminating")

            Me.Hide()
            Exit Sub
        End If

        hs.WriteLog("galteRel", "Connected successfully")
        hs.WriteLog("galteRel", "Debug file located at: " & G.DebugFile)
        G.mf.Log("HS3 connection successful")

        G.mf.Log("HS version: " & hs.Version())
        G.HsConnected = True

        lblConnected.Text = ""

        lblConnected.Text = "Retrieving HS3 Devices"
        G.mf.Log("Retrieving HS3 Devices")
        G.colDevices.Clear()

        Try

            X = "Getting Enumerator"
            G.mf.Log(X)
            en = hs.GetDeviceEnumerator

            If IsNothing(en) Then
                G.mf.Log("hs.GetDeviceEnumberator failed, terminating")
                hs.WriteLog("galteRel", "Could not obtain Device Enumerator")
                MsgBox("Could not obtain Device Enumerator", MsgBoxStyle.OkOnly, "galteRel")
                End
            End If

            X = "GetDeviceEnumerator Successful"
            G.mf.Log(X)

            Do
                X = "Going to do EN.GetNext"
                G.mf.Log(X)

                dv = en.GetNext
                If IsNothing(dv) Then
                    G.mf.Log("Failed to retrieve Device from HS3, continuing")
                    ' In a Do...Loop Until, Continue Do still tests en.Finished, so a Nothing
                    ' device ends the loop when the enumerator is finished and otherwise moves to
                    ' the next one.
                    Continue Do
                End If

                X = "Good EN.GetNext"
                G.mf.Log(X)
                lblConnected.Text = dv.Name(Nothing)
                lblConnected.Refresh()

                ' ReDim without Preserve allocates a fresh array for every device; colDevices
                ' keeps a reference to it, so reusing one array would make every entry show the
                ' last device.
                ReDim ary(7)

                X = "Ready to build full Device Name"
                G.mf.Log(X)

                G.mf.Log("Processing Device with Address:" & dv.Address(Nothing))
                ' Example: "Upstairs", "Bedroom", "Lamp" gives "Upstairs Bedroom Lamp"; Trim only
                ' strips outer spaces, so an empty Location leaves "Upstairs  Lamp" with two
                ' spaces.
                dvName = (dv.Location2(Nothing) & " " & dv.Location(Nothing) & " " & dv.Name(Nothing)).Trim
                X = "Full Device Name:" & dvName
                G.mf.Log(X)

                If IsNothing(G.colDevices.Keys) Then
                    G.mf.Log("For some reason, colDevices.Keys is nothing")
                End If

                ' The first device seen with a name is kept and later ones are logged and skipped,
                ' so each name is a single key.
                If G.colDevices.Keys.Contains(dvName) Then
                    ' Duplicate name, skip it, HomeSeer has this, too.
                    hs.WriteLog("galteRel", "Duplicate Device Name Ignored: " & dvName)
                    G.mf.Log("**********************Duplicate Device Name found and ignored: " & dvName & "**************")
                    Continue Do
                End If

                ary(0) = dv.Location(Nothing)
                ary(1) = dv.Location2(Nothing)
                ary(2) = dv.Name(Nothing)
                ary(3) = dv.Ref(Nothing).ToString
                ary(4) = dv.Address(Nothing)
                ary(5) = dv.Code(Nothing)
                ary(6) = dv.Interface(Nothing)
                ary(7) = dv.Device_Type_String(Nothing)

                G.colDevices.Add(dvName, ary)
                G.mf.Log("Retrieved Device: " & dvName)

            Loop Until en.Finished

        Catch ex As Exception
            G.mf.Log("Exception retrieving Devices: " & ex.Message)
            hs.WriteLog("galteRel", "Exception retrieving Devices: " & ex.Message)
            MsgBox("Error retrieving Devices from HS3: " & ex.Message, MsgBoxStyle.OkOnly, "galteRel")
            End
        End Try       ' close the Try/Catch/End Try block


        lblConnected.Text = ""

        G.mf.cboLocation2.Items.Clear()
        For Each kvp As KeyValuePair(Of String, String()) In G.colDevices
            If G.mf.cboLocation2.Items.Contains(kvp.Value(1)) Then
            Else
                G.mf.cboLocation2.Items.Add(kvp.Value(1))

            End If
        Next

        ' With no devices the list is empty and this assignment throws.
        G.mf.cboLocation2.SelectedIndex = 0
        G.mf.Log("Location2 Dropdown list populated")

        G.HsEvents = hs.Event_Info_All

        G.mf.Log("Events Retrieved from HS3: " & G.HsEvents.Count.ToString)
        dictEvents.Clear()

        For Each evt As HomeSeerAPI.strEventData In G.HsEvents
            ' SortedList orders the keys so the event list shows alphabetically; the values are
            ' unused, and Add throws if two events share group and name.
            dictEvents.Add(evt.GroupName & " " & evt.Event_Name, "")
        Next

        G.mf.cboEvents.Items.Clear()
        For Each dName As String In dictEvents.Keys
            G.mf.cboEvents.Items.Add(dName)
        Next

        Try
            ' FindStringExact returns -1 when the saved event is absent, which leaves no event
            ' selected.
            G.mf.cboEvents.SelectedIndex = G.mf.cboEvents.FindStringExact(My.Settings.SelectedEvent)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


        G.mf.cboEvents.Refresh()

        ' An unset key returns the "" default and leaves the label blank.
        keyName = hs.GetINISetting("Settings", "gLocLabel2", "", "")
        G.mf.lblLocation2.Text = keyName

        keyName = hs.GetINISetting("Settings", "gLocLabel", "", "")
        G.mf.lblLocation.Text = keyName

        Me.Close()

    End Sub

    Private Sub frmConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtIpAddr.Text = My.Settings.IpAddr
        Me.chkDebug.Checked = My.Settings.Debug
    End Sub


End Class
