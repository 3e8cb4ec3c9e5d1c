Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblIpAddress = New System.Windows.Forms.Label
        Me.tmrStartup = New System.Windows.Forms.Timer(Me.components)
        Me.lblMessages = New System.Windows.Forms.Label
        Me.lblClipBoard = New System.Windows.Forms.Label
        Me.lblClipLabel = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.radUseName = New System.Windows.Forms.RadioButton
        Me.radUseDevRef = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtHs3Object = New System.Windows.Forms.TextBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.tmrChangeDevice = New System.Windows.Forms.Timer(Me.components)
        Me.tipDebugFile = New System.Windows.Forms.ToolTip(Me.components)
        Me.tipDeviceInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTonBridIcon = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNewVersion = New System.Windows.Forms.Button
        Me.dlgCsvFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.lblFullName = New System.Windows.Forms.Label
        Me.lblDevReference = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTopCode = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblTopAddress = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblTopDevType = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblTopCapiValue = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtTopCapiStatus = New System.Windows.Forms.TextBox
        Me.txtTopStatus = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblTopDeviceValue = New System.Windows.Forms.Label
        Me.rtfHoverData = New System.Windows.Forms.RichTextBox
        Me.tabctrlDeviceInfo = New System.Windows.Forms.TabControl
        Me.tabSelectDevice = New System.Windows.Forms.TabPage
        Me.btnResetFilters = New System.Windows.Forms.Button
        Me.lblDevType = New System.Windows.Forms.Label
        Me.cboDevType = New System.Windows.Forms.ComboBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblLocation2 = New System.Windows.Forms.Label
        Me.cboLocation2 = New System.Windows.Forms.ComboBox
        Me.cboLocation1 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.btnSaveDevices = New System.Windows.Forms.Button
        Me.grdDevices = New System.Windows.Forms.DataGridView
        Me.tabDeviceInfo = New System.Windows.Forms.TabPage
        Me.picDeviceInfoAPI = New System.Windows.Forms.PictureBox
        Me.picDeviceInfoSubType = New System.Windows.Forms.PictureBox
        Me.picDeviceInfoType = New System.Windows.Forms.PictureBox
        Me.picInterface = New System.Windows.Forms.PictureBox
        Me.lblLocationAlias = New System.Windows.Forms.Label
        Me.LblLocation2Alias = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.LabelName = New System.Windows.Forms.Label
        Me.LabelLocation = New System.Windows.Forms.Label
        Me.LabelLocation2 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblDeviceTypeDeviceInfo = New System.Windows.Forms.Label
        Me.lblInterface = New System.Windows.Forms.Label
        Me.lblCode = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblDevRef = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblDeviceTime = New System.Windows.Forms.Label
        Me.lblDeviceDateTime = New System.Windows.Forms.Label
        Me.lblDeviceLastChange = New System.Windows.Forms.Label
        Me.label45 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblDeviceInfo = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblDeviceSubType = New System.Windows.Forms.Label
        Me.lblDeviceApi = New System.Windows.Forms.Label
        Me.lblDeviceType = New System.Windows.Forms.Label
        Me.picLocation2Alias = New System.Windows.Forms.PictureBox
        Me.picLocationAlias = New System.Windows.Forms.PictureBox
        Me.picLocation2 = New System.Windows.Forms.PictureBox
        Me.picName = New System.Windows.Forms.PictureBox
        Me.picLocation = New System.Windows.Forms.PictureBox
        Me.picDeviceType = New System.Windows.Forms.PictureBox
        Me.picAddress = New System.Windows.Forms.PictureBox
        Me.picCode = New System.Windows.Forms.PictureBox
        Me.picDevRef = New System.Windows.Forms.PictureBox
        Me.picDeviceTime = New System.Windows.Forms.PictureBox
        Me.picDeviceDateTime = New System.Windows.Forms.PictureBox
        Me.picDeviceLastChange = New System.Windows.Forms.PictureBox
        Me.TabCAPI = New System.Windows.Forms.TabPage
        Me.txtCAPIValue = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtCAPIStatus = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.grdCapi = New System.Windows.Forms.DataGridView
        Me.colCopy = New System.Windows.Forms.DataGridViewImageColumn
        Me.colExecute = New System.Windows.Forms.DataGridViewButtonColumn
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLabel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label26 = New System.Windows.Forms.Label
        Me.picCAPIValue = New System.Windows.Forms.PictureBox
        Me.picControlUse = New System.Windows.Forms.PictureBox
        Me.lstControlUse = New System.Windows.Forms.ListBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.picCAPIStatus = New System.Windows.Forms.PictureBox
        Me.TabPairs = New System.Windows.Forms.TabPage
        Me.lblGraphicText = New System.Windows.Forms.Label
        Me.lblNoGraphic = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblValue = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.picValueGraphic = New System.Windows.Forms.PictureBox
        Me.picStatusImage = New System.Windows.Forms.PictureBox
        Me.picValue = New System.Windows.Forms.PictureBox
        Me.picStatus = New System.Windows.Forms.PictureBox
        Me.lstVsPairs = New System.Windows.Forms.ListBox
        Me.TabString = New System.Windows.Forms.TabPage
        Me.Label36 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.webDevString = New System.Windows.Forms.WebBrowser
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtString = New System.Windows.Forms.TextBox
        Me.picString = New System.Windows.Forms.PictureBox
        Me.TabRelationships = New System.Windows.Forms.TabPage
        Me.grdRelationships = New System.Windows.Forms.DataGridView
        Me.colNode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDevRef = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDisplay = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabMisc = New System.Windows.Forms.TabPage
        Me.Label41 = New System.Windows.Forms.Label
        Me.lstDuplicateNames = New System.Windows.Forms.ListBox
        Me.lvMisc = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.picMisc = New System.Windows.Forms.PictureBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboEvents = New System.Windows.Forms.ComboBox
        Me.txtScriptEntryPoint = New System.Windows.Forms.TextBox
        Me.btnEvent = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.btnRunScript = New System.Windows.Forms.Button
        Me.txtScriptName = New System.Windows.Forms.TextBox
        Me.txtScriptParms = New System.Windows.Forms.TextBox
        Me.tabExtraData = New System.Windows.Forms.TabPage
        Me.Label42 = New System.Windows.Forms.Label
        Me.lstExtraData = New System.Windows.Forms.ListBox
        Me.TabConnect = New System.Windows.Forms.TabPage
        Me.txtConnectError = New System.Windows.Forms.TextBox
        Me.lblConnected = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtIpAddr = New System.Windows.Forms.TextBox
        Me.chkDebug = New System.Windows.Forms.CheckBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.lblLoading = New System.Windows.Forms.Label
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.picCopy = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.tabctrlDeviceInfo.SuspendLayout()
        Me.tabSelectDevice.SuspendLayout()
        CType(Me.grdDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDeviceInfo.SuspendLayout()
        CType(Me.picDeviceInfoAPI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeviceInfoSubType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeviceInfoType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInterface, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLocation2Alias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLocationAlias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLocation2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeviceType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDevRef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeviceTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeviceDateTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeviceLastChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCAPI.SuspendLayout()
        CType(Me.grdCapi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCAPIValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picControlUse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCAPIStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPairs.SuspendLayout()
        CType(Me.picValueGraphic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabString.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picString, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRelationships.SuspendLayout()
        CType(Me.grdRelationships, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMisc.SuspendLayout()
        CType(Me.picMisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExtraData.SuspendLayout()
        Me.TabConnect.SuspendLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblIpAddress
        '
        Me.lblIpAddress.AutoSize = True
        Me.lblIpAddress.Location = New System.Drawing.Point(386, 12)
        Me.lblIpAddress.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblIpAddress.Name = "lblIpAddress"
        Me.lblIpAddress.Size = New System.Drawing.Size(82, 25)
        Me.lblIpAddress.TabIndex = 4
        Me.lblIpAddress.Text = "IP Addr"
        '
        'tmrStartup
        '
        '
        'lblMessages
        '
        Me.lblMessages.AutoSize = True
        Me.lblMessages.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessages.Location = New System.Drawing.Point(718, 6)
        Me.lblMessages.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblMessages.Name = "lblMessages"
        Me.lblMessages.Size = New System.Drawing.Size(146, 31)
        Me.lblMessages.TabIndex = 5
        Me.lblMessages.Text = "Messages"
        '
        'lblClipBoard
        '
        Me.lblClipBoard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClipBoard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClipBoard.Location = New System.Drawing.Point(333, 11)
        Me.lblClipBoard.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblClipBoard.Name = "lblClipBoard"
        Me.lblClipBoard.Size = New System.Drawing.Size(1231, 133)
        Me.lblClipBoard.TabIndex = 12
        Me.lblClipBoard.Text = "xxxx"
        '
        'lblClipLabel
        '
        Me.lblClipLabel.AutoSize = True
        Me.lblClipLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClipLabel.Location = New System.Drawing.Point(221, 11)
        Me.lblClipLabel.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblClipLabel.Name = "lblClipLabel"
        Me.lblClipLabel.Size = New System.Drawing.Size(111, 26)
        Me.lblClipLabel.TabIndex = 13
        Me.lblClipLabel.Text = "Clipboard:"
        Me.lblClipLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.radUseName)
        Me.Panel1.Controls.Add(Me.radUseDevRef)
        Me.Panel1.Location = New System.Drawing.Point(186, 42)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(146, 81)
        Me.Panel1.TabIndex = 15
        '
        'radUseName
        '
        Me.radUseName.AutoSize = True
        Me.radUseName.Location = New System.Drawing.Point(6, 44)
        Me.radUseName.Margin = New System.Windows.Forms.Padding(6)
        Me.radUseName.Name = "radUseName"
        Me.radUseName.Size = New System.Drawing.Size(99, 29)
        Me.radUseName.TabIndex = 1
        Me.radUseName.Text = "Name"
        Me.radUseName.UseVisualStyleBackColor = True
        '
        'radUseDevRef
        '
        Me.radUseDevRef.AutoSize = True
        Me.radUseDevRef.Checked = True
        Me.radUseDevRef.Location = New System.Drawing.Point(6, 6)
        Me.radUseDevRef.Margin = New System.Windows.Forms.Padding(6)
        Me.radUseDevRef.Name = "radUseDevRef"
        Me.radUseDevRef.Size = New System.Drawing.Size(114, 29)
        Me.radUseDevRef.TabIndex = 0
        Me.radUseDevRef.TabStop = True
        Me.radUseDevRef.Text = "DevRef"
        Me.radUseDevRef.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(17, 13)
        Me.Label17.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(127, 25)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "HS3 Object:"
        '
        'txtHs3Object
        '
        Me.txtHs3Object.Location = New System.Drawing.Point(45, 44)
        Me.txtHs3Object.Margin = New System.Windows.Forms.Padding(6)
        Me.txtHs3Object.Name = "txtHs3Object"
        Me.txtHs3Object.Size = New System.Drawing.Size(83, 31)
        Me.txtHs3Object.TabIndex = 17
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(1460, 226)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(6)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(104, 38)
        Me.btnRefresh.TabIndex = 18
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'tmrChangeDevice
        '
        '
        'btnNewVersion
        '
        Me.btnNewVersion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNewVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewVersion.ForeColor = System.Drawing.Color.Red
        Me.btnNewVersion.Location = New System.Drawing.Point(1202, 147)
        Me.btnNewVersion.Name = "btnNewVersion"
        Me.btnNewVersion.Size = New System.Drawing.Size(359, 46)
        Me.btnNewVersion.TabIndex = 73
        Me.btnNewVersion.Text = "Version 10.99 Available"
        Me.btnNewVersion.UseVisualStyleBackColor = True
        '
        'dlgCsvFolder
        '
        Me.dlgCsvFolder.Description = "Enter Folder to Save CSV File "
        Me.dlgCsvFolder.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'lblFullName
        '
        Me.lblFullName.AutoSize = True
        Me.lblFullName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFullName.Location = New System.Drawing.Point(70, 162)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Size = New System.Drawing.Size(83, 25)
        Me.lblFullName.TabIndex = 74
        Me.lblFullName.Text = "Label1"
        '
        'lblDevReference
        '
        Me.lblDevReference.AutoSize = True
        Me.lblDevReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevReference.Location = New System.Drawing.Point(7, 120)
        Me.lblDevReference.Name = "lblDevReference"
        Me.lblDevReference.Size = New System.Drawing.Size(96, 25)
        Me.lblDevReference.TabIndex = 75
        Me.lblDevReference.Text = "DevRef:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 25)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "Code:"
        '
        'lblTopCode
        '
        Me.lblTopCode.AutoSize = True
        Me.lblTopCode.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblTopCode.Location = New System.Drawing.Point(89, 199)
        Me.lblTopCode.Name = "lblTopCode"
        Me.lblTopCode.Size = New System.Drawing.Size(89, 25)
        Me.lblTopCode.TabIndex = 77
        Me.lblTopCode.Text = "Label27"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(174, 199)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 25)
        Me.Label27.TabIndex = 78
        Me.Label27.Text = "Address:"
        '
        'lblTopAddress
        '
        Me.lblTopAddress.AutoSize = True
        Me.lblTopAddress.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblTopAddress.Location = New System.Drawing.Point(278, 198)
        Me.lblTopAddress.Name = "lblTopAddress"
        Me.lblTopAddress.Size = New System.Drawing.Size(89, 25)
        Me.lblTopAddress.TabIndex = 79
        Me.lblTopAddress.Text = "Label28"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(714, 161)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(104, 25)
        Me.Label28.TabIndex = 80
        Me.Label28.Text = "Dev Type"
        '
        'lblTopDevType
        '
        Me.lblTopDevType.AutoSize = True
        Me.lblTopDevType.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblTopDevType.Location = New System.Drawing.Point(824, 162)
        Me.lblTopDevType.Name = "lblTopDevType"
        Me.lblTopDevType.Size = New System.Drawing.Size(89, 25)
        Me.lblTopDevType.TabIndex = 81
        Me.lblTopDevType.Text = "Label29"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(35, 231)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(117, 25)
        Me.Label37.TabIndex = 82
        Me.Label37.Text = "CapiValue:"
        '
        'lblTopCapiValue
        '
        Me.lblTopCapiValue.AutoSize = True
        Me.lblTopCapiValue.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblTopCapiValue.Location = New System.Drawing.Point(149, 231)
        Me.lblTopCapiValue.Name = "lblTopCapiValue"
        Me.lblTopCapiValue.Size = New System.Drawing.Size(89, 25)
        Me.lblTopCapiValue.TabIndex = 83
        Me.lblTopCapiValue.Text = "Label29"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(473, 234)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(79, 25)
        Me.Label29.TabIndex = 84
        Me.Label29.Text = "Status:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(905, 234)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(123, 25)
        Me.Label32.TabIndex = 86
        Me.Label32.Text = "CapiStatus:"
        '
        'txtTopCapiStatus
        '
        Me.txtTopCapiStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTopCapiStatus.Location = New System.Drawing.Point(1034, 226)
        Me.txtTopCapiStatus.Multiline = True
        Me.txtTopCapiStatus.Name = "txtTopCapiStatus"
        Me.txtTopCapiStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTopCapiStatus.Size = New System.Drawing.Size(407, 77)
        Me.txtTopCapiStatus.TabIndex = 93
        Me.txtTopCapiStatus.Text = "Status"
        '
        'txtTopStatus
        '
        Me.txtTopStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTopStatus.Location = New System.Drawing.Point(558, 226)
        Me.txtTopStatus.Multiline = True
        Me.txtTopStatus.Name = "txtTopStatus"
        Me.txtTopStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTopStatus.Size = New System.Drawing.Size(333, 75)
        Me.txtTopStatus.TabIndex = 94
        Me.txtTopStatus.Text = "Status"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(13, 260)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(139, 25)
        Me.Label35.TabIndex = 95
        Me.Label35.Text = "DeviceValue:"
        '
        'lblTopDeviceValue
        '
        Me.lblTopDeviceValue.AutoSize = True
        Me.lblTopDeviceValue.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblTopDeviceValue.Location = New System.Drawing.Point(149, 260)
        Me.lblTopDeviceValue.Name = "lblTopDeviceValue"
        Me.lblTopDeviceValue.Size = New System.Drawing.Size(89, 25)
        Me.lblTopDeviceValue.TabIndex = 96
        Me.lblTopDeviceValue.Text = "Label29"
        '
        'rtfHoverData
        '
        Me.rtfHoverData.Location = New System.Drawing.Point(333, 11)
        Me.rtfHoverData.Name = "rtfHoverData"
        Me.rtfHoverData.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfHoverData.Size = New System.Drawing.Size(1228, 133)
        Me.rtfHoverData.TabIndex = 99
        Me.rtfHoverData.Text = ""
        '
        'tabctrlDeviceInfo
        '
        Me.tabctrlDeviceInfo.Controls.Add(Me.tabSelectDevice)
        Me.tabctrlDeviceInfo.Controls.Add(Me.tabDeviceInfo)
        Me.tabctrlDeviceInfo.Controls.Add(Me.TabCAPI)
        Me.tabctrlDeviceInfo.Controls.Add(Me.TabPairs)
        Me.tabctrlDeviceInfo.Controls.Add(Me.TabString)
        Me.tabctrlDeviceInfo.Controls.Add(Me.TabRelationships)
        Me.tabctrlDeviceInfo.Controls.Add(Me.TabMisc)
        Me.tabctrlDeviceInfo.Controls.Add(Me.tabExtraData)
        Me.tabctrlDeviceInfo.Controls.Add(Me.TabConnect)
        Me.tabctrlDeviceInfo.Location = New System.Drawing.Point(22, 307)
        Me.tabctrlDeviceInfo.Name = "tabctrlDeviceInfo"
        Me.tabctrlDeviceInfo.SelectedIndex = 0
        Me.tabctrlDeviceInfo.Size = New System.Drawing.Size(1520, 847)
        Me.tabctrlDeviceInfo.TabIndex = 100
        '
        'tabSelectDevice
        '
        Me.tabSelectDevice.Controls.Add(Me.btnResetFilters)
        Me.tabSelectDevice.Controls.Add(Me.lblDevType)
        Me.tabSelectDevice.Controls.Add(Me.cboDevType)
        Me.tabSelectDevice.Controls.Add(Me.lblLocation)
        Me.tabSelectDevice.Controls.Add(Me.lblLocation2)
        Me.tabSelectDevice.Controls.Add(Me.cboLocation2)
        Me.tabSelectDevice.Controls.Add(Me.cboLocation1)
        Me.tabSelectDevice.Controls.Add(Me.Label21)
        Me.tabSelectDevice.Controls.Add(Me.txtSearch)
        Me.tabSelectDevice.Controls.Add(Me.btnSaveDevices)
        Me.tabSelectDevice.Controls.Add(Me.grdDevices)
        Me.tabSelectDevice.Location = New System.Drawing.Point(8, 39)
        Me.tabSelectDevice.Name = "tabSelectDevice"
        Me.tabSelectDevice.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSelectDevice.Size = New System.Drawing.Size(1504, 800)
        Me.tabSelectDevice.TabIndex = 6
        Me.tabSelectDevice.Text = "Select Device"
        Me.tabSelectDevice.UseVisualStyleBackColor = True
        '
        'btnResetFilters
        '
        Me.btnResetFilters.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetFilters.Location = New System.Drawing.Point(1376, 2)
        Me.btnResetFilters.Name = "btnResetFilters"
        Me.btnResetFilters.Size = New System.Drawing.Size(114, 38)
        Me.btnResetFilters.TabIndex = 79
        Me.btnResetFilters.Text = "Reset"
        Me.btnResetFilters.UseVisualStyleBackColor = True
        '
        'lblDevType
        '
        Me.lblDevType.AutoSize = True
        Me.lblDevType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevType.Location = New System.Drawing.Point(767, 11)
        Me.lblDevType.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDevType.Name = "lblDevType"
        Me.lblDevType.Size = New System.Drawing.Size(143, 26)
        Me.lblDevType.TabIndex = 78
        Me.lblDevType.Text = "Device Type"
        '
        'cboDevType
        '
        Me.cboDevType.FormattingEnabled = True
        Me.cboDevType.Location = New System.Drawing.Point(658, 37)
        Me.cboDevType.Margin = New System.Windows.Forms.Padding(6)
        Me.cboDevType.Name = "cboDevType"
        Me.cboDevType.Size = New System.Drawing.Size(499, 33)
        Me.cboDevType.TabIndex = 77
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(365, 11)
        Me.lblLocation.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(102, 26)
        Me.lblLocation.TabIndex = 76
        Me.lblLocation.Text = "Location"
        '
        'lblLocation2
        '
        Me.lblLocation2.AutoSize = True
        Me.lblLocation2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation2.Location = New System.Drawing.Point(21, 11)
        Me.lblLocation2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblLocation2.Name = "lblLocation2"
        Me.lblLocation2.Size = New System.Drawing.Size(115, 26)
        Me.lblLocation2.TabIndex = 75
        Me.lblLocation2.Text = "Location2"
        '
        'cboLocation2
        '
        Me.cboLocation2.FormattingEnabled = True
        Me.cboLocation2.Location = New System.Drawing.Point(9, 37)
        Me.cboLocation2.Margin = New System.Windows.Forms.Padding(6)
        Me.cboLocation2.Name = "cboLocation2"
        Me.cboLocation2.Size = New System.Drawing.Size(332, 33)
        Me.cboLocation2.TabIndex = 74
        '
        'cboLocation1
        '
        Me.cboLocation1.FormattingEnabled = True
        Me.cboLocation1.Location = New System.Drawing.Point(351, 37)
        Me.cboLocation1.Margin = New System.Windows.Forms.Padding(6)
        Me.cboLocation1.Name = "cboLocation1"
        Me.cboLocation1.Size = New System.Drawing.Size(295, 33)
        Me.cboLocation1.TabIndex = 73
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(1183, 11)
        Me.Label21.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 26)
        Me.Label21.TabIndex = 72
        Me.Label21.Tag = " "
        Me.Label21.Text = "Search"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(1169, 37)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(6)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(171, 31)
        Me.txtSearch.TabIndex = 68
        '
        'btnSaveDevices
        '
        Me.btnSaveDevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveDevices.Location = New System.Drawing.Point(1376, 42)
        Me.btnSaveDevices.Name = "btnSaveDevices"
        Me.btnSaveDevices.Size = New System.Drawing.Size(114, 38)
        Me.btnSaveDevices.TabIndex = 5
        Me.btnSaveDevices.Text = "Save"
        Me.btnSaveDevices.UseVisualStyleBackColor = True
        '
        'grdDevices
        '
        Me.grdDevices.AllowUserToAddRows = False
        Me.grdDevices.AllowUserToDeleteRows = False
        Me.grdDevices.AllowUserToResizeColumns = False
        Me.grdDevices.AllowUserToResizeRows = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.grdDevices.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.grdDevices.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDevices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdDevices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDevices.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdDevices.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdDevices.Location = New System.Drawing.Point(6, 81)
        Me.grdDevices.MultiSelect = False
        Me.grdDevices.Name = "grdDevices"
        Me.grdDevices.RowHeadersVisible = False
        Me.grdDevices.RowHeadersWidth = 82
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDevices.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.grdDevices.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.grdDevices.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDevices.RowTemplate.Height = 20
        Me.grdDevices.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDevices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDevices.ShowEditingIcon = False
        Me.grdDevices.Size = New System.Drawing.Size(1484, 713)
        Me.grdDevices.TabIndex = 4
        '
        'tabDeviceInfo
        '
        Me.tabDeviceInfo.Controls.Add(Me.picDeviceInfoAPI)
        Me.tabDeviceInfo.Controls.Add(Me.picDeviceInfoSubType)
        Me.tabDeviceInfo.Controls.Add(Me.picDeviceInfoType)
        Me.tabDeviceInfo.Controls.Add(Me.picInterface)
        Me.tabDeviceInfo.Controls.Add(Me.lblLocationAlias)
        Me.tabDeviceInfo.Controls.Add(Me.LblLocation2Alias)
        Me.tabDeviceInfo.Controls.Add(Me.Label38)
        Me.tabDeviceInfo.Controls.Add(Me.Label39)
        Me.tabDeviceInfo.Controls.Add(Me.LabelName)
        Me.tabDeviceInfo.Controls.Add(Me.LabelLocation)
        Me.tabDeviceInfo.Controls.Add(Me.LabelLocation2)
        Me.tabDeviceInfo.Controls.Add(Me.Label34)
        Me.tabDeviceInfo.Controls.Add(Me.Label33)
        Me.tabDeviceInfo.Controls.Add(Me.Label31)
        Me.tabDeviceInfo.Controls.Add(Me.Label9)
        Me.tabDeviceInfo.Controls.Add(Me.lblAddress)
        Me.tabDeviceInfo.Controls.Add(Me.Label5)
        Me.tabDeviceInfo.Controls.Add(Me.lblDeviceTypeDeviceInfo)
        Me.tabDeviceInfo.Controls.Add(Me.lblInterface)
        Me.tabDeviceInfo.Controls.Add(Me.lblCode)
        Me.tabDeviceInfo.Controls.Add(Me.Label25)
        Me.tabDeviceInfo.Controls.Add(Me.Label6)
        Me.tabDeviceInfo.Controls.Add(Me.lblDevRef)
        Me.tabDeviceInfo.Controls.Add(Me.Label3)
        Me.tabDeviceInfo.Controls.Add(Me.Label10)
        Me.tabDeviceInfo.Controls.Add(Me.Label11)
        Me.tabDeviceInfo.Controls.Add(Me.lblDeviceTime)
        Me.tabDeviceInfo.Controls.Add(Me.lblDeviceDateTime)
        Me.tabDeviceInfo.Controls.Add(Me.lblDeviceLastChange)
        Me.tabDeviceInfo.Controls.Add(Me.label45)
        Me.tabDeviceInfo.Controls.Add(Me.Label16)
        Me.tabDeviceInfo.Controls.Add(Me.lblDeviceInfo)
        Me.tabDeviceInfo.Controls.Add(Me.Label15)
        Me.tabDeviceInfo.Controls.Add(Me.lblDeviceSubType)
        Me.tabDeviceInfo.Controls.Add(Me.lblDeviceApi)
        Me.tabDeviceInfo.Controls.Add(Me.lblDeviceType)
        Me.tabDeviceInfo.Controls.Add(Me.picLocation2Alias)
        Me.tabDeviceInfo.Controls.Add(Me.picLocationAlias)
        Me.tabDeviceInfo.Controls.Add(Me.picLocation2)
        Me.tabDeviceInfo.Controls.Add(Me.picName)
        Me.tabDeviceInfo.Controls.Add(Me.picLocation)
        Me.tabDeviceInfo.Controls.Add(Me.picDeviceType)
        Me.tabDeviceInfo.Controls.Add(Me.picAddress)
        Me.tabDeviceInfo.Controls.Add(Me.picCode)
        Me.tabDeviceInfo.Controls.Add(Me.picDevRef)
        Me.tabDeviceInfo.Controls.Add(Me.picDeviceTime)
        Me.tabDeviceInfo.Controls.Add(Me.picDeviceDateTime)
        Me.tabDeviceInfo.Controls.Add(Me.picDeviceLastChange)
        Me.tabDeviceInfo.Location = New System.Drawing.Point(8, 39)
        Me.tabDeviceInfo.Name = "tabDeviceInfo"
        Me.tabDeviceInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDeviceInfo.Size = New System.Drawing.Size(1504, 800)
        Me.tabDeviceInfo.TabIndex = 0
        Me.tabDeviceInfo.Text = "Device"
        Me.tabDeviceInfo.UseVisualStyleBackColor = True
        '
        'picDeviceInfoAPI
        '
        Me.picDeviceInfoAPI.Image = CType(resources.GetObject("picDeviceInfoAPI.Image"), System.Drawing.Image)
        Me.picDeviceInfoAPI.Location = New System.Drawing.Point(4, 436)
        Me.picDeviceInfoAPI.Margin = New System.Windows.Forms.Padding(6)
        Me.picDeviceInfoAPI.Name = "picDeviceInfoAPI"
        Me.picDeviceInfoAPI.Size = New System.Drawing.Size(64, 42)
        Me.picDeviceInfoAPI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDeviceInfoAPI.TabIndex = 101
        Me.picDeviceInfoAPI.TabStop = False
        Me.picDeviceInfoAPI.Tag = " "
        '
        'picDeviceInfoSubType
        '
        Me.picDeviceInfoSubType.Image = CType(resources.GetObject("picDeviceInfoSubType.Image"), System.Drawing.Image)
        Me.picDeviceInfoSubType.Location = New System.Drawing.Point(4, 525)
        Me.picDeviceInfoSubType.Margin = New System.Windows.Forms.Padding(6)
        Me.picDeviceInfoSubType.Name = "picDeviceInfoSubType"
        Me.picDeviceInfoSubType.Size = New System.Drawing.Size(64, 42)
        Me.picDeviceInfoSubType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDeviceInfoSubType.TabIndex = 100
        Me.picDeviceInfoSubType.TabStop = False
        Me.picDeviceInfoSubType.Tag = " "
        '
        'picDeviceInfoType
        '
        Me.picDeviceInfoType.Image = CType(resources.GetObject("picDeviceInfoType.Image"), System.Drawing.Image)
        Me.picDeviceInfoType.Location = New System.Drawing.Point(4, 480)
        Me.picDeviceInfoType.Margin = New System.Windows.Forms.Padding(6)
        Me.picDeviceInfoType.Name = "picDeviceInfoType"
        Me.picDeviceInfoType.Size = New System.Drawing.Size(64, 42)
        Me.picDeviceInfoType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDeviceInfoType.TabIndex = 99
        Me.picDeviceInfoType.TabStop = False
        Me.picDeviceInfoType.Tag = " "
        '
        'picInterface
        '
        Me.picInterface.Image = CType(resources.GetObject("picInterface.Image"), System.Drawing.Image)
        Me.picInterface.Location = New System.Drawing.Point(4, 348)
        Me.picInterface.Margin = New System.Windows.Forms.Padding(6)
        Me.picInterface.Name = "picInterface"
        Me.picInterface.Size = New System.Drawing.Size(64, 42)
        Me.picInterface.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picInterface.TabIndex = 98
        Me.picInterface.TabStop = False
        Me.picInterface.Tag = " "
        '
        'lblLocationAlias
        '
        Me.lblLocationAlias.AutoSize = True
        Me.lblLocationAlias.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblLocationAlias.Location = New System.Drawing.Point(810, 239)
        Me.lblLocationAlias.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblLocationAlias.Name = "lblLocationAlias"
        Me.lblLocationAlias.Size = New System.Drawing.Size(87, 25)
        Me.lblLocationAlias.TabIndex = 97
        Me.lblLocationAlias.Text = "location"
        '
        'LblLocation2Alias
        '
        Me.LblLocation2Alias.AutoSize = True
        Me.LblLocation2Alias.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblLocation2Alias.Location = New System.Drawing.Point(822, 195)
        Me.LblLocation2Alias.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LblLocation2Alias.Name = "LblLocation2Alias"
        Me.LblLocation2Alias.Size = New System.Drawing.Size(99, 25)
        Me.LblLocation2Alias.TabIndex = 96
        Me.LblLocation2Alias.Text = "location2"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(657, 238)
        Me.Label38.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(154, 26)
        Me.Label38.TabIndex = 95
        Me.Label38.Text = "Location Alias:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(657, 194)
        Me.Label39.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(166, 26)
        Me.Label39.TabIndex = 94
        Me.Label39.Text = "Location2 Alias:"
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabelName.Location = New System.Drawing.Point(149, 285)
        Me.LabelName.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(65, 25)
        Me.LabelName.TabIndex = 91
        Me.LabelName.Text = "name"
        '
        'LabelLocation
        '
        Me.LabelLocation.AutoSize = True
        Me.LabelLocation.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabelLocation.Location = New System.Drawing.Point(172, 239)
        Me.LabelLocation.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LabelLocation.Name = "LabelLocation"
        Me.LabelLocation.Size = New System.Drawing.Size(87, 25)
        Me.LabelLocation.TabIndex = 90
        Me.LabelLocation.Text = "location"
        '
        'LabelLocation2
        '
        Me.LabelLocation2.AutoSize = True
        Me.LabelLocation2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabelLocation2.Location = New System.Drawing.Point(184, 195)
        Me.LabelLocation2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LabelLocation2.Name = "LabelLocation2"
        Me.LabelLocation2.Size = New System.Drawing.Size(99, 25)
        Me.LabelLocation2.TabIndex = 89
        Me.LabelLocation2.Text = "location2"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(70, 284)
        Me.Label34.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 26)
        Me.Label34.TabIndex = 88
        Me.Label34.Text = "Name:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(70, 238)
        Me.Label33.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 26)
        Me.Label33.TabIndex = 87
        Me.Label33.Text = "Location:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(70, 194)
        Me.Label31.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(112, 26)
        Me.Label31.TabIndex = 86
        Me.Label31.Text = "Location2:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(77, 610)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 26)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "DeviceTime:"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblAddress.Location = New System.Drawing.Point(163, 75)
        Me.lblAddress.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(89, 25)
        Me.lblAddress.TabIndex = 24
        Me.lblAddress.Text = "address"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(69, 75)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 26)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Address:"
        '
        'lblDeviceTypeDeviceInfo
        '
        Me.lblDeviceTypeDeviceInfo.AutoSize = True
        Me.lblDeviceTypeDeviceInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeviceTypeDeviceInfo.Location = New System.Drawing.Point(68, 401)
        Me.lblDeviceTypeDeviceInfo.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDeviceTypeDeviceInfo.Name = "lblDeviceTypeDeviceInfo"
        Me.lblDeviceTypeDeviceInfo.Size = New System.Drawing.Size(132, 26)
        Me.lblDeviceTypeDeviceInfo.TabIndex = 81
        Me.lblDeviceTypeDeviceInfo.Text = "DeviceType:"
        '
        'lblInterface
        '
        Me.lblInterface.AutoSize = True
        Me.lblInterface.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblInterface.Location = New System.Drawing.Point(173, 357)
        Me.lblInterface.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblInterface.Name = "lblInterface"
        Me.lblInterface.Size = New System.Drawing.Size(95, 25)
        Me.lblInterface.TabIndex = 80
        Me.lblInterface.Text = "Interface"
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblCode.Location = New System.Drawing.Point(134, 122)
        Me.lblCode.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(59, 25)
        Me.lblCode.TabIndex = 27
        Me.lblCode.Text = "code"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(70, 357)
        Me.Label25.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(102, 26)
        Me.Label25.TabIndex = 79
        Me.Label25.Text = "Interface:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(68, 122)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 26)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Code:"
        '
        'lblDevRef
        '
        Me.lblDevRef.AutoSize = True
        Me.lblDevRef.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDevRef.Location = New System.Drawing.Point(176, 31)
        Me.lblDevRef.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDevRef.Name = "lblDevRef"
        Me.lblDevRef.Size = New System.Drawing.Size(83, 25)
        Me.lblDevRef.TabIndex = 34
        Me.lblDevRef.Text = "DevRef"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(70, 31)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 26)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Dev. Ref.:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(77, 655)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(179, 26)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "DeviceDateTime:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(77, 700)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(202, 26)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "DeviceLastChange:"
        '
        'lblDeviceTime
        '
        Me.lblDeviceTime.AutoSize = True
        Me.lblDeviceTime.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceTime.Location = New System.Drawing.Point(276, 611)
        Me.lblDeviceTime.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDeviceTime.Name = "lblDeviceTime"
        Me.lblDeviceTime.Size = New System.Drawing.Size(125, 25)
        Me.lblDeviceTime.TabIndex = 43
        Me.lblDeviceTime.Text = "DeviceTime"
        '
        'lblDeviceDateTime
        '
        Me.lblDeviceDateTime.AutoSize = True
        Me.lblDeviceDateTime.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceDateTime.Location = New System.Drawing.Point(276, 655)
        Me.lblDeviceDateTime.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDeviceDateTime.Name = "lblDeviceDateTime"
        Me.lblDeviceDateTime.Size = New System.Drawing.Size(170, 25)
        Me.lblDeviceDateTime.TabIndex = 44
        Me.lblDeviceDateTime.Text = "DeviceDateTime"
        '
        'lblDeviceLastChange
        '
        Me.lblDeviceLastChange.AutoSize = True
        Me.lblDeviceLastChange.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceLastChange.Location = New System.Drawing.Point(276, 700)
        Me.lblDeviceLastChange.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDeviceLastChange.Name = "lblDeviceLastChange"
        Me.lblDeviceLastChange.Size = New System.Drawing.Size(194, 25)
        Me.lblDeviceLastChange.TabIndex = 45
        Me.lblDeviceLastChange.Text = "DeviceLastChange"
        '
        'label45
        '
        Me.label45.AutoSize = True
        Me.label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label45.Location = New System.Drawing.Point(68, 444)
        Me.label45.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.label45.Name = "label45"
        Me.label45.Size = New System.Drawing.Size(241, 26)
        Me.label45.TabIndex = 49
        Me.label45.Text = "Device Type Info -  API:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(68, 488)
        Me.Label16.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(246, 26)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "Device Type Info - Type:"
        '
        'lblDeviceInfo
        '
        Me.lblDeviceInfo.AutoSize = True
        Me.lblDeviceInfo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceInfo.Location = New System.Drawing.Point(199, 401)
        Me.lblDeviceInfo.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDeviceInfo.Name = "lblDeviceInfo"
        Me.lblDeviceInfo.Size = New System.Drawing.Size(113, 25)
        Me.lblDeviceInfo.TabIndex = 55
        Me.lblDeviceInfo.Text = "DeviceInfo"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(70, 532)
        Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(292, 26)
        Me.Label15.TabIndex = 51
        Me.Label15.Text = "Device Type Info - Sub-Type:"
        '
        'lblDeviceSubType
        '
        Me.lblDeviceSubType.AutoSize = True
        Me.lblDeviceSubType.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceSubType.Location = New System.Drawing.Point(362, 533)
        Me.lblDeviceSubType.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDeviceSubType.Name = "lblDeviceSubType"
        Me.lblDeviceSubType.Size = New System.Drawing.Size(164, 25)
        Me.lblDeviceSubType.TabIndex = 54
        Me.lblDeviceSubType.Text = "DeviceSubType"
        '
        'lblDeviceApi
        '
        Me.lblDeviceApi.AutoSize = True
        Me.lblDeviceApi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceApi.Location = New System.Drawing.Point(307, 444)
        Me.lblDeviceApi.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDeviceApi.Name = "lblDeviceApi"
        Me.lblDeviceApi.Size = New System.Drawing.Size(109, 25)
        Me.lblDeviceApi.TabIndex = 52
        Me.lblDeviceApi.Text = "DeviceApi"
        '
        'lblDeviceType
        '
        Me.lblDeviceType.AutoSize = True
        Me.lblDeviceType.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDeviceType.Location = New System.Drawing.Point(310, 489)
        Me.lblDeviceType.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDeviceType.Name = "lblDeviceType"
        Me.lblDeviceType.Size = New System.Drawing.Size(126, 25)
        Me.lblDeviceType.TabIndex = 53
        Me.lblDeviceType.Text = "DeviceType"
        '
        'picLocation2Alias
        '
        Me.picLocation2Alias.Image = CType(resources.GetObject("picLocation2Alias.Image"), System.Drawing.Image)
        Me.picLocation2Alias.Location = New System.Drawing.Point(591, 187)
        Me.picLocation2Alias.Margin = New System.Windows.Forms.Padding(6)
        Me.picLocation2Alias.Name = "picLocation2Alias"
        Me.picLocation2Alias.Size = New System.Drawing.Size(64, 42)
        Me.picLocation2Alias.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLocation2Alias.TabIndex = 93
        Me.picLocation2Alias.TabStop = False
        Me.picLocation2Alias.Tag = " "
        '
        'picLocationAlias
        '
        Me.picLocationAlias.Image = CType(resources.GetObject("picLocationAlias.Image"), System.Drawing.Image)
        Me.picLocationAlias.Location = New System.Drawing.Point(592, 232)
        Me.picLocationAlias.Margin = New System.Windows.Forms.Padding(6)
        Me.picLocationAlias.Name = "picLocationAlias"
        Me.picLocationAlias.Size = New System.Drawing.Size(64, 42)
        Me.picLocationAlias.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLocationAlias.TabIndex = 92
        Me.picLocationAlias.TabStop = False
        Me.picLocationAlias.Tag = " "
        '
        'picLocation2
        '
        Me.picLocation2.Image = CType(resources.GetObject("picLocation2.Image"), System.Drawing.Image)
        Me.picLocation2.Location = New System.Drawing.Point(4, 187)
        Me.picLocation2.Margin = New System.Windows.Forms.Padding(6)
        Me.picLocation2.Name = "picLocation2"
        Me.picLocation2.Size = New System.Drawing.Size(64, 42)
        Me.picLocation2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLocation2.TabIndex = 85
        Me.picLocation2.TabStop = False
        Me.picLocation2.Tag = " "
        '
        'picName
        '
        Me.picName.Image = CType(resources.GetObject("picName.Image"), System.Drawing.Image)
        Me.picName.Location = New System.Drawing.Point(4, 276)
        Me.picName.Margin = New System.Windows.Forms.Padding(6)
        Me.picName.Name = "picName"
        Me.picName.Size = New System.Drawing.Size(64, 42)
        Me.picName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picName.TabIndex = 84
        Me.picName.TabStop = False
        Me.picName.Tag = " "
        '
        'picLocation
        '
        Me.picLocation.Image = CType(resources.GetObject("picLocation.Image"), System.Drawing.Image)
        Me.picLocation.Location = New System.Drawing.Point(5, 232)
        Me.picLocation.Margin = New System.Windows.Forms.Padding(6)
        Me.picLocation.Name = "picLocation"
        Me.picLocation.Size = New System.Drawing.Size(64, 42)
        Me.picLocation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLocation.TabIndex = 83
        Me.picLocation.TabStop = False
        Me.picLocation.Tag = " "
        '
        'picDeviceType
        '
        Me.picDeviceType.Image = CType(resources.GetObject("picDeviceType.Image"), System.Drawing.Image)
        Me.picDeviceType.Location = New System.Drawing.Point(4, 392)
        Me.picDeviceType.Margin = New System.Windows.Forms.Padding(6)
        Me.picDeviceType.Name = "picDeviceType"
        Me.picDeviceType.Size = New System.Drawing.Size(64, 42)
        Me.picDeviceType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDeviceType.TabIndex = 82
        Me.picDeviceType.TabStop = False
        Me.picDeviceType.Tag = " "
        '
        'picAddress
        '
        Me.picAddress.Image = CType(resources.GetObject("picAddress.Image"), System.Drawing.Image)
        Me.picAddress.Location = New System.Drawing.Point(5, 68)
        Me.picAddress.Margin = New System.Windows.Forms.Padding(6)
        Me.picAddress.Name = "picAddress"
        Me.picAddress.Size = New System.Drawing.Size(64, 42)
        Me.picAddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAddress.TabIndex = 26
        Me.picAddress.TabStop = False
        '
        'picCode
        '
        Me.picCode.Image = CType(resources.GetObject("picCode.Image"), System.Drawing.Image)
        Me.picCode.Location = New System.Drawing.Point(4, 114)
        Me.picCode.Margin = New System.Windows.Forms.Padding(6)
        Me.picCode.Name = "picCode"
        Me.picCode.Size = New System.Drawing.Size(64, 42)
        Me.picCode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCode.TabIndex = 29
        Me.picCode.TabStop = False
        '
        'picDevRef
        '
        Me.picDevRef.Image = CType(resources.GetObject("picDevRef.Image"), System.Drawing.Image)
        Me.picDevRef.Location = New System.Drawing.Point(4, 23)
        Me.picDevRef.Margin = New System.Windows.Forms.Padding(6)
        Me.picDevRef.Name = "picDevRef"
        Me.picDevRef.Size = New System.Drawing.Size(64, 42)
        Me.picDevRef.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDevRef.TabIndex = 36
        Me.picDevRef.TabStop = False
        '
        'picDeviceTime
        '
        Me.picDeviceTime.Image = CType(resources.GetObject("picDeviceTime.Image"), System.Drawing.Image)
        Me.picDeviceTime.Location = New System.Drawing.Point(6, 601)
        Me.picDeviceTime.Margin = New System.Windows.Forms.Padding(6)
        Me.picDeviceTime.Name = "picDeviceTime"
        Me.picDeviceTime.Size = New System.Drawing.Size(64, 42)
        Me.picDeviceTime.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDeviceTime.TabIndex = 46
        Me.picDeviceTime.TabStop = False
        Me.picDeviceTime.Tag = " "
        '
        'picDeviceDateTime
        '
        Me.picDeviceDateTime.Image = CType(resources.GetObject("picDeviceDateTime.Image"), System.Drawing.Image)
        Me.picDeviceDateTime.Location = New System.Drawing.Point(6, 646)
        Me.picDeviceDateTime.Margin = New System.Windows.Forms.Padding(6)
        Me.picDeviceDateTime.Name = "picDeviceDateTime"
        Me.picDeviceDateTime.Size = New System.Drawing.Size(64, 42)
        Me.picDeviceDateTime.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDeviceDateTime.TabIndex = 47
        Me.picDeviceDateTime.TabStop = False
        Me.picDeviceDateTime.Tag = " "
        '
        'picDeviceLastChange
        '
        Me.picDeviceLastChange.Image = CType(resources.GetObject("picDeviceLastChange.Image"), System.Drawing.Image)
        Me.picDeviceLastChange.Location = New System.Drawing.Point(6, 691)
        Me.picDeviceLastChange.Margin = New System.Windows.Forms.Padding(6)
        Me.picDeviceLastChange.Name = "picDeviceLastChange"
        Me.picDeviceLastChange.Size = New System.Drawing.Size(64, 42)
        Me.picDeviceLastChange.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDeviceLastChange.TabIndex = 48
        Me.picDeviceLastChange.TabStop = False
        Me.picDeviceLastChange.Tag = " "
        '
        'TabCAPI
        '
        Me.TabCAPI.Controls.Add(Me.txtCAPIValue)
        Me.TabCAPI.Controls.Add(Me.Label14)
        Me.TabCAPI.Controls.Add(Me.txtCAPIStatus)
        Me.TabCAPI.Controls.Add(Me.Label12)
        Me.TabCAPI.Controls.Add(Me.grdCapi)
        Me.TabCAPI.Controls.Add(Me.Label26)
        Me.TabCAPI.Controls.Add(Me.picCAPIValue)
        Me.TabCAPI.Controls.Add(Me.picControlUse)
        Me.TabCAPI.Controls.Add(Me.lstControlUse)
        Me.TabCAPI.Controls.Add(Me.Label13)
        Me.TabCAPI.Controls.Add(Me.picCAPIStatus)
        Me.TabCAPI.Location = New System.Drawing.Point(8, 39)
        Me.TabCAPI.Name = "TabCAPI"
        Me.TabCAPI.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCAPI.Size = New System.Drawing.Size(1504, 800)
        Me.TabCAPI.TabIndex = 1
        Me.TabCAPI.Text = "CAPI"
        Me.TabCAPI.UseVisualStyleBackColor = True
        '
        'txtCAPIValue
        '
        Me.txtCAPIValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAPIValue.Location = New System.Drawing.Point(961, 221)
        Me.txtCAPIValue.Multiline = True
        Me.txtCAPIValue.Name = "txtCAPIValue"
        Me.txtCAPIValue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCAPIValue.Size = New System.Drawing.Size(347, 114)
        Me.txtCAPIValue.TabIndex = 95
        Me.txtCAPIValue.Text = "Status"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(958, 192)
        Me.Label14.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 26)
        Me.Label14.TabIndex = 93
        Me.Label14.Tag = "           "
        Me.Label14.Text = "CAPIValue:"
        '
        'txtCAPIStatus
        '
        Me.txtCAPIStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAPIStatus.Location = New System.Drawing.Point(961, 48)
        Me.txtCAPIStatus.Multiline = True
        Me.txtCAPIStatus.Name = "txtCAPIStatus"
        Me.txtCAPIStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCAPIStatus.Size = New System.Drawing.Size(347, 114)
        Me.txtCAPIStatus.TabIndex = 92
        Me.txtCAPIStatus.Text = "Status"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(31, 12)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(164, 26)
        Me.Label12.TabIndex = 89
        Me.Label12.Tag = " "
        Me.Label12.Text = "CAPIControls:"
        '
        'grdCapi
        '
        Me.grdCapi.AllowUserToAddRows = False
        Me.grdCapi.AllowUserToDeleteRows = False
        Me.grdCapi.AllowUserToResizeColumns = False
        Me.grdCapi.AllowUserToResizeRows = False
        Me.grdCapi.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCapi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdCapi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCapi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCopy, Me.colExecute, Me.colValue, Me.colLabel})
        Me.grdCapi.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdCapi.Location = New System.Drawing.Point(30, 44)
        Me.grdCapi.Margin = New System.Windows.Forms.Padding(6)
        Me.grdCapi.Name = "grdCapi"
        Me.grdCapi.RowHeadersVisible = False
        Me.grdCapi.RowHeadersWidth = 82
        Me.grdCapi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdCapi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdCapi.Size = New System.Drawing.Size(808, 747)
        Me.grdCapi.TabIndex = 88
        '
        'colCopy
        '
        Me.colCopy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colCopy.HeaderText = "Copy"
        Me.colCopy.Image = My.Resources.Resources.copy14
        Me.colCopy.MinimumWidth = 10
        Me.colCopy.Name = "colCopy"
        Me.colCopy.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCopy.Width = 37
        '
        'colExecute
        '
        Me.colExecute.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colExecute.HeaderText = "Execute"
        Me.colExecute.MinimumWidth = 10
        Me.colExecute.Name = "colExecute"
        Me.colExecute.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colExecute.Width = 60
        '
        'colValue
        '
        Me.colValue.HeaderText = "Value"
        Me.colValue.MinimumWidth = 10
        Me.colValue.Name = "colValue"
        Me.colValue.Width = 75
        '
        'colLabel
        '
        Me.colLabel.HeaderText = "Label"
        Me.colLabel.MinimumWidth = 10
        Me.colLabel.Name = "colLabel"
        Me.colLabel.Width = 215
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(958, 365)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(195, 25)
        Me.Label26.TabIndex = 85
        Me.Label26.Text = "CAPI ControlUse:"
        '
        'picCAPIValue
        '
        Me.picCAPIValue.Image = CType(resources.GetObject("picCAPIValue.Image"), System.Drawing.Image)
        Me.picCAPIValue.Location = New System.Drawing.Point(888, 194)
        Me.picCAPIValue.Margin = New System.Windows.Forms.Padding(6)
        Me.picCAPIValue.Name = "picCAPIValue"
        Me.picCAPIValue.Size = New System.Drawing.Size(64, 42)
        Me.picCAPIValue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCAPIValue.TabIndex = 94
        Me.picCAPIValue.TabStop = False
        Me.picCAPIValue.Tag = " "
        '
        'picControlUse
        '
        Me.picControlUse.Image = CType(resources.GetObject("picControlUse.Image"), System.Drawing.Image)
        Me.picControlUse.Location = New System.Drawing.Point(891, 363)
        Me.picControlUse.Margin = New System.Windows.Forms.Padding(6)
        Me.picControlUse.Name = "picControlUse"
        Me.picControlUse.Size = New System.Drawing.Size(61, 42)
        Me.picControlUse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picControlUse.TabIndex = 91
        Me.picControlUse.TabStop = False
        '
        'lstControlUse
        '
        Me.lstControlUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstControlUse.FormattingEnabled = True
        Me.lstControlUse.ItemHeight = 25
        Me.lstControlUse.Location = New System.Drawing.Point(961, 393)
        Me.lstControlUse.Name = "lstControlUse"
        Me.lstControlUse.Size = New System.Drawing.Size(347, 302)
        Me.lstControlUse.TabIndex = 90
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(953, 19)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(143, 26)
        Me.Label13.TabIndex = 59
        Me.Label13.Tag = "           "
        Me.Label13.Text = "CAPIStatus:"
        '
        'picCAPIStatus
        '
        Me.picCAPIStatus.Image = CType(resources.GetObject("picCAPIStatus.Image"), System.Drawing.Image)
        Me.picCAPIStatus.Location = New System.Drawing.Point(888, 21)
        Me.picCAPIStatus.Margin = New System.Windows.Forms.Padding(6)
        Me.picCAPIStatus.Name = "picCAPIStatus"
        Me.picCAPIStatus.Size = New System.Drawing.Size(64, 42)
        Me.picCAPIStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCAPIStatus.TabIndex = 60
        Me.picCAPIStatus.TabStop = False
        Me.picCAPIStatus.Tag = " "
        '
        'TabPairs
        '
        Me.TabPairs.Controls.Add(Me.lblGraphicText)
        Me.TabPairs.Controls.Add(Me.lblNoGraphic)
        Me.TabPairs.Controls.Add(Me.Label40)
        Me.TabPairs.Controls.Add(Me.lblStatus)
        Me.TabPairs.Controls.Add(Me.lblValue)
        Me.TabPairs.Controls.Add(Me.Label2)
        Me.TabPairs.Controls.Add(Me.Label4)
        Me.TabPairs.Controls.Add(Me.Label8)
        Me.TabPairs.Controls.Add(Me.picValueGraphic)
        Me.TabPairs.Controls.Add(Me.picStatusImage)
        Me.TabPairs.Controls.Add(Me.picValue)
        Me.TabPairs.Controls.Add(Me.picStatus)
        Me.TabPairs.Controls.Add(Me.lstVsPairs)
        Me.TabPairs.Location = New System.Drawing.Point(8, 39)
        Me.TabPairs.Name = "TabPairs"
        Me.TabPairs.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPairs.Size = New System.Drawing.Size(1504, 800)
        Me.TabPairs.TabIndex = 2
        Me.TabPairs.Text = "Values"
        Me.TabPairs.UseVisualStyleBackColor = True
        '
        'lblGraphicText
        '
        Me.lblGraphicText.AutoSize = True
        Me.lblGraphicText.Location = New System.Drawing.Point(998, 32)
        Me.lblGraphicText.Name = "lblGraphicText"
        Me.lblGraphicText.Size = New System.Drawing.Size(0, 25)
        Me.lblGraphicText.TabIndex = 44
        '
        'lblNoGraphic
        '
        Me.lblNoGraphic.AutoSize = True
        Me.lblNoGraphic.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.875!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoGraphic.ForeColor = System.Drawing.Color.Red
        Me.lblNoGraphic.Location = New System.Drawing.Point(987, 3)
        Me.lblNoGraphic.Name = "lblNoGraphic"
        Me.lblNoGraphic.Size = New System.Drawing.Size(218, 25)
        Me.lblNoGraphic.TabIndex = 43
        Me.lblNoGraphic.Text = "No Grpahic Defined"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(827, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(154, 25)
        Me.Label40.TabIndex = 41
        Me.Label40.Text = "Value Graphic:"
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblStatus.Location = New System.Drawing.Point(158, 141)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(814, 87)
        Me.lblStatus.TabIndex = 23
        Me.lblStatus.Text = "status"
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblValue.Location = New System.Drawing.Point(197, 31)
        Me.lblValue.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(64, 25)
        Me.lblValue.TabIndex = 17
        Me.lblValue.Tag = "                "
        Me.lblValue.Text = "value"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(59, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 26)
        Me.Label2.TabIndex = 19
        Me.Label2.Tag = "           "
        Me.Label2.Text = "DeviceValue:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(78, 141)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 26)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Status:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 239)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 26)
        Me.Label8.TabIndex = 38
        Me.Label8.Tag = " "
        Me.Label8.Text = "VsPairs"
        '
        'picValueGraphic
        '
        Me.picValueGraphic.Image = CType(resources.GetObject("picValueGraphic.Image"), System.Drawing.Image)
        Me.picValueGraphic.Location = New System.Drawing.Point(770, 24)
        Me.picValueGraphic.Margin = New System.Windows.Forms.Padding(6)
        Me.picValueGraphic.Name = "picValueGraphic"
        Me.picValueGraphic.Size = New System.Drawing.Size(64, 42)
        Me.picValueGraphic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picValueGraphic.TabIndex = 42
        Me.picValueGraphic.TabStop = False
        Me.picValueGraphic.Tag = " "
        '
        'picStatusImage
        '
        Me.picStatusImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picStatusImage.Location = New System.Drawing.Point(992, 64)
        Me.picStatusImage.Name = "picStatusImage"
        Me.picStatusImage.Size = New System.Drawing.Size(210, 210)
        Me.picStatusImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStatusImage.TabIndex = 40
        Me.picStatusImage.TabStop = False
        '
        'picValue
        '
        Me.picValue.Image = CType(resources.GetObject("picValue.Image"), System.Drawing.Image)
        Me.picValue.Location = New System.Drawing.Point(-1, 24)
        Me.picValue.Margin = New System.Windows.Forms.Padding(6)
        Me.picValue.Name = "picValue"
        Me.picValue.Size = New System.Drawing.Size(64, 42)
        Me.picValue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picValue.TabIndex = 20
        Me.picValue.TabStop = False
        Me.picValue.Tag = " "
        '
        'picStatus
        '
        Me.picStatus.Image = CType(resources.GetObject("picStatus.Image"), System.Drawing.Image)
        Me.picStatus.Location = New System.Drawing.Point(14, 133)
        Me.picStatus.Margin = New System.Windows.Forms.Padding(6)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(64, 42)
        Me.picStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStatus.TabIndex = 21
        Me.picStatus.TabStop = False
        '
        'lstVsPairs
        '
        Me.lstVsPairs.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstVsPairs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstVsPairs.FormattingEnabled = True
        Me.lstVsPairs.HorizontalScrollbar = True
        Me.lstVsPairs.ItemHeight = 25
        Me.lstVsPairs.Location = New System.Drawing.Point(9, 269)
        Me.lstVsPairs.Margin = New System.Windows.Forms.Padding(6)
        Me.lstVsPairs.Name = "lstVsPairs"
        Me.lstVsPairs.ScrollAlwaysVisible = True
        Me.lstVsPairs.Size = New System.Drawing.Size(963, 427)
        Me.lstVsPairs.TabIndex = 39
        '
        'TabString
        '
        Me.TabString.Controls.Add(Me.Label36)
        Me.TabString.Controls.Add(Me.Panel2)
        Me.TabString.Controls.Add(Me.Label7)
        Me.TabString.Controls.Add(Me.txtString)
        Me.TabString.Controls.Add(Me.picString)
        Me.TabString.Location = New System.Drawing.Point(8, 39)
        Me.TabString.Name = "TabString"
        Me.TabString.Padding = New System.Windows.Forms.Padding(3)
        Me.TabString.Size = New System.Drawing.Size(1504, 800)
        Me.TabString.TabIndex = 3
        Me.TabString.Text = "String"
        Me.TabString.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(22, 271)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(291, 25)
        Me.Label36.TabIndex = 118
        Me.Label36.Text = "Web Display of DeviceString:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.webDevString)
        Me.Panel2.Location = New System.Drawing.Point(24, 299)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1459, 443)
        Me.Panel2.TabIndex = 117
        '
        'webDevString
        '
        Me.webDevString.IsWebBrowserContextMenuEnabled = False
        Me.webDevString.Location = New System.Drawing.Point(1, 3)
        Me.webDevString.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webDevString.Name = "webDevString"
        Me.webDevString.Size = New System.Drawing.Size(1455, 422)
        Me.webDevString.TabIndex = 116
        Me.webDevString.Tag = "           "
        Me.webDevString.Url = New System.Uri("http://192.168.1.170:84/EventLog", System.UriKind.Absolute)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(82, 41)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 26)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "DeviceString:"
        '
        'txtString
        '
        Me.txtString.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtString.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtString.Location = New System.Drawing.Point(94, 73)
        Me.txtString.Margin = New System.Windows.Forms.Padding(6)
        Me.txtString.Multiline = True
        Me.txtString.Name = "txtString"
        Me.txtString.ReadOnly = True
        Me.txtString.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtString.Size = New System.Drawing.Size(1389, 175)
        Me.txtString.TabIndex = 33
        '
        'picString
        '
        Me.picString.Image = CType(resources.GetObject("picString.Image"), System.Drawing.Image)
        Me.picString.Location = New System.Drawing.Point(18, 33)
        Me.picString.Margin = New System.Windows.Forms.Padding(6)
        Me.picString.Name = "picString"
        Me.picString.Size = New System.Drawing.Size(64, 42)
        Me.picString.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picString.TabIndex = 32
        Me.picString.TabStop = False
        '
        'TabRelationships
        '
        Me.TabRelationships.Controls.Add(Me.grdRelationships)
        Me.TabRelationships.Controls.Add(Me.Label18)
        Me.TabRelationships.Location = New System.Drawing.Point(8, 39)
        Me.TabRelationships.Name = "TabRelationships"
        Me.TabRelationships.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRelationships.Size = New System.Drawing.Size(1504, 800)
        Me.TabRelationships.TabIndex = 4
        Me.TabRelationships.Text = "Relationships"
        Me.TabRelationships.UseVisualStyleBackColor = True
        '
        'grdRelationships
        '
        Me.grdRelationships.AllowUserToAddRows = False
        Me.grdRelationships.AllowUserToDeleteRows = False
        Me.grdRelationships.AllowUserToResizeColumns = False
        Me.grdRelationships.AllowUserToResizeRows = False
        Me.grdRelationships.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRelationships.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdRelationships.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRelationships.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNode, Me.colDevRef, Me.colName, Me.colDisplay})
        Me.grdRelationships.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdRelationships.Location = New System.Drawing.Point(9, 58)
        Me.grdRelationships.Margin = New System.Windows.Forms.Padding(6)
        Me.grdRelationships.Name = "grdRelationships"
        Me.grdRelationships.ReadOnly = True
        Me.grdRelationships.RowHeadersVisible = False
        Me.grdRelationships.RowHeadersWidth = 82
        Me.grdRelationships.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdRelationships.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdRelationships.Size = New System.Drawing.Size(730, 733)
        Me.grdRelationships.TabIndex = 62
        '
        'colNode
        '
        Me.colNode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colNode.HeaderText = "Node"
        Me.colNode.MinimumWidth = 10
        Me.colNode.Name = "colNode"
        Me.colNode.ReadOnly = True
        Me.colNode.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colNode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNode.Width = 75
        '
        'colDevRef
        '
        Me.colDevRef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colDevRef.HeaderText = "Ref"
        Me.colDevRef.MinimumWidth = 10
        Me.colDevRef.Name = "colDevRef"
        Me.colDevRef.ReadOnly = True
        Me.colDevRef.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDevRef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDevRef.Width = 40
        '
        'colName
        '
        Me.colName.HeaderText = "Device Name"
        Me.colName.MinimumWidth = 10
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 185
        '
        'colDisplay
        '
        Me.colDisplay.HeaderText = "Display"
        Me.colDisplay.MinimumWidth = 10
        Me.colDisplay.Name = "colDisplay"
        Me.colDisplay.ReadOnly = True
        Me.colDisplay.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDisplay.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colDisplay.Width = 47
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(19, 26)
        Me.Label18.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(156, 26)
        Me.Label18.TabIndex = 63
        Me.Label18.Tag = " "
        Me.Label18.Text = "Relationships"
        '
        'TabMisc
        '
        Me.TabMisc.Controls.Add(Me.Label41)
        Me.TabMisc.Controls.Add(Me.lstDuplicateNames)
        Me.TabMisc.Controls.Add(Me.lvMisc)
        Me.TabMisc.Controls.Add(Me.picMisc)
        Me.TabMisc.Controls.Add(Me.Label24)
        Me.TabMisc.Controls.Add(Me.cboEvents)
        Me.TabMisc.Controls.Add(Me.txtScriptEntryPoint)
        Me.TabMisc.Controls.Add(Me.btnEvent)
        Me.TabMisc.Controls.Add(Me.Label23)
        Me.TabMisc.Controls.Add(Me.Label19)
        Me.TabMisc.Controls.Add(Me.Label22)
        Me.TabMisc.Controls.Add(Me.Label20)
        Me.TabMisc.Controls.Add(Me.btnRunScript)
        Me.TabMisc.Controls.Add(Me.txtScriptName)
        Me.TabMisc.Controls.Add(Me.txtScriptParms)
        Me.TabMisc.Location = New System.Drawing.Point(8, 39)
        Me.TabMisc.Name = "TabMisc"
        Me.TabMisc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMisc.Size = New System.Drawing.Size(1504, 800)
        Me.TabMisc.TabIndex = 5
        Me.TabMisc.Text = "Misc"
        Me.TabMisc.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(676, 276)
        Me.Label41.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(274, 26)
        Me.Label41.TabIndex = 87
        Me.Label41.Tag = " "
        Me.Label41.Text = "Duplicate Device Names"
        '
        'lstDuplicateNames
        '
        Me.lstDuplicateNames.FormattingEnabled = True
        Me.lstDuplicateNames.ItemHeight = 25
        Me.lstDuplicateNames.Location = New System.Drawing.Point(674, 307)
        Me.lstDuplicateNames.Name = "lstDuplicateNames"
        Me.lstDuplicateNames.ScrollAlwaysVisible = True
        Me.lstDuplicateNames.Size = New System.Drawing.Size(583, 279)
        Me.lstDuplicateNames.TabIndex = 86
        '
        'lvMisc
        '
        Me.lvMisc.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvMisc.GridLines = True
        Me.lvMisc.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvMisc.HideSelection = False
        Me.lvMisc.Location = New System.Drawing.Point(100, 93)
        Me.lvMisc.MultiSelect = False
        Me.lvMisc.Name = "lvMisc"
        Me.lvMisc.Size = New System.Drawing.Size(500, 550)
        Me.lvMisc.TabIndex = 85
        Me.lvMisc.UseCompatibleStateImageBehavior = False
        Me.lvMisc.View = System.Windows.Forms.View.List
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 300
        '
        'picMisc
        '
        Me.picMisc.Image = CType(resources.GetObject("picMisc.Image"), System.Drawing.Image)
        Me.picMisc.Location = New System.Drawing.Point(27, 93)
        Me.picMisc.Margin = New System.Windows.Forms.Padding(6)
        Me.picMisc.Name = "picMisc"
        Me.picMisc.Size = New System.Drawing.Size(64, 42)
        Me.picMisc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMisc.TabIndex = 84
        Me.picMisc.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(926, 169)
        Me.Label24.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(130, 26)
        Me.Label24.TabIndex = 78
        Me.Label24.Tag = " "
        Me.Label24.Text = "Entry Point"
        '
        'cboEvents
        '
        Me.cboEvents.FormattingEnabled = True
        Me.cboEvents.Location = New System.Drawing.Point(780, 66)
        Me.cboEvents.Margin = New System.Windows.Forms.Padding(6)
        Me.cboEvents.Name = "cboEvents"
        Me.cboEvents.Size = New System.Drawing.Size(382, 33)
        Me.cboEvents.TabIndex = 64
        '
        'txtScriptEntryPoint
        '
        Me.txtScriptEntryPoint.Location = New System.Drawing.Point(924, 198)
        Me.txtScriptEntryPoint.Margin = New System.Windows.Forms.Padding(6)
        Me.txtScriptEntryPoint.Name = "txtScriptEntryPoint"
        Me.txtScriptEntryPoint.Size = New System.Drawing.Size(138, 31)
        Me.txtScriptEntryPoint.TabIndex = 77
        '
        'btnEvent
        '
        Me.btnEvent.Location = New System.Drawing.Point(1178, 66)
        Me.btnEvent.Margin = New System.Windows.Forms.Padding(6)
        Me.btnEvent.Name = "btnEvent"
        Me.btnEvent.Size = New System.Drawing.Size(104, 42)
        Me.btnEvent.TabIndex = 65
        Me.btnEvent.Text = "Trigger"
        Me.btnEvent.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1074, 169)
        Me.Label23.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(163, 26)
        Me.Label23.TabIndex = 76
        Me.Label23.Tag = " "
        Me.Label23.Text = "Script Params"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(676, 72)
        Me.Label19.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 26)
        Me.Label19.TabIndex = 66
        Me.Label19.Tag = " "
        Me.Label19.Text = "Events"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(674, 169)
        Me.Label22.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(144, 26)
        Me.Label22.TabIndex = 75
        Me.Label22.Tag = " "
        Me.Label22.Text = "Script Name"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(132, 68)
        Me.Label20.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(177, 26)
        Me.Label20.TabIndex = 70
        Me.Label20.Tag = " "
        Me.Label20.Text = "Misc Properties"
        '
        'btnRunScript
        '
        Me.btnRunScript.Location = New System.Drawing.Point(1300, 152)
        Me.btnRunScript.Margin = New System.Windows.Forms.Padding(6)
        Me.btnRunScript.Name = "btnRunScript"
        Me.btnRunScript.Size = New System.Drawing.Size(144, 42)
        Me.btnRunScript.TabIndex = 74
        Me.btnRunScript.Text = "Run Script"
        Me.btnRunScript.UseVisualStyleBackColor = True
        '
        'txtScriptName
        '
        Me.txtScriptName.Location = New System.Drawing.Point(674, 198)
        Me.txtScriptName.Margin = New System.Windows.Forms.Padding(6)
        Me.txtScriptName.Name = "txtScriptName"
        Me.txtScriptName.Size = New System.Drawing.Size(236, 31)
        Me.txtScriptName.TabIndex = 72
        '
        'txtScriptParms
        '
        Me.txtScriptParms.Location = New System.Drawing.Point(1076, 198)
        Me.txtScriptParms.Margin = New System.Windows.Forms.Padding(6)
        Me.txtScriptParms.Name = "txtScriptParms"
        Me.txtScriptParms.Size = New System.Drawing.Size(362, 31)
        Me.txtScriptParms.TabIndex = 73
        '
        'tabExtraData
        '
        Me.tabExtraData.Controls.Add(Me.Label42)
        Me.tabExtraData.Controls.Add(Me.lstExtraData)
        Me.tabExtraData.Location = New System.Drawing.Point(8, 39)
        Me.tabExtraData.Name = "tabExtraData"
        Me.tabExtraData.Size = New System.Drawing.Size(1504, 800)
        Me.tabExtraData.TabIndex = 8
        Me.tabExtraData.Text = "ExtraData"
        Me.tabExtraData.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(15, 85)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(173, 25)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "Plugin ExtraData"
        '
        'lstExtraData
        '
        Me.lstExtraData.FormattingEnabled = True
        Me.lstExtraData.HorizontalScrollbar = True
        Me.lstExtraData.ItemHeight = 25
        Me.lstExtraData.Location = New System.Drawing.Point(10, 116)
        Me.lstExtraData.Name = "lstExtraData"
        Me.lstExtraData.Size = New System.Drawing.Size(1459, 604)
        Me.lstExtraData.TabIndex = 0
        '
        'TabConnect
        '
        Me.TabConnect.Controls.Add(Me.txtConnectError)
        Me.TabConnect.Controls.Add(Me.lblConnected)
        Me.TabConnect.Controls.Add(Me.Label30)
        Me.TabConnect.Controls.Add(Me.txtIpAddr)
        Me.TabConnect.Controls.Add(Me.chkDebug)
        Me.TabConnect.Controls.Add(Me.btnConnect)
        Me.TabConnect.Location = New System.Drawing.Point(8, 39)
        Me.TabConnect.Name = "TabConnect"
        Me.TabConnect.Size = New System.Drawing.Size(1504, 800)
        Me.TabConnect.TabIndex = 7
        Me.TabConnect.Text = "Connection"
        Me.TabConnect.UseVisualStyleBackColor = True
        '
        'txtConnectError
        '
        Me.txtConnectError.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConnectError.ForeColor = System.Drawing.Color.Red
        Me.txtConnectError.Location = New System.Drawing.Point(509, 127)
        Me.txtConnectError.Multiline = True
        Me.txtConnectError.Name = "txtConnectError"
        Me.txtConnectError.Size = New System.Drawing.Size(472, 196)
        Me.txtConnectError.TabIndex = 13
        Me.txtConnectError.Text = "Could not connect to HS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Correct IP Addr " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click button to Exit"
        Me.txtConnectError.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtConnectError.Visible = False
        '
        'lblConnected
        '
        Me.lblConnected.AutoSize = True
        Me.lblConnected.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnected.ForeColor = System.Drawing.Color.Red
        Me.lblConnected.Location = New System.Drawing.Point(34, 191)
        Me.lblConnected.Name = "lblConnected"
        Me.lblConnected.Size = New System.Drawing.Size(209, 31)
        Me.lblConnected.TabIndex = 12
        Me.lblConnected.Text = "Not Connected"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(39, 58)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(82, 25)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "IP Addr"
        '
        'txtIpAddr
        '
        Me.txtIpAddr.Location = New System.Drawing.Point(130, 55)
        Me.txtIpAddr.Margin = New System.Windows.Forms.Padding(6)
        Me.txtIpAddr.Name = "txtIpAddr"
        Me.txtIpAddr.Size = New System.Drawing.Size(285, 31)
        Me.txtIpAddr.TabIndex = 10
        '
        'chkDebug
        '
        Me.chkDebug.AutoSize = True
        Me.chkDebug.Location = New System.Drawing.Point(446, 55)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(107, 29)
        Me.chkDebug.TabIndex = 9
        Me.chkDebug.Text = "Debug"
        Me.chkDebug.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(130, 109)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(6)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(285, 44)
        Me.btnConnect.TabIndex = 8
        Me.btnConnect.Text = "Update IP Addr and Exit"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.BackColor = System.Drawing.SystemColors.Window
        Me.lblLoading.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.ForeColor = System.Drawing.Color.Red
        Me.lblLoading.Location = New System.Drawing.Point(596, 49)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(432, 37)
        Me.lblLoading.TabIndex = 101
        Me.lblLoading.Text = "Loading Device Information"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn1.HeaderText = "Copy"
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.copy
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.DataGridViewImageColumn1.MinimumWidth = 10
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 37
        '
        'picCopy
        '
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(10, 151)
        Me.picCopy.Margin = New System.Windows.Forms.Padding(6)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(64, 42)
        Me.picCopy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCopy.TabIndex = 11
        Me.picCopy.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1584, 2007)
        Me.Controls.Add(Me.lblLoading)
        Me.Controls.Add(Me.tabctrlDeviceInfo)
        Me.Controls.Add(Me.rtfHoverData)
        Me.Controls.Add(Me.lblTopDeviceValue)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txtTopStatus)
        Me.Controls.Add(Me.txtTopCapiStatus)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.lblTopCapiValue)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.lblTopDevType)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.lblTopAddress)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.lblTopCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDevReference)
        Me.Controls.Add(Me.lblFullName)
        Me.Controls.Add(Me.btnNewVersion)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.txtHs3Object)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblClipLabel)
        Me.Controls.Add(Me.lblClipBoard)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.lblMessages)
        Me.Controls.Add(Me.lblIpAddress)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1610, 2078)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "galteRel"
        Me.TransparencyKey = System.Drawing.Color.DarkGray
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabctrlDeviceInfo.ResumeLayout(False)
        Me.tabSelectDevice.ResumeLayout(False)
        Me.tabSelectDevice.PerformLayout()
        CType(Me.grdDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDeviceInfo.ResumeLayout(False)
        Me.tabDeviceInfo.PerformLayout()
        CType(Me.picDeviceInfoAPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeviceInfoSubType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeviceInfoType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInterface, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLocation2Alias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLocationAlias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLocation2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeviceType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDevRef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeviceTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeviceDateTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeviceLastChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCAPI.ResumeLayout(False)
        Me.TabCAPI.PerformLayout()
        CType(Me.grdCapi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCAPIValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picControlUse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCAPIStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPairs.ResumeLayout(False)
        Me.TabPairs.PerformLayout()
        CType(Me.picValueGraphic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabString.ResumeLayout(False)
        Me.TabString.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.picString, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRelationships.ResumeLayout(False)
        Me.TabRelationships.PerformLayout()
        CType(Me.grdRelationships, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMisc.ResumeLayout(False)
        Me.TabMisc.PerformLayout()
        CType(Me.picMisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExtraData.ResumeLayout(False)
        Me.tabExtraData.PerformLayout()
        Me.TabConnect.ResumeLayout(False)
        Me.TabConnect.PerformLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
