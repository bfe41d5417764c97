''' <summary>
''' Jobs 3 to 5: detection, entry information and Select All / Select None.
''' </summary>
Partial Public Class ProgramTests
    ''' <summary>
    ''' With every detection option on, the list is expected sorted by name, and each data location
    ''' resolved from the tokens, environment variables and registry values that the Harness sets
    ''' up.
    ''' </summary>
    <Fact>
    Public Sub J03_DetectionResolvesTokensAndRegistryFollowsOptionsAndListsCustomEntriesFirst()
        LoadMain()
        WaitUntil(Function() DBVersion = 3)
        OnUi(Sub()
                 ' Flash detection was saved off before the start.
                 Main.o_chkDetectFlash.Checked = True
                 ' A custom entry is read first, so a standard row of the same name is left out.
                 WriteFile(Win & "\Custom\Farm\farm.sav", "save data")
                 CustomAdd().txtAddAsset.Text = "Frontier Farm"
                 CustomAdd().txtAddDataLoc.Text = Win & "\Custom\Farm"
                 AddCustomEntry()
                 Main.b_btnRefresh.PerformClick()
                 Dim Found As List(Of String) = Items(Main.b_lstDetected)
                 ' Quiet Harbor has a save file but is absent because LoadMain puts it on the
                 ' ignore list; steamapps 440 gives no Shader Cache row since it holds only
                 ' other.bin, while 220 and 330 hold a shadercache.
                 Assert.Equal({"Crystal Racer", "Frontier Farm", "Lost Kingdom", "Mountain Drive", "Night Courier", "Paper Fleet", "Paper Fleet (Settings)", "Puzzle Garden", "Shader Cache (220)", "Shader Cache (330)",
                               "Skyline Cloud (1001)", "Star Voyager", "Star Voyager (Config)", "Tide Editor"}, Found)
                 ' The custom folder is expected, not the Steam common folder where the Harness
                 ' also writes farm.sav.
                 Assert.Equal(Win & "\Custom\Farm", b_arrDataLoc(Found.IndexOf("Frontier Farm")))
                 ' This is the InstallPath value the Harness sets under HKEY_LOCAL_MACHINE, with
                 ' Saves appended.
                 Assert.Equal(Win & "\Games\Crystal Racer\Saves", b_arrDataLoc(Found.IndexOf("Crystal Racer")))
                 ' The Program Files part matches the ProgramFiles variable that the Harness sets.
                 Assert.Equal(Win & "\Program Files\Mountain Drive\Saves", b_arrDataLoc(Found.IndexOf("Mountain Drive")))
                 ' SavedGames| is the folder that the registry gives for Saved Games.
                 Assert.Equal(Win & "\Users\demo\Moved Saves\Night Courier", b_arrDataLoc(Found.IndexOf("Night Courier")))
                 Assert.Equal(Win & "\Users\demo\.paperfleet", b_arrDataLoc(Found.IndexOf("Paper Fleet (Settings)")))
                 ' The expected path is built from the runtime's MyDocuments folder, since the
                 ' Harness sets no variable for Documents.
                 Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Paper Fleet\Saves", b_arrDataLoc(Found.IndexOf("Paper Fleet")))
                 ' Only the steamapps part is converted, so the expected string mixes "/" and
                 ' "\shadercache" exactly.
                 Assert.Equal(Unix(SteamDirectory & "\steamapps\330") & "\shadercache", b_arrDataLoc(Found.IndexOf("Shader Cache (330)")))
                 ' Both sides pass through Unix, so only the separators may differ.
                 Assert.Equal(Unix(AppDataDir & "\Macromedia\Flash Player\#SharedObjects\X1\puzzlegarden.example"), Unix(b_arrDataLoc(Found.IndexOf("Puzzle Garden"))))

                 ' With these four options off, Puzzle Garden, Tide Editor and every Shader Cache
                 ' and Skyline Cloud row are expected to drop out.
                 For Each Box As CheckBox In {Main.o_chkDetectApplications, Main.o_chkDetectCache, Main.o_chkDetectCloud, Main.o_chkDetectFlash}
                     Box.Checked = False
                 Next
                 Main.b_btnRefresh.PerformClick()
                 Assert.Equal({"Crystal Racer", "Frontier Farm", "Lost Kingdom", "Mountain Drive", "Night Courier", "Paper Fleet", "Paper Fleet (Settings)", "Star Voyager", "Star Voyager (Config)"}, Items(Main.b_lstDetected))
                 ' Unchecking and checking the standard-database box is expected to bring back the
                 ' first full list, even though the four boxes above stay unchecked.
                 Main.o_chkDetectStandardDB.Checked = False
                 Main.o_chkDetectStandardDB.Checked = True
                 Main.b_btnRefresh.PerformClick()
                 Assert.Equal(Found, Items(Main.b_lstDetected))
             End Sub)
    End Sub

    <Fact>
    Public Sub J03_SteamScansGoOnPastAnAlreadyListedOrIgnoredFolder()
        LoadMain()
        WaitUntil(Function() DBVersion = 3)
        ' With a cache in three of the four steamapps folders, one cached folder comes right after
        ' another in the order the scan reads them. A custom entry takes the first one's name, and
        ' the folder after it must still be found; so must those after an ignored folder.
        WriteFile(SteamDirectory & "\steamapps\440\shadercache\c.bin", "save data")
        WriteFile(SteamDirectory & "\userdata\1002\440\remote\cloud.sav", "save data")
        ' Folder order is read from GetDirectories, not assumed, and includes "common".
        Dim Folders As String() = New DirectoryInfo(Unix(SteamDirectory & "\steamapps")).GetDirectories().Select(Function(Folder) Folder.Name).ToArray()
        Dim Cached As String() = Folders.Where(Function(Name) Name <> "common").ToArray()
        ' This is the first non-common folder whose next folder is also non-common; for the order
        ' common, 220, 330, 440 it is 220.
        Dim Listed As String = Folders.Where(Function(Name, i) Name <> "common" AndAlso i + 1 < Folders.Length AndAlso Folders(i + 1) <> "common").First()
        Dim Users As String() = New DirectoryInfo(Unix(SteamDirectory & "\userdata")).GetDirectories().Select(Function(Folder) Folder.Name).ToArray()
        Dim Scanned As Func(Of List(Of String)) = Function() Items(Main.b_lstDetected).Where(Function(Name) Name.StartsWith("Shader Cache") Or Name.StartsWith("Skyline Cloud")).OrderBy(Function(Name) Name).ToList()
        Try
            OnUi(Sub()
                     CustomAdd().txtAddAsset.Text = "Shader Cache (" & Listed & ")"
                     CustomAdd().txtAddDataLoc.Text = SteamDirectory & "\steamapps\" & Listed & "\shadercache"
                     AddCustomEntry()
                     ' The first user's cloud row is ignored, so of the Skyline Cloud rows only
                     ' the second user's must remain.
                     File.WriteAllLines(Here & "/ignorelist.ini", {"Quiet Harbor", "Skyline Cloud (" & Users(0) & ")"})
                     Main.b_btnRefresh.PerformClick()
                     ' Every cached folder is still expected, the Listed one through the custom
                     ' entry, whose name also starts with "Shader Cache".
                     Assert.Equal(Cached.Select(Function(Name) "Shader Cache (" & Name & ")").Concat({"Skyline Cloud (" & Users(1) & ")"}).OrderBy(Function(Name) Name), Scanned())

                     ' The entry's name is put at index 0 and selected before RemoveCustomEntry
                     ' runs; the list is cleared afterwards.
                     Custom().lstCustomEntries.Items.Add("Shader Cache (" & Listed & ")")
                     Custom().lstCustomEntries.SelectedIndex = 0
                     RemoveCustomEntry()
                     Custom().lstCustomEntries.Items.Clear()
                     ' Now the first cached folder is ignored instead: every folder read after it
                     ' and both users must still be found.
                     File.WriteAllLines(Here & "/ignorelist.ini", {"Quiet Harbor", "Shader Cache (" & Cached(0) & ")"})
                     Main.b_btnRefresh.PerformClick()
                     Assert.Equal(Cached.Skip(1).Select(Function(Name) "Shader Cache (" & Name & ")").Concat(Users.Select(Function(Name) "Skyline Cloud (" & Name & ")")).OrderBy(Function(Name) Name), Scanned())
                 End Sub)
        Finally
            ' The cleanup restores the Harness's folders and ignore list, and refreshes the list
            ' for later tests.
            Directory.Delete(Unix(SteamDirectory & "\steamapps\440\shadercache"), True)
            Directory.Delete(Unix(SteamDirectory & "\userdata\1002"), True)
            File.WriteAllLines(Here & "/ignorelist.ini", {"Quiet Harbor"})
            OnUi(Sub() Main.b_btnRefresh.PerformClick())
        End Try
    End Sub

    ''' <summary>
    ''' Lost Kingdom's note is shown with its label; Mountain Drive's empty note must hide both the
    ''' label and the text box.
    ''' </summary>
    <Fact>
    Public Sub J04_SelectingAnAssetShowsItsSavePathAndNoteAndHidesAnEmptyNote()
        LoadMain()
        WaitUntil(Function() DBVersion = 3)
        OnUi(Sub()
                 Main.tabMain.SelectedTab = Main.tabBackup
                 Main.b_lstDetected.SelectedItem = "Lost Kingdom"
                 ' ADR| in the stored location is expected resolved to the AppData folder.
                 Assert.Equal(AppDataDir & "\Lost Kingdom", Main.txtEISavePathVal.Text)
                 Assert.Equal("The registry key holds the chosen hero.", Main.txtEINoteVal.Text)
                 Assert.True(Main.lblEINote.Visible)
                 Main.b_lstDetected.SelectedItem = "Mountain Drive"
                 Assert.False(Main.lblEINote.Visible Or Main.txtEINoteVal.Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' Each tuple pairs a tab with its list and buttons; Select None must leave no item checked and
    ''' Select All every item, whatever the list holds.
    ''' </summary>
    <Fact>
    Public Sub J05_SelectAllAndSelectNoneCheckAndUncheckEveryItemOfBothLists()
        LoadMain()
        OnUi(Sub()
                 For Each Group As (Tab As TabPage, List As CheckedListBox, None As Button, All As Button) In
                         {(Main.tabBackup, Main.b_lstDetected, Main.b_btnSelectNone, Main.b_btnSelectAll), (Main.tabRestore, Main.r_lstDetected, Main.r_btnSelectNone, Main.r_btnSelectAll)}
                     Main.tabMain.SelectedTab = Group.Tab
                     Group.None.PerformClick()
                     Assert.Empty(Group.List.CheckedItems)
                     Group.All.PerformClick()
                     Assert.Equal(Group.List.Items.Count, Group.List.CheckedItems.Count)
                 Next
             End Sub)
    End Sub
End Class
