Imports System.IO
Module mdlUpdate
    Public Sub AppUpdateCheck()
        'Variable Definitions
        Dim wc As New System.Net.WebClient
        Dim appUpdatetxt() As String
        Dim AppVersion As Integer = 0
        Dim AppVer As String = ""
        Dim RelDate As String = ""
        Dim response As Integer = 0
        'End Variable Definitions

        Try
            ' The downloaded text is split on commas: field 0 is the numeric version used in the
            ' comparison below, field 1 is the version shown to the user, and field 2 is the
            ' release date; a failed download or a missing field ends up in the Catch.
            appUpdatetxt = Split(wc.DownloadString("http://appsite.example/updates/applatest.txt"), ",")
            ' The string field is converted implicitly to Integer, so non-numeric text throws here
            ' and is logged the same way as a failed download.
            AppVersion = appUpdatetxt(0)
            AppVer = appUpdatetxt(1)
            RelDate = appUpdatetxt(2)
        Catch ex As Exception
            ' OpenOrCreate followed by a seek to the end appends each entry to error.log, with a
            ' blank line between entries.
            Dim fs As New FileStream(System.Windows.Forms.Application.StartupPath & "\error.log", FileMode.OpenOrCreate, FileAccess.Write)
            Dim sw As New StreamWriter(fs)
            sw.BaseStream.Seek(0, SeekOrigin.End)
            sw.Write(Now & "; SGB.NET " & Application.ProductVersion & "; Database " & DBVersion & vbNewLine & "App Update: " & ex.Message & vbNewLine & vbNewLine)
            sw.Close()
            MessageBox.Show("Unable to determine latest application version. Please try again later.", "Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If Application.ProductVersion.Replace(".", "") < AppVersion Then
            response = MessageBox.Show("There is an application update available." & vbNewLine & vbNewLine & _
                                       "Your version: " & Application.ProductVersion & ", released on " & System.IO.File.GetLastWriteTime(System.Reflection.Assembly.GetExecutingAssembly().Location).ToShortDateString & vbNewLine & _
                                       "New version: " & AppVer & ", released on " & RelDate & vbNewLine & vbNewLine & _
                                       "Would you like to visit the website to download the updated version?", "Update Available", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If response = DialogResult.Yes Then
                Process.Start("http://www.appsite.example/index.php?option=com_jdownloads&view=viewcategory&catid=3&Itemid=56")
            End If
        Else
            MessageBox.Show("There are no application updates available at this time.", "No Update Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Reads the online database version and either asks for an application upgrade, offers or
    ''' silently starts a database download, or reports that there is no update; the download
    ''' finishes later in DBDownloadComplete.
    ''' </summary>
    Public Sub DBUpdateCheck()
        'Variable Definitions
        Dim wc As New System.Net.WebClient
        Dim dbUpdatetxt() As String
        Dim DownloadVersion As String = ""
        Dim NewDBRelDate As String = ""
        Dim DBCompatibleApp As Integer = 0
        Dim DBCompatibleAppRel As String = ""
        Dim response As Integer = 0
        'End Variable Definitions

        Try
            ' Fields are, in order: the new database version, its release date, the minimum
            ' application version in the same dotless numeric form, and that version as display
            ' text.
            dbUpdatetxt = Split(wc.DownloadString("http://appsite.example/updates/dblatest.txt"), ",")
            DownloadVersion = dbUpdatetxt(0)
            NewDBRelDate = dbUpdatetxt(1)
            DBCompatibleApp = dbUpdatetxt(2)
            DBCompatibleAppRel = dbUpdatetxt(3)
        Catch ex As Exception
            Dim fs As New FileStream(System.Windows.Forms.Application.StartupPath & "\error.log", FileMode.OpenOrCreate, FileAccess.Write)
            Dim sw As New StreamWriter(fs)
            sw.BaseStream.Seek(0, SeekOrigin.End)
            sw.Write(Now & "; SGB.NET " & Application.ProductVersion & "; Database " & DBVersion & vbNewLine & "Database Update: " & ex.Message & vbNewLine & vbNewLine)
            sw.Close()
            ' In silent mode a failed check is only logged.
            If DBSilentUpdate = False Then
                MessageBox.Show("Unable to determine latest database version. Please try again later.", "Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End Try

        ' The application check comes first, so the database is offered only when the running
        ' application meets the required version; answering No there ends the check without
        ' downloading.
        If Application.ProductVersion.Replace(".", "") < DBCompatibleApp Then
            response = MessageBox.Show("There is a database update available. However, you will need to update your version of SGB.net in order to use it." & vbNewLine & vbNewLine & _
                                       "Your version: " & Application.ProductVersion & vbNewLine & _
                                       "Required version: " & DBCompatibleAppRel & "+" & vbNewLine & vbNewLine & _
                                       "Would you like to visit the website to download the updated version?", "Update Required", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If response = DialogResult.Yes Then
                Process.Start("http://www.appsite.example/index.php?option=com_jdownloads&view=viewcategory&catid=3&Itemid=56")
                Exit Sub
            End If
        ElseIf DBVersion < CDbl(DownloadVersion) Then
            If DBSilentUpdate = False Then
                ' The placeholder is used when no release date for the current database is known.
                If DBRelDate = Nothing Then
                    DBRelDate = "??/??/????"
                End If
                response = MessageBox.Show("There is an updated database available!" & vbNewLine & vbNewLine & _
                                           "Your version: " & DBVersion & ", released on " & DBRelDate & vbNewLine & _
                                           "New version: " & DownloadVersion & ", released on " & NewDBRelDate & vbNewLine & vbNewLine & _
                                           "Would you like to download it now?", "Update Available", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Else
                ' vbYes has the same value as DialogResult.Yes, so silent mode goes on to the
                ' download without asking.
                response = vbYes
            End If

            If response = DialogResult.Yes Then

                'Disable program usage until finished
                DisableUpdateControls()

                ' The current asset.db is renamed to asset.db.bak so that DBDownloadComplete can
                ' delete the backup on success or put it back on failure; the relative name
                ' resolves against the working directory.
                If System.IO.File.Exists("asset.db") = True Then
                    My.Computer.FileSystem.RenameFile("asset.db", "asset.db.bak")
                End If

                ' The handlers are attached before DownloadFileAsync, which returns at once; the
                ' disabled controls stay off until DBDownloadComplete re-enables them.
                AddHandler wc.DownloadFileCompleted, AddressOf DBDownloadComplete
                AddHandler wc.DownloadProgressChanged, AddressOf DBDownloadProgress
                wc.DownloadFileAsync(New Uri("http://www.appsite.example/index.php?option=com_jdownloads&Itemid=56&view=finish&cid=6&catid=3"), "asset.db")
            End If
        Else
            If DBSilentUpdate = False Then
                MessageBox.Show("There are no database updates available at this time.", "No Update Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The flag is reset here only when there is no update; the download path resets it in
            ' DBDownloadComplete.
            DBSilentUpdate = False
        End If
    End Sub

    'Shows progress to user while downloading the updated database.
    Public Sub DBDownloadProgress(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ' The update link shows progress from 0 to 100 and is set back to "update" after a
        ' successful download.
        frmMain.lnkDBUpdate.Text = e.ProgressPercentage & "% complete"
    End Sub

    Public Sub DBDownloadComplete(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error Is Nothing Then
            ' Check states are written to options.ini before the list is cleared below.
            AssetCheckStateSave()
            IgnoreListUpdate()

            frmMain.lnkDBUpdate.Text = "update"
            frmMain.b_lstDetected.Items.Clear()
            ClearBackupArrays()
            ClearCommentArrays()

            DBInfo()
            DBSupportedAssets()
            ' BeginUpdate and EndUpdate around the two list-filling calls stop the list box from
            ' repainting while items are added.
            frmMain.b_lstDetected.BeginUpdate()

            CustomEntriesList()
            StandardEntriesList()

            frmMain.b_lstDetected.EndUpdate()

            ' For example, 120 listed assets and 3 ignore lines give "Detected Assets: 120 (3
            ' Ignored)".
            If IgnoreFile.Length = 0 Then
                frmMain.b_lblDetected.Text = "Detected Assets: " & FormatNumber(frmMain.b_lstDetected.Items.Count, 0)
            Else
                frmMain.b_lblDetected.Text = "Detected Assets: " & FormatNumber(frmMain.b_lstDetected.Items.Count, 0) & " (" & IgnoreFile.Length & " Ignored)"
            End If

            ' The backup is deleted only after the new database has been loaded into the lists.
            If IO.File.Exists("asset.db.bak") Then
                System.IO.File.Delete("asset.db.bak")
            End If

            If DBSilentUpdate = False Then
                MessageBox.Show("Database update complete! You are now using version " & DBVersion & " of the database, released on " & DBRelDate & ".", "Update Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            ' On failure the partial download is deleted and the backup is renamed back, which
            ' restores the previous database.
            If File.Exists("asset.db") Then
                IO.File.Delete("asset.db")
            End If

            If File.Exists("asset.db.bak") Then
                My.Computer.FileSystem.RenameFile("asset.db.bak", "asset.db")
            End If

            Dim fs As New FileStream(System.Windows.Forms.Application.StartupPath & "\error.log", FileMode.OpenOrCreate, FileAccess.Write)
            Dim sw As New StreamWriter(fs)
            sw.BaseStream.Seek(0, SeekOrigin.End)
            ' The full exception text is logged, not just the message.
            sw.Write(Now & "; SGB.NET " & Application.ProductVersion & "; Database " & DBVersion & vbNewLine & "Database Download: " & e.Error.ToString() & vbNewLine & vbNewLine)
            sw.Close()

            If DBSilentUpdate = False Then
                MessageBox.Show("An error has occured while attempting to update your database.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        ' The flag is reset for both outcomes, so the next check asks the user again.
        DBSilentUpdate = False

        ' This re-enables the controls that DBUpdateCheck disabled before the download started.
        EnableUpdateControls()
    End Sub

    ''' <summary>
    ''' Disables the same five controls that EnableUpdateControls turns back on, so the two lists
    ''' must be changed together.
    ''' </summary>
    Public Sub DisableUpdateControls()
        With frmMain
            .lnkDBUpdate.Enabled = False
            .b_btnBackup.Enabled = False
            .r_btnRestore.Enabled = False
            .o_btnCustom.Enabled = False
            .lnkDBChangelog.Enabled = False
        End With
    End Sub

    Public Sub EnableUpdateControls()
        With frmMain
            .lnkDBUpdate.Enabled = True
            .b_btnBackup.Enabled = True
            .r_btnRestore.Enabled = True
            .o_btnCustom.Enabled = True
            .lnkDBChangelog.Enabled = True
        End With
    End Sub
End Module
