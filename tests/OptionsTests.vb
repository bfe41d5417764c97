Imports System.Data.SQLite
Imports Microsoft.Win32

''' <summary>
''' Jobs 9 to 11: the Options tab, the Asset Ignore List dialog and the Custom Asset Support dialog.
''' </summary>
Partial Public Class ProgramTests
    ''' <summary>
    ''' Setting a checkbox writes its option to the options file at once. Options written straight
    ''' into the file come back only after EarlyOptions and LateOptions reread it, and then land in
    ''' both the globals and the boxes.
    ''' </summary>
    <Fact>
    Public Sub J09_OptionsAreSavedToOptionsIniAndReadBackIntoCheckboxesAndGlobals()
        LoadMain()
        OnUi(Sub()
                 ' These two box changes are checked in the file before anything is reread, so the
                 ' writes happen on the change itself and not on a later save.
                 Main.o_chkNoBackupOverwrite.Checked = True
                 Main.o_chkDBUpdate.Checked = False
                 Assert.Equal("True", OptionsINI.GetString("Options", "NoBackupOverwrite", ""))
                 Assert.Equal("False", OptionsINI.GetString("Options", "DatabaseUpdate", ""))
                 ' These writes bypass the boxes, so the asserts after the rereads prove the
                 ' values came from the file, not from the boxes' earlier states.
                 OptionsINI.WriteString("Options", "DetectFlash", "False")
                 OptionsINI.WriteString("Options", "AddDatestamp", "True")
                 OptionsINI.WriteString("Options", "DatabaseUpdate", "True")
                 EarlyOptions()
                 LateOptions()
                 ' NoBackupOverwrite is True from the box set above, and AddDatestamp and DBUpdate
                 ' are True from the file writes, so all three must hold together.
                 Assert.True(NoBackupOverwrite And AddDatestamp And DBUpdate)
                 Assert.True(Main.o_chkNoBackupOverwrite.Checked And Main.o_chkAddDatestamp.Checked And Main.o_chkDBUpdate.Checked)
                 ' Or makes the assert fail if either the global or the box is still on.
                 Assert.False(DetectFlash Or Main.o_chkDetectFlash.Checked)
                 ' Turning the standard database off turns its four sub-options off and disables them.
                 Main.o_chkDetectStandardDB.Checked = False
                 ' Or requires each sub-option to be both unchecked and disabled, not just one of
                 ' the two.
                 For Each Box As CheckBox In {Main.o_chkDetectApplications, Main.o_chkDetectCache, Main.o_chkDetectCloud, Main.o_chkDetectFlash}
                     Assert.False(Box.Checked Or Box.Enabled)
                 Next
                 ' The forced-off sub-options are written to the file as well, not only changed on
                 ' screen.
                 Assert.Equal("False", OptionsINI.GetString("Options", "DetectCloud", ""))
                 ' These boxes go back to the states J01 expects, such as AddDatestamp unchecked,
                 ' because the options file is shared across tests.
                 Main.o_chkDetectStandardDB.Checked = True
                 Main.o_chkNoBackupOverwrite.Checked = False
                 Main.o_chkAddDatestamp.Checked = False
             End Sub)
    End Sub

    <Fact>
    Public Sub J10_IgnoreDialogMovesCheckedAssetsAndTheNextRefreshLeavesThemOut()
        LoadMain()
        ' The asset database update runs after the window loads, so the test waits for version 3
        ' before it reads the asset lists.
        WaitUntil(Function() DBVersion = 3)
        ' The click opens the ignore dialog, which blocks until it is closed, so the click is
        ' started without waiting and the test polls until the dialog is visible.
        StartOnUi(Sub()
                      Main.tabMain.SelectedTab = Main.tabOptions
                      Main.o_btnIgnore.PerformClick()
                  End Sub)
        WaitUntil(Function() Ignore().Visible)
        OnUi(Sub()
                 ' The ignore list starts with Quiet Harbor, the same entry J01 counts as "(1
                 ' Ignored)".
                 Assert.Equal({"Quiet Harbor"}, Items(Ignore().lstIgnored))
                 ' Checking Tide Editor in the current list selects it for the add button, which
                 ' moves it into the ignored list.
                 Ignore().lstCurrent.SetItemChecked(Ignore().lstCurrent.Items.IndexOf("Tide Editor"), True)
                 Ignore().btnAddIgnore.PerformClick()
                 Assert.Equal({"Quiet Harbor", "Tide Editor"}, Items(Ignore().lstIgnored))
                 Assert.Equal("Ignored Assets: 2", Ignore().lblIgnoredAssets.Text)
                 ' The current count label must follow the list after the move, whatever the
                 ' list's size.
                 Assert.Equal("Current Assets: " & Ignore().lstCurrent.Items.Count, Ignore().lblCurrentAssets.Text)
                 Ignore().Close()
             End Sub)
        ' Closing the dialog writes the ignored names to ignorelist.ini, one per line and in list
        ' order.
        Assert.Equal({"Quiet Harbor", "Tide Editor"}, File.ReadAllLines(Here & "/ignorelist.ini"))
        OnUi(Sub()
                 Main.tabMain.SelectedTab = Main.tabBackup
                 ' The refresh is done on the Backup tab, and its label now reports two ignored
                 ' assets instead of one.
                 Main.b_btnRefresh.PerformClick()
                 Assert.DoesNotContain("Tide Editor", Items(Main.b_lstDetected))
                 Assert.EndsWith(" (2 Ignored)", Main.b_lblDetected.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub J11_CustomDatabaseIsMadeEncryptedOnFirstUseAndHoldsAnAddedEntry()
        LoadMain()
        OnUi(Sub()
                 ' Deleting the custom database makes CustomEntriesList create it again from
                 ' nothing.
                 File.Delete(Here & "/casset.db")
                 CustomEntriesList()
                 ' A plain SQLite file begins with the 15 ASCII bytes "SQLite format 3", so a file
                 ' that does not begin with them shows the new database is encrypted.
                 Assert.NotEqual("SQLite format 3", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Here & "/casset.db"), 0, 15))
                 ' AddCustomEntry takes its values from the add dialog's text boxes, so they are
                 ' filled in first, and the mask and registry boxes keep whatever they already
                 ' hold.
                 CustomAdd().txtAddAsset.Text = "Notes"
                 CustomAdd().txtAddDataLoc.Text = AppDataDir & "\Lost Kingdom"
                 AddCustomEntry()
                 LoadCustomList()
                 Assert.Equal({"Notes"}, Items(Custom().lstCustomEntries))
                 Custom().lstCustomEntries.Items.Clear()
             End Sub)
        ' With a wrong password, opening a SQLite connection may still succeed, and the failure
        ' shows up only on the first read. The open and the query therefore sit inside the same
        ' asserted block.
        Using Other As New SQLiteConnection("Data Source=" & Here & "/casset.db;")
            Other.SetPassword("another password")
            Assert.ThrowsAny(Of SQLiteException)(Sub()
                                                     Other.Open()
                                                     Using Query As SQLiteCommand = Other.CreateCommand()
                                                         Query.CommandText = "SELECT * FROM Assets"
                                                         Query.ExecuteReader().Dispose()
                                                     End Using
                                                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J11_CustomDialogRefusesBadEntriesThenAddsEditsRemovesAndClearsAll()
        LoadMain()
        ' The database is deleted so the only rows are the ones added below. The registry key is
        ' created so that the one accepted attempt points at a key that exists.
        File.Delete(Here & "/casset.db")
        Registry.CurrentUser.CreateSubKey("Software\Journal Game").Close()
        Dim Folder As String = AppDataDir & "\Lost Kingdom"
        StartOnUi(Sub()
                      Main.tabMain.SelectedTab = Main.tabOptions
                      Main.o_btnCustom.PerformClick()
                  End Sub)
        WaitUntil(Function() Custom().Visible)
        ' Each row sets the four add fields and gives the text its refusal message must contain,
        ' or Nothing when the entry must be accepted. The last row repeats "Journal" after it was
        ' stored, so it is refused as a duplicate. The mask " " shows that a mask of only a space
        ' counts as empty.
        For Each Attempt As (Name As String, DataLoc As String, Mask As String, RegLoc As String, Refusal As String) In {
                ("", Folder, "*.*", "", "You must specify a name."),
                ("Journal", Win & "\Missing", "*.*", "", "You must specify a save location."),
                ("Journal", Folder, " ", "", "You must specify a mask."),
                ("Journal", Folder, "*.*", "HKEY_CURRENT_USER\Software\No Such Key", "Invalid registry key specified."),
                ("Journal", Folder, "*.*", "HKEY_CLASSES_ROOT\Journal Game", "Invalid registry hive specified."),
                ("Journal", Folder, "*.sav|*.tmp", "HKEY_CURRENT_USER\Software\Journal Game", Nothing),
                ("Journal", Folder, "*.*", "", "already exists")}
            ' The add dialog is opened again whenever it is not showing, such as on the first
            ' pass.
            If Not OnUi(Function() CustomAdd().Visible) Then
                StartOnUi(Sub() Custom().btnAdd.PerformClick())
                WaitUntil(Function() CustomAdd().Visible)
            End If
            ' Shown gathers the texts of the messages shown, so it is emptied before each attempt
            ' and then holds only that attempt's messages.
            Shown.Clear()
            OnUi(Sub()
                     CustomAdd().txtAddAsset.Text = Attempt.Name
                     CustomAdd().txtAddDataLoc.Text = Attempt.DataLoc
                     CustomAdd().txtAddMask.Text = Attempt.Mask
                     CustomAdd().txtAddRegLoc.Text = Attempt.RegLoc
                     CustomAdd().btnAddEntry.PerformClick()
                 End Sub)
            ' Single makes a refusal fail the test unless exactly one message was shown.
            If Attempt.Refusal Is Nothing Then Assert.Empty(Shown) Else Assert.Contains(Attempt.Refusal, Shown.Single())
        Next
        OnUi(Sub() CustomAdd().Close())
        ' Of the seven attempts, only the one accepted row reaches the database.
        Assert.Equal({"Journal"}, CustomRows())

        OnUi(Sub() Custom().lstCustomEntries.SelectedItem = "Journal")
        StartOnUi(Sub() Custom().btnEdit.PerformClick())
        WaitUntil(Function() CustomEdit().Visible)
        OnUi(Sub()
                 ' The edit dialog is filled from the stored row, keeping the two-part mask
                 ' exactly as entered.
                 Assert.Equal("*.sav|*.tmp", CustomEdit().txtEditMask.Text)
                 CustomEdit().txtEditAsset.Text = "Diary"
                 CustomEdit().btnEditEntry.PerformClick()
                 Assert.Equal({"Diary"}, Items(Custom().lstCustomEntries))
             End Sub)
        Assert.Equal({"Diary"}, CustomRows())

        OnUi(Sub()
                 Custom().lstCustomEntries.SelectedItem = "Diary"
                 ' After the remove, AddCustomEntry is called with only the name changed. Each new
                 ' entry therefore takes the other fields left in the add dialog by the last
                 ' attempt: Folder, "*.*" and an empty registry location.
                 Custom().btnRemove.PerformClick()
                 For Each Name As String In {"Second", "Third"}
                     CustomAdd().txtAddAsset.Text = Name
                     AddCustomEntry()
                 Next
                 Custom().Close()
             End Sub)
        Assert.Equal({"Second", "Third"}, CustomRows())
        ' Clear All, once confirmed, deletes every row that the reopened dialog lists.
        StartOnUi(Sub() Main.o_btnCustom.PerformClick())
        WaitUntil(Function() Custom().Visible)
        OnUi(Sub()
                 ' The confirmation question is answered with the test's Answer value, which J13
                 ' puts back to Yes.
                 Custom().btnClearAll.PerformClick()
                 Assert.Empty(Custom().lstCustomEntries.Items)
                 Custom().Close()
             End Sub)
        Assert.Empty(CustomRows())
    End Sub

    ''' <summary>
    ''' The stored names are read in name order from the program's shared command object on the UI
    ''' thread. The database is opened and closed around the read, so the list shows what was saved
    ''' rather than the dialog's list.
    ''' </summary>
    Private Function CustomRows() As List(Of String)
        Return OnUi(Function()
                        Dim Rows As New List(Of String)
                        OpenCustomDB()
                        cSQLcommand.CommandText = "SELECT Asset FROM Assets ORDER BY Asset"
                        Using Reader As SQLiteDataReader = cSQLcommand.ExecuteReader()
                            While Reader.Read()
                                Rows.Add(Reader.GetString(0))
                            End While
                        End Using
                        CloseCustomDB()
                        Return Rows
                    End Function)
    End Function
End Class
