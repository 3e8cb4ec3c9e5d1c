' Shows the details of the device at GlobalState.CurrentDevRef on the form and builds script
' snippets that read or control that device. DisplayDeviceInfo looks the device up through hs and
' refills every label, list and grid. The copy handlers then read lblFullName and CurrentDevRef to
' build two forms of each snippet: ClipName addresses the device by name and ClipDevRef by
' reference. UpdateClipboard picks one form from My.Settings.UseDevRef, replaces each "@@" with
' My.Settings.HsObject and writes the result to the clipboard. Running a control from grdCapi
' executes it and then calls DisplayDeviceInfo again, so the panels show the new state.
Option Explicit On

Imports Scheduler
Imports HomeSeerAPI

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills every panel for GlobalState.CurrentDevRef in a fixed order. The lblFullName text it
    ''' sets is what every copy handler below reads back. If hs returns no device, the sub exits
    ''' early and every panel keeps the values of the device shown before.
    ''' </summary>
    Private Sub DisplayDeviceInfo()
        Const mName As String = "DisplayDeviceInfo"
        Dim DevReference As Integer
        Dim FullName As String
        Dim CAPIStatus As HomeSeerAPI.CAPI.CAPIStatus
        Dim CAPIControls() As HomeSeerAPI.CAPI.CAPIControl
        Dim sValue As String
        Dim DT As HomeSeerAPI.DeviceTypeInfo_m.DeviceTypeInfo
        Dim DC As Scheduler.Classes.DeviceClass
        Dim PE As HomeSeerAPI.PlugExtraData.clsPlugExtraData
        Dim VarObjects() As Object
        Dim VarStrings() As String
        ' Four slots, 0 to 3, one per column of grdCapi and grdRelationships. Each use does a
        ' ReDim without Preserve, which resets all four slots to Nothing, so a row never carries a
        ' value left over from the row before it.
        Dim ReturnedRow(3) As String
        Dim RowNumber As Integer
        Dim cvalue As Double
        Dim deviceVSVG As VSVGPairs.VSPair
        Dim deviceVSVGs() As VSVGPairs.VSPair
        Dim Url As String
        Dim DeviceStatusFull As String
        Dim DeviceStatus As String
        Dim AssociatedDevices() As Integer
        Dim dc1 As Scheduler.Classes.DeviceClass
        Dim pUse As HomeSeerAPI.ePairControlUse
        Dim clUse As HomeSeerAPI.CAPI.CAPIControl
        Dim pUses() As Integer
        Dim PairUse As Integer
        Dim ImageObject As Bitmap
        ' A new client is made on each call and disposed once the graphic section ends.
        Dim ImageClient As System.Net.WebClient = New System.Net.WebClient()

        DevReference = GlobalState.CurrentDevRef

        ' The reference is saved before the lookup, so a reference with no device behind it is
        ' still stored.
        My.Settings.SavedDevRef = DevReference
        My.Settings.Save()
        DC = hs.GetDeviceByRef(DevReference)
        If IsNothing(DC) Then
            Exit Sub
        End If

        ' Location2, Location and Name joined with single spaces. The copy handlers read it back
        ' from lblFullName.
        FullName = DC.Location2(hs) & " " & DC.Location(hs) & " " & DC.Name(hs)

        lblFullName.Text = FullName

        lblDevReference.Text = "DevRef: " & DevReference.ToString
        Log(mName & " for: " & FullName)

        ' ============================================================== 
        ' DEVICE INTERFACE
        ' ============================================================== 
        lblInterface.Text = DC.Interface(Nothing)

        ' ============================================================== 
        ' DEVICE VALUE
        ' ============================================================== 
        sValue = hs.DeviceValueEx(DevReference).ToString
        lblValue.Text = sValue
        lblTopDeviceValue.Text = sValue

        ' ============================================================== 
        ' GET THE GRAPHIC STATUS
        ' ============================================================== 
        DeviceStatusFull = hs.DeviceVGP_GetGraphic(DevReference, hs.DeviceValueEx(DevReference))

        lblGraphicText.Text = DeviceStatusFull
        ' A graphic path longer than two characters is treated as an image to fetch, joined to
        ' GlobalState.BaseUrl with "/". An empty or shorter path hides the picture box and shows
        ' lblNoGraphic instead.
        If DeviceStatusFull.Length > 2 Then
            Url = GlobalState.BaseUrl & "/" & DeviceStatusFull

            ' The image bytes are downloaded into memory and decoded there, so no file is written
            ' to disk.
            ImageObject = CType(Image.FromStream(New System.IO.MemoryStream(ImageClient.DownloadData(Url))), Bitmap)

            ' The previous bitmap is disposed before it is replaced, so its resources are released
            ' each time another device is shown.
            If picStatusImage.Image IsNot Nothing Then picStatusImage.Image.Dispose()
            picStatusImage.Image = ImageObject
            picStatusImage.Show()
            lblNoGraphic.Hide()
        Else
            picStatusImage.Hide()
            lblNoGraphic.Show()
        End If
        ImageClient.Dispose()

        ' ============================================================== 
        ' List the VSPairs
        ' ============================================================== 
        deviceVSVGs = hs.DeviceVSP_GetAllStatus(DevReference)
        Log("    Numbers of VsPairs: " & deviceVSVGs.Count.ToString)

        lstVsPairs.Items.Clear()
        ' A single-value pair adds one line, "value=   status". A range adds a header line and
        ' then the status at each end. For example, a range from 0 to 100 gives "RANGE: 0 TO 100",
        ' "    0=  …" and "    100=  …". Both lookups use ePairStatusControl.Both.
        For Each deviceVSVG In deviceVSVGs
            If deviceVSVG.PairType = VSVGPairs.VSVGPairType.SingleValue Then
                cvalue = deviceVSVG.Value
                DeviceStatus = hs.DeviceVSP_GetStatus(DevReference, cvalue, ePairStatusControl.Both)
                lstVsPairs.Items.Add(cvalue.ToString & "=   " & DeviceStatus)
            ElseIf deviceVSVG.PairType = VSVGPairs.VSVGPairType.Range Then
                Log("    VsPair:  RangeStart:" & deviceVSVG.RangeStart.ToString &
                "  RangeEnd:" & deviceVSVG.RangeEnd.ToString)
                lstVsPairs.Items.Add("RANGE: " & deviceVSVG.RangeStart.ToString & " TO " &
                deviceVSVG.RangeEnd.ToString)
                'RangeStart
                DeviceStatus = hs.DeviceVSP_GetStatus(DevReference, deviceVSVG.RangeStart, ePairStatusControl.Both)
                lstVsPairs.Items.Add("    " & deviceVSVG.RangeStart.ToString & "=  " & DeviceStatus)
                'RangeEnd
                DeviceStatus = hs.DeviceVSP_GetStatus(DevReference, deviceVSVG.RangeEnd, ePairStatusControl.Both)
                lstVsPairs.Items.Add("    " & deviceVSVG.RangeEnd.ToString & "=  " & DeviceStatus)

            End If
        Next
        lstVsPairs.Refresh()

        ' ============================================================== 
        ' DEVICE STATUS
        ' ============================================================== 
        DeviceStatus = hs.DeviceVSP_GetStatus(DevReference, hs.DeviceValue(DevReference),
        ePairStatusControl.Status)

        lblStatus.Text = DeviceStatus

        ' ============================================================== 
        ' DEVICE ADDRESS, CODE and String
        ' ============================================================== 
        DeviceStatus = DC.Address(hs)
        lblAddress.Text = DeviceStatus
        lblTopAddress.Text = DeviceStatus

        DeviceStatus = DC.Code(hs)
        lblCode.Text = DeviceStatus
        lblTopCode.Text = DeviceStatus

        LabelLocation2.Text = DC.Location2(hs)

        LabelLocation.Text = DC.Location(hs)


        LabelName.Text = DC.Name(hs)


        DeviceStatus = hs.DeviceString(DevReference)

        txtString.Text = DeviceStatus
        UpdateStringDisplay(DeviceStatus)

        lblDevRef.Text = DevReference.ToString
        ' Follows the same rule as radUseName_CheckedChanged: picDevRef is hidden while copies use
        ' the reference form.
        If My.Settings.UseDevRef Then
            picDevRef.Hide()
        Else
            picDevRef.Show()
        End If

        ' ============================================================== 
        ' DEVICE TIME
        ' ============================================================== 
        lblDeviceTime.Text = hs.DeviceTime(DevReference).ToString & " minutes"
        lblDeviceDateTime.Text = hs.DeviceDateTime(DevReference).ToString
        lblDeviceLastChange.Text = hs.DeviceLastChangeRef(DevReference).ToString

        ' ============================================================== 
        ' DEVICE TYPES
        ' ============================================================== 
        DT = DC.DeviceType_Get(hs)
        lblDeviceApi.Text = DT.Device_API_Description
        lblDeviceType.Text = DT.Device_Type_Description
        lblDeviceSubType.Text = DT.Device_SubType_Description

        lblDeviceInfo.Text = DC.Device_Type_String(hs)
        lblTopDevType.Text = DC.Device_Type_String(hs)

        ' Both labels get the full type string as a tooltip.
        tipDeviceInfo.SetToolTip(lblDeviceInfo, lblDeviceInfo.Text)
        tipDeviceInfo.SetToolTip(lblDeviceTypeDeviceInfo, lblDeviceInfo.Text)

        ' ============================================================== 
        ' CAPI STATUS
        ' ============================================================== 
        CAPIStatus = hs.CAPIGetStatus(DevReference)
        txtCAPIStatus.Text = CAPIStatus.Status.ToString
        txtCAPIValue.Text = CAPIStatus.Value.ToString
        lblTopCapiValue.Text = CAPIStatus.Value.ToString

        ' ============================================================== 
        ' CAPI CONTROL
        ' ============================================================== 
        CAPIControls = hs.CAPIGetControlEx(DevReference, True)

        With grdCapi
            .Rows.Clear()
            ' Each row leaves column 0 at Nothing, puts "Execute" in column 1, puts the value or
            ' "start-end" in column 2 and the label in column 3. grdCapi_CellContentClick looks
            ' the control up again by the label in column 3. For a range from 0 to 99 with 0
            ' decimals, the tooltip lines read "Type:…", "Range:0-99(0)", "Prefix:…" and
            ' "Suffix:…".
            If CAPIControls.Length > 0 Then
                For Each CAPIControlx As CAPI.CAPIControl In CAPIControls
                    ReDim ReturnedRow(3)
                    ReturnedRow(1) = "Execute"
                    DeviceStatus = "Type:" & CAPIControlx.ControlType.ToString
                    If IsNothing(CAPIControlx.Range) Then
                        ReturnedRow(2) = CAPIControlx.ControlValue.ToString
                    Else
                        ReturnedRow(2) = CAPIControlx.Range.RangeStart.ToString & "-" & CAPIControlx.Range.RangeEnd.ToString
                        DeviceStatus = DeviceStatus & vbNewLine & "Range:" & CAPIControlx.Range.RangeStart.ToString & "-" & CAPIControlx.Range.RangeEnd.ToString
                        DeviceStatus = DeviceStatus & "(" & CAPIControlx.Range.RangeStatusDecimals.ToString & ")"
                        DeviceStatus = DeviceStatus & vbNewLine & "Prefix:" & CAPIControlx.Range.RangeStatusPrefix
                        DeviceStatus = DeviceStatus & vbNewLine & "Suffix:" & CAPIControlx.Range.RangeStatusSuffix
                    End If

                    ReturnedRow(3) = CAPIControlx.Label
                    .Rows().Add(ReturnedRow)
                    RowNumber = .RowCount - 1
                    ' The row is fixed at 18 pixels high, so the multi-line detail appears only in
                    ' the tooltips on columns 2 and 3.
                    .Rows(RowNumber).Height = 18
                    .Rows(RowNumber).Cells(3).ToolTipText = DeviceStatus
                    .Rows(RowNumber).Cells(2).ToolTipText = DeviceStatus
                Next
            End If
        End With

        ' ============================================================== 
        ' VSPAIR STATUS
        ' ============================================================== 
        txtTopStatus.Text = lblStatus.Text
        txtTopCapiStatus.Text = txtCAPIStatus.Text


        ' ============================================================== 
        ' CAPI CONTROL Uses
        ' ============================================================== 
        pUses = CType([Enum].GetValues(GetType(HomeSeerAPI.ePairControlUse)), Integer())
        lstControlUse.Items.Clear()
        For Each PairUse In pUses
            If PairUse > 0 Then
                pUse = CType(PairUse, HomeSeerAPI.ePairControlUse)
                DeviceStatus = pUse.ToString
                clUse = hs.CAPIGetSingleControlByUse(DevReference, pUse)
                If clUse IsNot Nothing Then
                    lstControlUse.Items.Add(DeviceStatus & "=" & clUse.Label)
                End If
            End If
        Next
        ' ============================================================== 
        ' DEVICE RELATIONSHIP
        ' ============================================================== 
        grdRelationships.Rows.Clear()
        Log("Device Relationship: " & DC.Relationship(Nothing).ToString)
        Select Case DC.Relationship(Nothing)
            Case HomeSeerAPI.Enums.eRelationship.Not_Set, Enums.eRelationship.Indeterminate, Enums.eRelationship.Standalone
                ReDim ReturnedRow(3)
                ReturnedRow(0) = DC.Relationship(Nothing).ToString
                ReturnedRow(1) = DevReference.ToString
                ReturnedRow(2) = DC.Name(Nothing)
                ReturnedRow(3) = "Display"
                grdRelationships.Rows.Add(ReturnedRow)
                grdRelationships.Rows(grdRelationships.Rows.Count - 1).Cells(2).ToolTipText = FullName
            Case HomeSeerAPI.Enums.eRelationship.Parent_Root, Enums.eRelationship.Child
                Dim DevParentRef As Integer
                If DC.Relationship(Nothing) = Enums.eRelationship.Child Then
                    DevParentRef = hs.GetDeviceParentRefByRef(DevReference)
                Else
                    DevParentRef = DevReference
                End If
                ReDim ReturnedRow(3)
                dc1 = hs.GetDeviceByRef(DevParentRef)
                If IsNothing(dc1) Then
                    Log("Could not get the root node device for this device, terminating relationship processing for this device")
                    Log("     hs.GetDeviceParentRefByRef returned " & DevParentRef.ToString)
                    MsgBox("This Device Points to a Root Node that does not exist, looking for DevRef= " & DevParentRef.ToString, MsgBoxStyle.OkOnly, "galteRel")
                Else
                    ReturnedRow(0) = dc1.Relationship(Nothing).ToString
                    ReturnedRow(1) = DevParentRef.ToString
                    ReturnedRow(2) = dc1.Name(Nothing)
                    ReturnedRow(3) = "Display"
                    grdRelationships.Rows.Add(ReturnedRow)
                    grdRelationships.Rows(grdRelationships.Rows.Count - 1).Cells(2).ToolTipText = dc1.Location2(Nothing) & " " & dc1.Location(Nothing) & " " & dc1.Name(Nothing)

                    ' The associated device references are read from the root device, not from the
                    ' device being shown, so a child appears in the grid among its siblings.
                    AssociatedDevices = CType(hs.GetDeviceByRef(DevParentRef), Scheduler.Classes.DeviceClass).AssociatedDevices(Nothing)

                    Log("Number of Children: " & AssociatedDevices.Count.ToString)

                    For Each drev As Integer In AssociatedDevices
                        ReDim ReturnedRow(3)
                        dc1 = hs.GetDeviceByRef(drev)
                        If Not IsNothing(dc1) Then
                            ReturnedRow(0) = dc1.Relationship(Nothing).ToString
                            ReturnedRow(1) = drev.ToString
                            ReturnedRow(2) = dc1.Name(Nothing)
                            ReturnedRow(3) = "Display"
                            grdRelationships.Rows.Add(ReturnedRow)
                            grdRelationships.Rows(grdRelationships.Rows.Count - 1).Cells(2).ToolTipText = dc1.Location2(Nothing) & " " & dc1.Location(Nothing) & " " & dc1.Name(Nothing)
                        Else
                            ' A reference that no longer resolves still gets a row, with "Error"
                            ' in every column except the reference, so the count of rows matches
                            ' the count of associated devices.
                            ReturnedRow(0) = "Error"
                            ReturnedRow(1) = drev.ToString
                            ReturnedRow(2) = "Error"
                            ReturnedRow(3) = "Error"
                            grdRelationships.Rows.Add(ReturnedRow)
                            Log("Could not get the child node device for this device, displaying errors")
                            Log("     Associated Device DevRef= " & drev.ToString)
                        End If
                    Next

                    ' Column 1 holds each reference as text, and CInt turns it back into a number.
                    ' "Error" rows keep their reference in that column, so the conversion works
                    ' for them too.
                    For Each dataGridViewRow As DataGridViewRow In grdRelationships.Rows
                        If CInt(dataGridViewRow.Cells(1).Value) = DevReference Then
                            grdRelationships.ClearSelection()
                            grdRelationships.Rows(dataGridViewRow.Index).Selected = True
                            If dataGridViewRow.Index > 0 Then
                                ' Scrolls so that the row above the match is the first one
                                ' displayed, which keeps one row of context in view. For example,
                                ' a match at row 3 makes row 2 the first visible row.
                                grdRelationships.FirstDisplayedScrollingRowIndex = dataGridViewRow.Index - 1
                            Else
                                grdRelationships.FirstDisplayedScrollingRowIndex = dataGridViewRow.Index
                            End If
                            Exit For
                        End If
                    Next
                End If
        End Select


        ' ============================================================== 
        ' DEVICE MISC Values
        ' ============================================================== 
        lvMisc.Items.Clear()

        ' voice
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.AUTO_VOICE_COMMAND), "Voice Command")
        ' Control PopUp
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.CONTROL_POPUP), "Control PopUp")
        ' hidden
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.HIDDEN), "Hidden")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.INCLUDE_POWERFAIL), "Include Power Fail")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.MYHS_DEVICE_CHANGE_NOTIFY), "MyHs Device Change Notify")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.NO_GRAPHICS_DISPLAY), "No Graphics Display")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.NO_LOG), "No Log")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.NO_STATUS_DISPLAY), "No Status Display")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.NO_STATUS_TRIGGER), "No Status Trigger")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.SET_DOES_NOT_CHANGE_LAST_CHANGE), "Set Does Not Change Last Change")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.SHOW_VALUES), "Show Values")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.STATUS_ONLY), "Status Only")
        AddMiscItem(DC.MISC_Check(Nothing, Enums.dvMISC.VOICE_COMMAND_CONFIRM), "Voice Command Confirm")
        AddMiscItem(DC.Status_Support(Nothing), "Status Support")
        AddMiscItem(DC.Can_Dim(Nothing), "Can Dim")

        ' Reselects the misc row chosen earlier by its index, so the same field stays highlighted
        ' as the user moves between devices.
        lvMisc.Items(GlobalState.LastMiscFieldSelected).Selected = True


        ' ============================================================== 
        ' DEVICE EXTRA DATA
        ' ============================================================== 
        lstExtraData.Items.Clear()

        ' When extra data exists, both section headers are always added, even if a section has no
        ' items. Named items show as "key=value" and unnamed items by their position, starting at
        ' 0.
        PE = DC.PlugExtraData_Get(hs)
        If PE IsNot Nothing Then
            lstExtraData.Items.Add("NAMED ITEMS")
            VarStrings = PE.GetNamedKeys
            If VarStrings IsNot Nothing Then
                For Each s As String In VarStrings
                    DeviceStatus = GetPEDString(PE.GetNamed(s))
                    lstExtraData.Items.Add("  " & s & "=" & DeviceStatus)
                Next
            End If
            lstExtraData.Items.Add(" ")
            lstExtraData.Items.Add("UNNAMED ITEMS")
            VarObjects = PE.GetAllUnNamed
            If VarObjects IsNot Nothing Then
                For ItemIndex As Integer = 0 To VarObjects.Count - 1
                    DeviceStatus = GetPEDString(VarObjects(ItemIndex))
                    lstExtraData.Items.Add("  " & ItemIndex.ToString & "=" & DeviceStatus)
                Next
            End If
        End If

        Log(mName & " Complete")

    End Sub

    ''' <summary>
    ''' Formats one extra-data item by its runtime type name, compared in uppercase. A byte array
    ''' becomes hyphen-separated hex pairs through BitConverter; for example, the bytes {1, 171}
    ''' give "Byte[]=01-AB". A string is shown after "String=". Any other type shows only its type
    ''' name, such as "Int32", and Nothing shows "????".
    ''' </summary>
    Private Function GetPEDString(ByVal o As Object) As String
        If o IsNot Nothing Then
            Dim t As Type = o.GetType
            Select Case (t.Name.Trim.ToUpper)
                Case "BYTE[]"
                    Return "Byte[]=" & BitConverter.ToString(CType(o, Byte()))
                Case "STRING"
                    Return "String=" & CType(o, String)
                Case Else
                    Return t.Name
            End Select
        Else
            Return "????"
        End If
    End Function


    ''' <summary>
    ''' Adds one row to lvMisc. When Bold is True, the row gets a bold copy of its own font and red
    ''' text, which marks a set flag.
    ''' </summary>
    Friend Sub AddMiscItem(Bold As Boolean, ItemToAdd As String)
        Dim lvItem As ListViewItem = lvMisc.Items.Add(ItemToAdd)
        If Bold Then
            lvItem.Font = New Font(lvItem.Font, FontStyle.Bold)
            lvItem.ForeColor = Color.Red
        End If
    End Sub


    ''' <summary>
    ''' Puts the plain full name in both forms, with no "@@" in it, so switching modes gives the
    ''' same text. In name mode, a duplicated name still gets the warning prefix.
    ''' </summary>
    Private Sub picCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCopy.Click
        ClipDevRef = lblFullName.Text
        ClipName = ClipDevRef
        UpdateClipboard()
    End Sub

    Private Sub picValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picValue.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ' Each copy handler fills both forms so the radio buttons can switch between them without
        ' another click. The name form quotes FullName with Chr(34) and resolves it when the
        ' script runs. The ref form bakes in the ref of the device shown.
        ClipName = "@@.DeviceValueEx(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & "))"
        ClipDevRef = "@@.DeviceValueEx(" & DevReference.ToString() & ")"
        UpdateClipboard()
    End Sub

    Private Sub picStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStatus.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ' The name form looks the name up twice, once for the device and once for its value. With
        ' a reference of 42 and HsObject set to hs, the reference form becomes
        ' "hs.DeviceVSP_GetStatus(42,hs.DeviceValue(42),ePairStatusControl.Status)".
        ClipName = "@@.DeviceVSP_GetStatus(@@.GetDeviceRefByName(" &
      Chr(34) & FullName & Chr(34) & "),@@.DeviceValue(@@.GetDeviceRefByName(" &
      Chr(34) & FullName & Chr(34) & ")),ePairStatusControl.Status)"
        ClipDevRef = "@@.DeviceVSP_GetStatus(" & DevReference.ToString() &
      ",@@.DeviceValue(" & DevReference.ToString() & "),ePairStatusControl.Status)"
        UpdateClipboard()
    End Sub

    Private Sub picAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAddress.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ' The hs object appears here both as the caller and as the argument to Address, so the
        ' single Replace in UpdateClipboard fills in both places.
        ClipName = "(CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Address(@@))"
        ClipDevRef = "(CType(@@.GetDeviceByRef(" & DevReference.ToString() & "),Scheduler.Classes.DeviceClass).Address(@@))"
        UpdateClipboard()
    End Sub

    Private Sub picCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCode.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ClipName = "(CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Code(@@))"
        ClipDevRef = "(CType(@@.GetDeviceByRef(" & DevReference.ToString() & "),Scheduler.Classes.DeviceClass).Code(@@))"
        UpdateClipboard()
    End Sub

    Private Sub picString_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picString.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ' The name form uses the ByName call directly instead of wrapping GetDeviceRefByName.
        ClipName = "@@.DeviceStringByName(" & Chr(34) & FullName & Chr(34) & ")"
        ClipDevRef = "@@.DeviceString(" & DevReference.ToString() & ")"
        UpdateClipboard()
    End Sub

    ''' <summary>
    ''' Stores the mode and rewrites the clipboard from the snippet last built. Both radio handlers
    ''' read radUseDevRef.Checked, so the saved setting matches the radio group whichever handler
    ''' runs. Only the radUseName handler shows or hides picDevRef.
    ''' </summary>
    Private Sub radUseDevRef_CheckedChanged(sender As Object, e As EventArgs) _
    Handles radUseDevRef.CheckedChanged
        My.Settings.UseDevRef = radUseDevRef.Checked
        My.Settings.Save()
        UpdateClipboard()
    End Sub

    Private Sub radUseName_CheckedChanged(sender As Object, e As EventArgs) _
    Handles radUseName.CheckedChanged
        My.Settings.UseDevRef = radUseDevRef.Checked
        My.Settings.Save()
        If My.Settings.UseDevRef Then
            picDevRef.Hide()
        Else
            picDevRef.Show()
        End If
        UpdateClipboard()
    End Sub

    ''' <summary>
    ''' Turns the snippet last built into clipboard text. WritingToClipBoard makes a nested call
    ''' return without doing anything until the current write ends. The reference form is used as it
    ''' stands. The name form gets a warning prefix when the trimmed full name is a key in
    ''' GlobalState.DuplicateNames.
    ''' </summary>
    Private Sub UpdateClipboard()
        Dim SaveValue As String
        If WritingToClipBoard Then
            Exit Sub
        End If
        WritingToClipBoard = True

        If My.Settings.UseDevRef Then
            SaveValue = ClipDevRef.Replace("@@", My.Settings.HsObject)
        Else
            If GlobalState.DuplicateNames.Keys.Contains(lblFullName.Text.Trim) Then
                SaveValue = "[MULTIPLE DEVICES USE THIS NAME] " & ClipName.Replace("@@", My.Settings.HsObject)
            Else
                SaveValue = ClipName.Replace("@@", My.Settings.HsObject)
            End If
        End If

        Try
            ' The text is copied so it stays on the clipboard after the program exits, and the
            ' write is retried up to 3 times, 250 ms apart. If it still fails, the exception is
            ' logged and lblClipBoard keeps its previous text.
            Clipboard.SetDataObject(SaveValue, True, 3, 250)
            lblClipBoard.Text = SaveValue
        Catch ex As Exception
            Log("Exception writing to ClipBoard: " & ex.Message)
        End Try
        Log("Clipboard set to: " & SaveValue)
        WritingToClipBoard = False
    End Sub

    ''' <summary>
    ''' The reference form is the bare number with no "@@", so it reads the same whatever HsObject
    ''' holds.
    ''' </summary>
    Private Sub picDevRef_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDevRef.Click
        Dim FullName As String

        FullName = lblFullName.Text.Trim
        ClipName = "@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")"
        ClipDevRef = GlobalState.CurrentDevRef.ToString
        UpdateClipboard()
    End Sub

    Private Sub picDeviceTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDeviceTime.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ClipName = "@@.DeviceTimeByName(" & Chr(34) & FullName & Chr(34) & ")"
        ClipDevRef = "@@.DeviceTime(" & DevReference.ToString() & ")"
        UpdateClipboard()
    End Sub

    Private Sub picDeviceDateTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDeviceDateTime.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ClipName = "@@.DeviceDateTime(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & "))"
        ClipDevRef = "@@.DeviceDateTime(" & DevReference.ToString() & ")"
        UpdateClipboard()
    End Sub

    Private Sub picDeviceLastChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDeviceLastChange.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ClipName = "@@.DeviceLastChangeRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & "))"
        ClipDevRef = "@@.DeviceLastChangeRef(" & DevReference.ToString() & ")"
        UpdateClipboard()
    End Sub

    ''' <summary>
    ''' Finds the clicked row's control again by the label in column 3. Column 0 builds a copy
    ''' snippet and column 1 runs the control; clicks on other columns only do the lookup. A control
    ''' that has a range uses the value from GetRange as its ControlValue.
    ''' </summary>
    Private Sub grdCapi_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) _
    Handles grdCapi.CellContentClick
        Dim FullName As String
        Dim DevReference, RowNumber, colIndex As Integer
        Dim CapiString As String
        Dim isRange As Boolean = False

        colIndex = e.ColumnIndex
        RowNumber = e.RowIndex
        DevReference = GlobalState.CurrentDevRef
        FullName = lblFullName.Text

        Dim cc As CAPI.CAPIControl = hs.CAPIGetSingleControl(DevReference, True, grdCapi.Rows(RowNumber).Cells(3).Value.ToString, False, False)

        If Not IsNothing(cc) Then
            If Not IsNothing(cc.Range) Then
                isRange = True
            End If
        End If

        Select Case colIndex
            Case 0  '=================================================================================== COLUMN 0 (copy)
                If isRange Then
                    Dim r As Double = GetRange(cc)
                    ' The range form is three statements joined by CRLF: fetch the control, set
                    ' ControlValue to the value from GetRange, then run it. A control without a
                    ' range fits in one nested call.
                    ClipDevRef = _
                    "Dim cc as HomeSeerAPI.CAPI.CAPIControl = @@.CAPIGetSingleControl(" & _
                    DevReference.ToString & ", True, " & Chr(34) & grdCapi.Rows(RowNumber).Cells(3).Value.ToString & Chr(34) & ", False, False)"
                    ClipDevRef &= vbCrLf & "cc.ControlValue = " & r.ToString
                    ClipDevRef &= vbCrLf & "Dim cr as HomeSeerAPI.CAPI.CAPIControlResponse = @@.CAPIControlHandler(cc)"
                    ClipName = _
                   "Dim cc as HomeSeerAPI.CAPI.CAPIControl = @@.CAPIGetSingleControl(@@.GetDeviceRefByName(" &
                     Chr(34) & FullName & Chr(34) & "), True, " & Chr(34) & grdCapi.Rows(RowNumber).Cells(3).Value.ToString & Chr(34) & ", False, False)"
                    ClipName &= vbCrLf & "cc.ControlValue = " & r.ToString
                    ClipName &= vbCrLf & "Dim cr as HomeSeerAPI.CAPI.CAPIControlResponse = @@.CAPIControlHandler(cc)"
                Else
                    CapiString = grdCapi.Rows(RowNumber).Cells(3).Value.ToString
                    ClipDevRef = "@@.CAPIControlHandler(@@.CAPIGetSingleControl(" &
               DevReference.ToString & ",True," & Chr(34) & CapiString & Chr(34) & ",False,False))"
                    ClipName = "@@.CAPIControlHandler(@@.CAPIGetSingleControl(@@.GetDeviceRefByName(" &
                     Chr(34) & FullName & Chr(34) & "),True," & Chr(34) & CapiString & Chr(34) & ",False,False))"
                End If
                UpdateClipboard()
            Case 1  '=================================================================================== COLUMN 1 (execute)
                If isRange Then
                    Dim r As Double = GetRange(cc)
                    cc.ControlValue = r
                    hs.CAPIControlHandler(cc)
                Else
                    hs.CAPIControlHandler(cc)
                End If
                ' The tab control is hidden while the UI thread sleeps for 2000 ms and the device
                ' is re-read, then shown again. The form does not respond during that pause.
                tabctrlDeviceInfo.Hide()
                System.Threading.Thread.Sleep(2000)
                DisplayDeviceInfo()
                tabctrlDeviceInfo.Show()
        End Select
    End Sub

    Private Sub picCAPIStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCAPIStatus.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ' The snippet reads only the Status member of the returned status, matching the
        ' txtCAPIStatus box.
        ClipDevRef = "@@.CAPIGetStatus(" & DevReference.ToString() & ").Status"
        ClipName = "@@.CAPIGetStatus(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")).Status"
        UpdateClipboard()
    End Sub

    Private Sub picDeviceType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDeviceType.Click
        Dim FullName As String
        Dim DevReference As Integer

        FullName = lblFullName.Text.Trim
        DevReference = GlobalState.CurrentDevRef
        ' This snippet is a full declaration, "Dim s as String = …", so it pastes as a statement
        ' rather than as an expression.
        ClipName = "Dim s as String = CType(@@.GetDeviceByRef(@@.GetDeviceRefByName(" & Chr(34) & FullName & Chr(34) & ")),Scheduler.Classes.DeviceClass).Device_Type_String(@@)"
        ClipDevRef = "Dim s as String = CType(@@.GetDeviceByRef(" & DevReference.ToString() & "),Scheduler.Classes.DeviceClass).Device_Type_String(@@)"
        UpdateClipboard()
    End Sub


    ''' <summary>
    ''' The setting is saved on every keystroke. Outside startup the clipboard is cleared, so a
    ''' snippet built with the previous object name no longer sits there; the next copy uses the new
    ''' text.
    ''' </summary>
    Private Sub txtHs3Object_TextChanged(sender As Object, e As EventArgs) _
    Handles txtHs3Object.TextChanged
        My.Settings.HsObject = txtHs3Object.Text
        My.Settings.Save()
        If Not GlobalState.ProgramStartingUp Then
            Try
                Clipboard.Clear()
            Catch ex As Exception
                Log("txtHs3Object TextChanged.  Exception= " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the form position on every move, except while GlobalState.ProgramStartingUp is set.
    ''' </summary>
    Private Sub frmMain_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If Not GlobalState.ProgramStartingUp Then
            My.Settings.FormTop = Me.Top
            My.Settings.FormLeft = Me.Left
            My.Settings.Save()
        End If
    End Sub


End Class
