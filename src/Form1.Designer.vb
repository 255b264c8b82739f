Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.showWindow = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuStart = New System.Windows.Forms.MenuItem
        Me.mnuStop = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.FolderDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.filename = New System.Windows.Forms.TextBox
        Me.fileList = New System.Windows.Forms.ListView
        Me.listFilename = New System.Windows.Forms.ColumnHeader
        Me.fullPath = New System.Windows.Forms.ColumnHeader
        Me.removeItem = New System.Windows.Forms.ContextMenu
        Me.btnRemoveItem = New System.Windows.Forms.MenuItem
        Me.txt_folderactivity = New System.Windows.Forms.TextBox
        Me.extractModify = New System.Windows.Forms.CheckBox
        Me.extractCreate = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.NotifyIconEx = New NETXP.Components.NotifyIconEx
        Me.notifyClose = New NETXP.Components.ImageStore(Me.components)
        Me.notifyBg = New NETXP.Components.ImageStore(Me.components)
        Me.TabControl2 = New NETXP.Controls.Docking.TabControl
        Me.TabPage4 = New NETXP.Controls.Docking.TabPage
        Me.CollectFolder = New Arcadia.PowerTouch.PowerButton
        Me.ForceProcess = New Arcadia.PowerTouch.PowerButton
        Me.Profiles = New NETXP.Controls.Docking.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.PowerButton4 = New Arcadia.PowerTouch.PowerButton
        Me.PowerButton5 = New Arcadia.PowerTouch.PowerButton
        Me.ProcessBrowse = New Arcadia.PowerTouch.PowerButton
        Me.browseSource = New Arcadia.PowerTouch.PowerButton
        Me.processFolder = New System.Windows.Forms.TextBox
        Me.sourceFolder = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lstProfiles = New System.Windows.Forms.ListView
        Me.cmnSourceFolder = New System.Windows.Forms.ColumnHeader
        Me.cmnDestinationFolder = New System.Windows.Forms.ColumnHeader
        Me.TabPage5 = New NETXP.Controls.Docking.TabPage
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.reprocessFiles = New System.Windows.Forms.CheckBox
        Me.LooseExtract = New System.Windows.Forms.CheckBox
        Me.importOnStart = New NETXP.Controls.XPCheckBox
        Me.button3 = New Arcadia.PowerTouch.PowerButton
        Me.startMonOnRun = New NETXP.Controls.XPCheckBox
        Me.iconFolder_file = New System.Windows.Forms.TextBox
        Me.iconFolder = New System.Windows.Forms.CheckBox
        Me.deleteAfter = New System.Windows.Forms.CheckBox
        Me.notifyFail = New System.Windows.Forms.CheckBox
        Me.successNotify = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New NETXP.Controls.Docking.TabPage
        Me.subMonitor = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkPasswordList = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.startBalloon = New System.Windows.Forms.CheckBox
        Me.FileFormats = New NETXP.Controls.Docking.TabPage
        Me.deleteFormat = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkDeleteSuccess = New System.Windows.Forms.CheckBox
        Me.chkFileFormatEnabled = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.passwordCmdLine = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.passwordResponse = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.errorResponse = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.okResponse = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdLine = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.progLocation = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.preset = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.addFormat = New System.Windows.Forms.Button
        Me.StartButton = New Arcadia.PowerTouch.PowerButton
        Me.stopbutton = New Arcadia.PowerTouch.PowerButton
        Me.closeHide = New Arcadia.PowerTouch.PowerButton
        Me.notifyError = New NETXP.Components.ImageStore(Me.components)
        Me.PowerButton1 = New Arcadia.PowerTouch.PowerButton
        Me.checkUpdates = New Arcadia.PowerTouch.PowerButton
        CType(Me.TabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Profiles.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.FileFormats.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.showWindow, Me.MenuItem5, Me.mnuStart, Me.mnuStop, Me.MenuItem1, Me.MenuItem2, Me.MenuItem3})
        '
        'showWindow
        '
        Me.showWindow.Index = 0
        Me.showWindow.Text = "Show Main Window"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'mnuStart
        '
        Me.mnuStart.Index = 2
        Me.mnuStart.Text = "Start Monitoring"
        '
        'mnuStop
        '
        Me.mnuStop.Index = 3
        Me.mnuStop.Text = "Stop Monitoring"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "About AutoExtract"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 6
        Me.MenuItem3.Text = "Quit AutoExtract"
        '
        'FolderDialog1
        '
        Me.FolderDialog1.Description = "Select the folder you wish to watch for new archives"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'filename
        '
        Me.filename.Location = New System.Drawing.Point(660, 32)
        Me.filename.Name = "filename"
        Me.filename.Size = New System.Drawing.Size(332, 20)
        Me.filename.TabIndex = 6
        Me.filename.Text = ""
        Me.filename.Visible = False
        '
        'fileList
        '
        Me.fileList.AutoArrange = False
        Me.fileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.listFilename, Me.fullPath})
        Me.fileList.ContextMenu = Me.removeItem
        Me.fileList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.fileList.LabelWrap = False
        Me.fileList.Location = New System.Drawing.Point(8, 112)
        Me.fileList.Name = "fileList"
        Me.fileList.Scrollable = False
        Me.fileList.Size = New System.Drawing.Size(432, 132)
        Me.fileList.TabIndex = 22
        Me.fileList.View = System.Windows.Forms.View.Details
        '
        'listFilename
        '
        Me.listFilename.Text = "Filename"
        Me.listFilename.Width = 282
        '
        'fullPath
        '
        Me.fullPath.Text = "Full Path"
        Me.fullPath.Width = 200
        '
        'removeItem
        '
        Me.removeItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnRemoveItem})
        '
        'btnRemoveItem
        '
        Me.btnRemoveItem.Index = 0
        Me.btnRemoveItem.Text = "Remove Item"
        '
        'txt_folderactivity
        '
        Me.txt_folderactivity.Location = New System.Drawing.Point(8, 8)
        Me.txt_folderactivity.Multiline = True
        Me.txt_folderactivity.Name = "txt_folderactivity"
        Me.txt_folderactivity.ReadOnly = True
        Me.txt_folderactivity.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_folderactivity.Size = New System.Drawing.Size(432, 96)
        Me.txt_folderactivity.TabIndex = 19
        Me.txt_folderactivity.Text = ""
        Me.txt_folderactivity.WordWrap = False
        '
        'extractModify
        '
        Me.extractModify.Checked = True
        Me.extractModify.CheckState = System.Windows.Forms.CheckState.Checked
        Me.extractModify.Location = New System.Drawing.Point(16, 72)
        Me.extractModify.Name = "extractModify"
        Me.extractModify.Size = New System.Drawing.Size(256, 24)
        Me.extractModify.TabIndex = 24
        Me.extractModify.Text = "Extract files on modify"
        '
        'extractCreate
        '
        Me.extractCreate.Checked = True
        Me.extractCreate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.extractCreate.Location = New System.Drawing.Point(16, 8)
        Me.extractCreate.Name = "extractCreate"
        Me.extractCreate.Size = New System.Drawing.Size(256, 24)
        Me.extractCreate.TabIndex = 23
        Me.extractCreate.Text = "Extract files on creation"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Icon Files (*.ico)|*.ico"
        Me.OpenFileDialog1.Title = "Locate Icon for Folder"
        '
        'NotifyIconEx
        '
        Me.NotifyIconEx.ContextMenu = Me.ContextMenu2
        Me.NotifyIconEx.Icon = CType(resources.GetObject("NotifyIconEx.Icon"), System.Drawing.Icon)
        Me.NotifyIconEx.Text = "Auto Extract"
        Me.NotifyIconEx.Visible = True
        '
        'notifyClose
        '
        Me.notifyClose.Image = CType(resources.GetObject("notifyClose.Image"), System.Drawing.Image)
        '
        'notifyBg
        '
        Me.notifyBg.Image = CType(resources.GetObject("notifyBg.Image"), System.Drawing.Image)
        '
        'TabControl2
        '
        Me.TabControl2.BoldSelectedPage = False
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.PixelArea = True
        Me.TabControl2.PixelBorder = True
        Me.TabControl2.PositionTop = True
        Me.TabControl2.ShowArrows = False
        Me.TabControl2.ShowClose = False
        Me.TabControl2.ShrinkPagesToFit = False
        Me.TabControl2.Size = New System.Drawing.Size(452, 300)
        Me.TabControl2.TabIndex = 21
        Me.TabControl2.TabPages.AddRange(New NETXP.Controls.Docking.TabPage() {Me.TabPage4, Me.Profiles, Me.TabPage5, Me.TabPage6, Me.FileFormats})
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.CollectFolder)
        Me.TabPage4.Controls.Add(Me.ForceProcess)
        Me.TabPage4.Controls.Add(Me.txt_folderactivity)
        Me.TabPage4.Controls.Add(Me.fileList)
        Me.TabPage4.Location = New System.Drawing.Point(2, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(448, 275)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Title = "Activity"
        Me.TabPage4.ToolTipText = "Activity"
        '
        'CollectFolder
        '
        Me.CollectFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.CollectFolder.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.CollectFolder.Location = New System.Drawing.Point(8, 248)
        Me.CollectFolder.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.CollectFolder.Name = "CollectFolder"
        Me.CollectFolder.Size = New System.Drawing.Size(80, 24)
        Me.CollectFolder.TabIndex = 24
        Me.CollectFolder.Text = "Import files"
        Me.CollectFolder.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'ForceProcess
        '
        Me.ForceProcess.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.ForceProcess.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.ForceProcess.Location = New System.Drawing.Point(320, 248)
        Me.ForceProcess.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.ForceProcess.Name = "ForceProcess"
        Me.ForceProcess.Size = New System.Drawing.Size(120, 24)
        Me.ForceProcess.TabIndex = 23
        Me.ForceProcess.Text = "Process List Now"
        Me.ForceProcess.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'Profiles
        '
        Me.Profiles.Controls.Add(Me.Label15)
        Me.Profiles.Controls.Add(Me.PowerButton4)
        Me.Profiles.Controls.Add(Me.PowerButton5)
        Me.Profiles.Controls.Add(Me.ProcessBrowse)
        Me.Profiles.Controls.Add(Me.browseSource)
        Me.Profiles.Controls.Add(Me.processFolder)
        Me.Profiles.Controls.Add(Me.sourceFolder)
        Me.Profiles.Controls.Add(Me.Label14)
        Me.Profiles.Controls.Add(Me.Label13)
        Me.Profiles.Controls.Add(Me.lstProfiles)
        Me.Profiles.Location = New System.Drawing.Point(2, 23)
        Me.Profiles.Name = "Profiles"
        Me.Profiles.Size = New System.Drawing.Size(448, 275)
        Me.Profiles.TabIndex = 7
        Me.Profiles.Title = "Profiles"
        Me.Profiles.ToolTipText = "Profiles"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(428, 16)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "You must stop AutoExtract before you can make changes to the profiles"
        '
        'PowerButton4
        '
        Me.PowerButton4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.PowerButton4.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.PowerButton4.Location = New System.Drawing.Point(404, 240)
        Me.PowerButton4.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.PowerButton4.Name = "PowerButton4"
        Me.PowerButton4.Size = New System.Drawing.Size(36, 22)
        Me.PowerButton4.TabIndex = 8
        Me.PowerButton4.Text = "Del"
        Me.PowerButton4.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'PowerButton5
        '
        Me.PowerButton5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.PowerButton5.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.PowerButton5.Location = New System.Drawing.Point(404, 216)
        Me.PowerButton5.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.PowerButton5.Name = "PowerButton5"
        Me.PowerButton5.Size = New System.Drawing.Size(36, 22)
        Me.PowerButton5.TabIndex = 7
        Me.PowerButton5.Text = "Add"
        Me.PowerButton5.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'ProcessBrowse
        '
        Me.ProcessBrowse.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.ProcessBrowse.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.ProcessBrowse.Location = New System.Drawing.Point(368, 240)
        Me.ProcessBrowse.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.ProcessBrowse.Name = "ProcessBrowse"
        Me.ProcessBrowse.Size = New System.Drawing.Size(32, 22)
        Me.ProcessBrowse.TabIndex = 6
        Me.ProcessBrowse.Text = "..."
        Me.ProcessBrowse.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'browseSource
        '
        Me.browseSource.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.browseSource.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.browseSource.Location = New System.Drawing.Point(368, 216)
        Me.browseSource.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.browseSource.Name = "browseSource"
        Me.browseSource.Size = New System.Drawing.Size(32, 22)
        Me.browseSource.TabIndex = 5
        Me.browseSource.Text = "..."
        Me.browseSource.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'processFolder
        '
        Me.processFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.processFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.processFolder.Location = New System.Drawing.Point(112, 240)
        Me.processFolder.Name = "processFolder"
        Me.processFolder.ReadOnly = True
        Me.processFolder.Size = New System.Drawing.Size(252, 20)
        Me.processFolder.TabIndex = 4
        Me.processFolder.Text = ""
        '
        'sourceFolder
        '
        Me.sourceFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sourceFolder.Location = New System.Drawing.Point(112, 216)
        Me.sourceFolder.Name = "sourceFolder"
        Me.sourceFolder.ReadOnly = True
        Me.sourceFolder.Size = New System.Drawing.Size(252, 20)
        Me.sourceFolder.TabIndex = 3
        Me.sourceFolder.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 244)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Process Folder:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 220)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 16)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Source Folder:"
        '
        'lstProfiles
        '
        Me.lstProfiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cmnSourceFolder, Me.cmnDestinationFolder})
        Me.lstProfiles.FullRowSelect = True
        Me.lstProfiles.Location = New System.Drawing.Point(8, 28)
        Me.lstProfiles.Name = "lstProfiles"
        Me.lstProfiles.Size = New System.Drawing.Size(432, 180)
        Me.lstProfiles.TabIndex = 0
        Me.lstProfiles.View = System.Windows.Forms.View.Details
        '
        'cmnSourceFolder
        '
        Me.cmnSourceFolder.Text = "Source Folder"
        Me.cmnSourceFolder.Width = 200
        '
        'cmnDestinationFolder
        '
        Me.cmnDestinationFolder.Text = "Destination Folder"
        Me.cmnDestinationFolder.Width = 200
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.CheckBox1)
        Me.TabPage5.Controls.Add(Me.reprocessFiles)
        Me.TabPage5.Controls.Add(Me.LooseExtract)
        Me.TabPage5.Controls.Add(Me.importOnStart)
        Me.TabPage5.Controls.Add(Me.button3)
        Me.TabPage5.Controls.Add(Me.startMonOnRun)
        Me.TabPage5.Controls.Add(Me.iconFolder_file)
        Me.TabPage5.Controls.Add(Me.iconFolder)
        Me.TabPage5.Controls.Add(Me.deleteAfter)
        Me.TabPage5.Controls.Add(Me.notifyFail)
        Me.TabPage5.Controls.Add(Me.successNotify)
        Me.TabPage5.Location = New System.Drawing.Point(2, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(448, 275)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Title = "Settings"
        Me.TabPage5.ToolTipText = "Settings"
        '
        'CheckBox1
        '
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(16, 236)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(256, 20)
        Me.CheckBox1.TabIndex = 68
        Me.CheckBox1.Text = "Automatically check for updates"
        Me.CheckBox1.Visible = False
        '
        'reprocessFiles
        '
        Me.reprocessFiles.Checked = True
        Me.reprocessFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.reprocessFiles.Location = New System.Drawing.Point(16, 212)
        Me.reprocessFiles.Name = "reprocessFiles"
        Me.reprocessFiles.Size = New System.Drawing.Size(256, 20)
        Me.reprocessFiles.TabIndex = 67
        Me.reprocessFiles.Text = "Reprocess locked files"
        '
        'LooseExtract
        '
        Me.LooseExtract.Location = New System.Drawing.Point(16, 132)
        Me.LooseExtract.Name = "LooseExtract"
        Me.LooseExtract.Size = New System.Drawing.Size(272, 16)
        Me.LooseExtract.TabIndex = 66
        Me.LooseExtract.Text = "Extract archive contents loose"
        '
        'importOnStart
        '
        Me.importOnStart.BackColor = System.Drawing.Color.Transparent
        Me.importOnStart.Checked = True
        Me.importOnStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.importOnStart.Location = New System.Drawing.Point(16, 36)
        Me.importOnStart.Name = "importOnStart"
        Me.importOnStart.Size = New System.Drawing.Size(272, 16)
        Me.importOnStart.TabIndex = 65
        Me.importOnStart.Text = "Process files in monitored folder on launch"
        '
        'button3
        '
        Me.button3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.button3.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.button3.Location = New System.Drawing.Point(396, 180)
        Me.button3.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(28, 20)
        Me.button3.TabIndex = 60
        Me.button3.Text = "..."
        Me.button3.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'startMonOnRun
        '
        Me.startMonOnRun.BackColor = System.Drawing.Color.Transparent
        Me.startMonOnRun.Checked = True
        Me.startMonOnRun.CheckState = System.Windows.Forms.CheckState.Checked
        Me.startMonOnRun.Location = New System.Drawing.Point(16, 12)
        Me.startMonOnRun.Name = "startMonOnRun"
        Me.startMonOnRun.Size = New System.Drawing.Size(272, 16)
        Me.startMonOnRun.TabIndex = 58
        Me.startMonOnRun.Text = "Start Monitoring on run"
        '
        'iconFolder_file
        '
        Me.iconFolder_file.Location = New System.Drawing.Point(32, 180)
        Me.iconFolder_file.Name = "iconFolder_file"
        Me.iconFolder_file.ReadOnly = True
        Me.iconFolder_file.Size = New System.Drawing.Size(356, 20)
        Me.iconFolder_file.TabIndex = 55
        Me.iconFolder_file.Text = ""
        '
        'iconFolder
        '
        Me.iconFolder.Checked = True
        Me.iconFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.iconFolder.Location = New System.Drawing.Point(16, 156)
        Me.iconFolder.Name = "iconFolder"
        Me.iconFolder.Size = New System.Drawing.Size(272, 16)
        Me.iconFolder.TabIndex = 54
        Me.iconFolder.Text = "Change the icon of the extraction folder"
        '
        'deleteAfter
        '
        Me.deleteAfter.Checked = True
        Me.deleteAfter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.deleteAfter.Location = New System.Drawing.Point(16, 108)
        Me.deleteAfter.Name = "deleteAfter"
        Me.deleteAfter.Size = New System.Drawing.Size(272, 16)
        Me.deleteAfter.TabIndex = 53
        Me.deleteAfter.Text = "Delete archive after successful extraction"
        '
        'notifyFail
        '
        Me.notifyFail.Checked = True
        Me.notifyFail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.notifyFail.Location = New System.Drawing.Point(16, 84)
        Me.notifyFail.Name = "notifyFail"
        Me.notifyFail.Size = New System.Drawing.Size(272, 16)
        Me.notifyFail.TabIndex = 50
        Me.notifyFail.Text = "Display Notification on extraction error"
        '
        'successNotify
        '
        Me.successNotify.Checked = True
        Me.successNotify.CheckState = System.Windows.Forms.CheckState.Checked
        Me.successNotify.Location = New System.Drawing.Point(16, 60)
        Me.successNotify.Name = "successNotify"
        Me.successNotify.Size = New System.Drawing.Size(272, 16)
        Me.successNotify.TabIndex = 48
        Me.successNotify.Text = "Display Notification on successful extraction"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.subMonitor)
        Me.TabPage6.Controls.Add(Me.Label1)
        Me.TabPage6.Controls.Add(Me.chkPasswordList)
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Controls.Add(Me.Label3)
        Me.TabPage6.Controls.Add(Me.startBalloon)
        Me.TabPage6.Controls.Add(Me.extractModify)
        Me.TabPage6.Controls.Add(Me.extractCreate)
        Me.TabPage6.Location = New System.Drawing.Point(2, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(448, 275)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Title = "Advanced"
        Me.TabPage6.ToolTipText = "Advanced"
        '
        'subMonitor
        '
        Me.subMonitor.Location = New System.Drawing.Point(16, 200)
        Me.subMonitor.Name = "subMonitor"
        Me.subMonitor.Size = New System.Drawing.Size(392, 16)
        Me.subMonitor.TabIndex = 30
        Me.subMonitor.Text = "Watch subfolders of profile folders. (not recommended). "
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 40)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "You can create a 'passwords.cfg' file that contains a list of possible passwords " & _
            "to try when decompressing files. The file should have one password per line."
        '
        'chkPasswordList
        '
        Me.chkPasswordList.Location = New System.Drawing.Point(16, 136)
        Me.chkPasswordList.Name = "chkPasswordList"
        Me.chkPasswordList.Size = New System.Drawing.Size(256, 24)
        Me.chkPasswordList.TabIndex = 28
        Me.chkPasswordList.Text = "Use password list"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(32, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(400, 40)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "AutoExtract can also detect when a file is altered/modified, when this occurs the" & _
            " file is decompressed (if possible). This method is safer than 'creation' becaus" & _
            "e it waits for the file to be closed."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(32, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 40)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "By default AutoExtract begins an attempt to decompress files just after they have" & _
            " been created. If this causes files to be scanned too early you should disable t" & _
            "his option."
        '
        'startBalloon
        '
        Me.startBalloon.Checked = True
        Me.startBalloon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.startBalloon.Location = New System.Drawing.Point(16, 240)
        Me.startBalloon.Name = "startBalloon"
        Me.startBalloon.Size = New System.Drawing.Size(264, 24)
        Me.startBalloon.TabIndex = 25
        Me.startBalloon.Text = "Show welcome tip"
        Me.startBalloon.Visible = False
        '
        'FileFormats
        '
        Me.FileFormats.Controls.Add(Me.deleteFormat)
        Me.FileFormats.Controls.Add(Me.GroupBox1)
        Me.FileFormats.Controls.Add(Me.Label6)
        Me.FileFormats.Controls.Add(Me.ComboBox1)
        Me.FileFormats.Controls.Add(Me.addFormat)
        Me.FileFormats.Location = New System.Drawing.Point(2, 23)
        Me.FileFormats.Name = "FileFormats"
        Me.FileFormats.Size = New System.Drawing.Size(448, 275)
        Me.FileFormats.TabIndex = 6
        Me.FileFormats.Title = "File Formats"
        Me.FileFormats.ToolTipText = "File Formats"
        '
        'deleteFormat
        '
        Me.deleteFormat.Location = New System.Drawing.Point(408, 12)
        Me.deleteFormat.Name = "deleteFormat"
        Me.deleteFormat.Size = New System.Drawing.Size(24, 20)
        Me.deleteFormat.TabIndex = 23
        Me.deleteFormat.Text = "-"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDeleteSuccess)
        Me.GroupBox1.Controls.Add(Me.chkFileFormatEnabled)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.passwordCmdLine)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.passwordResponse)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.errorResponse)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.okResponse)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmdLine)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.progLocation)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.preset)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(8, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(428, 224)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select File Format"
        '
        'chkDeleteSuccess
        '
        Me.chkDeleteSuccess.Location = New System.Drawing.Point(180, 200)
        Me.chkDeleteSuccess.Name = "chkDeleteSuccess"
        Me.chkDeleteSuccess.Size = New System.Drawing.Size(172, 16)
        Me.chkDeleteSuccess.TabIndex = 22
        Me.chkDeleteSuccess.Text = "Delete after successful action"
        '
        'chkFileFormatEnabled
        '
        Me.chkFileFormatEnabled.Location = New System.Drawing.Point(8, 200)
        Me.chkFileFormatEnabled.Name = "chkFileFormatEnabled"
        Me.chkFileFormatEnabled.Size = New System.Drawing.Size(120, 16)
        Me.chkFileFormatEnabled.TabIndex = 21
        Me.chkFileFormatEnabled.Text = "File format enabled"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 180)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 16)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Password CmdLine"
        '
        'passwordCmdLine
        '
        Me.passwordCmdLine.Location = New System.Drawing.Point(116, 176)
        Me.passwordCmdLine.Name = "passwordCmdLine"
        Me.passwordCmdLine.Size = New System.Drawing.Size(240, 20)
        Me.passwordCmdLine.TabIndex = 19
        Me.passwordCmdLine.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 16)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Password Response"
        '
        'passwordResponse
        '
        Me.passwordResponse.Location = New System.Drawing.Point(116, 152)
        Me.passwordResponse.Name = "passwordResponse"
        Me.passwordResponse.Size = New System.Drawing.Size(240, 20)
        Me.passwordResponse.TabIndex = 17
        Me.passwordResponse.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Error Response"
        '
        'errorResponse
        '
        Me.errorResponse.Location = New System.Drawing.Point(116, 128)
        Me.errorResponse.Name = "errorResponse"
        Me.errorResponse.Size = New System.Drawing.Size(240, 20)
        Me.errorResponse.TabIndex = 15
        Me.errorResponse.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Ok Response"
        '
        'okResponse
        '
        Me.okResponse.Location = New System.Drawing.Point(116, 104)
        Me.okResponse.Name = "okResponse"
        Me.okResponse.Size = New System.Drawing.Size(240, 20)
        Me.okResponse.TabIndex = 13
        Me.okResponse.Text = ""
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(364, 176)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(52, 23)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Save"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 16)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Commandline"
        '
        'cmdLine
        '
        Me.cmdLine.Location = New System.Drawing.Point(116, 80)
        Me.cmdLine.Name = "cmdLine"
        Me.cmdLine.Size = New System.Drawing.Size(240, 20)
        Me.cmdLine.TabIndex = 9
        Me.cmdLine.Text = ""
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(360, 56)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 20)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "..."
        '
        'progLocation
        '
        Me.progLocation.Location = New System.Drawing.Point(116, 56)
        Me.progLocation.Name = "progLocation"
        Me.progLocation.Size = New System.Drawing.Size(240, 20)
        Me.progLocation.TabIndex = 7
        Me.progLocation.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Program:"
        '
        'preset
        '
        Me.preset.Items.AddRange(New Object() {"AutoExtract 3", "7-zip file manager", "PowerArchiver PACL 4.x+", "Custom..."})
        Me.preset.Location = New System.Drawing.Point(116, 24)
        Me.preset.Name = "preset"
        Me.preset.Size = New System.Drawing.Size(240, 21)
        Me.preset.TabIndex = 1
        Me.preset.Text = "Application"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Preset"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "File Format"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(124, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox1.Sorted = True
        Me.ComboBox1.TabIndex = 0
        Me.ComboBox1.Text = "External Format..."
        '
        'addFormat
        '
        Me.addFormat.Location = New System.Drawing.Point(376, 12)
        Me.addFormat.Name = "addFormat"
        Me.addFormat.Size = New System.Drawing.Size(24, 20)
        Me.addFormat.TabIndex = 22
        Me.addFormat.Text = "+"
        '
        'StartButton
        '
        Me.StartButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.StartButton.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.StartButton.Location = New System.Drawing.Point(4, 304)
        Me.StartButton.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(76, 25)
        Me.StartButton.TabIndex = 22
        Me.StartButton.Text = "Start"
        Me.StartButton.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'stopbutton
        '
        Me.stopbutton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.stopbutton.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.stopbutton.Location = New System.Drawing.Point(84, 304)
        Me.stopbutton.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.stopbutton.Name = "stopbutton"
        Me.stopbutton.Size = New System.Drawing.Size(68, 24)
        Me.stopbutton.TabIndex = 23
        Me.stopbutton.Text = "Stop"
        Me.stopbutton.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'closeHide
        '
        Me.closeHide.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.closeHide.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.closeHide.Location = New System.Drawing.Point(360, 304)
        Me.closeHide.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.closeHide.Name = "closeHide"
        Me.closeHide.Size = New System.Drawing.Size(80, 24)
        Me.closeHide.TabIndex = 24
        Me.closeHide.Text = "Close/Hide"
        Me.closeHide.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'notifyError
        '
        Me.notifyError.Image = CType(resources.GetObject("notifyError.Image"), System.Drawing.Image)
        '
        'PowerButton1
        '
        Me.PowerButton1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.PowerButton1.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.PowerButton1.Location = New System.Drawing.Point(332, 304)
        Me.PowerButton1.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.PowerButton1.Name = "PowerButton1"
        Me.PowerButton1.Size = New System.Drawing.Size(24, 24)
        Me.PowerButton1.TabIndex = 25
        Me.PowerButton1.Text = "?"
        Me.PowerButton1.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'checkUpdates
        '
        Me.checkUpdates.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.checkUpdates.ClickSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.checkUpdates.Location = New System.Drawing.Point(248, 304)
        Me.checkUpdates.MouseInSound = Arcadia.PowerTouch.PowerButtonEnum.asdClickSound.asdClickSound_None
        Me.checkUpdates.Name = "checkUpdates"
        Me.checkUpdates.Size = New System.Drawing.Size(80, 24)
        Me.checkUpdates.TabIndex = 29
        Me.checkUpdates.Text = "Updates"
        Me.checkUpdates.XPColorScheme = Arcadia.PowerTouch.PowerButtonEnum.asdXPColorScheme.Sand
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(450, 332)
        Me.Controls.Add(Me.PowerButton1)
        Me.Controls.Add(Me.closeHide)
        Me.Controls.Add(Me.stopbutton)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.filename)
        Me.Controls.Add(Me.checkUpdates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AutoExtract"
        CType(Me.TabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Profiles.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.FileFormats.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
