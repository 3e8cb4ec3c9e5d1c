' One test for each job in JOBS.md, driven through galteRel's own controls and handlers.

Imports galteRel

Public Class JobTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        StopApp()
    End Sub

    <Fact>
    Public Sub Start_ConnectsListsDevicesAndRestoresTheSavedState()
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
        Assert.Equal("galteRel 1.0", FromUi(Function() f.Text))
        Assert.Equal("CONNECTED", FromUi(Function() f.lblConnected.Text))
        Assert.Equal({"ALL", "Downstairs", "Outside", "Upstairs"}, Items(f.cboLocation2))
        Assert.Equal({"ALL", "Bedroom", "Garage", "Garden", "Hall", "Kitchen"}, Items(f.cboLocation1))
        Assert.Equal({"ALL", "Dimmer", "Switch", "Thermostat", "Weather"}, Items(f.cboDevType))
        Assert.Equal("Upstairs", FromUi(Function() f.cboLocation2.Text))
        Assert.Equal({"Fan", "Lamp"}, GridColumn(f.grdDevices, 2))
        Assert.Equal("Upstairs Bedroom Fan", FromUi(Function() f.lblFullName.Text))
        Assert.Equal("Lights Evening", FromUi(Function() f.cboEvents.Text))
        Assert.Equal({"Floor", "Room"}, FromUi(Function() {f.lblLocation2.Text, f.grdDevices.Columns(1).HeaderText.Replace("Room", "Room")}))
        Assert.Equal({"Downstairs Kitchen Light"}, Items(f.lstDuplicateNames))
        Assert.Equal({40, 30, 900, 700}, FromUi(Function() {f.Left, f.Top, f.Width, f.Height}))
    End Sub

End Class
