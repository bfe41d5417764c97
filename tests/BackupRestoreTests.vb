Imports Microsoft.Win32

''' <summary>
''' Jobs 6 to 8: backup, the restore list and restore.
''' </summary>
Partial Public Class ProgramTests
    ''' <summary>
    ''' Of the four files the Harness constructor writes in the Lost Kingdom folder, session.tmp and
    ''' Cache/map.bin are expected to be left out of the archive, matching the "*.tmp,Cache" part
    ''' after the bar in the mask field.
    ''' </summary>
    <Fact>
    Public Sub J06_BackupZipsTheMaskedFilesWithTheCommentAndTheRegistryKey()
        LoadMain()
        ' LoadMain starts from a version 1 database with no assets, so the rows used below exist
        ' only once the database has reached version 3.
        WaitUntil(Function() DBVersion = 3)
        Run(OnUi(Function() Main.tabBackup), "Lost Kingdom")
        Using Zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Unix(SaveDir & "\Lost Kingdom.sgbzip"))
            ' Sorting ordinally keeps the check independent of the archive's entry order; capital
            ' "P" sorts before lower-case "h", so the profile comes first.
            Assert.Equal({"Profiles/ada.prf", "hero.sav", "sgbrd.reg"}, Zip.EntryFileNames.OrderBy(Function(Name) Name, StringComparer.Ordinal))
            ' The comment is the marker, the eight fields in the column order of the Assets table
            ' (Asset, DataLoc, AppendPath, Mask, RegLoc, Note, CloudID, Classification), then the
            ' marker again; splitting with empties kept leaves the empty append path and cloud id
            ' as "".
            Assert.Equal({Marker, "Lost Kingdom", "ADR|Lost Kingdom", "", "*.sav,Profiles|*.tmp,Cache", "HKEY_CURRENT_USER\Software\Lost Kingdom",
                          "The registry key holds the chosen hero.", "", "Game", Marker}, Zip.Comment.Split({vbCrLf}, StringSplitOptions.None))
            ' The Hero value read here is the one the Harness constructor sets under this key.
            Using Reg As New StreamReader(Zip("sgbrd.reg").OpenReader())
                Assert.Contains("""Hero""=""Ada""", Reg.ReadToEnd())
            End Using
        End Using
        ' The exported .reg file is expected only inside the archive, not in the game's data
        ' folder.
        Assert.False(File.Exists(Unix(AppDataDir & "\Lost Kingdom\sgbrd.reg")))
    End Sub

    <Fact>
    Public Sub J06_BackupNamesFollowDatestampAndNoOverwriteAndAVanishedFolderIsSkipped()
        LoadMain()
        WaitUntil(Function() DBVersion = 3)
        OnUi(Sub()
                 Main.o_chkAddDatestamp.Checked = True
                 Main.o_chkNoBackupOverwrite.Checked = True
             End Sub)
        Run(OnUi(Function() Main.tabBackup), "Mountain Drive")
        Run(OnUi(Function() Main.tabBackup), "Mountain Drive")
        ' CStr(Today) follows the current culture's short date, and its slashes become dashes in
        ' the file name.
        Dim Stamped As String = SaveDir & "\Mountain Drive (" & Replace(CStr(Today), "/", "-") & ")"
        ' With no-overwrite on, the second run must keep the first archive and add "(2)" right
        ' after the date's closing parenthesis.
        Assert.True(File.Exists(Unix(Stamped & ".sgbzip")) And File.Exists(Unix(Stamped & "(2).sgbzip")))
        ' Later tests share this window, so both options go back off.
        OnUi(Sub()
                 Main.o_chkAddDatestamp.Checked = False
                 Main.o_chkNoBackupOverwrite.Checked = False
             End Sub)

        ' With the Saves folder moved away after detection, backup must report the removal and
        ' write no archive; the Finally block moves it back for later tests.
        Directory.Move(Unix(Win & "\Games\Crystal Racer\Saves"), Unix(Win & "\Games\Crystal Racer\Moved"))
        Try
            Assert.Contains("Crystal Racer has been removed, continuing..." & vbCrLf, Run(OnUi(Function() Main.tabBackup), "Crystal Racer"))
            Assert.False(File.Exists(Unix(SaveDir & "\Crystal Racer.sgbzip")))
        Finally
            Directory.Move(Unix(Win & "\Games\Crystal Racer\Moved"), Unix(Win & "\Games\Crystal Racer\Saves"))
        End Try

        ' An archive that cannot be written is logged.
        Directory.CreateDirectory(Unix(SaveDir & "\Star Voyager.sgbzip"))
        Run(OnUi(Function() Main.tabBackup), "Star Voyager")
        ' The blocking folder is removed at once, so a later backup of Star Voyager can write its
        ' archive.
        Directory.Delete(Unix(SaveDir & "\Star Voyager.sgbzip"))
        ' Only the prefix with the archive name is checked, not the error text after it.
        Assert.Contains("Backup: Star Voyager.sgbzip: ", File.ReadAllText(Here & "/error.log"))
    End Sub

    ''' <summary>
    ''' A file that is not a zip must stay off the restore list and be logged, while the Old Save
    ''' archive from LoadMain fills the entry fields from its comment.
    ''' </summary>
    <Fact>
    Public Sub J07_RestoreListReadsArchiveCommentsAndLogsABrokenArchive()
        LoadMain()
        File.WriteAllText(Unix(SaveDir & "\Broken.sgbzip"), "not a zip")
        Try
            OnUi(Sub()
                     Main.tabMain.SelectedTab = Main.tabRestore
                     Main.r_btnRefresh.PerformClick()
                     Assert.DoesNotContain("Broken", Items(Main.r_lstDetected))
                     Main.r_lstDetected.SelectedItem = "Old Save"
                     ' The comment stores "ADR|Old Save"; the text box must show it resolved to
                     ' the AppData folder.
                     Assert.Equal(AppDataDir & "\Old Save", Main.txtEISavePathVal.Text)
                     Assert.Equal("An archive made elsewhere.", Main.txtEINoteVal.Text)
                     Assert.StartsWith("Backup Time: ", Main.r_lblModDate.Text)
                 End Sub)
            Assert.Contains("Restore List Population: Broken.sgbzip", File.ReadAllText(Here & "/error.log"))
        Finally
            ' Deleted so that later refreshes of the restore list do not log it again.
            File.Delete(Unix(SaveDir & "\Broken.sgbzip"))
        End Try
    End Sub

    <Fact>
    Public Sub J08_ACustomEntrysBackupIsListedForRestoreAndRestoredWithItsRegistryKey()
        LoadMain()
        WaitUntil(Function() DBVersion = 3)
        ' Mono's folder dialog gives "/" paths.
        Dim Folder As String = Unix(Win & "\Users\demo\Documents\Journal Keeper")
        WriteFile(Folder & "/page.sav", "page one")
        ' A real key and value, so backup has something to export to sgbrd.reg and restore has
        ' something to bring back.
        Dim Key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Journal Keeper")
        Key.SetValue("Page", "one")
        Key.Flush()
        OnUi(Sub()
                 CustomAdd().txtAddAsset.Text = "Journal Keeper"
                 CustomAdd().txtAddDataLoc.Text = Folder
                 CustomAdd().txtAddMask.Text = "*.*"
                 CustomAdd().txtAddRegLoc.Text = "HKEY_CURRENT_USER\Software\Journal Keeper"
                 AddCustomEntry()
                 Main.tabMain.SelectedTab = Main.tabBackup
                 ' Run checks only names already on the list, so the backup list is refreshed
                 ' after the entry is added.
                 Main.b_btnRefresh.PerformClick()
             End Sub)
        Run(OnUi(Function() Main.tabBackup), "Journal Keeper")
        Using Zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Unix(SaveDir & "\Journal Keeper.sgbzip"))
            ' Skip(1).Take(8) drops the opening marker and keeps the eight fields; the custom
            ' entry keeps its folder exactly as typed, with no token.
            Assert.Equal({"Journal Keeper", Folder, "", "*.*", "HKEY_CURRENT_USER\Software\Journal Keeper", "", "", "Game"}, Zip.Comment.Split({vbCrLf}, StringSplitOptions.None).Skip(1).Take(8))
        End Using
        OnUi(Sub()
                 Main.tabMain.SelectedTab = Main.tabRestore
                 Main.r_btnRefresh.PerformClick()
                 Assert.Contains("Journal Keeper", Items(Main.r_lstDetected))
             End Sub)
        ' Both the file and the key are removed, so the assertions after the restore pass only if
        ' the restore brings them back.
        File.Delete(Folder & "/page.sav")
        ' Deleted here, since this process would keep reading its own copy of a changed value.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Journal Keeper")
        Run(OnUi(Function() Main.tabRestore), "Journal Keeper")
        Assert.Equal("page one", File.ReadAllText(Folder & "/page.sav"))
        Assert.Equal("one", Registry.CurrentUser.OpenSubKey("Software\Journal Keeper").GetValue("Page"))
    End Sub

    <Fact>
    Public Sub J08_RestoreExtractsIntoTheDataFolderSkipsAClimbingEntryAndImportsTheRegistry()
        LoadMain()
        ' This overwrites the Old Save archive from LoadMain with one holding a plain file, a file
        ' in a subfolder, an entry that climbs out with "../", and a .reg text setting Level to
        ' the DWORD 7.
        WriteArchive("Old Save", {"Old Save", "ADR|Old Save", "", "*.*", "HKEY_CURRENT_USER\Software\Old Save", "", "", "Game"},
                     New Dictionary(Of String, String) From {{"slot.sav", "restored"}, {"Sub/deep.sav", "deep"}, {"../escaped.sav", "out"},
                     {"sgbrd.reg", "Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf & "[HKEY_CURRENT_USER\Software\Old Save]" & vbCrLf & """Level""=dword:00000007"}})
        ' The refresh makes the restore list read the archive just written.
        OnUi(Sub() Main.r_btnRefresh.PerformClick())
        Run(OnUi(Function() Main.tabRestore), "Old Save")
        Assert.Equal("restored", File.ReadAllText(Unix(AppDataDir & "\Old Save\slot.sav")))
        Assert.Equal("deep", File.ReadAllText(Unix(AppDataDir & "\Old Save\Sub\deep.sav")))
        ' The "../" entry, if extracted, would land in AppData itself, one level above the Old
        ' Save folder.
        Assert.False(File.Exists(Unix(AppDataDir & "\escaped.sav")))
        ' sgbrd.reg is imported into the registry, not left as a file.
        Assert.False(File.Exists(Unix(AppDataDir & "\Old Save\sgbrd.reg")))
        ' "dword:00000007" is expected back as the Integer 7.
        Assert.Equal(7, Registry.CurrentUser.OpenSubKey("Software\Old Save").GetValue("Level"))
    End Sub
End Class
