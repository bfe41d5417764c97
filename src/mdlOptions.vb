' Loads saved settings from the "Options" section of OptionsINI into module flags, showing each on
' a matching checkbox of frmMain. It also builds ZipFileName for a backup from CheckedText,
' AddDatestamp, NoBackupOverwrite and bwSavePath. Those flags must be loaded before the name is
' built.
Option Explicit On
Option Infer Off

Module mdlOptions
    Public Sub EarlyOptions()
        ' The text box is filled only when the folder exists, but SavePath keeps the stored text
        ' either way.
        SavePath = OptionsINI.GetString("Options", "SavePath", "No folder selected.")

        If IO.Directory.Exists(SavePath) Then
            frmMain.txtSavePath.Text = SavePath
        End If

        ' CBool needs stored text it can convert, such as "True", "False" or a number; any other
        ' text makes it throw.
        NoBackupOverwrite = CBool(OptionsINI.GetString("Options", "NoBackupOverwrite", False))
        frmMain.o_chkNoBackupOverwrite.Checked = NoBackupOverwrite

        AddDatestamp = CBool(OptionsINI.GetString("Options", "AddDatestamp", False))
        frmMain.o_chkAddDatestamp.Checked = AddDatestamp

        DetectCustomDB = CBool(OptionsINI.GetString("Options", "DetectCustomDB", True))
        frmMain.o_chkDetectCustomDB.Checked = DetectCustomDB

        ' Setting o_chkDetectStandardDB runs its handler, which re-checks the four sub-options and
        ' saves True for each, so their saved values are read before it and given back after it.
        Dim SavedApplications As Boolean = CBool(OptionsINI.GetString("Options", "DetectApplications", True))
        Dim SavedFlash As Boolean = CBool(OptionsINI.GetString("Options", "DetectFlash", True))
        Dim SavedCloud As Boolean = CBool(OptionsINI.GetString("Options", "DetectCloud", True))
        Dim SavedCache As Boolean = CBool(OptionsINI.GetString("Options", "DetectCache", True))

        DetectStandardDB = CBool(OptionsINI.GetString("Options", "DetectStandardDB", True))
        frmMain.o_chkDetectStandardDB.Checked = DetectStandardDB

        DetectApplications = SavedApplications
        frmMain.o_chkDetectApplications.Checked = DetectApplications

        DetectFlash = SavedFlash
        frmMain.o_chkDetectFlash.Checked = DetectFlash

        DetectCloud = SavedCloud
        frmMain.o_chkDetectCloud.Checked = DetectCloud

        DetectCache = SavedCache
        frmMain.o_chkDetectCache.Checked = DetectCache
    End Sub

    Public Sub LateOptions()
        DBUpdate = CBool(OptionsINI.GetString("Options", "DatabaseUpdate", False))
        frmMain.o_chkDBUpdate.Checked = DBUpdate
    End Sub

    Public Sub AssetNameModification()
        ZipFileName = CheckedText

        'Add datestamp to asset name if enabled
        If AddDatestamp Then
            ' The date is written in the current culture, and slashes become dashes so the date
            ' can sit in a file name.
            ZipFileName = ZipFileName & " (" & Replace(CStr(Today), "/", "-") & ")"
        End If

        'Set file to overwrite existing (false) while ensuring filename of new file is unique (true) if enabled
        If NoBackupOverwrite Then
            Dim i As Integer
            ' Suffixes 2 to 999 are tried only if the plain name exists. With Save.sgbzip and
            ' Save(2).sgbzip present, the name becomes Save(3). If all 999 names exist, the name
            ' stays unchanged.
            If IO.File.Exists(bwSavePath & "\" & ZipFileName & ".sgbzip") Then
                i = 2
                Do While i <= 999
                    If IO.File.Exists(bwSavePath & "\" & ZipFileName & "(" & i & ").sgbzip") Then
                        i = i + 1
                    Else
                        ZipFileName &= "(" & i & ")"
                        Exit Do
                    End If
                Loop
            End If
        End If
    End Sub
End Module
