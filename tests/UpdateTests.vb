''' <summary>
''' Jobs 12 to 16: database and program updates, the supported assets list, web links and window places.
''' </summary>
Partial Public Class ProgramTests
    <Fact>
    Public Sub J12_DatabaseUpdateDownloadsTheNewerDatabaseAndAFailedDownloadKeepsTheOldOne()
        LoadMain()
        WaitUntil(Function() DBVersion = 3)
        OnUi(Sub()
                 ' The asset database is set back to an older one, and DBInfo rereads its version
                 ' so the update link has something newer to offer.
                 WriteOldAssetDB()
                 DBInfo()
             End Sub)
        Shown.Clear()
        ' With the server copy moved away, the download fails. The Finally block puts the copy
        ' back even if the wait times out, so the second half and other tests still find it.
        File.Move(Here & "/serverdata/asset.db", Here & "/serverdata/asset.db.away")
        Try
            OnUi(Sub() ClickLink(Main.lnkDBUpdate))
            ' Two messages appear: the offer of the update, then the error.
            WaitUntil(Function() Shown.Count = 2)
        Finally
            File.Move(Here & "/serverdata/asset.db.away", Here & "/serverdata/asset.db")
        End Try
        ' The failed download is reported in a message and logged, and the older database stays in
        ' use as version 1.
        Assert.Equal("Error: An error has occured while attempting to update your database.", Shown(1))
        Assert.Contains("Database Download: ", File.ReadAllText(Here & "/error.log"))
        OnUi(Sub() DBInfo())
        Assert.Equal(1, DBVersion)

        Shown.Clear()
        OnUi(Sub() ClickLink(Main.lnkDBUpdate))
        WaitUntil(Function() Shown.Count = 2)
        ' The second click, with the server copy in place, offers the update and then confirms
        ' version 3 with its date.
        Assert.StartsWith("Update Available: There is an updated database available!", Shown(0))
        Assert.Equal("Update Complete: Database update complete! You are now using version 3 of the database, released on 12/01/2026.", Shown(1))
        OnUi(Sub()
                 Assert.Equal("Version: 3" & vbCrLf & "12/01/2026", Main.lblDBVerVal.Text)
                 Assert.Contains("Lost Kingdom", Items(Main.b_lstDetected))
             End Sub)
    End Sub

    <Fact>
    Public Sub J13_ProgramUpdateLinkReportsTheNewerVersionOnTheServer()
        LoadMain()
        Shown.Clear()
        ' Answer No declines the offered program download, so the offer is the only message.
        ' Answer returns to Yes even if the click throws.
        Answer = DialogResult.No
        Try
            OnUi(Sub() ClickLink(Main.lnkAppUpdate))
        Finally
            Answer = DialogResult.Yes
        End Try
        Assert.StartsWith("Update Available: There is an application update available.", Shown.Single())
        Assert.Contains("New version: 1.1.0, released on 12/01/2026", Shown.Single())
    End Sub

    <Fact>
    Public Sub J14_SupportedAssetsListsTheDatabaseTitlesAndCountsThemWithoutSecondaryEntries()
        LoadMain()
        WaitUntil(Function() DBVersion = 3)
        ' The list file is deleted so the lines read back were written by this call.
        File.Delete(Here & "/supportedassets.txt")
        OnUi(Sub()
                 DBInfo()
                 DBSupportedAssets()
             End Sub)
        ' The file has a heading with the version and date, a blank line, the total, a blank line,
        ' and then the titles in alphabetical order. The total of 12 matches the 12 titles listed.
        Assert.Equal({"List of supported games and applications for database version 3 (12/01/2026).", "", "Total count: 12", "",
                      "Crystal Racer", "Frontier Farm", "Lost Kingdom", "Mountain Drive", "Night Courier", "Paper Fleet", "Puzzle Garden", "Quiet Harbor", "Shader Cache",
                      "Skyline Cloud", "Star Voyager", "Tide Editor"}, File.ReadAllLines(Here & "/supportedassets.txt"))
    End Sub

    <Fact>
    Public Sub J15_TheForumLinkAsksForItsAddressAndTheProgramGoesOn()
        LoadMain()
        ' Mono runs a program named like the address, found on PATH: here a script that writes down
        ' the name it was run by.
        Dim Web As String = Here & "/web"
        Dim Opened As String = Web & "/opened.txt"
        Directory.CreateDirectory(Web & "/http:/backuptool.example")
        File.Delete(Opened)
        ' The script writes $0, the path it was run by, into opened.txt.
        File.WriteAllText(Web & "/http:/backuptool.example/forum", "#!/bin/sh" & vbLf & "echo ""$0"" > '" & Opened & "'" & vbLf)
        Process.Start("chmod", "+x '" & Web & "/http:/backuptool.example/forum'").WaitForExit()
        ' Adding the web folder to PATH lets the address resolve to the script under web/http:.
        Environment.SetEnvironmentVariable("PATH", Environment.GetEnvironmentVariable("PATH") & ":" & Web)
        OnUi(Sub() ClickLink(Main.a_lnkForum))
        ' The file is read only once its line ending is present, so a half-written file is not
        ' checked.
        WaitUntil(Function() File.Exists(Opened) AndAlso File.ReadAllText(Opened).EndsWith(vbLf))
        Assert.Equal(Web & "/http://backuptool.example/forum", File.ReadAllText(Opened).TrimEnd())
        ' The main window is still showing after the link is opened.
        Assert.True(OnUi(Function() Main.Visible))
    End Sub

    <Fact>
    Public Sub J16_EachWindowComesBackWhereItWasClosed()
        LoadMain()
        ' Each dialog is shown twice, and each time it is moved before closing.
        For Each Dialog As Func(Of Form) In New Func(Of Form)() {Function() Ignore(), Function() Custom(), Function() CustomAdd(), Function() CustomEdit()}
            For Each Place As Drawing.Point In {New Drawing.Point(123, 77), New Drawing.Point(61, 45)}
                ' ShowDialog blocks until the dialog closes, so it is started without waiting.
                StartOnUi(Sub() Dialog().ShowDialog())
                WaitUntil(Function() Dialog().Visible)
                OnUi(Sub()
                         ' On the second pass, the dialog must reopen at 123,77, where the first
                         ' pass left it.
                         If Place.X = 61 Then Assert.Equal(New Drawing.Point(123, 77), Dialog().Location)
                         Dialog().Location = Place
                         Dialog().Close()
                     End Sub)
            Next
        Next
        ' The main window goes last: closing it ends the program's run.
        OnUi(Sub()
                 ' The bounds and the checked asset are written to the options file when the
                 ' window closes.
                 Main.Bounds = New Drawing.Rectangle(50, 60, 430, 570)
                 Main.b_lstDetected.SetItemChecked(Main.b_lstDetected.Items.IndexOf("Lost Kingdom"), True)
                 Main.Close()
             End Sub)
        ' The keys are read in the order X, Y, H, W, so the height 570 comes before the width 430.
        Assert.Equal({"50", "60", "570", "430"}, {"MainX", "MainY", "MainH", "MainW"}.Select(Function(Key) OptionsINI.GetString("Window Settings", Key, "")))
        Assert.Equal("True", OptionsINI.GetString("Asset Selection", "Lost Kingdom", ""))
    End Sub
End Class
