''' <summary>
''' Dialog that, on load, places itself beside the main form's device grid and returns OK from its
''' button; MainForm must be set before showing, since Load reads its layout.
''' </summary>
Public Class frmSelectValue

    Friend MainForm As frmMain

    Private Sub frmSelectValue_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Skipping the first two grid columns puts the dialog's left edge just past them.
        Me.Left = MainForm.Left + MainForm.grdCapi.Left + MainForm.grdCapi.Columns(0).Width + MainForm.grdCapi.Columns(1).Width + MainForm.tabctrlDeviceInfo.Left + 25
        Me.Top = MainForm.Top + MainForm.grdCapi.Top + MainForm.grdCapi.ColumnHeadersHeight + MainForm.tabctrlDeviceInfo.Top + My.Computer.Screen.WorkingArea.Top + 35
    End Sub

    Private Sub btnOkay_Click(sender As System.Object, e As System.EventArgs) Handles btnOkay.Click
        ' Ends ShowDialog, which only hides the form, so the chosen value stays readable.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
