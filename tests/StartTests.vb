''' <summary>
''' Jobs 1 and 2: the start of the main window and the save path.
''' </summary>
<TestCaseOrderer("SaveGameBackup.net.Tests.ByName", "SaveGameBackupnet.Tests")>
Partial Public Class ProgramTests
    <Fact>
    Public Sub J01_StartRestoresOptionsAndWindowFillsBothListsAndUpdatesTheDatabaseSilently()
        LoadMain()
        OnUi(Sub()
                 ' The window reappears at the bounds stored in the options file.
                 Assert.Equal(New Drawing.Rectangle(40, 30, 420, 560), Main.Bounds)
                 Assert.True(Main.o_chkDBUpdate.Checked)
                 ' DetectFlash is off in the box and in the global, and is also written back as
                 ' "False".
                 Assert.False(Main.o_chkAddDatestamp.Checked Or Main.o_chkDetectFlash.Checked Or DetectFlash)
                 Assert.Equal("False", OptionsINI.GetString("Options", "DetectFlash", ""))
                 Assert.Equal(SaveDir, Main.txtSavePath.Text)
                 ' The restore list shows the one backup already in the save folder.
                 Assert.Equal({"Old Save"}, Items(Main.r_lstDetected))
                 Assert.Equal("Detected Assets: 1", Main.r_lblDetected.Text)
             End Sub)
        ' DatabaseUpdate=True: the old database (version 1) is replaced without a question.
        WaitUntil(Function() Main.lblDBVerVal.Text = "Version: 3" & vbCrLf & "12/01/2026")
        ' After the update, Quiet Harbor is left out as ignored and Puzzle Garden is not detected.
        ' The label adds "(1 Ignored)" to the count, and Shown stays empty because the update
        ' asked nothing.
        OnUi(Sub()
                 Assert.Contains("Lost Kingdom", Items(Main.b_lstDetected))
                 Assert.DoesNotContain("Quiet Harbor", Items(Main.b_lstDetected))
                 Assert.DoesNotContain("Puzzle Garden", Items(Main.b_lstDetected))
                 Assert.Equal("Detected Assets: " & Main.b_lstDetected.Items.Count & " (1 Ignored)", Main.b_lblDetected.Text)
                 Assert.Empty(Shown)
             End Sub)
    End Sub

    <Fact>
    Public Sub J02_SavePathEnablesBackupAndRestoreOnlyForAnExistingFolderAndBrowseSavesIt()
        LoadMain()
        OnUi(Sub()
                 ' A folder that does not exist disables both backup and restore and turns the
                 ' path red.
                 Main.txtSavePath.Text = Win & "\Missing"
                 Assert.False(Main.b_btnBackup.Enabled Or Main.r_btnRestore.Enabled)
                 Assert.Equal(Drawing.Color.Red, Main.txtSavePath.ForeColor)
                 ' The browse dialog opens on this folder, so cancelling it still hands this
                 ' folder back.
                 Main.PathBrowse.SelectedPath = SaveDir
             End Sub)
        ' The folder dialog is closed unchanged, which keeps the folder it was opened on.
        StartOnUi(Sub() Main.btnBrowse.PerformClick())
        ' The browse click blocks while its dialog is open, so the test waits for any modal form
        ' and closes it.
        WaitUntil(Function() Application.OpenForms.Cast(Of Form).Any(Function(Open) Open.Modal))
        OnUi(Sub() Application.OpenForms.Cast(Of Form).First(Function(Open) Open.Modal).Close())
        WaitUntil(Function() Main.txtSavePath.Text = SaveDir)
        OnUi(Sub()
                 ' An existing folder enables both buttons, resets the path to black and is stored
                 ' as SavePath.
                 Assert.True(Main.b_btnBackup.Enabled And Main.r_btnRestore.Enabled)
                 Assert.Equal(Drawing.Color.Black, Main.txtSavePath.ForeColor)
                 Assert.Equal(SaveDir, OptionsINI.GetString("Options", "SavePath", ""))
             End Sub)
    End Sub
End Class
