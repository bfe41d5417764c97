''' <summary>
''' Switches frmMain between idle and busy states for backup (b) and restore (r) runs. Each Lock
''' disables the path, browse, update and action controls and enables only the matching Stop button.
''' Each Unlock reverses that, returns focus to the detected list and resets AbortOp. Restore
''' locking leaves the backup refresh button and option checkboxes untouched.
''' </summary>
Module mdlControlLock
    Public Sub bLockControls()
        With frmMain
            .txtSavePath.Enabled = False
            .btnBrowse.Enabled = False
            .lnkDBUpdate.Enabled = False
            .b_btnBackup.Enabled = False
            .b_btnRefresh.Enabled = False
            ' Stop stays usable during the run; the option checkboxes are frozen so settings
            ' cannot change mid-backup.
            .b_btnStop.Enabled = True
            .r_btnRestore.Enabled = False
            .o_chkAddDatestamp.Enabled = False
            .o_chkNoBackupOverwrite.Enabled = False
        End With
    End Sub
    Public Sub bUnlockControls()
        With frmMain
            .txtSavePath.Enabled = True
            .btnBrowse.Enabled = True
            .lnkDBUpdate.Enabled = True
            .b_btnBackup.Enabled = True
            .b_btnRefresh.Enabled = True
            .b_btnStop.Enabled = False
            .r_btnRestore.Enabled = True
            .o_chkAddDatestamp.Enabled = True
            .o_chkNoBackupOverwrite.Enabled = True
            ' Returns focus to the backup list so the user can pick entries again straight away.
            .b_lstDetected.Select()
        End With
        ' Without this reset the next run would see the abort flag from a stopped run and end at
        ' once.
        AbortOp = False
    End Sub
    Public Sub rLockControls()
        With frmMain
            .txtSavePath.Enabled = False
            .btnBrowse.Enabled = False
            .lnkDBUpdate.Enabled = False
            .b_btnBackup.Enabled = False
            .r_btnRestore.Enabled = False
            .r_btnRefresh.Enabled = False
            .r_btnStop.Enabled = True
        End With
    End Sub
    Public Sub rUnlockControls()
        With frmMain
            .txtSavePath.Enabled = True
            .btnBrowse.Enabled = True
            .lnkDBUpdate.Enabled = True
            .b_btnBackup.Enabled = True
            .r_btnRestore.Enabled = True
            .r_btnStop.Enabled = False
            .r_btnRefresh.Enabled = True
            .r_lstDetected.Select()
        End With
        ' Clears the abort flag for the same reason as after a backup, so the next run starts
        ' normally.
        AbortOp = False
    End Sub
End Module
