Option Explicit On
Option Infer Off

Module mdlParsing_DataLoc
    ''' <summary>
    ''' Resolves bDataLoc, from a registry form or a token form, into a folder. If that folder
    ''' exists and bAsset is not ignored, the asset is added to the backup list, checked as saved
    ''' under "Asset Selection" (default True).
    ''' </summary>
    Public Sub bParseDataLoc()
        'NOTE: we will handle two different types of DataLoc patterns here:
        '    as a registry entry or simply as standard DataLoc

        'Do not add if already in asset list
        If frmMain.b_lstDetected.Items.Contains(bAsset) Then Exit Sub

        'If this DataLoc uses a registry key, get the value contained by that key
        If InStr(bDataLoc, "HKEY|") = 1 Then
            'Remove HKEY
            bDataLoc = Replace(bDataLoc, "HKEY|", "")

            'Parse HKEY awesomeness
            Dim strRegistrySubKey, strRegistryPath As String
            ' The last backslash splits the key from the value name: "Vendor\Game\Path" gives
            ' subkey "Vendor\Game" and value "Path". The entry must hold a backslash, because with
            ' none Left gets -1 and throws.
            Dim bRegKeyLast As Integer = InStrRev(bDataLoc, "\")
            strRegistrySubKey = Strings.Left(bDataLoc, bRegKeyLast - 1)
            strRegistryPath = Strings.Right(bDataLoc, Len(bDataLoc) - bRegKeyLast)

            Dim objRegKey As Microsoft.Win32.RegistryKey
            'Check within local machine registry hive
            objRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & strRegistrySubKey)
            ' bDataLoc still holds the registry text here, so Exists is false and LocalMachine is
            ' read first. CurrentUser below replaces the result only if it did not name an
            ' existing folder. A missing value leaves just bAppendPath.
            If (Not IO.Directory.Exists(bDataLoc)) And (Not objRegKey Is Nothing) Then
                bDataLoc = objRegKey.GetValue(strRegistryPath) & bAppendPath
                objRegKey.Dispose()
            End If
            'Then check within local user's registry hive
            objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" & strRegistrySubKey)
            If (Not IO.Directory.Exists(bDataLoc)) And (Not objRegKey Is Nothing) Then
                bDataLoc = objRegKey.GetValue(strRegistryPath) & bAppendPath
                objRegKey.Dispose()
            End If
        End If

        'Parse DataLoc for wildcard tokens
        bDataLoc = Replace(bDataLoc, "ADL|", ADL)
        bDataLoc = Replace(bDataLoc, "ADR|", ADR)
        bDataLoc = Replace(bDataLoc, "AUP|", AUP)
        bDataLoc = Replace(bDataLoc, "MyDocs|", MyDocs)
        bDataLoc = Replace(bDataLoc, "MyGames|", MyGames)
        bDataLoc = Replace(bDataLoc, "ProgramFiles|", ProgramFiles)
        bDataLoc = Replace(bDataLoc, "ProgramFiles6432|", ProgramFiles6432)
        bDataLoc = Replace(bDataLoc, "UserProfile|", UserProfile)
        bDataLoc = Replace(bDataLoc, "SavedGames|", SavedGames)
        bDataLoc = Replace(bDataLoc, "SourceMod|", SourceMod)
        bDataLoc = Replace(bDataLoc, "SteamCommon|", SteamCommon)
        bDataLoc = Replace(bDataLoc, "SteamDir|", SteamDir)
        bDataLoc = Replace(bDataLoc, "@Trademark@", "™")
        bDataLoc = Replace(bDataLoc, "@LongDash@", "–")
        ' Collapses the doubled backslash left where a token value ending in "\" meets a path
        ' starting with one.
        bDataLoc = Replace(bDataLoc, "\\", "\")

        'If the location of our asset exists, or the registry key provided any data, add our asset to the asset list
        If IO.Directory.Exists(bDataLoc) Then
            'First, check for whether this entry is blanket-ignored
            If Array.IndexOf(IgnoreFile, bAsset) <> -1 Then Exit Sub

            bNewIndex = frmMain.b_lstDetected.Items.Add(bAsset)
            frmMain.b_lstDetected.SetItemChecked(bNewIndex, CBool(OptionsINI.GetString("Asset Selection", bAsset, True)))
            UpdateBackupArrays()
            UpdateCommentArrays()
        End If
    End Sub

    ''' <summary>
    ''' Tries the relative bDataLoc under every steamapps subfolder. Each hit is listed as "Asset
    ''' (folder name)", so one asset can appear once per app folder.
    ''' </summary>
    Public Sub bParseCacheDataLoc()
        'Exit if steamapps doesn't exist
        If Not IO.Directory.Exists(SteamDir & "steamapps") Then Exit Sub

        Dim OldbDataLoc As String = bDataLoc
        Dim steamappsFolder As New IO.DirectoryInfo(SteamDir & "steamapps")
        Dim strAppID As String
        Dim steamappsSubfolder As IO.DirectoryInfo
        For Each steamappsSubfolder In steamappsFolder.GetDirectories
            strAppID = steamappsSubfolder.Name
            ' bDataLoc is made absolute only for this folder, always from the relative path, so a
            ' pass that skips the reset below does not change the next folder's path.
            bDataLoc = steamappsSubfolder.FullName & "\" & OldbDataLoc
            If IO.Directory.Exists(bDataLoc) Then
                'First, check for whether this entry is blanket-ignored
                ' An ignored match skips only this subfolder.
                If Array.IndexOf(IgnoreFile, bAsset & " (" & strAppID & ")") <> -1 Then Continue For

                'Don't duplicate entry in detected assets
                If frmMain.b_lstDetected.Items.Contains(bAsset & " (" & strAppID & ")") Then Continue For

                bNewIndex = frmMain.b_lstDetected.Items.Add(bAsset & " (" & strAppID & ")")
                frmMain.b_lstDetected.SetItemChecked(bNewIndex, CBool(OptionsINI.GetString("Asset Selection", bAsset & " (" & strAppID & ")", True)))
                UpdateBackupArrays()

                'Trick zParseCacheDataLoc into using this steamapps subfolder as its AppendPath by updating the appropriate variables 
                'before calling the subroutine that updates its associated arrays
                zAsset = bAsset & " (" & strAppID & ")"
                zAppendPath = strAppID
                UpdateCommentArrays()
            End If
            bDataLoc = OldbDataLoc
        Next
    End Sub

    ''' <summary>
    ''' Same scan over Steam userdata, one entry per user folder, each built from bCloudID rather
    ''' than bDataLoc.
    ''' </summary>
    Public Sub bParseCloudDataLoc()
        'Exit if userdata doesn't exist
        If Not IO.Directory.Exists(SteamDir & "userdata") Then Exit Sub

        Dim OldbDataLoc As String = bDataLoc
        Dim userdataFolder As New IO.DirectoryInfo(SteamDir & "userdata")
        Dim userdataSubfolder As IO.DirectoryInfo
        Dim strUserID As String
        For Each userdataSubfolder In userdataFolder.GetDirectories
            strUserID = userdataSubfolder.Name
            bDataLoc = userdataSubfolder.FullName & "\" & bCloudID
            If IO.Directory.Exists(bDataLoc) Then
                'First, check for whether this entry is blanket-ignored
                If Array.IndexOf(IgnoreFile, bAsset & " (" & strUserID & ")") <> -1 Then Continue For

                'Don't duplicate entry in detected assets
                If frmMain.b_lstDetected.Items.Contains(bAsset & " (" & strUserID & ")") Then Continue For

                bNewIndex = frmMain.b_lstDetected.Items.Add(bAsset & " (" & strUserID & ")")
                frmMain.b_lstDetected.SetItemChecked(bNewIndex, CBool(OptionsINI.GetString("Asset Selection", bAsset & " (" & strUserID & ")", True)))
                UpdateBackupArrays()

                'Trick zParseCloudDataLoc into using this userdata subfolder as its AppendPath by updating the appropriate variables 
                'before calling the subroutine that updates its associated arrays
                zAsset = bAsset & " (" & strUserID & ")"
                zAppendPath = strUserID
                UpdateCommentArrays()
            End If
            bDataLoc = OldbDataLoc
        Next
    End Sub

    ''' <summary>
    ''' Only the ADR token is resolved for Flash entries. The asset is added at most once, for the
    ''' first folder under bDataLoc whose name matches the bAppendPath pattern.
    ''' </summary>
    Public Sub bParseFlashDataLoc()
        bDataLoc = Replace(bDataLoc, "ADR|", ADR)
        If (frmMain.b_lstDetected.Items.Contains(bAsset) Or Not IO.Directory.Exists(bDataLoc)) Then Exit Sub

        'First, check for whether this entry is blanket-ignored
        If Array.IndexOf(IgnoreFile, bAsset) <> -1 Then Exit Sub

        ' This searches every level below bDataLoc, and a subfolder that cannot be read makes the
        ' call throw.
        Dim sDataLoc() As String = IO.Directory.GetDirectories(bDataLoc, bAppendPath, IO.SearchOption.AllDirectories)

        Dim myFolder As String
        For Each myFolder In sDataLoc
            bNewIndex = frmMain.b_lstDetected.Items.Add(bAsset)
            frmMain.b_lstDetected.SetItemChecked(bNewIndex, CBool(OptionsINI.GetString("Asset Selection", bAsset, True)))

            bDataLoc = myFolder
            UpdateBackupArrays()
            UpdateCommentArrays()
            ' Stopping after the first match keeps one list entry per Flash asset.
            Exit For
        Next myFolder

    End Sub

    ''' <summary>
    ''' Restore counterpart of bParseDataLoc. The folder need not exist; any result containing ":\"
    ''' (or ":" and the system's separator) is listed.
    ''' </summary>
    Public Sub zParseDataLoc()
        'If this DataLoc uses a registry key, get the value contained by that DataLoc
        If InStr(zDataLoc, "HKEY|") = 1 Then
            'Remove HKEY
            zDataLoc = Replace(zDataLoc, "HKEY|", "")

            'Parse HKEY awesomeness
            Dim strRegistrySubKey, strRegistryPath As String
            Dim zRegKeyLast As Integer = InStrRev(zDataLoc, "\")
            strRegistrySubKey = Strings.Left(zDataLoc, zRegKeyLast - 1)
            strRegistryPath = Strings.Right(zDataLoc, Len(zDataLoc) - zRegKeyLast)

            Dim objRegKey As Microsoft.Win32.RegistryKey
            'Check within local machine registry hive
            objRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & strRegistrySubKey)
            If (Not IO.Directory.Exists(zDataLoc)) And (Not objRegKey Is Nothing) Then
                zDataLoc = objRegKey.GetValue(strRegistryPath) & zAppendPath
                objRegKey.Dispose()
            End If
            'Then check within local user's registry hive
            objRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" & strRegistrySubKey)
            If (Not IO.Directory.Exists(zDataLoc)) And (Not objRegKey Is Nothing) Then
                zDataLoc = objRegKey.GetValue(strRegistryPath) & zAppendPath
                objRegKey.Dispose()
            End If
        End If

        'Parse DataLoc for wildcard tokens
        zDataLoc = Replace(zDataLoc, "ADL|", ADL)
        zDataLoc = Replace(zDataLoc, "ADR|", ADR)
        zDataLoc = Replace(zDataLoc, "AUP|", AUP)
        zDataLoc = Replace(zDataLoc, "MyDocs|", MyDocs)
        zDataLoc = Replace(zDataLoc, "MyGames|", MyGames)
        zDataLoc = Replace(zDataLoc, "ProgramFiles|", ProgramFiles)
        zDataLoc = Replace(zDataLoc, "ProgramFiles6432|", ProgramFiles6432)
        zDataLoc = Replace(zDataLoc, "UserProfile|", UserProfile)
        zDataLoc = Replace(zDataLoc, "SavedGames|", SavedGames)
        zDataLoc = Replace(zDataLoc, "SourceMod|", SourceMod)
        zDataLoc = Replace(zDataLoc, "SteamCommon|", SteamCommon)
        zDataLoc = Replace(zDataLoc, "SteamDir|", SteamDir)
        zDataLoc = Replace(zDataLoc, "@Trademark@", "™")
        zDataLoc = Replace(zDataLoc, "@LongDash@", "–")
        zDataLoc = Replace(zDataLoc, "\\", "\")

        ' A path in the system's separator is read as if written with "\", which on Windows it is.
        If InStr(zDataLoc.Replace(IO.Path.DirectorySeparatorChar, "\"c), ":\") <> 0 Then
            'Put this result into our output
            rNewIndex = frmMain.r_lstDetected.Items.Add(zAsset)
            UpdateRestoreArrays()
        End If
    End Sub

    ''' <summary>
    ''' zAppendPath holds the app folder name, giving steamapps\&lt;folder&gt;\&lt;DataLoc&gt;. Only
    ''' steamapps itself is checked for existence.
    ''' </summary>
    Public Sub zParseCacheDataLoc()
        'Exit if steamapps doesn't exist
        If Not IO.Directory.Exists(SteamDir & "steamapps") Then Exit Sub

        rNewIndex = frmMain.r_lstDetected.Items.Add(zAsset)
        zDataLoc = SteamDir & "steamapps\" & zAppendPath & "\" & zDataLoc
        UpdateRestoreArrays()
    End Sub
    ''' <summary>
    ''' zAppendPath holds the user folder name, giving userdata\&lt;folder&gt;\&lt;zCloudID&gt;.
    ''' </summary>
    Public Sub zParseCloudDataLoc()
        'Exit if userdata doesn't exist
        If Not IO.Directory.Exists(SteamDir & "userdata") Then Exit Sub

        rNewIndex = frmMain.r_lstDetected.Items.Add(zAsset)
        zDataLoc = SteamDir & "userdata\" & zAppendPath & "\" & zCloudID
        UpdateRestoreArrays()
    End Sub
    ''' <summary>
    ''' As with backup, only the first matching folder is used.
    ''' </summary>
    Public Sub zParseFlashDataLoc()
        zDataLoc = Replace(zDataLoc, "ADR|", ADR)
        If Not IO.Directory.Exists(zDataLoc) Then Exit Sub

        Dim sDataLoc() As String = IO.Directory.GetDirectories(zDataLoc, zAppendPath, IO.SearchOption.AllDirectories)
        Dim myFolder As String
        For Each myFolder In sDataLoc
            rNewIndex = frmMain.r_lstDetected.Items.Add(zAsset)
            zDataLoc = myFolder
            UpdateRestoreArrays()
            Exit For
        Next myFolder
    End Sub

End Module
