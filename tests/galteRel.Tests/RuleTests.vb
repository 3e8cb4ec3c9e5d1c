' The rules, branches and error paths that the jobs rest on, related cases grouped.

Imports galteRel

''' <summary>
''' Checks galteRel's rules one behaviour per test: each test starts the app, drives a form control,
''' and asserts on the grid, list, clipboard or HTML that results. xunit makes a new instance for
''' each test and calls Dispose after it, so StopApp runs after every test and the next test starts
''' the app afresh. Devices are picked by reference, such as 101, 104 or 110.
''' </summary>
Public Class RuleTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        StopApp()
    End Sub

    <Fact>
    Public Sub DeviceGrid_PadsReferencesAndJoinsTheFilterClauses()
        Dim f As frmMain = StartApp()
        ' References are padded to four digits, so 101 shows as "0101".
        Assert.Equal({"0101", "0102", "0103", "0104", "0110", "0111", "0112", "0120", "0121"}, GridColumn(f.grdDevices, 3))
        ' A search holding an apostrophe leaves the grid empty instead of breaking the filter.
        OnUi(Sub() f.txtSearch.Text = "o'")
        Assert.Empty(GridColumn(f.grdDevices, 2))
        OnUi(Sub()
                 f.txtSearch.Text = ""
                 f.cboDevType.SelectedItem = "Switch"
                 f.cboLocation1.SelectedItem = "Kitchen"
             End Sub)
        ' The type and location clauses are joined, so only Switch devices in the Kitchen remain:
        ' 0103 and 0104.
        Assert.Equal({"0103", "0104"}, GridColumn(f.grdDevices, 3))
        OnUi(Sub() f.cboLocation2.SelectedItem = "Outside")
        ' Adding Outside as the second location to Switch and Kitchen matches no device.
        Assert.Empty(GridColumn(f.grdDevices, 3))
        OnUi(Sub() f.cboLocation1.SelectedIndex = 0)
        ' Index 0 of the first location drops that clause, which leaves Switch and Outside and
        ' matches 0121.
        Assert.Equal({"0121"}, GridColumn(f.grdDevices, 3))
    End Sub

    <Fact>
    Public Sub Clipboard_FormsObjectNameSharedNameMarkAndControlUse()
        ' The HsObject setting names the object in the generated code, here myhs.
        Dim f As frmMain = StartApp(Sub(s) s.HsObject = "myhs")
        ShowDevice(104)
        OnUi(Sub() f.radUseName.Checked = True)
        Click(f.picDevRef)
        ' Device 104's name is shared with another device, so the copied lookup carries the
        ' warning mark.
        Assert.Equal("[MULTIPLE DEVICES USE THIS NAME] myhs.GetDeviceRefByName(""Downstairs Kitchen Light"")", ClipboardText())
        OnUi(Sub() f.radUseDevRef.Checked = True)
        ' Checking the radio button copies again on its own, giving only the reference.
        Assert.Equal("104", ClipboardText())
        ShowDevice(101)
        ' With no ControlUse item selected, the click gives a message instead of code.
        Assert.Equal("You Must Select a CAPI ControlUse item", MessageOf(Sub() RaiseNow(f.picControlUse, "OnClick", EventArgs.Empty)))
        Assert.Equal({"_On=On", "_Off=Off", "_Dim=Dim"}, Items(f.lstControlUse))
        OnUi(Sub() f.lstControlUse.SelectedIndex = 2)
        Click(f.picControlUse)
        ' Index 2 is _Dim, which the code names by its enum member with a control value of 50.
        Assert.Equal("Dim cc As CAPIControl = myhs.CAPIGetSingleControlByUse(101, ePairControlUse._Dim)" & vbCrLf & "cc.ControlValue = 50" & vbCrLf &
                     "Dim cr as CAPIControlResponse = myhs.CAPIControlHandler(cc)", ClipboardText())
    End Sub

    <Fact>
    Public Sub MiscCopy_NamesTheFlagOfTheSelectedRow()
        Dim f As frmMain = StartApp()
        ShowDevice(101)
        OnUi(Sub() f.tabctrlDeviceInfo.SelectedTab = f.TabMisc)
        ' A click with no row selected must not fail.
        OnUi(Sub() f.lvMisc.SelectedItems.Clear())
        Click(f.picMisc)
        Dim flags As String() = {"AUTO_VOICE_COMMAND", "CONTROL_POPUP", "HIDDEN", "INCLUDE_POWERFAIL", "MYHS_DEVICE_CHANGE_NOTIFY", "NO_GRAPHICS_DISPLAY",
            "NO_LOG", "NO_STATUS_DISPLAY", "NO_STATUS_TRIGGER", "SET_DOES_NOT_CHANGE_LAST_CHANGE", "SHOW_VALUES", "STATUS_ONLY", "VOICE_COMMAND_CONFIRM"}
        For row As Integer = 0 To flags.Length - 1
            Dim selected As Integer = row
            OnUi(Sub()
                     f.lvMisc.SelectedItems.Clear()
                     f.lvMisc.Items(selected).Selected = True
                 End Sub)
            Click(f.picMisc)
            ' Rows 0 to 12 map in order to the flags, and StartsWith ignores the code that follows
            ' Then.
            Assert.StartsWith("If CType(hs.GetDeviceByRef(101),Scheduler.Classes.DeviceClass).MISC_Check(hs,HomeSeerAPI.Enums.dvMisc." & flags(row) & ") Then", ClipboardText())
        Next
        ' The last row, picked where it is drawn, is Can Dim in a row of its own.
        OnUi(Sub()
                 Dim canDim As Rectangle = f.lvMisc.Items(14).Bounds
                 ' Item 14 is picked by where it is drawn, one pixel inside its bounds.
                 f.lvMisc.GetItemAt(canDim.X + 1, canDim.Y + 1).Selected = True
             End Sub)
        Click(f.picMisc)
        Assert.StartsWith("If CType(hs.GetDeviceByRef(101),Scheduler.Classes.DeviceClass).Can_Dim(hs) Then", ClipboardText())
        ' Item 10, the SHOW_VALUES row, is drawn red for device 101.
        Assert.Equal(Color.Red, FromUi(Function() f.lvMisc.Items(10).ForeColor))
    End Sub

    <Fact>
    Public Sub StringDisplay_PointsBothQuoteStylesAndABareImageAtTheWebServer()
        Dim f As frmMain = StartApp()
        ShowDevice(111)
        ' The image's relative address is rewritten to point at the web server.
        Assert.Equal("21.5 C <img src=""http://127.0.0.1:8089/images/dim.png"">", FromUi(Function() f.webDevString.Document.GetElementById("MainDiv").InnerHtml))
        ShowDevice(112)
        ' A bare image path stays as text and is followed by an img tag with its full address.
        Assert.Equal("/images/on.png<img src=""http://127.0.0.1:8089/images/on.png"">", FromUi(Function() f.webDevString.Document.GetElementById("MainDiv").InnerHtml))
    End Sub

    <Fact>
    Public Sub ExtraData_ListsEachKindOfItem()
        Dim f As frmMain = StartApp()
        ShowDevice(101)
        ' Named items come first as key=type=value, with byte arrays in hyphenated hex; level
        ' shows no value and unset shows ????; a single space separates them from the unnamed
        ' items, which are numbered from 0.
        Assert.Equal({"NAMED ITEMS", "  room=String=master", "  id=Byte[]=01-FF", "  level=Int32", "  unset=????", " ", "UNNAMED ITEMS",
                      "  0=String=bedside", "  1=Byte[]=0A-0B-0C"}, Items(f.lstExtraData))
        ShowDevice(102)
        ' A device without extra data lists nothing, not even the headings.
        Assert.Empty(Items(f.lstExtraData))
    End Sub

    <Fact>
    Public Sub Relationships_StandaloneRootChildAndMissingDevice()
        Dim f As frmMain = StartApp()
        ShowDevice(101)
        ' A standalone device has one row: its role, reference, name and a fourth cell, Display.
        Assert.Equal({"Standalone", "101", "Lamp", "Display"}, FromUi(Function() f.grdRelationships.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()))
        ShowDevice(110)
        ' The parent comes first as Parent_Root, then its children; the missing device 199 is
        ' marked Error.
        Assert.Equal({"Parent_Root", "Child", "Child", "Error"}, GridColumn(f.grdRelationships, 0))
        Assert.Equal({"110", "111", "112", "199"}, GridColumn(f.grdRelationships, 1))
        Assert.Equal(0, FromUi(Function() f.grdRelationships.SelectedRows(0).Index))
        ShowDevice(111)
        Assert.Equal({"110", "111", "112", "199"}, GridColumn(f.grdRelationships, 1))
        ' A child shows the same family list, with its own row selected.
        Assert.Equal(1, FromUi(Function() f.grdRelationships.SelectedRows(0).Index))
    End Sub

    <Fact>
    Public Sub ValuesAndCapiRows_SingleValuesAgainstRanges()
        Dim f As frmMain = StartApp()
        ShowDevice(101)
        ' Single values are listed on their own, while a range shows its bounds and then its two
        ' end values with prefix and suffix.
        Assert.Equal({"0=   Off", "RANGE: 1 TO 99", "    1=  Dim 1%", "    99=  Dim 99%", "100=   On"}, Items(f.lstVsPairs))
        Assert.Equal({"100", "0", "1-99"}, GridColumn(f.grdCapi, 2))
        ' The range tooltip adds its bounds with (0), the prefix with its trailing space, and the
        ' suffix.
        Assert.Equal({"Type:Button", "Type:ValuesRangeSlider" & vbCrLf & "Range:1-99(0)" & vbCrLf & "Prefix:Dim " & vbCrLf & "Suffix:%"},
                     FromUi(Function() {f.grdCapi.Rows(0).Cells(3).ToolTipText, f.grdCapi.Rows(2).Cells(3).ToolTipText}))
    End Sub

    <Fact>
    Public Sub RangeCopy_OffersEachValueOfTheRangeAndCopiesTheChosenOne()
        Dim f As frmMain = StartApp()
        ShowDevice(112)
        Dim offered As String() = Nothing
        ' A click on row 0, cell 0, opens frmSelectValue; the second action picks a value on the
        ' dialog and confirms it.
        WithDialog(Of frmSelectValue)(Sub() RaiseNow(f.grdCapi, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0)),
                                      Sub(d)
                                          offered = d.cboValues.Items.Cast(Of String)().ToArray()
                                          d.cboValues.SelectedItem = "12.0"
                                          d.btnOkay.PerformClick()
                                      End Sub)
        ' Range(5, 26) gives 5 to 30, so the range is offered in steps of 1, from "5.0" to "30.0".
        Assert.Equal(Enumerable.Range(5, 26).Select(Function(v) v & ".0"), offered)
        ' The chosen "12.0" is copied as a control value of 12.
        Assert.Equal("Dim cc as HomeSeerAPI.CAPI.CAPIControl = hs.CAPIGetSingleControl(112, True, ""Set"", False, False)" & vbCrLf & "cc.ControlValue = 12" & vbCrLf &
                     "Dim cr as HomeSeerAPI.CAPI.CAPIControlResponse = hs.CAPIControlHandler(cc)", ClipboardText())
    End Sub

    <Fact>
    Public Sub OpenHsConnection_WithNoServerGivesNothing()
        Dim f As frmMain = StartApp()
        Assert.Null(FromUi(Function() f.OpenHsConnection("127.0.0.2")))
        Assert.Null(FromUi(Function() f.client))
    End Sub

End Class
