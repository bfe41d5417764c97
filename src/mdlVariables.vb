Imports System.Data.SQLite
Imports Microsoft.Win32

Module mdlVariables
    'Windows Environment Variables
    Public ADL, ADR, AUP, MyDocs, MyGames, ProgramFiles, ProgramFiles6432, SavedGames, SteamDir, SourceMod As String
    Public SteamCommon, Temp, UserProfile As String
    Public DNZMask, DNZiMask, DNZeMask As String
    'Active Variables
    Public bAppendPath, bAsset, bClassification, bCloudID, bDataLoc, bMask, bNote, bRegLoc As String
    'Copy Variables
    Public zAppendPath, zAsset, zClassification, zCloudID, zDataLoc, zMask, zNote, zRegLoc As String
    'Database desc
    Public DBVersion As Integer
    ''' <summary>
    ''' DBRelDate may be Nothing, and DBUpdateCheck then replaces it with a placeholder before
    ''' showing it.
    ''' </summary>
    Public DBRelDate As String

    'Button form locations
    Public AddEntryX, AddEntryY, CustomX, CustomY, EditEntryX, EditEntryY, IgnoreY, IgnoreX, MainX, MainY, MainH, MainW
    'Programmatic Variables
    Public arrCheckedIndex As New ArrayList
    Public arrCheckedText As New ArrayList
    Public bNewIndex, cCount, cTotal, rNewIndex As Int32
    Public CheckedIndex As Int32
    Public CheckedText As String
    Public bwSavePath As String
    Public bSQLconnect As New SQLiteConnection
    Public bSQLcommand As SQLiteCommand
    Public EntryBytes As Long
    Public CurrentBytes As Long
    ''' <summary>
    ''' IgnoreFile starts as an empty array rather than Nothing, so IgnoreFile.Length can be read
    ''' before any ignore file has been loaded.
    ''' </summary>
    Public IgnoreFile As String() = New String() {}
    Public NoBackupOverwrite As Boolean
    Public RestoreString As String()
    Public TotalBytes As Long
    Public ZipFileName As String
    Public SavePath As String
    ''' <summary>
    ''' DBSilentUpdate suppresses the message boxes in DBUpdateCheck and DBDownloadComplete and
    ''' accepts the download automatically; both routines set it back to False when they finish.
    ''' </summary>
    Public DBUpdate, DBSilentUpdate As Boolean
    'Update Variables
    Public DetectApplications, DetectFlash, DetectCloud, DetectCustomDB, DetectStandardDB, DetectCache As Boolean
    'Abort Variables
    Public AbortOp As Boolean

    'Custom Folder and Classification Variables
    Public AddDatestamp As Boolean

    Public cSQLconnect As New SQLiteConnection
    Public cSQLcommand As SQLiteCommand

    'Object collections
    Public b_arrAsset As New ArrayList
    ''' <summary>
    ''' BackupEI indexes the b_ lists in step with b_lstDetected, and RestoreEI does the same with
    ''' the r_ lists and r_lstDetected, so each group must stay the same length and order as its
    ''' list box.
    ''' </summary>
    Public b_arrDataLoc As New ArrayList
    Public b_arrMask As New ArrayList
    Public b_arrRegLoc As New ArrayList
    Public b_arrNote As New ArrayList
    Public r_arrAsset As New ArrayList
    Public r_arrDataLoc As New ArrayList
    Public r_arrMask As New ArrayList
    Public r_arrRegLoc As New ArrayList
    Public r_arrNote As New ArrayList
    Public zc_arrAppendPath As New ArrayList
    Public zc_arrAsset As New ArrayList
    Public zc_arrClassification As New ArrayList
    Public zc_arrCloudID As New ArrayList
    Public zc_arrDataLoc As New ArrayList
    Public zc_arrMask As New ArrayList
    Public zc_arrRegLoc As New ArrayList
    Public zc_arrNote As New ArrayList
    'System Registry Key Variables
    Public HKCU As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True)
    Public HKLM As RegistryKey = Registry.LocalMachine.OpenSubKey("Software")
    Public SavedGamesReDir As RegistryKey = HKCU.OpenSubKey("Microsoft\Windows\CurrentVersion\Explorer\User Shell Folders", False)
    Public SteamInstall As RegistryKey = HKLM.OpenSubKey("Valve\Steam", False)
    Public SourceModInstall As RegistryKey = HKCU.OpenSubKey("Valve\Steam", False)

    ''' <summary>
    ''' OptionsINI points at options.ini in the startup folder, and AssetCheckStateSave writes the
    ''' asset check states through it.
    ''' </summary>
    Public OptionsINI As IniFile = New IniFile(System.Windows.Forms.Application.StartupPath & "\options.ini")
End Module
