' Keeps the main form's controls sized to the window, and re-filters the device grid whenever a
' filter control changes, saving the chosen value to user settings. Filter handlers return early
' while GlobalState.ProgramStartingUp is set, so startup changes neither re-filter nor rewrite
' settings. Clicking the value graphic builds two clipboard snippets for the current device, and
' the browser's load completion is recorded in GlobalState.DocumentLoaded.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keep controls correctly sized/positioned after resize.

        tabctrlDeviceInfo.Height = Me.Height - tabctrlDeviceInfo.Top - 50
        ' The inner controls are sized from the tab control's new height. For example, with a form
        ' height of 700 and a tab top of 100, the tab is 550 high and grdDevices is 475.
        grdDevices.Height = tabctrlDeviceInfo.Height - 75
        grdCapi.Height = tabctrlDeviceInfo.Height - 50
        lstVsPairs.Height = tabctrlDeviceInfo.Height - 175
        grdRelationships.Height = tabctrlDeviceInfo.Height - 60
        tabctrlDeviceInfo.Width = Me.Width - tabctrlDeviceInfo.Left - 25
        grdDevices.Width = tabctrlDeviceInfo.Width - 15

        lblClipBoard.Width = Me.Width - 190
        rtfHoverData.Width = Me.Width - 190

        ' This is reassigned on every resize, so the form cannot be dragged smaller than these
        ' bounds.
        MinimumSize = New Size(MinFormWidth, MinFormHeight)
    End Sub


    Private Sub btnResetFilters_Click(sender As Object, e As EventArgs) Handles btnResetFilters.Click
        ResetFilters()
    End Sub


    Private Sub cboLocation2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLocation2.SelectedIndexChanged
        If GlobalState.ProgramStartingUp Then Exit Sub
        FilterDeviceGrid()
        ' The grid is filtered before saving, and the selection is stored trimmed and uppercased.
        My.Settings.Location2 = (cboLocation2.Items(cboLocation2.SelectedIndex).trim.toupper)
        My.Settings.Save()
    End Sub
    Private Sub cboLocation1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLocation1.SelectedIndexChanged
        If GlobalState.ProgramStartingUp Then Exit Sub
        FilterDeviceGrid()
        My.Settings.Location1 = (cboLocation1.Items(cboLocation1.SelectedIndex).trim.toupper)
        My.Settings.Save()
    End Sub
    Private Sub cboDevType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDevType.SelectedIndexChanged
        If GlobalState.ProgramStartingUp Then Exit Sub
        FilterDeviceGrid()
        My.Settings.DevType = (cboDevType.Items(cboDevType.SelectedIndex).trim.toupper)
        My.Settings.Save()
    End Sub
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        If GlobalState.ProgramStartingUp Then Exit Sub
        FilterDeviceGrid()
        ' The search text is saved exactly as typed, with no trimming or case change, on every
        ' change.
        My.Settings.SearchString = txtSearch.Text
        My.Settings.Save()
    End Sub


    Private Sub picValueGraphic_Click(sender As Object, e As EventArgs) Handles picValueGraphic.Click
        Dim DevName As String = lblFullName.Text.Trim
        Dim DevRef As Integer = GlobalState.CurrentDevRef
        ' ClipName looks the device up by its name when the snippet runs, while ClipDevRef embeds
        ' the numeric reference. UpdateClipboard uses both.
        ClipName = "Dim s as String = @@.DeviceVGP_GetGraphic(@@.GetDeviceRefByName(""" & DevName & """),@@.DeviceValueEx(@@.GetDeviceRefByName(""" & DevName & """)))"
        ClipDevRef = "Dim s as String = @@.DeviceVGP_GetGraphic(" & DevRef.ToString & ",@@.DeviceValueEx(" & DevRef.ToString & "))"
        UpdateClipboard()
    End Sub


    Private Sub webDevString_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles webDevString.DocumentCompleted
        GlobalState.DocumentLoaded = True
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Calling this in Finally means the base form is disposed even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
