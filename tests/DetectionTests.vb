''' <summary>
''' Jobs 3 to 5: detection, entry information and Select All / Select None.
''' </summary>
Partial Public Class ProgramTests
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
                 Assert.Equal({"Crystal Racer", "Frontier Farm", "Lost Kingdom", "Mountain Drive", "Paper Fleet", "Paper Fleet (Settings)", "Puzzle Garden", "Shader Cache (220)", "Shader Cache (330)",
                               "Skyline Cloud (1001)", "Star Voyager", "Star Voyager (Config)", "Tide Editor"}, Found)
                 Assert.Equal(Win & "\Custom\Farm", b_arrDataLoc(Found.IndexOf("Frontier Farm")))
                 Assert.Equal(Win & "\Games\Crystal Racer\Saves", b_arrDataLoc(Found.IndexOf("Crystal Racer")))
                 Assert.Equal(Win & "\Program Files\Mountain Drive\Saves", b_arrDataLoc(Found.IndexOf("Mountain Drive")))
                 Assert.Equal(Win & "\Users\demo\.paperfleet", b_arrDataLoc(Found.IndexOf("Paper Fleet (Settings)")))
                 Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Paper Fleet\Saves", b_arrDataLoc(Found.IndexOf("Paper Fleet")))
                 Assert.Equal(Unix(SteamDirectory & "\steamapps\330") & "\shadercache", b_arrDataLoc(Found.IndexOf("Shader Cache (330)")))
                 Assert.Equal(Unix(AppDataDir & "\Macromedia\Flash Player\#SharedObjects\X1\puzzlegarden.example"), Unix(b_arrDataLoc(Found.IndexOf("Puzzle Garden"))))

                 For Each Box As CheckBox In {Main.o_chkDetectApplications, Main.o_chkDetectCache, Main.o_chkDetectCloud, Main.o_chkDetectFlash}
                     Box.Checked = False
                 Next
                 Main.b_btnRefresh.PerformClick()
                 Assert.Equal({"Crystal Racer", "Frontier Farm", "Lost Kingdom", "Mountain Drive", "Paper Fleet", "Paper Fleet (Settings)", "Star Voyager", "Star Voyager (Config)"}, Items(Main.b_lstDetected))
                 Main.o_chkDetectStandardDB.Checked = False
                 Main.o_chkDetectStandardDB.Checked = True
                 Main.b_btnRefresh.PerformClick()
                 Assert.Equal(Found, Items(Main.b_lstDetected))
             End Sub)
    End Sub

    <Fact>
    Public Sub J04_SelectingAnAssetShowsItsSavePathAndNoteAndHidesAnEmptyNote()
        LoadMain()
        WaitUntil(Function() DBVersion = 3)
        OnUi(Sub()
                 Main.tabMain.SelectedTab = Main.tabBackup
                 Main.b_lstDetected.SelectedItem = "Lost Kingdom"
                 Assert.Equal(AppDataDir & "\Lost Kingdom", Main.txtEISavePathVal.Text)
                 Assert.Equal("The registry key holds the chosen hero.", Main.txtEINoteVal.Text)
                 Assert.True(Main.lblEINote.Visible)
                 Main.b_lstDetected.SelectedItem = "Mountain Drive"
                 Assert.False(Main.lblEINote.Visible Or Main.txtEINoteVal.Visible)
             End Sub)
    End Sub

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
