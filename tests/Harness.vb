Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Win32
Imports Xunit.Abstractions
Imports Xunit.Sdk

''' <summary>
''' Builds a stand-in Windows environment under this folder (env/C:), whose folders match the
''' update server stand-in's database rows, starts that server in this process, and runs every
''' test body on one UI thread, where the program's default form instances live. Message boxes are
''' answered with Answer and their caption and text are kept in Shown.
''' </summary>
Public Module Harness
    Public ReadOnly Here As String = Application.StartupPath
    Public ReadOnly Win As String = Here & "/env/C:"
    Public ReadOnly AppDataDir As String = Win & "\Users\demo\AppData\Roaming"
    Public ReadOnly SteamDirectory As String = Win & "\Program Files\Steam"
    Public ReadOnly SaveDir As String = Win & "\Backups"
    Public Answer As DialogResult = DialogResult.Yes
    Public ReadOnly Shown As New List(Of String)
    Private Ui As Control
    Private Loaded As Boolean

    Sub New()
        If Directory.Exists(Here & "/env") Then Directory.Delete(Here & "/env", True)
        For Each Name As String In {"options.ini", "ignorelist.ini", "casset.db", "asset.db", "asset.db.bak", "error.log", "supportedassets.txt"}
            File.Delete(Path.Combine(Here, Name))
        Next
        Environment.SetEnvironmentVariable("userprofile", Win & "\Users\demo")
        Environment.SetEnvironmentVariable("appdata", AppDataDir)
        Environment.SetEnvironmentVariable("localappdata", Win & "\Users\demo\AppData\Local")
        Environment.SetEnvironmentVariable("allusersprofile", Win & "\ProgramData")
        Environment.SetEnvironmentVariable("ProgramFiles", Win & "\Program Files")
        Dim Root As New DirectoryInfo(Here)
        Do Until Directory.Exists(Path.Combine(Root.FullName, "stubs", "path"))
            Root = Root.Parent
        Loop
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Root.FullName, "stubs", "path") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Registry.LocalMachine.CreateSubKey("Software\Valve\Steam").SetValue("InstallPath", SteamDirectory)
        Registry.LocalMachine.CreateSubKey("Software\Crystal Racer").SetValue("InstallPath", Win & "\Games\Crystal Racer")
        ' Flushed, since the regedit stand-in reads it from another process.
        Dim Hero As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Lost Kingdom")
        Hero.SetValue("Hero", "Ada")
        Hero.Flush()
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\User Shell Folders").SetValue("{4C5C32FF-BB9D-43B0-B5B4-2D72E54EAAA4}", Win & "\Users\demo\Moved Saves")
        For Each SaveFile As String In {
                Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\My Games\Star Voyager\Saves\slot1.sav",
                Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Paper Fleet\Saves\fleet.sav", Win & "\Users\demo\.paperfleet\fleet.cfg",
                AppDataDir & "\Lost Kingdom\hero.sav", AppDataDir & "\Lost Kingdom\Profiles\ada.prf",
                AppDataDir & "\Lost Kingdom\session.tmp", AppDataDir & "\Lost Kingdom\Cache\map.bin",
                Win & "\Games\Crystal Racer\Saves\track.sav", Win & "\Users\demo\Moved Saves\Night Courier\night.sav", Win & "\Program Files\Mountain Drive\Saves\route.sav",
                Win & "\ProgramData\Quiet Harbor\Saves\harbor.sav", SteamDirectory & "\steamapps\common\Frontier Farm\save\farm.sav",
                SteamDirectory & "\steamapps\220\shadercache\c.bin", SteamDirectory & "\steamapps\330\shadercache\c.bin",
                SteamDirectory & "\steamapps\440\other.bin", SteamDirectory & "\userdata\1001\440\remote\cloud.sav",
                Win & "\Users\demo\AppData\Local\Tide Editor\Settings\editor.cfg",
                AppDataDir & "\Macromedia\Flash Player\#SharedObjects\X1\puzzlegarden.example\garden.sol"}
            WriteFile(SaveFile, "save data")
        Next
        Directory.CreateDirectory(Unix(SaveDir))

        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        UpdateServer.Start(Port)
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)

        ' The UI thread must not touch this module's fields before this constructor ends.
        Dim Ready As New ManualResetEvent(False)
        Dim Invoker As Control = Nothing
        Dim UiThread As New Thread(Sub()
                                       Invoker = New Control()
                                       Dim Handle As IntPtr = Invoker.Handle
                                       Dim Answerer As New Windows.Forms.Timer With {.Interval = 50}
                                       AddHandler Answerer.Tick, AddressOf AnswerMessageBoxes
                                       Answerer.Start()
                                       Ready.Set()
                                       Application.Run()
                                   End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Ready.WaitOne()
        Ui = Invoker
        ' The forms are disposed on their own thread before the test domain unloads; left to the
        ' finalizers, they fail in GDI+ and the unload times out.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() OnUi(Sub()
                                                                        For Each Open As Form In {Main(), Ignore(), Custom(), CustomAdd(), CustomEdit()}
                                                                            Open.Dispose()
                                                                        Next
                                                                        Application.ExitThread()
                                                                    End Sub)
    End Sub

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Open.GetType().Name = "MessageBoxForm" AndAlso Open.Visible AndAlso Open.DialogResult = DialogResult.None Then
                Shown.Add(Open.Text & ": " & CStr(Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open)))
                Open.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs Body on the UI thread and waits for it; a failure is thrown here.
    ''' </summary>
    Public Function OnUi(Of T)(ByVal Body As Func(Of T)) As T
        Dim Result As T
        Dim Failure As ExceptionDispatchInfo = Nothing
        Ui.Invoke(New MethodInvoker(Sub()
                                        Try
                                            Result = Body()
                                        Catch ex As Exception
                                            Failure = ExceptionDispatchInfo.Capture(ex)
                                        End Try
                                    End Sub))
        If Failure IsNot Nothing Then Failure.Throw()
        Return Result
    End Function

    Public Sub OnUi(ByVal Body As Action)
        OnUi(Function()
                 Body()
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Starts Body on the UI thread without waiting, for a click that opens a modal dialog.
    ''' </summary>
    Public Sub StartOnUi(ByVal Body As Action)
        ' A dialog just closed stays modal until its loop ends, and a dialog opened before that
        ' would run inside the old loop and be hidden when it ends.
        WaitUntil(Function() Not {Ignore(), Custom(), CustomAdd(), CustomEdit()}.Any(Function(Dialog) Dialog.Modal AndAlso Not Dialog.Visible))
        Ui.BeginInvoke(Body)
    End Sub

    Public Sub WaitUntil(ByVal Condition As Func(Of Boolean))
        Dim Deadline As Date = Now.AddSeconds(60)
        Do Until OnUi(Condition)
            If Now > Deadline Then Throw New TimeoutException("The program did not get there in time.")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Shows the main window the first time it is asked for. The program loads it once a run (Load
    ''' disposes the registry keys it reads), so every test shares it. It starts from an old
    ''' database, an archive in the save folder, one ignored asset and saved options and window.
    ''' </summary>
    Public Sub LoadMain()
        If Loaded Then Return
        Loaded = True
        WriteOldAssetDB()
        WriteArchive("Old Save", {"Old Save", "ADR|Old Save", "", "*.*", "", "An archive made elsewhere.", "", "Game"}, New Dictionary(Of String, String) From {{"slot.sav", "old"}})
        File.WriteAllText(Here & "/ignorelist.ini", "Quiet Harbor" & vbCrLf)
        File.WriteAllText(Here & "/options.ini", "[Window Settings]" & vbCrLf & "MainX=40" & vbCrLf & "MainY=30" & vbCrLf & "MainH=560" & vbCrLf & "MainW=420" & vbCrLf &
                          "[Options]" & vbCrLf & "SavePath=" & SaveDir & vbCrLf & "AddDatestamp=False" & vbCrLf & "DetectCache=True" & vbCrLf & "DetectFlash=False" & vbCrLf & "DatabaseUpdate=True" & vbCrLf)
        OnUi(Sub() Main.Show())
    End Sub

    ' The program's default form instances, which exist once per thread: call these on the UI thread.
    Public Function Main() As frmMain
        Return Global.SaveGameBackup.net.My.MyProject.Forms.frmMain
    End Function

    Public Function Ignore() As frmIgnore
        Return Global.SaveGameBackup.net.My.MyProject.Forms.frmIgnore
    End Function

    Public Function Custom() As frmCustom
        Return Global.SaveGameBackup.net.My.MyProject.Forms.frmCustom
    End Function

    Public Function CustomAdd() As frmCustom_Add
        Return Global.SaveGameBackup.net.My.MyProject.Forms.frmCustom_Add
    End Function

    Public Function CustomEdit() As frmCustom_Edit
        Return Global.SaveGameBackup.net.My.MyProject.Forms.frmCustom_Edit
    End Function

    Public Function Items(ByVal List As ListBox) As List(Of String)
        Return List.Items.Cast(Of Object).Select(Function(Item) CStr(Item)).ToList()
    End Function

    Public Sub ClickLink(ByVal Link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
    End Sub

    ''' <summary>
    ''' An asset database of version 1 with no assets, written through the program's own connection.
    ''' </summary>
    Public Sub WriteOldAssetDB()
        File.Delete(Here & "/asset.db")
        OpenAssetDB()
        bSQLcommand.CommandText = "CREATE TABLE DBInfo(Version INTEGER, ReleaseDate TEXT); INSERT INTO DBInfo VALUES(@Version, @ReleaseDate); " &
            "CREATE TABLE Assets(Asset TEXT, DataLoc TEXT, AppendPath TEXT, Mask TEXT, RegLoc TEXT, Note TEXT, CloudID TEXT, Classification TEXT);"
        bSQLcommand.Parameters.AddWithValue("@Version", 1)
        bSQLcommand.Parameters.AddWithValue("@ReleaseDate", "01/01/2026")
        bSQLcommand.ExecuteNonQuery()
        CloseAssetDB()
    End Sub

    Public Const Marker As String = "***** DO NOT MODIFY COMMENT. SGB.NET NEEDS THIS INFORMATION TO RESTORE SAVES.*****"

    ''' <summary>
    ''' An archive in the save folder with the comment's fields between the marker lines.
    ''' </summary>
    Public Sub WriteArchive(ByVal Name As String, ByVal Fields As String(), ByVal Entries As Dictionary(Of String, String))
        Using Zip As New Ionic.Zip.ZipFile()
            For Each Entry As KeyValuePair(Of String, String) In Entries
                Zip.AddEntry(Entry.Key, Entry.Value)
            Next
            Zip.Comment = Marker & vbCrLf & String.Join(vbCrLf, Fields) & vbCrLf & Marker
            Zip.Save(Unix(SaveDir & "\" & Name & ".sgbzip"))
        End Using
    End Sub

    ''' <summary>
    ''' Checks only the named assets on the tab's list, clicks its Backup or Restore button and waits
    ''' for the worker to finish. Gives every status text shown on the way.
    ''' </summary>
    Public Function Run(ByVal Tab As TabPage, ByVal ParamArray Names As String()) As List(Of String)
        Dim Statuses As New List(Of String)
        Dim Record As EventHandler = Sub() Statuses.Add(Main.lblStatus.Text)
        OnUi(Sub()
                 Main.tabMain.SelectedTab = Tab
                 Dim List As CheckedListBox = If(Tab Is Main.tabBackup, Main.b_lstDetected, Main.r_lstDetected)
                 For i As Integer = 0 To List.Items.Count - 1
                     List.SetItemChecked(i, Names.Contains(CStr(List.Items(i))))
                 Next
                 AddHandler Main.lblStatus.TextChanged, Record
                 If Tab Is Main.tabBackup Then Main.b_btnBackup.PerformClick() Else Main.r_btnRestore.PerformClick()
             End Sub)
        WaitUntil(Function() Statuses.Count > 0 AndAlso Statuses.Last().EndsWith(" complete."))
        OnUi(Sub() RemoveHandler Main.lblStatus.TextChanged, Record)
        Return Statuses
    End Function

    Public Sub WriteFile(ByVal WindowsPath As String, ByVal Text As String)
        Directory.CreateDirectory(Path.GetDirectoryName(Unix(WindowsPath)))
        File.WriteAllText(Unix(WindowsPath), Text)
    End Sub

    Public Function Unix(ByVal WindowsPath As String) As String
        Return WindowsPath.Replace("\"c, "/"c)
    End Function
End Module

''' <summary>
''' Runs the tests in the order of their names, J01 to J16, since they share one main window.
''' </summary>
Public Class ByName
    Implements ITestCaseOrderer
    Public Function OrderTestCases(Of TTestCase As ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(TestCase) TestCase.TestMethod.Method.Name, StringComparer.Ordinal)
    End Function
End Class
