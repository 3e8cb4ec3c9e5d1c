Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents colDisplay As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabMisc As System.Windows.Forms.TabPage
    Friend WithEvents lvMisc As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents picMisc As System.Windows.Forms.PictureBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboEvents As System.Windows.Forms.ComboBox
    Friend WithEvents txtScriptEntryPoint As System.Windows.Forms.TextBox
    Friend WithEvents btnEvent As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnRunScript As System.Windows.Forms.Button
    Friend WithEvents txtScriptName As System.Windows.Forms.TextBox
    Friend WithEvents txtScriptParms As System.Windows.Forms.TextBox
    Friend WithEvents TabConnect As System.Windows.Forms.TabPage
    Friend WithEvents txtConnectError As System.Windows.Forms.TextBox
    Friend WithEvents lblConnected As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtIpAddr As System.Windows.Forms.TextBox
    Friend WithEvents chkDebug As System.Windows.Forms.CheckBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents webDevString As System.Windows.Forms.WebBrowser
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents picStatusImage As System.Windows.Forms.PictureBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents picValueGraphic As System.Windows.Forms.PictureBox
    Friend WithEvents lblNoGraphic As System.Windows.Forms.Label
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents lblGraphicText As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lstDuplicateNames As System.Windows.Forms.ListBox
    Friend WithEvents tabExtraData As System.Windows.Forms.TabPage
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lstExtraData As System.Windows.Forms.ListBox

End Class
