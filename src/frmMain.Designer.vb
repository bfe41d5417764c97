<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PathBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabBackup = New System.Windows.Forms.TabPage()
        Me.b_btnRefresh = New System.Windows.Forms.Button()
        Me.imlMain = New System.Windows.Forms.ImageList(Me.components)
        Me.b_btnStop = New System.Windows.Forms.Button()
        Me.b_lstDetected = New System.Windows.Forms.CheckedListBox()
        Me.b_lblDetected = New System.Windows.Forms.Label()
        Me.b_btnSelectNone = New System.Windows.Forms.Button()
        Me.b_btnSelectAll = New System.Windows.Forms.Button()
        Me.b_btnBackup = New System.Windows.Forms.Button()
        Me.tabRestore = New System.Windows.Forms.TabPage()
        Me.r_btnRefresh = New System.Windows.Forms.Button()
        Me.r_lblModDate = New System.Windows.Forms.Label()
        Me.r_btnStop = New System.Windows.Forms.Button()
        Me.r_lstDetected = New System.Windows.Forms.CheckedListBox()
        Me.r_lblDetected = New System.Windows.Forms.Label()
        Me.r_btnSelectNone = New System.Windows.Forms.Button()
        Me.r_btnSelectAll = New System.Windows.Forms.Button()
        Me.r_btnRestore = New System.Windows.Forms.Button()
        Me.tabOptions = New System.Windows.Forms.TabPage()
        Me.o_grpDetection = New System.Windows.Forms.GroupBox()
        Me.o_chkDetectStandardDB = New System.Windows.Forms.CheckBox()
        Me.o_chkDetectApplications = New System.Windows.Forms.CheckBox()
        Me.o_chkDetectCustomDB = New System.Windows.Forms.CheckBox()
        Me.o_chkDetectFlash = New System.Windows.Forms.CheckBox()
        Me.o_chkDetectCache = New System.Windows.Forms.CheckBox()
        Me.o_chkDetectCloud = New System.Windows.Forms.CheckBox()
        Me.o_btnIgnore = New System.Windows.Forms.Button()
        Me.o_grpBackup = New System.Windows.Forms.GroupBox()
        Me.o_chkAddDatestamp = New System.Windows.Forms.CheckBox()
        Me.o_chkNoBackupOverwrite = New System.Windows.Forms.CheckBox()
        Me.o_grpStartup = New System.Windows.Forms.GroupBox()
        Me.o_chkDBUpdate = New System.Windows.Forms.CheckBox()
        Me.o_btnCustom = New System.Windows.Forms.Button()
        Me.tabAbout = New System.Windows.Forms.TabPage()
        Me.a_pctPayPalDonate = New System.Windows.Forms.PictureBox()
        Me.a_lblForumInfo = New System.Windows.Forms.Label()
        Me.a_lnkWebsite = New System.Windows.Forms.LinkLabel()
        Me.a_lnkForum = New System.Windows.Forms.LinkLabel()
        Me.a_lblAuthor = New System.Windows.Forms.Label()
        Me.a_pctSGBIcon2 = New System.Windows.Forms.PictureBox()
        Me.a_lblSGBNET = New System.Windows.Forms.Label()
        Me.a_pctSGBIcon1 = New System.Windows.Forms.PictureBox()
        Me.tipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpDBAppInfo = New System.Windows.Forms.GroupBox()
        Me.lnkAppUpdate = New System.Windows.Forms.LinkLabel()
        Me.lnkDBUpdate = New System.Windows.Forms.LinkLabel()
        Me.lnkDBChangelog = New System.Windows.Forms.LinkLabel()
        Me.lblVerVal = New System.Windows.Forms.Label()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.lblDBVer = New System.Windows.Forms.Label()
        Me.lblDBVerVal = New System.Windows.Forms.Label()
        Me.pctSPV = New System.Windows.Forms.PictureBox()
        Me.lblBackupPath = New System.Windows.Forms.Label()
        Me.txtSavePath = New System.Windows.Forms.TextBox()
        Me.txtEINoteVal = New System.Windows.Forms.TextBox()
        Me.txtEISavePathVal = New System.Windows.Forms.TextBox()
        Me.lblEINote = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lnkEISavePath = New System.Windows.Forms.LinkLabel()
        Me.bwBackup = New System.ComponentModel.BackgroundWorker()
        Me.bwRestore = New System.ComponentModel.BackgroundWorker()
        Me.tabMain.SuspendLayout()
        Me.tabBackup.SuspendLayout()
        Me.tabRestore.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.o_grpDetection.SuspendLayout()
        Me.o_grpBackup.SuspendLayout()
        Me.o_grpStartup.SuspendLayout()
        Me.tabAbout.SuspendLayout()
        CType(Me.a_pctPayPalDonate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.a_pctSGBIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.a_pctSGBIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDBAppInfo.SuspendLayout()
        CType(Me.pctSPV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PathBrowse
        '
        Me.PathBrowse.Description = "Select the folder that you would like SGB.net to use. This folder will be used fo" & _
    "r storing game backups as well as be the starting point for restoring backups."
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tabBackup)
        Me.tabMain.Controls.Add(Me.tabRestore)
        Me.tabMain.Controls.Add(Me.tabOptions)
        Me.tabMain.Controls.Add(Me.tabAbout)
        Me.tabMain.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tabMain.ImageList = Me.imlMain
        Me.tabMain.Location = New System.Drawing.Point(10, 97)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(388, 288)
        Me.tabMain.TabIndex = 0
        Me.tabMain.TabStop = False
        '
        'tabBackup
        '
        Me.tabBackup.Controls.Add(Me.b_btnRefresh)
        Me.tabBackup.Controls.Add(Me.b_btnStop)
        Me.tabBackup.Controls.Add(Me.b_lstDetected)
        Me.tabBackup.Controls.Add(Me.b_lblDetected)
        Me.tabBackup.Controls.Add(Me.b_btnSelectNone)
        Me.tabBackup.Controls.Add(Me.b_btnSelectAll)
        Me.tabBackup.Controls.Add(Me.b_btnBackup)
        Me.tabBackup.ImageIndex = 0
        Me.tabBackup.Location = New System.Drawing.Point(4, 23)
        Me.tabBackup.Name = "tabBackup"
        Me.tabBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBackup.Size = New System.Drawing.Size(380, 261)
        Me.tabBackup.TabIndex = 0
        Me.tabBackup.Text = "Backup"
        Me.tabBackup.UseVisualStyleBackColor = True
        '
        'b_btnRefresh
        '
        Me.b_btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnRefresh.ImageIndex = 11
        Me.b_btnRefresh.ImageList = Me.imlMain
        Me.b_btnRefresh.Location = New System.Drawing.Point(278, 24)
        Me.b_btnRefresh.Name = "b_btnRefresh"
        Me.b_btnRefresh.Size = New System.Drawing.Size(95, 25)
        Me.b_btnRefresh.TabIndex = 2
        Me.b_btnRefresh.TabStop = False
        Me.b_btnRefresh.Text = "Refresh &List"
        Me.b_btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnRefresh.UseVisualStyleBackColor = True
        '
        'imlMain
        '
        Me.imlMain.ImageStream = CType(resources.GetObject("imlMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMain.Images.SetKeyName(0, "backup.png")
        Me.imlMain.Images.SetKeyName(1, "restore.png")
        Me.imlMain.Images.SetKeyName(2, "options.png")
        Me.imlMain.Images.SetKeyName(3, "about.png")
        Me.imlMain.Images.SetKeyName(4, "backup_button.png")
        Me.imlMain.Images.SetKeyName(5, "stop.png")
        Me.imlMain.Images.SetKeyName(6, "browse.png")
        Me.imlMain.Images.SetKeyName(7, "select all.png")
        Me.imlMain.Images.SetKeyName(8, "select none.png")
        Me.imlMain.Images.SetKeyName(9, "restore_button.png")
        Me.imlMain.Images.SetKeyName(10, "diy.png")
        Me.imlMain.Images.SetKeyName(11, "refresh.png")
        '
        'b_btnStop
        '
        Me.b_btnStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnStop.Enabled = False
        Me.b_btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnStop.ImageIndex = 5
        Me.b_btnStop.ImageList = Me.imlMain
        Me.b_btnStop.Location = New System.Drawing.Point(278, 115)
        Me.b_btnStop.Name = "b_btnStop"
        Me.b_btnStop.Size = New System.Drawing.Size(95, 36)
        Me.b_btnStop.TabIndex = 4
        Me.b_btnStop.TabStop = False
        Me.b_btnStop.Text = "&Stop"
        Me.b_btnStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnStop.UseVisualStyleBackColor = True
        '
        'b_lstDetected
        '
        Me.b_lstDetected.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_lstDetected.FormattingEnabled = True
        Me.b_lstDetected.HorizontalScrollbar = True
        Me.b_lstDetected.Location = New System.Drawing.Point(6, 25)
        Me.b_lstDetected.Name = "b_lstDetected"
        Me.b_lstDetected.Size = New System.Drawing.Size(269, 228)
        Me.b_lstDetected.Sorted = True
        Me.b_lstDetected.TabIndex = 0
        '
        'b_lblDetected
        '
        Me.b_lblDetected.AutoSize = True
        Me.b_lblDetected.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.b_lblDetected.Location = New System.Drawing.Point(3, 8)
        Me.b_lblDetected.Name = "b_lblDetected"
        Me.b_lblDetected.Size = New System.Drawing.Size(123, 14)
        Me.b_lblDetected.TabIndex = 26
        Me.b_lblDetected.Text = "Detected Assets: 0"
        '
        'b_btnSelectNone
        '
        Me.b_btnSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnSelectNone.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnSelectNone.ImageIndex = 8
        Me.b_btnSelectNone.ImageList = Me.imlMain
        Me.b_btnSelectNone.Location = New System.Drawing.Point(278, 217)
        Me.b_btnSelectNone.Name = "b_btnSelectNone"
        Me.b_btnSelectNone.Size = New System.Drawing.Size(95, 36)
        Me.b_btnSelectNone.TabIndex = 6
        Me.b_btnSelectNone.TabStop = False
        Me.b_btnSelectNone.Text = "Select &None"
        Me.b_btnSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnSelectNone.UseVisualStyleBackColor = True
        '
        'b_btnSelectAll
        '
        Me.b_btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnSelectAll.ImageIndex = 7
        Me.b_btnSelectAll.ImageList = Me.imlMain
        Me.b_btnSelectAll.Location = New System.Drawing.Point(278, 175)
        Me.b_btnSelectAll.Name = "b_btnSelectAll"
        Me.b_btnSelectAll.Size = New System.Drawing.Size(95, 36)
        Me.b_btnSelectAll.TabIndex = 5
        Me.b_btnSelectAll.TabStop = False
        Me.b_btnSelectAll.Text = "Select &All"
        Me.b_btnSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnSelectAll.UseVisualStyleBackColor = True
        '
        'b_btnBackup
        '
        Me.b_btnBackup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnBackup.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnBackup.ImageIndex = 4
        Me.b_btnBackup.ImageList = Me.imlMain
        Me.b_btnBackup.Location = New System.Drawing.Point(278, 73)
        Me.b_btnBackup.Name = "b_btnBackup"
        Me.b_btnBackup.Size = New System.Drawing.Size(95, 36)
        Me.b_btnBackup.TabIndex = 3
        Me.b_btnBackup.TabStop = False
        Me.b_btnBackup.Text = "&Backup"
        Me.b_btnBackup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnBackup.UseVisualStyleBackColor = True
        '
        'tabRestore
        '
        Me.tabRestore.Controls.Add(Me.r_btnRefresh)
        Me.tabRestore.Controls.Add(Me.r_lblModDate)
        Me.tabRestore.Controls.Add(Me.r_btnStop)
        Me.tabRestore.Controls.Add(Me.r_lstDetected)
        Me.tabRestore.Controls.Add(Me.r_lblDetected)
        Me.tabRestore.Controls.Add(Me.r_btnSelectNone)
        Me.tabRestore.Controls.Add(Me.r_btnSelectAll)
        Me.tabRestore.Controls.Add(Me.r_btnRestore)
        Me.tabRestore.ImageIndex = 1
        Me.tabRestore.Location = New System.Drawing.Point(4, 23)
        Me.tabRestore.Name = "tabRestore"
        Me.tabRestore.Size = New System.Drawing.Size(380, 261)
        Me.tabRestore.TabIndex = 3
        Me.tabRestore.Text = "Restore"
        Me.tabRestore.UseVisualStyleBackColor = True
        '
        'r_btnRefresh
        '
        Me.r_btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnRefresh.ImageIndex = 11
        Me.r_btnRefresh.ImageList = Me.imlMain
        Me.r_btnRefresh.Location = New System.Drawing.Point(278, 24)
        Me.r_btnRefresh.Name = "r_btnRefresh"
        Me.r_btnRefresh.Size = New System.Drawing.Size(95, 25)
        Me.r_btnRefresh.TabIndex = 8
        Me.r_btnRefresh.TabStop = False
        Me.r_btnRefresh.Text = "Refresh &List"
        Me.r_btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnRefresh.UseVisualStyleBackColor = True
        '
        'r_lblModDate
        '
        Me.r_lblModDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_lblModDate.Location = New System.Drawing.Point(193, 6)
        Me.r_lblModDate.Name = "r_lblModDate"
        Me.r_lblModDate.Size = New System.Drawing.Size(180, 18)
        Me.r_lblModDate.TabIndex = 50
        Me.r_lblModDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r_btnStop
        '
        Me.r_btnStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnStop.Enabled = False
        Me.r_btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnStop.ImageIndex = 5
        Me.r_btnStop.ImageList = Me.imlMain
        Me.r_btnStop.Location = New System.Drawing.Point(278, 115)
        Me.r_btnStop.Name = "r_btnStop"
        Me.r_btnStop.Size = New System.Drawing.Size(95, 36)
        Me.r_btnStop.TabIndex = 10
        Me.r_btnStop.TabStop = False
        Me.r_btnStop.Text = "&Stop"
        Me.r_btnStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnStop.UseVisualStyleBackColor = True
        '
        'r_lstDetected
        '
        Me.r_lstDetected.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_lstDetected.FormattingEnabled = True
        Me.r_lstDetected.HorizontalScrollbar = True
        Me.r_lstDetected.Location = New System.Drawing.Point(6, 25)
        Me.r_lstDetected.Name = "r_lstDetected"
        Me.r_lstDetected.Size = New System.Drawing.Size(269, 228)
        Me.r_lstDetected.Sorted = True
        Me.r_lstDetected.TabIndex = 0
        '
        'r_lblDetected
        '
        Me.r_lblDetected.AutoSize = True
        Me.r_lblDetected.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.r_lblDetected.Location = New System.Drawing.Point(3, 8)
        Me.r_lblDetected.Name = "r_lblDetected"
        Me.r_lblDetected.Size = New System.Drawing.Size(123, 14)
        Me.r_lblDetected.TabIndex = 49
        Me.r_lblDetected.Text = "Detected Assets: 0"
        '
        'r_btnSelectNone
        '
        Me.r_btnSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnSelectNone.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnSelectNone.ImageIndex = 8
        Me.r_btnSelectNone.ImageList = Me.imlMain
        Me.r_btnSelectNone.Location = New System.Drawing.Point(278, 217)
        Me.r_btnSelectNone.Name = "r_btnSelectNone"
        Me.r_btnSelectNone.Size = New System.Drawing.Size(95, 36)
        Me.r_btnSelectNone.TabIndex = 12
        Me.r_btnSelectNone.TabStop = False
        Me.r_btnSelectNone.Text = "Select &None"
        Me.r_btnSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnSelectNone.UseVisualStyleBackColor = True
        '
        'r_btnSelectAll
        '
        Me.r_btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnSelectAll.ImageIndex = 7
        Me.r_btnSelectAll.ImageList = Me.imlMain
        Me.r_btnSelectAll.Location = New System.Drawing.Point(278, 175)
        Me.r_btnSelectAll.Name = "r_btnSelectAll"
        Me.r_btnSelectAll.Size = New System.Drawing.Size(95, 36)
        Me.r_btnSelectAll.TabIndex = 11
        Me.r_btnSelectAll.TabStop = False
        Me.r_btnSelectAll.Text = "Select &All"
        Me.r_btnSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnSelectAll.UseVisualStyleBackColor = True
        '
        'r_btnRestore
        '
        Me.r_btnRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnRestore.ImageIndex = 9
        Me.r_btnRestore.ImageList = Me.imlMain
        Me.r_btnRestore.Location = New System.Drawing.Point(278, 73)
        Me.r_btnRestore.Name = "r_btnRestore"
        Me.r_btnRestore.Size = New System.Drawing.Size(95, 36)
        Me.r_btnRestore.TabIndex = 9
        Me.r_btnRestore.TabStop = False
        Me.r_btnRestore.Text = "&Restore"
        Me.r_btnRestore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnRestore.UseVisualStyleBackColor = True
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.o_grpDetection)
        Me.tabOptions.Controls.Add(Me.o_btnIgnore)
        Me.tabOptions.Controls.Add(Me.o_grpBackup)
        Me.tabOptions.Controls.Add(Me.o_grpStartup)
        Me.tabOptions.Controls.Add(Me.o_btnCustom)
        Me.tabOptions.ImageIndex = 2
        Me.tabOptions.Location = New System.Drawing.Point(4, 23)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOptions.Size = New System.Drawing.Size(380, 261)
        Me.tabOptions.TabIndex = 1
        Me.tabOptions.Text = "Options"
        Me.tabOptions.UseVisualStyleBackColor = True
        '
        'o_grpDetection
        '
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectStandardDB)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectApplications)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectCustomDB)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectFlash)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectCache)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectCloud)
        Me.o_grpDetection.Location = New System.Drawing.Point(3, 142)
        Me.o_grpDetection.Name = "o_grpDetection"
        Me.o_grpDetection.Size = New System.Drawing.Size(174, 116)
        Me.o_grpDetection.TabIndex = 26
        Me.o_grpDetection.TabStop = False
        Me.o_grpDetection.Text = "Detection"
        Me.tipMain.SetToolTip(Me.o_grpDetection, resources.GetString("o_grpDetection.ToolTip"))
        '
        'o_chkDetectStandardDB
        '
        Me.o_chkDetectStandardDB.AutoSize = True
        Me.o_chkDetectStandardDB.Location = New System.Drawing.Point(8, 30)
        Me.o_chkDetectStandardDB.Name = "o_chkDetectStandardDB"
        Me.o_chkDetectStandardDB.Size = New System.Drawing.Size(140, 17)
        Me.o_chkDetectStandardDB.TabIndex = 20
        Me.o_chkDetectStandardDB.TabStop = False
        Me.o_chkDetectStandardDB.Text = "Process asset database"
        Me.o_chkDetectStandardDB.UseVisualStyleBackColor = True
        '
        'o_chkDetectApplications
        '
        Me.o_chkDetectApplications.AutoSize = True
        Me.o_chkDetectApplications.Location = New System.Drawing.Point(22, 46)
        Me.o_chkDetectApplications.Name = "o_chkDetectApplications"
        Me.o_chkDetectApplications.Size = New System.Drawing.Size(83, 17)
        Me.o_chkDetectApplications.TabIndex = 19
        Me.o_chkDetectApplications.TabStop = False
        Me.o_chkDetectApplications.Text = "Applications"
        Me.o_chkDetectApplications.UseVisualStyleBackColor = True
        '
        'o_chkDetectCustomDB
        '
        Me.o_chkDetectCustomDB.AutoSize = True
        Me.o_chkDetectCustomDB.Location = New System.Drawing.Point(8, 15)
        Me.o_chkDetectCustomDB.Name = "o_chkDetectCustomDB"
        Me.o_chkDetectCustomDB.Size = New System.Drawing.Size(148, 17)
        Me.o_chkDetectCustomDB.TabIndex = 18
        Me.o_chkDetectCustomDB.TabStop = False
        Me.o_chkDetectCustomDB.Text = "Process custom database"
        Me.o_chkDetectCustomDB.UseVisualStyleBackColor = True
        '
        'o_chkDetectFlash
        '
        Me.o_chkDetectFlash.AutoSize = True
        Me.o_chkDetectFlash.Location = New System.Drawing.Point(22, 62)
        Me.o_chkDetectFlash.Name = "o_chkDetectFlash"
        Me.o_chkDetectFlash.Size = New System.Drawing.Size(51, 17)
        Me.o_chkDetectFlash.TabIndex = 17
        Me.o_chkDetectFlash.TabStop = False
        Me.o_chkDetectFlash.Text = "Flash"
        Me.o_chkDetectFlash.UseVisualStyleBackColor = True
        '
        'o_chkDetectCache
        '
        Me.o_chkDetectCache.AutoSize = True
        Me.o_chkDetectCache.Location = New System.Drawing.Point(22, 78)
        Me.o_chkDetectCache.Name = "o_chkDetectCache"
        Me.o_chkDetectCache.Size = New System.Drawing.Size(89, 17)
        Me.o_chkDetectCache.TabIndex = 16
        Me.o_chkDetectCache.TabStop = False
        Me.o_chkDetectCache.Text = "Steam Cache"
        Me.o_chkDetectCache.UseVisualStyleBackColor = True
        '
        'o_chkDetectCloud
        '
        Me.o_chkDetectCloud.AutoSize = True
        Me.o_chkDetectCloud.Location = New System.Drawing.Point(22, 94)
        Me.o_chkDetectCloud.Name = "o_chkDetectCloud"
        Me.o_chkDetectCloud.Size = New System.Drawing.Size(86, 17)
        Me.o_chkDetectCloud.TabIndex = 15
        Me.o_chkDetectCloud.TabStop = False
        Me.o_chkDetectCloud.Text = "Steam Cloud"
        Me.o_chkDetectCloud.UseVisualStyleBackColor = True
        '
        'o_btnIgnore
        '
        Me.o_btnIgnore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.o_btnIgnore.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.o_btnIgnore.ImageIndex = 5
        Me.o_btnIgnore.ImageList = Me.imlMain
        Me.o_btnIgnore.Location = New System.Drawing.Point(230, 151)
        Me.o_btnIgnore.Name = "o_btnIgnore"
        Me.o_btnIgnore.Size = New System.Drawing.Size(143, 49)
        Me.o_btnIgnore.TabIndex = 20
        Me.o_btnIgnore.TabStop = False
        Me.o_btnIgnore.Text = "Asset &Ignore List"
        Me.o_btnIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.o_btnIgnore.UseVisualStyleBackColor = True
        '
        'o_grpBackup
        '
        Me.o_grpBackup.Controls.Add(Me.o_chkAddDatestamp)
        Me.o_grpBackup.Controls.Add(Me.o_chkNoBackupOverwrite)
        Me.o_grpBackup.Location = New System.Drawing.Point(3, 66)
        Me.o_grpBackup.Name = "o_grpBackup"
        Me.o_grpBackup.Size = New System.Drawing.Size(174, 54)
        Me.o_grpBackup.TabIndex = 25
        Me.o_grpBackup.TabStop = False
        Me.o_grpBackup.Text = "Backup"
        '
        'o_chkAddDatestamp
        '
        Me.o_chkAddDatestamp.AutoSize = True
        Me.o_chkAddDatestamp.Location = New System.Drawing.Point(8, 31)
        Me.o_chkAddDatestamp.Name = "o_chkAddDatestamp"
        Me.o_chkAddDatestamp.Size = New System.Drawing.Size(155, 17)
        Me.o_chkAddDatestamp.TabIndex = 15
        Me.o_chkAddDatestamp.Text = "Add datestamp to filename"
        Me.tipMain.SetToolTip(Me.o_chkAddDatestamp, resources.GetString("o_chkAddDatestamp.ToolTip"))
        Me.o_chkAddDatestamp.UseVisualStyleBackColor = True
        '
        'o_chkNoBackupOverwrite
        '
        Me.o_chkNoBackupOverwrite.AutoSize = True
        Me.o_chkNoBackupOverwrite.Location = New System.Drawing.Point(8, 14)
        Me.o_chkNoBackupOverwrite.Name = "o_chkNoBackupOverwrite"
        Me.o_chkNoBackupOverwrite.Size = New System.Drawing.Size(166, 17)
        Me.o_chkNoBackupOverwrite.TabIndex = 14
        Me.o_chkNoBackupOverwrite.TabStop = False
        Me.o_chkNoBackupOverwrite.Text = "Do not overwrite old backups"
        Me.tipMain.SetToolTip(Me.o_chkNoBackupOverwrite, resources.GetString("o_chkNoBackupOverwrite.ToolTip"))
        Me.o_chkNoBackupOverwrite.UseVisualStyleBackColor = True
        '
        'o_grpStartup
        '
        Me.o_grpStartup.Controls.Add(Me.o_chkDBUpdate)
        Me.o_grpStartup.Location = New System.Drawing.Point(3, 3)
        Me.o_grpStartup.Name = "o_grpStartup"
        Me.o_grpStartup.Size = New System.Drawing.Size(174, 37)
        Me.o_grpStartup.TabIndex = 23
        Me.o_grpStartup.TabStop = False
        Me.o_grpStartup.Text = "Startup"
        '
        'o_chkDBUpdate
        '
        Me.o_chkDBUpdate.AutoSize = True
        Me.o_chkDBUpdate.Location = New System.Drawing.Point(8, 15)
        Me.o_chkDBUpdate.Name = "o_chkDBUpdate"
        Me.o_chkDBUpdate.Size = New System.Drawing.Size(157, 17)
        Me.o_chkDBUpdate.TabIndex = 13
        Me.o_chkDBUpdate.TabStop = False
        Me.o_chkDBUpdate.Text = "Check for database update"
        Me.tipMain.SetToolTip(Me.o_chkDBUpdate, "Check to see if a new database has been released." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The update will be automatically download" & _
    "ed and applied." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended setting: on.")
        Me.o_chkDBUpdate.UseVisualStyleBackColor = True
        '
        'o_btnCustom
        '
        Me.o_btnCustom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.o_btnCustom.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.o_btnCustom.ImageIndex = 10
        Me.o_btnCustom.ImageList = Me.imlMain
        Me.o_btnCustom.Location = New System.Drawing.Point(230, 206)
        Me.o_btnCustom.Name = "o_btnCustom"
        Me.o_btnCustom.Size = New System.Drawing.Size(143, 49)
        Me.o_btnCustom.TabIndex = 21
        Me.o_btnCustom.TabStop = False
        Me.o_btnCustom.Text = "&Custom Asset Support"
        Me.o_btnCustom.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.o_btnCustom.UseVisualStyleBackColor = True
        '
        'tabAbout
        '
        Me.tabAbout.Controls.Add(Me.a_pctPayPalDonate)
        Me.tabAbout.Controls.Add(Me.a_lblForumInfo)
        Me.tabAbout.Controls.Add(Me.a_lnkWebsite)
        Me.tabAbout.Controls.Add(Me.a_lnkForum)
        Me.tabAbout.Controls.Add(Me.a_lblAuthor)
        Me.tabAbout.Controls.Add(Me.a_pctSGBIcon2)
        Me.tabAbout.Controls.Add(Me.a_lblSGBNET)
        Me.tabAbout.Controls.Add(Me.a_pctSGBIcon1)
        Me.tabAbout.ImageIndex = 3
        Me.tabAbout.Location = New System.Drawing.Point(4, 23)
        Me.tabAbout.Name = "tabAbout"
        Me.tabAbout.Size = New System.Drawing.Size(380, 261)
        Me.tabAbout.TabIndex = 2
        Me.tabAbout.Text = "About"
        Me.tabAbout.UseVisualStyleBackColor = True
        '
        'a_pctPayPalDonate
        '
        Me.a_pctPayPalDonate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.a_pctPayPalDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.a_pctPayPalDonate.Image = My.Resources.Resources.PayPalDonate
        Me.a_pctPayPalDonate.Location = New System.Drawing.Point(112, 207)
        Me.a_pctPayPalDonate.Name = "a_pctPayPalDonate"
        Me.a_pctPayPalDonate.Size = New System.Drawing.Size(147, 47)
        Me.a_pctPayPalDonate.TabIndex = 51
        Me.a_pctPayPalDonate.TabStop = False
        '
        'a_lblForumInfo
        '
        Me.a_lblForumInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.a_lblForumInfo.Location = New System.Drawing.Point(3, 81)
        Me.a_lblForumInfo.Name = "a_lblForumInfo"
        Me.a_lblForumInfo.Size = New System.Drawing.Size(373, 87)
        Me.a_lblForumInfo.TabIndex = 50
        Me.a_lblForumInfo.Text = resources.GetString("a_lblForumInfo.Text")
        Me.a_lblForumInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'a_lnkWebsite
        '
        Me.a_lnkWebsite.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.a_lnkWebsite.AutoSize = True
        Me.a_lnkWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.a_lnkWebsite.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.a_lnkWebsite.Location = New System.Drawing.Point(229, 68)
        Me.a_lnkWebsite.Name = "a_lnkWebsite"
        Me.a_lnkWebsite.Size = New System.Drawing.Size(46, 13)
        Me.a_lnkWebsite.TabIndex = 5
        Me.a_lnkWebsite.TabStop = True
        Me.a_lnkWebsite.Text = "Website"
        '
        'a_lnkForum
        '
        Me.a_lnkForum.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.a_lnkForum.AutoSize = True
        Me.a_lnkForum.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.a_lnkForum.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.a_lnkForum.Location = New System.Drawing.Point(104, 68)
        Me.a_lnkForum.Name = "a_lnkForum"
        Me.a_lnkForum.Size = New System.Drawing.Size(37, 13)
        Me.a_lnkForum.TabIndex = 4
        Me.a_lnkForum.TabStop = True
        Me.a_lnkForum.Text = "Forum"
        Me.a_lnkForum.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'a_lblAuthor
        '
        Me.a_lblAuthor.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.a_lblAuthor.AutoSize = True
        Me.a_lblAuthor.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Italic)
        Me.a_lblAuthor.Location = New System.Drawing.Point(103, 39)
        Me.a_lblAuthor.Name = "a_lblAuthor"
        Me.a_lblAuthor.Size = New System.Drawing.Size(174, 19)
        Me.a_lblAuthor.TabIndex = 3
        Me.a_lblAuthor.Text = "2010-2011 Telrilia"
        '
        'a_pctSGBIcon2
        '
        Me.a_pctSGBIcon2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.a_pctSGBIcon2.Image = My.Resources.Resources.SGBAboutFlip
        Me.a_pctSGBIcon2.Location = New System.Drawing.Point(316, 3)
        Me.a_pctSGBIcon2.Name = "a_pctSGBIcon2"
        Me.a_pctSGBIcon2.Size = New System.Drawing.Size(64, 64)
        Me.a_pctSGBIcon2.TabIndex = 2
        Me.a_pctSGBIcon2.TabStop = False
        '
        'a_lblSGBNET
        '
        Me.a_lblSGBNET.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.a_lblSGBNET.AutoSize = True
        Me.a_lblSGBNET.Font = New System.Drawing.Font("Tahoma", 18.0!)
        Me.a_lblSGBNET.Location = New System.Drawing.Point(68, 10)
        Me.a_lblSGBNET.Name = "a_lblSGBNET"
        Me.a_lblSGBNET.Size = New System.Drawing.Size(243, 29)
        Me.a_lblSGBNET.TabIndex = 1
        Me.a_lblSGBNET.Text = "SaveGameBackup.net"
        Me.a_lblSGBNET.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'a_pctSGBIcon1
        '
        Me.a_pctSGBIcon1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.a_pctSGBIcon1.Image = My.Resources.Resources.SGBAbout
        Me.a_pctSGBIcon1.Location = New System.Drawing.Point(0, 3)
        Me.a_pctSGBIcon1.Name = "a_pctSGBIcon1"
        Me.a_pctSGBIcon1.Size = New System.Drawing.Size(64, 64)
        Me.a_pctSGBIcon1.TabIndex = 0
        Me.a_pctSGBIcon1.TabStop = False
        '
        'tipMain
        '
        Me.tipMain.AutomaticDelay = 5000
        Me.tipMain.AutoPopDelay = 5000
        Me.tipMain.InitialDelay = 1000
        Me.tipMain.ReshowDelay = 1000
        Me.tipMain.UseAnimation = False
        Me.tipMain.UseFading = False
        '
        'grpDBAppInfo
        '
        Me.grpDBAppInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDBAppInfo.Controls.Add(Me.lnkAppUpdate)
        Me.grpDBAppInfo.Controls.Add(Me.lnkDBUpdate)
        Me.grpDBAppInfo.Controls.Add(Me.lnkDBChangelog)
        Me.grpDBAppInfo.Controls.Add(Me.lblVerVal)
        Me.grpDBAppInfo.Controls.Add(Me.lblVer)
        Me.grpDBAppInfo.Controls.Add(Me.lblDBVer)
        Me.grpDBAppInfo.Controls.Add(Me.lblDBVerVal)
        Me.grpDBAppInfo.Location = New System.Drawing.Point(300, 1)
        Me.grpDBAppInfo.Name = "grpDBAppInfo"
        Me.grpDBAppInfo.Size = New System.Drawing.Size(90, 111)
        Me.grpDBAppInfo.TabIndex = 40
        Me.grpDBAppInfo.TabStop = False
        '
        'lnkAppUpdate
        '
        Me.lnkAppUpdate.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.lnkAppUpdate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkAppUpdate.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.lnkAppUpdate.Location = New System.Drawing.Point(3, 95)
        Me.lnkAppUpdate.Name = "lnkAppUpdate"
        Me.lnkAppUpdate.Size = New System.Drawing.Size(84, 11)
        Me.lnkAppUpdate.TabIndex = 2
        Me.lnkAppUpdate.TabStop = True
        Me.lnkAppUpdate.Text = "update"
        Me.lnkAppUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDBUpdate
        '
        Me.lnkDBUpdate.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.lnkDBUpdate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkDBUpdate.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.lnkDBUpdate.Location = New System.Drawing.Point(2, 52)
        Me.lnkDBUpdate.Name = "lnkDBUpdate"
        Me.lnkDBUpdate.Size = New System.Drawing.Size(85, 11)
        Me.lnkDBUpdate.TabIndex = 1
        Me.lnkDBUpdate.TabStop = True
        Me.lnkDBUpdate.Text = "update"
        Me.lnkDBUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDBChangelog
        '
        Me.lnkDBChangelog.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.lnkDBChangelog.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkDBChangelog.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.lnkDBChangelog.Location = New System.Drawing.Point(2, 41)
        Me.lnkDBChangelog.Name = "lnkDBChangelog"
        Me.lnkDBChangelog.Size = New System.Drawing.Size(86, 11)
        Me.lnkDBChangelog.TabIndex = 0
        Me.lnkDBChangelog.TabStop = True
        Me.lnkDBChangelog.Text = "changelog"
        Me.lnkDBChangelog.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVerVal
        '
        Me.lblVerVal.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.lblVerVal.Location = New System.Drawing.Point(1, 74)
        Me.lblVerVal.Name = "lblVerVal"
        Me.lblVerVal.Size = New System.Drawing.Size(87, 24)
        Me.lblVerVal.TabIndex = 45
        Me.lblVerVal.Text = "Version: 1.0.0.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12/12/12"
        Me.lblVerVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lblVer.Location = New System.Drawing.Point(19, 63)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(49, 11)
        Me.lblVer.TabIndex = 44
        Me.lblVer.Text = "Program"
        Me.lblVer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDBVer
        '
        Me.lblDBVer.AutoSize = True
        Me.lblDBVer.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lblDBVer.Location = New System.Drawing.Point(19, 10)
        Me.lblDBVer.Name = "lblDBVer"
        Me.lblDBVer.Size = New System.Drawing.Size(51, 11)
        Me.lblDBVer.TabIndex = 43
        Me.lblDBVer.Text = "Database"
        Me.lblDBVer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDBVerVal
        '
        Me.lblDBVerVal.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.lblDBVerVal.Location = New System.Drawing.Point(2, 20)
        Me.lblDBVerVal.Name = "lblDBVerVal"
        Me.lblDBVerVal.Size = New System.Drawing.Size(86, 22)
        Me.lblDBVerVal.TabIndex = 42
        Me.lblDBVerVal.Text = "Version: 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12/12/12"
        Me.lblDBVerVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pctSPV
        '
        Me.pctSPV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pctSPV.ErrorImage = Nothing
        Me.pctSPV.InitialImage = Nothing
        Me.pctSPV.Location = New System.Drawing.Point(269, 26)
        Me.pctSPV.Name = "pctSPV"
        Me.pctSPV.Size = New System.Drawing.Size(20, 20)
        Me.pctSPV.TabIndex = 39
        Me.pctSPV.TabStop = False
        '
        'lblBackupPath
        '
        Me.lblBackupPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBackupPath.AutoSize = True
        Me.lblBackupPath.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblBackupPath.ForeColor = System.Drawing.Color.Black
        Me.lblBackupPath.Location = New System.Drawing.Point(7, 9)
        Me.lblBackupPath.Name = "lblBackupPath"
        Me.lblBackupPath.Size = New System.Drawing.Size(69, 14)
        Me.lblBackupPath.TabIndex = 38
        Me.lblBackupPath.Text = "Save Path"
        '
        'txtSavePath
        '
        Me.txtSavePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSavePath.BackColor = System.Drawing.SystemColors.Window
        Me.txtSavePath.ForeColor = System.Drawing.Color.Black
        Me.txtSavePath.Location = New System.Drawing.Point(10, 26)
        Me.txtSavePath.Name = "txtSavePath"
        Me.txtSavePath.ReadOnly = True
        Me.txtSavePath.Size = New System.Drawing.Size(253, 21)
        Me.txtSavePath.TabIndex = 0
        Me.txtSavePath.TabStop = False
        Me.txtSavePath.Text = "No folder selected."
        '
        'txtEINoteVal
        '
        Me.txtEINoteVal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEINoteVal.BackColor = System.Drawing.SystemColors.Control
        Me.txtEINoteVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEINoteVal.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.txtEINoteVal.Location = New System.Drawing.Point(39, 403)
        Me.txtEINoteVal.Name = "txtEINoteVal"
        Me.txtEINoteVal.Size = New System.Drawing.Size(355, 11)
        Me.txtEINoteVal.TabIndex = 45
        Me.txtEINoteVal.TabStop = False
        Me.txtEINoteVal.Visible = False
        '
        'txtEISavePathVal
        '
        Me.txtEISavePathVal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEISavePathVal.BackColor = System.Drawing.SystemColors.Control
        Me.txtEISavePathVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEISavePathVal.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.txtEISavePathVal.Location = New System.Drawing.Point(66, 389)
        Me.txtEISavePathVal.Name = "txtEISavePathVal"
        Me.txtEISavePathVal.Size = New System.Drawing.Size(328, 11)
        Me.txtEISavePathVal.TabIndex = 44
        Me.txtEISavePathVal.TabStop = False
        Me.txtEISavePathVal.Text = "Select an asset to view information."
        '
        'lblEINote
        '
        Me.lblEINote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEINote.AutoSize = True
        Me.lblEINote.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lblEINote.Location = New System.Drawing.Point(8, 403)
        Me.lblEINote.Name = "lblEINote"
        Me.lblEINote.Size = New System.Drawing.Size(31, 11)
        Me.lblEINote.TabIndex = 43
        Me.lblEINote.Text = "Note:"
        Me.lblEINote.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStatus.Location = New System.Drawing.Point(10, 417)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(386, 41)
        Me.lblStatus.TabIndex = 41
        Me.lblStatus.Text = "SaveGameBackup.net: 2010-2011 Telrilia"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBrowse.ImageIndex = 6
        Me.btnBrowse.ImageList = Me.imlMain
        Me.btnBrowse.Location = New System.Drawing.Point(10, 53)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(253, 25)
        Me.btnBrowse.TabIndex = 0
        Me.btnBrowse.TabStop = False
        Me.btnBrowse.Text = "B&rowse"
        Me.btnBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lnkEISavePath
        '
        Me.lnkEISavePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkEISavePath.AutoSize = True
        Me.lnkEISavePath.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lnkEISavePath.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEISavePath.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.lnkEISavePath.Location = New System.Drawing.Point(8, 389)
        Me.lnkEISavePath.Name = "lnkEISavePath"
        Me.lnkEISavePath.Size = New System.Drawing.Size(58, 11)
        Me.lnkEISavePath.TabIndex = 46
        Me.lnkEISavePath.TabStop = True
        Me.lnkEISavePath.Text = "Save Path:"
        Me.lnkEISavePath.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'bwBackup
        '
        Me.bwBackup.WorkerReportsProgress = True
        Me.bwBackup.WorkerSupportsCancellation = True
        '
        'bwRestore
        '
        Me.bwRestore.WorkerReportsProgress = True
        Me.bwRestore.WorkerSupportsCancellation = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 468)
        Me.Controls.Add(Me.lnkEISavePath)
        Me.Controls.Add(Me.txtEINoteVal)
        Me.Controls.Add(Me.txtEISavePathVal)
        Me.Controls.Add(Me.lblEINote)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.grpDBAppInfo)
        Me.Controls.Add(Me.pctSPV)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.lblBackupPath)
        Me.Controls.Add(Me.txtSavePath)
        Me.Controls.Add(Me.tabMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(424, 506)
        Me.Name = "frmMain"
        Me.Text = "SaveGameBackup.net"
        Me.tabMain.ResumeLayout(False)
        Me.tabBackup.ResumeLayout(False)
        Me.tabBackup.PerformLayout()
        Me.tabRestore.ResumeLayout(False)
        Me.tabRestore.PerformLayout()
        Me.tabOptions.ResumeLayout(False)
        Me.o_grpDetection.ResumeLayout(False)
        Me.o_grpDetection.PerformLayout()
        Me.o_grpBackup.ResumeLayout(False)
        Me.o_grpBackup.PerformLayout()
        Me.o_grpStartup.ResumeLayout(False)
        Me.o_grpStartup.PerformLayout()
        Me.tabAbout.ResumeLayout(False)
        Me.tabAbout.PerformLayout()
        CType(Me.a_pctPayPalDonate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.a_pctSGBIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.a_pctSGBIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDBAppInfo.ResumeLayout(False)
        Me.grpDBAppInfo.PerformLayout()
        CType(Me.pctSPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PathBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabBackup As System.Windows.Forms.TabPage
    Friend WithEvents b_lblDetected As System.Windows.Forms.Label
    Friend WithEvents b_btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents b_btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents b_btnBackup As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents tabAbout As System.Windows.Forms.TabPage
    Friend WithEvents tabRestore As System.Windows.Forms.TabPage
    Friend WithEvents imlMain As System.Windows.Forms.ImageList
    Friend WithEvents b_lstDetected As System.Windows.Forms.CheckedListBox
    Friend WithEvents b_btnStop As System.Windows.Forms.Button
    Friend WithEvents bwBackup As System.ComponentModel.BackgroundWorker
    Friend WithEvents o_btnCustom As System.Windows.Forms.Button
    Friend WithEvents r_btnStop As System.Windows.Forms.Button
    Friend WithEvents r_lstDetected As System.Windows.Forms.CheckedListBox
    Friend WithEvents r_btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents r_btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents r_btnRestore As System.Windows.Forms.Button
    Friend WithEvents grpDBAppInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDBChangelog As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVerVal As System.Windows.Forms.Label
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents lblDBVer As System.Windows.Forms.Label
    Friend WithEvents lblDBVerVal As System.Windows.Forms.Label
    Friend WithEvents pctSPV As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblBackupPath As System.Windows.Forms.Label
    Friend WithEvents txtSavePath As System.Windows.Forms.TextBox
    Friend WithEvents txtEINoteVal As System.Windows.Forms.TextBox
    Friend WithEvents txtEISavePathVal As System.Windows.Forms.TextBox
    Friend WithEvents lblEINote As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents r_lblDetected As System.Windows.Forms.Label
    Friend WithEvents bwRestore As System.ComponentModel.BackgroundWorker
    Friend WithEvents r_lblModDate As System.Windows.Forms.Label
    Friend WithEvents lnkDBUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents o_grpStartup As System.Windows.Forms.GroupBox
    Friend WithEvents o_chkDBUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents b_btnRefresh As System.Windows.Forms.Button
    Friend WithEvents r_btnRefresh As System.Windows.Forms.Button
    Friend WithEvents a_pctSGBIcon1 As System.Windows.Forms.PictureBox
    Friend WithEvents a_lblSGBNET As System.Windows.Forms.Label
    Friend WithEvents a_pctSGBIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents a_lblAuthor As System.Windows.Forms.Label
    Friend WithEvents a_lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents a_lnkForum As System.Windows.Forms.LinkLabel
    Friend WithEvents a_lblForumInfo As System.Windows.Forms.Label
    Friend WithEvents a_pctPayPalDonate As System.Windows.Forms.PictureBox
    Friend WithEvents o_grpBackup As System.Windows.Forms.GroupBox
    Friend WithEvents lnkAppUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents o_btnIgnore As System.Windows.Forms.Button
    Friend WithEvents o_grpDetection As System.Windows.Forms.GroupBox
    Friend WithEvents o_chkDetectApplications As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectCustomDB As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectFlash As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectCache As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectCloud As System.Windows.Forms.CheckBox
    Private WithEvents tipMain As System.Windows.Forms.ToolTip
    Friend WithEvents lnkEISavePath As System.Windows.Forms.LinkLabel
    Friend WithEvents o_chkDetectStandardDB As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkAddDatestamp As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkNoBackupOverwrite As System.Windows.Forms.CheckBox

End Class
