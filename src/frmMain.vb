' Runs the main window of a save-game backup tool: it lists detected assets, zips the checked ones
' into the chosen save folder, and extracts them back on restore. Load restores window geometry
' and options, builds folder tokens from environment variables and registry keys, fills both
' lists, then may start a database update check. The Backup and Restore buttons copy the checked
' rows into arrCheckedIndex and arrCheckedText, copy the save path into bwSavePath, lock the
' controls and start a BackgroundWorker. Its DoWork loop sets the shared CheckedIndex,
' CheckedText, cCount and cTotal fields, which the zip progress handlers read to build status text
' through SetStatusText. Stop sets AbortOp, which those handlers turn into a cancelled zip
' operation, and CancelAsync, which DoWork checks between items; the completion handlers then
' report and unlock the controls.
Imports System.IO
Imports Ionic.Zip

Public Class frmMain
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = My.Resources.AppIcon
        Text = Application.ProductName

        'Disable tabstops on links
        lnkDBChangelog.TabStop = False
        lnkDBUpdate.TabStop = False
        lnkAppUpdate.TabStop = False
        lnkEISavePath.TabStop = False
        a_lnkForum.TabStop = False
        a_lnkWebsite.TabStop = False

        'Preload window positions
        MainX = OptionsINI.GetString("Window Settings", "MainX", "")
        MainY = OptionsINI.GetString("Window Settings", "MainY", "")
        If MainX <> Nothing And MainY <> Nothing Then
            Left = MainX
            Top = MainY
        End If

        ' Size follows the same rule as the position: both MainH and MainW must be present, or the
        ' form keeps its designer size.
        MainH = OptionsINI.GetString("Window Settings", "MainH", "")
        MainW = OptionsINI.GetString("Window Settings", "MainW", "")
        If MainH <> Nothing And MainW <> Nothing Then
            Height = MainH
            Width = MainW
        End If

        'Begin reading settings from options.ini
        EarlyOptions()

        'Define common strings
        UserProfile = Environment.GetEnvironmentVariable("userprofile") & "\"
        ' Every folder token ends in a backslash so that callers can append a relative path
        ' directly. When localappdata is undefined the concatenation yields just "\", and that is
        ' the signal to fall back to the Local Settings path under the user profile.
        ADL = Environment.GetEnvironmentVariable("localappdata") & "\"
        If ADL = "\" Then ADL = UserProfile & "Local Settings\Application Data\"
        ADR = Environment.GetEnvironmentVariable("appdata") & "\"
        AUP = Environment.GetEnvironmentVariable("allusersprofile") & "\"
        ProgramFiles = Environment.GetEnvironmentVariable("ProgramFiles") & "\"
        ProgramFiles6432 = Environment.GetEnvironmentVariable("ProgramFiles(x86)") & "\"
        ' Without ProgramFiles(x86), as on a 32-bit system, both point at ProgramFiles.
        If ProgramFiles6432 = "\" Then ProgramFiles6432 = ProgramFiles
        ' MyGames is derived from the documents folder, so it always shares that folder's root.
        MyDocs = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\"
        MyGames = MyDocs & "My Games\"
        ' The value is read once and the key is disposed straight away, so nothing later in this
        ' method reads SavedGamesReDir again.
        If SavedGamesReDir IsNot Nothing Then
            SavedGames = SavedGamesReDir.GetValue("{4C5C32FF-BB9D-43B0-B5B4-2D72E54EAAA4}")
            SavedGamesReDir.Dispose()
        End If
        ' A folder from the registry gets the trailing backslash the other tokens have. With none
        ' there, Saved Games under the user profile is used, else the documents folder.
        If SavedGames <> Nothing Then
            SavedGames = SavedGames.TrimEnd("\"c) & "\"
        ElseIf Directory.Exists(UserProfile & "Saved Games") Then
            SavedGames = UserProfile & "Saved Games\"
        Else
            SavedGames = MyDocs
        End If

        ' GetValue gives Nothing for a missing value, so the concatenation leaves only "\", which
        ' is reset to an empty string. When SteamInstall is Nothing, SteamDir is left as it was.
        If SteamInstall IsNot Nothing Then
            SteamDir = SteamInstall.GetValue("InstallPath") & "\"
            SteamInstall.Dispose()
            If SteamDir = "\" Then SteamDir = ""
        End If
        If SourceModInstall IsNot Nothing Then
            SourceMod = SourceModInstall.GetValue("SourceModInstallPath") & "\"
            SourceModInstall.Dispose()
            If SourceMod = "\" Then SourceMod = ""
        End If
        ' SteamCommon is built from whatever SteamDir holds at this point, so it must come after
        ' the block above.
        SteamCommon = SteamDir & "steamapps\common\"


        'define version number
        lblVerVal.Text = "Version: " & Application.ProductVersion & vbCrLf & _
        File.GetLastWriteTime(System.Reflection.Assembly.GetExecutingAssembly.Location).ToShortDateString

        'Update ignore list
        IgnoreListUpdate()

        'Get database info
        DBInfo()
        ' DBVersion, tested at the end of this method, is read after these database calls have
        ' run.
        DBSupportedAssets()

        'Populate list box
        b_lstDetected.BeginUpdate()
        ' Custom entries are added before standard ones, so they appear first. BeginUpdate and
        ' EndUpdate suppress repainting while the list fills. Rows are matched to the b_arr arrays
        ' by position, because the backup worker indexes b_arrDataLoc with the row numbers
        ' collected from this list.
        CustomEntriesList()
        StandardEntriesList()
        b_lstDetected.EndUpdate()

        'Populate detected list on restore tabpage
        RestoreEntriesList()

        'Populate detected count, account for ignore list
        If IgnoreFile.Length = 0 Then
            ' FormatNumber with zero decimals adds digit grouping; for example, 1234 rows and 3
            ' ignore entries read "Detected Assets: 1,234 (3 Ignored)".
            b_lblDetected.Text = "Detected Assets: " & FormatNumber(b_lstDetected.Items.Count, 0)
        Else
            b_lblDetected.Text = "Detected Assets: " & FormatNumber(b_lstDetected.Items.Count, 0) & " (" & IgnoreFile.Length & " Ignored)"
        End If

        'Populate detected count
        r_lblDetected.Text = "Detected Assets: " & FormatNumber(r_lstDetected.Items.Count, 0)

        'Forces focus on b_lstDetected
        b_lstDetected.Select()

        'Begin the rest of the options
        LateOptions()

        'Updater
        If DBVersion > 0 Then
            If DBUpdate Then
                DBSilentUpdate = True
                DBUpdateCheck()
            End If
        Else
            DBUpdateCheck()
        End If

    End Sub
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Geometry is written here and read back by the load handler under the same section and
        ' key names.
        OptionsINI.WriteString("Window Settings", "MainX", Left)
        OptionsINI.WriteString("Window Settings", "MainY", Top)
        OptionsINI.WriteString("Window Settings", "MainH", Height)
        OptionsINI.WriteString("Window Settings", "MainW", Width)

        'Save checked assets
        AssetCheckStateSave()

        'Dispose of some objects
        HKCU.Dispose()
        ' The registry roots are disposed last, after the check-state save has run.
        HKLM.Dispose()
    End Sub
    Private Sub txtSavePath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSavePath.TextChanged
        'Display appropriate images, text colors, and disable buttons according to Save Path status
        If IO.Directory.Exists(txtSavePath.Text) Then
            lblBackupPath.ForeColor = Color.Black
            txtSavePath.ForeColor = Color.Black
            pctSPV.Image = My.Resources.GreenCheck
            b_btnBackup.Enabled = True
            r_btnRestore.Enabled = True
        Else
            lblBackupPath.ForeColor = Color.Red
            txtSavePath.ForeColor = Color.Red
            pctSPV.Image = My.Resources.RedX
            b_btnBackup.Enabled = False
            r_btnRestore.Enabled = False
        End If
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The dialog opens at the current path when it still exists.
        If Directory.Exists(txtSavePath.Text) Then PathBrowse.SelectedPath = txtSavePath.Text

        PathBrowse.ShowDialog()
        ' The dialog result is not checked; whatever SelectedPath holds afterward is accepted if
        ' it exists, and it is persisted to the options file at once.
        If Directory.Exists(PathBrowse.SelectedPath) Then
            txtSavePath.Text = PathBrowse.SelectedPath
            OptionsINI.WriteString("Options", "SavePath", txtSavePath.Text)
        End If
    End Sub
    Private Sub lnkDBChangelog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDBChangelog.LinkClicked
        ' Opens the changelog page in the default browser.
        System.Diagnostics.Process.Start("http://www.backuptool.example/index.php?option=com_content&view=article&id=53&Itemid=57")
    End Sub
    Private Sub lnkDBUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDBUpdate.LinkClicked
        DBUpdateCheck()
    End Sub
    Private Sub lnkAppUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAppUpdate.LinkClicked
        AppUpdateCheck()
    End Sub
    Private Sub lnkEISavePath_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEISavePath.LinkClicked
        ' The path is quoted so that a folder name with spaces reaches explorer as one argument.
        If Directory.Exists(txtEISavePathVal.Text) Then Process.Start("explorer", ControlChars.Quote & txtEISavePathVal.Text & ControlChars.Quote)
    End Sub
    Private Sub tabMain_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.Selected
        'Display Asset Info on appropriate tabPage
        If tabMain.SelectedTab.ToString = "TabPage: {Backup}" Then
            BackupEI()
            b_lstDetected.Select()
        End If
        If tabMain.SelectedTab.ToString = "TabPage: {Restore}" Then
            RestoreEI()
            r_lstDetected.Select()
        End If
    End Sub
    ''' <summary>
    ''' Selecting fires before Selected, so the asset info is cleared before the newly selected page
    ''' fills it again.
    ''' </summary>
    Private Sub tabMain_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabMain.Selecting
        'Clear Asset Info
        ClearEI()
    End Sub
    Sub b_lstDetected_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_lstDetected.SelectedIndexChanged
        BackupEI()
    End Sub
    ''' <summary>
    ''' The refresh rebuilds the list from scratch. Check states are saved first, while the rows
    ''' that hold them still exist; the parallel arrays are then cleared with the list so both
    ''' restart at index 0 together.
    ''' </summary>
    Private Sub b_btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_btnRefresh.Click
        'Save checked assets
        AssetCheckStateSave()

        'Clear b_lstDetected, EI
        b_lstDetected.Items.Clear()
        ClearEI()

        'clear buttons and comment arrays
        ClearBackupArrays()
        ClearCommentArrays()

        'disable button, change text
        b_btnRefresh.Enabled = False
        b_lblDetected.Text = "Refreshing list, please wait..."
        ' DoEvents lets the label and the disabled button repaint before the scan, which runs on
        ' the UI thread and blocks it.
        Application.DoEvents()

        'Update ignore list
        IgnoreListUpdate()

        'Populate b_lstDetected
        b_lstDetected.BeginUpdate()
        CustomEntriesList()
        StandardEntriesList()
        b_lstDetected.EndUpdate()

        'enable button
        b_btnRefresh.Enabled = True

        'populate detected asset count, account for ignore list
        If IgnoreFile.Length = 0 Then
            b_lblDetected.Text = "Detected Assets: " & FormatNumber(b_lstDetected.Items.Count, 0)
        Else
            b_lblDetected.Text = "Detected Assets: " & FormatNumber(b_lstDetected.Items.Count, 0) & " (" & IgnoreFile.Length & " Ignored)"
        End If

        'Make sure b_lstDetected retains focus
        b_lstDetected.Select()
    End Sub
    Private Sub b_btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_btnBackup.Click
        'Ensure savePath
        If Directory.Exists(txtSavePath.Text) = False Then
            ' Setting the text below raises TextChanged, which turns the path red and disables the
            ' Backup and Restore buttons.
            MessageBox.Show("Save Path no longer exists. Please choose a new path.", "Save Path Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Error)
            pctSPV.Image = My.Resources.RedX
            txtSavePath.Text = "No folder selected."
            Exit Sub
        End If

        'Clear arrays and reset variables
        arrCheckedIndex.Clear()
        arrCheckedText.Clear()
        CheckedIndex = Nothing
        CheckedText = Nothing
        cCount = Nothing
        cTotal = Nothing

        'Build arrays of checked items and their text
        For bLstDetected As Integer = 0 To (b_lstDetected.Items.Count - 1)
            ' arrCheckedIndex keeps each row number, which the worker uses to index the per-asset
            ' arrays. The text swaps ": " for " - " because a colon is not allowed in Windows file
            ' names; the status lines swap it back for display.
            If b_lstDetected.GetItemChecked(bLstDetected) Then
                arrCheckedIndex.Add(bLstDetected)
                arrCheckedText.Add(b_lstDetected.Items(bLstDetected).ToString.Replace(": ", " - "))
            End If
        Next

        'Exit sub if nothing is checked
        If arrCheckedIndex.Count = 0 Then Exit Sub

        'Disable UI interaction
        bLockControls()

        'Set bwSavePath as the current text of txtSavePath
        bwSavePath = txtSavePath.Text

        'Force the focus back to b_lstDetected
        b_lstDetected.Select()

        'Run the background worker
        bwBackup.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Stopping uses two signals: AbortOp makes the zip progress handlers cancel the archive in
    ''' progress, and CancelAsync is seen by DoWork only after the current item finishes.
    ''' </summary>
    Private Sub b_btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_btnStop.Click
        'Set BtnEnabled
        b_btnStop.Enabled = False

        'Set AbortOp to true
        AbortOp = True

        'Cancel background worker
        bwBackup.CancelAsync()

        'Force the focus back to b_lstDetected
        b_lstDetected.Select()
    End Sub
    ''' <summary>
    ''' Checking every row here does not start a backup; only the Backup button reads these states.
    ''' </summary>
    Private Sub b_btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_btnSelectAll.Click
        'Check each item on the list
        For bLstDetected As Integer = 0 To (b_lstDetected.Items.Count - 1)
            b_lstDetected.SetItemChecked(bLstDetected, True)
        Next

        'Force the focus back to b_lstDetected
        b_lstDetected.Select()
    End Sub
    Private Sub b_btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_btnSelectNone.Click
        'Uncheck each item on the list
        For bLstDetected As Integer = 0 To (b_lstDetected.Items.Count - 1)
            b_lstDetected.SetItemChecked(bLstDetected, False)
        Next

        'Force the focus back to b_lstDetected
        b_lstDetected.Select()
    End Sub
    ''' <summary>
    ''' Shows the asset info for the newly selected restore row.
    ''' </summary>
    Private Sub r_lstDetected_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_lstDetected.SelectedIndexChanged
        RestoreEI()
    End Sub
    ''' <summary>
    ''' Mirrors the backup refresh: the list and the restore arrays are cleared together, so rows
    ''' and array entries stay aligned by index.
    ''' </summary>
    Private Sub r_btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_btnRefresh.Click
        'Clear ListBox, EI
        r_lstDetected.Items.Clear()
        ClearEI()

        'Clear restore array
        ClearRestoreArrays()

        'Disable button, change text
        r_btnRefresh.Enabled = False
        r_lblDetected.Text = "Refreshing list, please wait..."
        ' DoEvents lets the waiting text repaint before the list is rebuilt on the UI thread.
        Application.DoEvents()

        'Update restore listbox
        r_lstDetected.BeginUpdate()
        RestoreEntriesList()
        r_lstDetected.EndUpdate()

        'Re-enable button
        r_btnRefresh.Enabled = True

        'Update detected asset count
        r_lblDetected.Text = "Detected Assets: " & FormatNumber(r_lstDetected.Items.Count, 0)

        'Force the focus back to r_lstDetected
        r_lstDetected.Select()
    End Sub
    ''' <summary>
    ''' Collects checked rows into the same shared lists the backup uses. Their text, with ": "
    ''' turned into " - ", becomes the archive name the restore worker looks for.
    ''' </summary>
    Private Sub r_btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_btnRestore.Click
        'Clear arrays and reset variables
        arrCheckedIndex.Clear()
        arrCheckedText.Clear()
        CheckedIndex = Nothing
        CheckedText = Nothing
        cCount = Nothing
        cTotal = Nothing

        'Build arrays of checked items and their text
        For rLstDetected As Integer = 0 To (r_lstDetected.Items.Count - 1)
            If r_lstDetected.GetItemChecked(rLstDetected) Then
                arrCheckedIndex.Add(rLstDetected)
                arrCheckedText.Add(r_lstDetected.Items(rLstDetected).ToString.Replace(": ", " - "))
            End If
        Next

        'Exit sub if nothing is checked
        If arrCheckedIndex.Count = 0 Then Exit Sub

        'Disable UI interaction
        rLockControls()

        'Set bwSavePath as the current text of txtSavePath
        bwSavePath = txtSavePath.Text

        'Force the focus back to r_lstDetected
        r_lstDetected.Select()

        'Run the background worker
        bwRestore.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' As with backup, AbortOp stops the extraction in progress and CancelAsync ends the loop after
    ''' the current archive.
    ''' </summary>
    Private Sub r_btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_btnStop.Click
        'Set BtnEnabled
        r_btnStop.Enabled = False

        'Set AbortOp to true
        AbortOp = True

        'Cancel background worker
        bwRestore.CancelAsync()

        'Force the focus back to r_lstDetected
        r_lstDetected.Select()
    End Sub
    Private Sub r_btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_btnSelectAll.Click
        'Check each item on the list
        For rLstDetected As Integer = 0 To (r_lstDetected.Items.Count - 1)
            r_lstDetected.SetItemChecked(rLstDetected, True)
        Next

        'Force the focus back to r_lstDetected
        r_lstDetected.Select()
    End Sub
    Private Sub r_btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_btnSelectNone.Click
        'Uncheck each item on the list
        For rLstDetected As Integer = 0 To (r_lstDetected.Items.Count - 1)
            r_lstDetected.SetItemChecked(rLstDetected, False)
        Next

        'Force the focus back to r_lstDetected
        r_lstDetected.Select()
    End Sub
    ''' <summary>
    ''' Both option dialogs are shown modally, so the main window waits until they close.
    ''' </summary>
    Private Sub o_btnIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_btnIgnore.Click
        frmIgnore.ShowDialog()
    End Sub
    Private Sub o_btnCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_btnCustom.Click
        frmCustom.ShowDialog()
    End Sub
    ''' <summary>
    ''' Unlike the handlers below, no variable is set; only the options file is written.
    ''' </summary>
    Private Sub o_chkDBUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkDBUpdate.CheckedChanged
        OptionsINI.WriteString("Options", "DatabaseUpdate", o_chkDBUpdate.Checked)
    End Sub
    Private Sub o_chkNoBackupOverwrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkNoBackupOverwrite.CheckedChanged
        ' Each option handler keeps its variable and the options file in step; the Boolean is
        ' written as text.
        NoBackupOverwrite = o_chkNoBackupOverwrite.Checked
        OptionsINI.WriteString("Options", "NoBackupOverwrite", o_chkNoBackupOverwrite.Checked)
    End Sub
    Private Sub o_chkAddDatestamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkAddDatestamp.CheckedChanged
        AddDatestamp = o_chkAddDatestamp.Checked
        OptionsINI.WriteString("Options", "AddDatestamp", o_chkAddDatestamp.Checked)
    End Sub
    Private Sub o_chkDetectCustomDB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkDetectCustomDB.CheckedChanged
        DetectCustomDB = o_chkDetectCustomDB.Checked
        OptionsINI.WriteString("Options", "DetectCustomDB", o_chkDetectCustomDB.Checked)
    End Sub
    ''' <summary>
    ''' Setting Checked on the four sub-options raises their own handlers, which update their
    ''' variables and the options file as well. Turning this option on again checks all four, so
    ''' choices made earlier on them are not kept.
    ''' </summary>
    Private Sub o_chkDetectStandardDB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkDetectStandardDB.CheckedChanged
        DetectStandardDB = o_chkDetectStandardDB.Checked
        OptionsINI.WriteString("Options", "DetectStandardDB", o_chkDetectStandardDB.Checked)
        If DetectStandardDB = True Then
            o_chkDetectApplications.Enabled = True
            o_chkDetectApplications.Checked = True
            o_chkDetectFlash.Enabled = True
            o_chkDetectFlash.Checked = True
            o_chkDetectCache.Enabled = True
            o_chkDetectCache.Checked = True
            o_chkDetectCloud.Enabled = True
            o_chkDetectCloud.Checked = True
        Else
            o_chkDetectApplications.Enabled = False
            o_chkDetectApplications.Checked = False
            o_chkDetectFlash.Enabled = False
            o_chkDetectFlash.Checked = False
            o_chkDetectCache.Enabled = False
            o_chkDetectCache.Checked = False
            o_chkDetectCloud.Enabled = False
            o_chkDetectCloud.Checked = False
        End If
    End Sub
    Private Sub o_chkDetectApplications_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkDetectApplications.CheckedChanged
        DetectApplications = o_chkDetectApplications.Checked
        OptionsINI.WriteString("Options", "DetectApplications", o_chkDetectApplications.Checked)
    End Sub
    Private Sub o_chkDetectFlash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkDetectFlash.CheckedChanged
        DetectFlash = o_chkDetectFlash.Checked
        OptionsINI.WriteString("Options", "DetectFlash", o_chkDetectFlash.Checked)
    End Sub
    Private Sub o_chkDetectCloud_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkDetectCloud.CheckedChanged
        DetectCloud = o_chkDetectCloud.Checked
        OptionsINI.WriteString("Options", "DetectCloud", o_chkDetectCloud.Checked)
    End Sub
    Private Sub o_chkDetectCache_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles o_chkDetectCache.CheckedChanged
        DetectCache = o_chkDetectCache.Checked
        OptionsINI.WriteString("Options", "DetectCache", o_chkDetectCache.Checked)
    End Sub
    ''' <summary>
    ''' Opens the forum page in the default browser.
    ''' </summary>
    Private Sub a_lnkForum_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles a_lnkForum.LinkClicked
        System.Diagnostics.Process.Start("http://backuptool.example/forum")
    End Sub
    Private Sub a_lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles a_lnkWebsite.LinkClicked
        System.Diagnostics.Process.Start("http://backuptool.example")
    End Sub
    Private Sub a_pctPayPalDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles a_pctPayPalDonate.Click
        ' Opens the donation page in the default browser.
        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=YOUR_PAYPAL_ACCOUNT_ID&lc=US&item_name=SaveGameBackup.net&currency_code=USD&bn=PP%2dDonationsBF")
    End Sub


#Region "bw tasks"
    'All bw task handlers
    Private Sub bwBackup_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwBackup.DoWork
        ' Runs on the worker thread, once per checked row. For rows 2, 5 and 9, the loop runs with
        ' bw from 0 to 2, so cCount goes from 1 to 3 and cTotal is 3, and the second status line
        ' reads "(2/3) Analyzing ...". Each pass rewrites the shared fields, which
        ' Zip_SaveProgress reads.
        For bw As Integer = 0 To (arrCheckedIndex.Count - 1)
            CheckedIndex = arrCheckedIndex.Item(bw)
            CheckedText = arrCheckedText.Item(bw)

            'Pass current and total item count
            cCount = (bw + 1)
            cTotal = arrCheckedIndex.Count

            'Skip if b_arrDataLoc doesn't exist
            If Directory.Exists(b_arrDataLoc(CheckedIndex)) = False Then
                ' A row whose data folder has vanished since the scan is reported and skipped, and
                ' the loop continues with the next row.
                SetStatusText(CheckedText & " has been removed, continuing..." & vbCrLf)
                Continue For
            End If

            'Name File
            AssetNameModification()

            'Parse the mask
            ParseMask()

            'Write status text
            SetStatusText("(" & cCount & "/" & cTotal & ") Analyzing " & CheckedText.Replace(" - ", ": ") & "..." & vbCrLf)

            'Export registry entry if it exists
            If b_arrRegLoc(CheckedIndex) <> "" Then
                ' regedit /e writes the key into sgbrd.reg inside the data folder, so the zip step
                ' can pick it up; it is deleted once the zip step is over.
                ShellAndWait("regedit", "/e " & ControlChars.Quote & b_arrDataLoc(CheckedIndex) & "\sgbrd.reg" & ControlChars.Quote & " " & ControlChars.Quote & b_arrRegLoc(CheckedIndex) & ControlChars.Quote)
            End If

            'Zip the files
            Try
                ' ZipFileName and DNZMask are read here, after the naming and mask calls above.
                ' With DotNetZip an existing archive of the same name is read first, and the
                ' Update calls replace matching entries rather than starting an empty archive.
                Using Zip As ZipFile = New ZipFile(bwSavePath & "\" & ZipFileName & ".sgbzip")
                    With Zip
                        ' Zip64 extensions are written only when entry sizes or counts need them.
                        .UseZip64WhenSaving = Zip64Option.AsNecessary
                        ' The handler is added to this archive instance only, and the instance is
                        ' disposed when the Using block ends.
                        AddHandler Zip.SaveProgress, AddressOf Zip_SaveProgress
                        'Zip out the files
                        Select Case DNZMask
                            ' A mask that selects every file in the data folder, as in "(name =
                            ' 'C:\G\Saves\*.*')" for data folder C:\G\Saves, is handled by adding
                            ' the whole tree at the archive root. Any other mask goes through
                            ' selection with recursion on, also at the root.
                            Case "(name = '" & b_arrDataLoc(CheckedIndex) & "\*.*')"
                                Zip.UpdateDirectory(b_arrDataLoc(CheckedIndex), "")
                            Case Else
                                ' DotNetZip selects by paths in the system's separator, which on
                                ' Windows is "\" already.
                                Zip.UpdateSelectedFiles(DNZMask.Replace("\"c, Path.DirectorySeparatorChar), b_arrDataLoc(CheckedIndex).Replace("\"c, Path.DirectorySeparatorChar), "", True)
                        End Select
                        ' The archive comment holds the asset record, one value per line in fixed
                        ' order between two banner lines. Adding or reordering fields changes that
                        ' layout for every archive written from then on.
                        .Comment = "***** DO NOT MODIFY COMMENT. SGB.NET NEEDS THIS INFORMATION TO RESTORE SAVES.*****" & vbCrLf & _
                        zc_arrAsset(CheckedIndex) & vbCrLf & _
                        zc_arrDataLoc(CheckedIndex) & vbCrLf & _
                        zc_arrAppendPath(CheckedIndex) & vbCrLf & _
                        zc_arrMask(CheckedIndex) & vbCrLf & _
                        zc_arrRegLoc(CheckedIndex) & vbCrLf & _
                        zc_arrNote(CheckedIndex) & vbCrLf & _
                        zc_arrCloudID(CheckedIndex) & vbCrLf & _
                        zc_arrClassification(CheckedIndex) & vbCrLf & _
                         "***** DO NOT MODIFY COMMENT. SGB.NET NEEDS THIS INFORMATION TO RESTORE SAVES.*****"

                        'Add registry entry to zip if it exists
                        If b_arrRegLoc(CheckedIndex) <> "" And File.Exists(b_arrDataLoc(CheckedIndex) & "\sgbrd.reg") = True Then
                            ' The registry export is added at the archive root without recursion,
                            ' next to the data files.
                            Zip.UpdateSelectedFiles("sgbrd.reg", b_arrDataLoc(CheckedIndex).Replace("\"c, Path.DirectorySeparatorChar), "", False)
                        End If
                        'Save
                        Zip.Save()
                    End With
                End Using
            Catch ex As Exception
                'Log errors to disk
                Using writer As New StreamWriter(New FileStream(Application.StartupPath & "\error.log", _
                                                                FileMode.OpenOrCreate, FileAccess.Write))
                    ' OpenOrCreate followed by a seek to the end appends to the log. Each entry is
                    ' a header line with time, app version and database version, then "Backup:
                    ' name: message" and a blank line. A failed item is logged and the loop goes
                    ' on.
                    writer.BaseStream.Seek(0, SeekOrigin.End)
                    writer.Write("" & Now() & "; SGB.NET " & Application.ProductVersion & "; Database " & DBVersion & _
                        vbCrLf & "Backup: " & Path.GetFileName(bwSavePath & "\" & ZipFileName & ".sgbzip") & _
                        ": " & ex.Message & vbCrLf & vbCrLf)
                    writer.Close()
                End Using
            End Try

            'Delete reg fix
            If b_arrRegLoc(CheckedIndex) <> "" And File.Exists(b_arrDataLoc(CheckedIndex) & "\sgbrd.reg") = True Then
                ' The export is deleted after the Try block, so it is removed whether the zip
                ' succeeded or not.
                File.Delete(b_arrDataLoc(CheckedIndex) & "\sgbrd.reg")
            End If

            'Check for cancel
            If bwBackup.CancellationPending Then
                ' Cancellation is seen only between items; a stop during an item comes through
                ' AbortOp in Zip_SaveProgress.
                Exit Sub
            End If
        Next
    End Sub
    Private Sub bwRestore_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRestore.DoWork
        'Loop is done once for each checked asset
        For bw As Integer = 0 To (arrCheckedIndex.Count - 1)
            'Define checkedIndex and checkedText
            CheckedIndex = arrCheckedIndex.Item(bw)
            ' Restore uses the same shared fields as backup, so status text is built the same way
            ' in both progress handlers.
            CheckedText = arrCheckedText.Item(bw)

            'Pass current and total item count
            cCount = (bw + 1)
            cTotal = arrCheckedIndex.Count

            'Must redefine zipfilename for the loop
            ZipFileName = bwSavePath & "\" & CheckedText & ".sgbzip"

            'Check for .sgbzip
            If IO.File.Exists(ZipFileName) = False Then
                ' A missing archive is reported and skipped, and the loop goes on.
                SetStatusText(CheckedText & ".sgbzip has been removed, continuing..." & vbCrLf) 'Write status text
                Continue For
            End If

            ' The status swaps " - " back to ": " so the asset name appears as in the list.
            SetStatusText("(" & cCount & "/" & cTotal & ") " & _
            "Analyzing " & CheckedText.Replace(" - ", ": ") & "..." & vbCrLf) 'Write status text

            'Unzip
            Try
                ' The total uncompressed size is summed first so the extract progress can be given
                ' for the whole archive. With entries of 400 and 600 bytes TotalBytes is 1000;
                ' with 300 bytes of the second entry written the status shows (400 + 300) / 1000,
                ' or 70%.
                Using Zip As ZipFile = ZipFile.Read(ZipFileName)
                    AddHandler Zip.ExtractProgress, AddressOf Zip_ExtractProgress
                    For Each Item As ZipEntry In Zip
                        TotalBytes = (TotalBytes + Item.UncompressedSize)
                    Next
                    ' Only entries whose resolved path stays inside this folder are extracted;
                    ' others are skipped without a message. The trailing separator keeps a folder
                    ' such as "C:\Save2" from passing as being under "C:\Save". GetFullPath gives
                    ' the system's separator, so the base ends in that one. The match ignores
                    ' case, as Windows paths do.
                    Dim RestoreBase As String = Path.GetFullPath(r_arrDataLoc(CheckedIndex)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
                    For Each Entry As ZipEntry In Zip
                        Dim EntryTarget As String = Path.GetFullPath(Path.Combine(RestoreBase, Entry.FileName))
                        If EntryTarget.StartsWith(RestoreBase, StringComparison.OrdinalIgnoreCase) Then
                            ' Existing files in the data folder are replaced without a prompt.
                            Entry.Extract(r_arrDataLoc(CheckedIndex), ExtractExistingFileAction.OverwriteSilently)
                        End If
                        ' AbortOp is also checked here, so no further entry is started after a
                        ' stop even when the handler has not cancelled one.
                        If AbortOp = True Then Exit For
                    Next
                End Using
            Catch ex As Exception
                Using Writer As New StreamWriter(New FileStream(Application.StartupPath & "\error.log", _
                                                                FileMode.OpenOrCreate, FileAccess.Write))
                    ' Same append-to-log pattern as the backup worker, tagged "Restore" and named
                    ' after the archive file.
                    Writer.BaseStream.Seek(0, SeekOrigin.End)
                    Writer.Write("" & Now() & "; SGB.NET " & Application.ProductVersion & "; Database " & DBVersion & _
                                 vbCrLf & "Restore: " & Path.GetFileName(CheckedText & ".sgbzip") & ": " & _
                                ex.Message & vbCrLf & vbCrLf)
                    Writer.Close()
                End Using
            End Try

            'Resolve registry
            If r_arrRegLoc(CheckedIndex) <> Nothing Then
                ' regedit /s imports the extracted sgbrd.reg without a prompt; the file is then
                ' removed from the data folder. This runs even when extraction threw.
                ShellAndWait("regedit", "/s " & ControlChars.Quote & r_arrDataLoc(CheckedIndex) & "\sgbrd.reg" & ControlChars.Quote)
                If IO.File.Exists(r_arrDataLoc(CheckedIndex) & "\sgbrd.reg") Then
                    File.Delete(r_arrDataLoc(CheckedIndex) & "\sgbrd.reg")
                End If
            End If

            'Check for abort
            If bwRestore.CancellationPending Then
                ' As in backup, the cancel request is seen only after the current archive is done.
                Exit Sub
            End If

            'Set bytes to 0
            TotalBytes = Nothing
            CurrentBytes = Nothing
        Next
    End Sub
    ''' <summary>
    ''' Progress here counts entries, not bytes: after 3 of 12 entries it shows 25%. Setting
    ''' e.Cancel on an abort makes DotNetZip stop the save in progress.
    ''' </summary>
    Private Sub Zip_SaveProgress(ByVal sender As Object, ByVal e As Ionic.Zip.SaveProgressEventArgs)
        If e.EventType = ZipProgressEventType.Saving_AfterWriteEntry Then
            SetStatusText("(" & cCount & "/" & cTotal & ") Compressing " & CheckedText.Replace(" - ", ": ") & _
            vbCrLf & FormatNumber(100 * (e.EntriesSaved / e.EntriesTotal), 0) & "% Complete")
        End If

        If AbortOp = True Then e.Cancel = True
    End Sub
    Private Sub Zip_ExtractProgress(ByVal sender As Object, ByVal e As Ionic.Zip.ExtractProgressEventArgs)
        If e.EventType = ZipProgressEventType.Extracting_EntryBytesWritten Then
            ' BytesTransferred counts bytes of the current entry only, so entries already finished
            ' are added through CurrentBytes.
            EntryBytes = e.BytesTransferred
            SetStatusText("(" & cCount & "/" & cTotal & ") Extracting " & CheckedText.Replace(" - ", ": ") & _
            vbCrLf & FormatNumber(100 * ((CurrentBytes + EntryBytes) / TotalBytes), 0) & "% Complete")
        End If

        If e.EventType = ZipProgressEventType.Extracting_AfterExtractEntry Then
            ' Once an entry is done its bytes move into CurrentBytes, and EntryBytes is cleared so
            ' the finished entry is not counted twice.
            CurrentBytes = (CurrentBytes + EntryBytes)
            EntryBytes = Nothing
        End If

        'Cancel extraction on abort
        If AbortOp = True Then
            ' On abort the counters are cleared and the extraction is cancelled through e.Cancel.
            EntryBytes = Nothing
            TotalBytes = Nothing
            CurrentBytes = Nothing
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' BackgroundWorker raises this on the UI thread, so the controls can be touched directly. The
    ''' message follows AbortOp rather than e.Cancelled.
    ''' </summary>
    Private Sub bwBackup_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwBackup.RunWorkerCompleted
        'Write status text
        If AbortOp = True Then
            lblStatus.Text = "Backup was stopped by user."
        Else
            lblStatus.Text = "Backup complete."
        End If

        'Enable UI interaction
        bUnlockControls()
    End Sub
    ''' <summary>
    ''' Same as the backup completion, for the restore controls.
    ''' </summary>
    Private Sub bwRestore_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRestore.RunWorkerCompleted
        'Write status text
        If AbortOp = True Then
            lblStatus.Text = "Restore was stopped by user."
        Else
            lblStatus.Text = "Restore complete."
        End If

        'Enable UI interaction
        rUnlockControls()
    End Sub
    ''' <summary>
    ''' Delegate used to call SetStatusText back on the UI thread.
    ''' </summary>
    Delegate Sub SetStatusTextInvoker(ByVal Text As String)
    ''' <summary>
    ''' Called from the worker thread and from the zip progress handlers. Invoke marshals the call
    ''' to the label's thread and waits for it; there InvokeRequired is False, so the text is set
    ''' directly.
    ''' </summary>
    Sub SetStatusText(ByVal Text As String)
        If lblStatus.InvokeRequired Then
            lblStatus.Invoke(New SetStatusTextInvoker(AddressOf SetStatusText), Text)
        Else
            lblStatus.Text = Text
        End If
    End Sub
#End Region

End Class
